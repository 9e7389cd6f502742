/*
 * Static helpers that move string data between lists, dictionaries, DataTables and WinForms list
 * controls. Converters build an id/description table, with an optional sorting column, or read a
 * key column and a value column from a filtered DataTable into a case-insensitive dictionary. The
 * Fill methods bind such a table to a ListControl, or a dictionary or sorted list built from
 * Resource lookups. Most methods swallow every exception: converters then return null and Fill
 * methods return true, so a true result means failure. The range overloads expand an inclusive id
 * range into a list and delegate to the list-based version.
 */
using System;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Collections.Generic;
using Belnotor.Applications.PMplus.Data;

namespace Belnotor.Applications.PMplus.Common
{
    /* ***********************************************************
    Easy way to work with datatables,
    datagridviews and listcontrols	
    *************************************************************** */

    public class DataTools
    {
        /* ***********************************************************
           converts a valuelist of string into a datatable
           *************************************************************** */

        public static DataTable ConvertListInDataTable(List<string> dataValues, string tableName, int startId)
        {
            // Builds a table with an Int32 id column and a description column, one row per list
            // entry, with ids counting up from startId in list order. For startId 1 and the list
            // a, b the rows are (1, a) and (2, b). A null list, or any other failure, returns null
            // instead of a table.
            DataTable dtIntListStr = new DataTable(tableName);
            try
            {
                DataColumn dtColumn = null;

                // add id and description to table
                dtColumn = new DataColumn("id");
                dtColumn.DataType = System.Type.GetType("System.Int32");
                dtIntListStr.Columns.Add(dtColumn);

                // No DataType is set, so description keeps the DataColumn default of string.
                dtColumn = new DataColumn("description");
                dtIntListStr.Columns.Add(dtColumn);

                // fill table with values: add code and description
                int i = startId;
                foreach (string sDescription in dataValues)
                {
                    DataRow dtRow = null;

                    dtRow = dtIntListStr.NewRow();

                    // Duplicate strings in the list are kept; only the id tells their rows apart.
                    dtRow["id"] = i;
                    dtRow["description"] = sDescription;

                    dtIntListStr.Rows.Add(dtRow);

                    i++;
                }
            }
            catch
            {
                dtIntListStr = null;
            }
            return dtIntListStr;
        }

        /* ***********************************************************
           converts a valuelist of string into a datatable
           *************************************************************** */

        public static DataTable ConvertDictInDataTable(Dictionary<int, string> dataValues, string tableName, int startId)
        {
            // Same layout as ConvertListInDataTable plus a third column, sorting, which holds each
            // dictionary key as text. Ids still count from startId in the order the dictionary
            // enumerates its keys: if it enumerates 5 then 2 with startId 0, the rows are (0,
            // value of 5, "5") and (1, value of 2, "2").
            DataTable dtIntListStr = new DataTable(tableName);
            try
            {
                DataColumn dtColumn = null;

                // add id and description to table
                dtColumn = new DataColumn("id");
                dtColumn.DataType = System.Type.GetType("System.Int32");
                dtIntListStr.Columns.Add(dtColumn);

                dtColumn = new DataColumn("description");
                dtIntListStr.Columns.Add(dtColumn);

                // sorting is a string column, so a DataView sorted on it orders keys as text: 10
                // comes before 2 because "10" sorts before "2".
                dtColumn = new DataColumn("sorting");
                dtIntListStr.Columns.Add(dtColumn);

                // fill table with values: add code and description
                int i = startId;
                foreach (int iSort in dataValues.Keys)
                {
                    DataRow dtRow = null;

                    dtRow = dtIntListStr.NewRow();

                    dtRow["id"] = i;
                    dtRow["description"] = dataValues[iSort];
                    dtRow["sorting"] = iSort.ToString();

                    dtIntListStr.Rows.Add(dtRow);

                    i++;
                }
            }
            catch
            {
                dtIntListStr = null;
            }
            return dtIntListStr;
        }

        /* ***********************************************************
           converts a datatable to a dictonary of string according to the key and value field
           *************************************************************** */

        public static Dictionary<string, string> ConvertDataTableInDict(DataTable dt, string filter, string keyField, string valueField)
        {
            // Keys compare ordinally and ignore case, so rows keyed "ab" and "AB" collapse into
            // one entry, and the first such row in Select order wins because later duplicates are
            // skipped.
            Dictionary<string, string> dictCol = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase); // ignore case

            try
            {
                // An empty filter makes Select return every row. A bad filter expression, or a
                // keyField or valueField not in the table, throws and ends in null.
                DataRow[] drs2 = dt.Select(filter);
                if (drs2.Length > 0)
                {
                    // add values to the dictionary if not exist
                    foreach (DataRow dr in drs2)
                    {
                        // A DBNull key becomes the empty string through ToString, so all rows with
                        // a null key share one entry.
                        string key = dr[keyField].ToString();
                        if (!dictCol.ContainsKey(key))
                        {
                            string info = string.Empty;
                            // A DBNull value is stored as the empty string rather than skipped.
                            if (dr[valueField] != System.DBNull.Value)
                            {
                                info = dr[valueField].ToString();
                            }

                            dictCol.Add(key, info); 
                        }
                    }
                }
                else
                {
                    // No matching rows yields null, not an empty dictionary, so callers get null
                    // both for an empty selection and for a failure.
                    dictCol = null;
                }
            }
            catch
            {
                dictCol = null;
            }
            return dictCol;
        }

        /* ***********************************************************
           converts a datatable to a sorted dictonary of string according to the key and value field
           *************************************************************** */

        public static SortedDictionary<string, string> ConvertDataTableSortedDict(DataTable dt, string filter, string keyField, string valueField)
        {
            // Same rules as the filtered ConvertDataTableInDict, but the entries are kept ordered
            // by key with the same ordinal, case-insensitive comparer, so "B" and "a" enumerate as
            // a, B.
            SortedDictionary<string, string> dictCol = new SortedDictionary<string, string>(StringComparer.OrdinalIgnoreCase); // ignore case

            try
            {
                DataRow[] drs2 = dt.Select(filter);
                if (drs2.Length > 0)
                {
                    // add values to the dictionary if not exist
                    foreach (DataRow dr in drs2)
                    {
                        string key = dr[keyField].ToString();
                        if (!dictCol.ContainsKey(key))
                        {
                            string info = string.Empty;
                            if (!DBNull.Value.Equals(dr[valueField]))
                            {
                                info = dr[valueField].ToString();
                            }
                            dictCol.Add(key, info);
                        }
                    }
                }
                else
                {
                    // As in the unsorted version, an empty selection returns null.
                    dictCol = null;
                }
            }
            catch
            {
                dictCol = null;
            }
            return dictCol;
        }

        /* ***********************************************************
           converts a datatable to a dictonary of string according to the key and value field
           *************************************************************** */

        public static Dictionary<string, string> ConvertDataTableInDict(DataTable dt, string keyField, string valueField)
        {
            // An empty filter makes the filtered overload read every row.
            return ConvertDataTableInDict(dt, string.Empty, keyField, valueField);
        }

        /* ***********************************************************
           converts a datatable to a dictonary of string according to the key and value index
           *************************************************************** */

        public static Dictionary<string, string> ConvertDataTableInDict(DataTable dt, int keyIndex, int valueIndex)
        {
            // Delegates with an empty filter, so every row is read.
            return ConvertDataTableInDict(dt, string.Empty, keyIndex, valueIndex);
        }

        /* ***********************************************************
           converts a datatable to a dictonary of string according to the key and value index and filter
           *************************************************************** */

        public static Dictionary<string, string> ConvertDataTableInDict(DataTable dt, string filter, int keyIndex, int valueIndex)
        {
            // Column positions are turned into names and the name-based overload does the rest. An
            // index outside the column range throws here and returns null.
            Dictionary<string, string> dictCol = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase); // ignore case

            try
            {
                // determin column string according to index
                string keyField = dt.Columns[keyIndex].ColumnName;
                string valueField = dt.Columns[valueIndex].ColumnName;

                // call the string function
                dictCol = ConvertDataTableInDict(dt, filter, keyField, valueField);
            }
            catch
            {
                dictCol = null;
            }
            return dictCol;
        }

        /* ***********************************************************
        set values of datatable to specified listbox control 
        *************************************************************** */

        public static bool FillListControlByDataTable(DataTable dataTable, ListControl lstControl)
        {
            // Unsorted binding: items appear in table row order.
            return FillListControlByDataTable(dataTable, lstControl, false);
        }

        /// <summary>
        /// Binds the first column as the value member and the second as the display member. With
        /// sortItems, it binds a DataView sorted on the third column if there is one, otherwise on
        /// the display column. Returns true only when an exception was caught; a table with fewer
        /// than two columns leaves the control unchanged and returns false.
        /// </summary>
        public static bool FillListControlByDataTable(DataTable dataTable, ListControl lstControl, bool sortItems)
        {
            bool bError = false;
            try
            {
                if (dataTable.Columns.Count > 1)
                {
                    string sSortField = string.Empty;

                    string sValueField = dataTable.Columns[0].ColumnName;
                    string sTextField = dataTable.Columns[1].ColumnName;

                    lstControl.ValueMember = sValueField;
                    lstControl.DisplayMember = sTextField;

                    if (sortItems)
                    {
                        // Tables from ConvertDictInDataTable have a third column, sorting, so they
                        // order by the dictionary keys as text. Two-column tables from
                        // ConvertListInDataTable order by description.
                        if (dataTable.Columns.Count > 2)
                        {
                            sSortField = dataTable.Columns[2].ColumnName;
                        }
                        else
                        {
                            sSortField = sTextField;
                        }

                        DataView dtv = new DataView(dataTable);
                        // The sort expression is the bare column name, which sorts ascending.
                        dtv.Sort = sSortField;
                        lstControl.DataSource = dtv;
                    }
                    else
                    {
                        lstControl.DataSource = dataTable;
                    }
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /* ***********************************************************
           set values of a list to a specified listbox control
           *************************************************************** */

        public static bool FillListControlByList(List<string> dataValues, string tableName, int startId, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                // convert valuelist to a datatable
                DataTable dt = ConvertListInDataTable(dataValues, tableName, startId);

                // When dataValues is null the conversion has already returned null. This check
                // then skips binding, so the control is left unchanged and false is returned.
                if (dataValues != null)
                {
                    // call filldatacontrol function
                    bError = FillListControlByDataTable(dt, lstControl);
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /* ***********************************************************
           set values of a dictionary to a specified listbox control
           *************************************************************** */

        public static bool FillListControlByDict(Dictionary<int, string> dataValues, string tableName, int startId, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                // convert valuedict to a datatable
                DataTable dt = ConvertDictInDataTable(dataValues, tableName, startId);

                // Same null handling as FillListControlByList. The table is always bound sorted,
                // so items order by the dictionary keys compared as text, not by the generated
                // ids.
                if (dataValues != null)
                {
                    // call filldatacontrol function
                    bError = FillListControlByDataTable(dt, lstControl, true);
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /* ***********************************************************
           set values of a res dictionary to a specified listbox control
           *************************************************************** */

        public static bool FillListControlByResValues(Resource res, List<int> resIds, string prefix, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                // Returns true only when an exception is caught. A null dictionary from the lookup
                // leaves the control unchanged and returns false.
                Dictionary<string, string> dictionary = FillDictionaryByResValues(res, resIds, prefix);
                if (dictionary != null)
                {
                    // A BindingSource over a Dictionary exposes KeyValuePair items, so "Value" is
                    // the shown text and "Key" the selected value.
                    lstControl.DataSource = new BindingSource(dictionary, null);
                    lstControl.DisplayMember = "Value";
                    lstControl.ValueMember = "Key";
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /// <summary>
        /// Looks up each id as a tag through res.GetRestValueByTag, which receives empty key and
        /// value strings by ref; whatever it leaves in the key becomes the dictionary key. Ids
        /// whose key stays empty are skipped, and when several ids yield the same key only the
        /// first is kept, comparing case-sensitively. Any exception discards the partial result and
        /// returns null.
        /// </summary>
        public static Dictionary<string, string> FillDictionaryByResValues(Resource res, List<int> resIds, string prefix)
        {
            Dictionary<string, string> dictionary = new Dictionary<string, string>();
            try
            {
                foreach (int resId in resIds)
                {
                    string resKey = string.Empty;
                    string resValue = string.Empty;
                    res.GetRestValueByTag(resId.ToString(), ref resKey, ref resValue, prefix);
                    if (resKey != string.Empty && !dictionary.ContainsKey(resKey))
                    {
                        dictionary.Add(resKey, resValue);
                    }
                }
            }
            catch
            {
                dictionary = null;
            }
            return dictionary;
        }

        /// <summary>
        /// Returns true only when an exception is caught; a null list leaves the control unchanged.
        /// </summary>
        public static bool FillSortedListControlByResValues(Resource res, List<int> resIds, string prefix, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                SortedList<string, string> list = FillSortedListByResValues(res, resIds, prefix);

                if (list != null)
                {
                    lstControl.DataSource = new BindingSource(list, null);
                    // Display is the sorted list's Key and the selected value is its Value, the
                    // reverse of FillListControlByResValues. Because FillSortedListByResValues
                    // also swaps the two ref arguments, both methods show the text from the third
                    // argument of GetRestValueByTag and select the one from the second; this one
                    // lists them in key order.
                    lstControl.DisplayMember = "Key";
                    lstControl.ValueMember = "Value";
                }
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /// <summary>
        /// Same loop as FillDictionaryByResValues, but GetRestValueByTag gets resValue in the
        /// second position and resKey in the third, so the third argument's result becomes the key.
        /// Empty keys are skipped and the first of duplicate keys is kept. SortedList orders keys
        /// with the default string comparer, which is culture-sensitive.
        /// </summary>
        public static SortedList<string, string> FillSortedListByResValues(Resource res, List<int> resIds, string prefix)
        {
            SortedList<string, string> list = new SortedList<string, string>();
            try
            {
                foreach (int resId in resIds)
                {
                    string resKey = string.Empty;
                    string resValue = string.Empty;
                    res.GetRestValueByTag(resId.ToString(), ref resValue, ref resKey, prefix);
                    if (resKey != string.Empty && !list.ContainsKey(resKey))
                    {
                        list.Add(resKey, resValue);
                    }
                }
            }
            catch
            {
                list = null;
            }
            return list;
        }

        /// <summary>
        /// Expands startId through endId, both inclusive, into an id list: 3 and 5 give 3, 4, 5.
        /// When startId is above endId the list is empty, and an empty sorted list is bound.
        /// </summary>
        public static bool FillSortedListControlByResValues(Resource res, int startId, int endId, string prefix, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                List<int> lstIds = new List<int>();
                for (int iRes = startId; iRes <= endId; iRes++)
                {
                    lstIds.Add(iRes);
                }
                bError = FillSortedListControlByResValues(res, lstIds, prefix, lstControl);
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /// <summary>
        /// Same inclusive expansion as the control overload; an empty range gives an empty list,
        /// not null.
        /// </summary>
        public static SortedList<string, string> FillSortedListByResValues(Resource res, int startId, int endId, string prefix)
        {
            SortedList<string, string> list = new SortedList<string, string>();
            try
            {
                List<int> lstIds = new List<int>();
                for (int iRes = startId; iRes <= endId; iRes++)
                {
                    lstIds.Add(iRes);
                }
                list = FillSortedListByResValues(res, lstIds, prefix);
            }
            catch
            {
                list = null;
            }
            return list;
        }

        /// <summary>
        /// Inclusive-range version of FillDictionaryByResValues. Unlike the other helpers it is an
        /// instance method, so it needs a DataTools object.
        /// </summary>
        public Dictionary<string, string> FillDictionaryByResValues(Resource res, int startId, int endId, string prefix)
        {
            Dictionary<string, string> dictionary = new Dictionary<string, string>();
            try
            {
                List<int> lstIds = new List<int>();
                for (int iRes = startId; iRes <= endId; iRes++)
                {
                    lstIds.Add(iRes);
                }
                dictionary = FillDictionaryByResValues(res, lstIds, prefix);
            }
            catch
            {
                dictionary = null;
            }
            return dictionary;
        }

        /// <summary>
        /// Inclusive-range version of FillListControlByResValues; the returned flag is that
        /// method's failure flag.
        /// </summary>
        public static bool FillListControlByResValues(Resource res, int startId, int endId, string prefix, ListControl lstControl)
        {
            bool bError = false;
            try
            {
                List<int> lstIds = new List<int>();
                for (int iRes = startId; iRes <= endId; iRes++)
                {
                    lstIds.Add(iRes);
                }
                bError = FillListControlByResValues(res, lstIds, prefix, lstControl);
            }
            catch
            {
                bError = true;
            }
            return bError;
        }

        /* ***********************************************************
           converts a dictionary with strings in a dictionary with strings and a default value
           *************************************************************** */

        public static Dictionary<string, string> ConvertStringDictionary(Dictionary<string, string> inputList, string defaultValue)
        {
            // The result's keys are the input's values, not its keys, and each maps to
            // defaultValue; repeated values collapse into one entry, comparing case-sensitively.
            // For {a: x, b: x, c: y} and default "0" the result is {x: 0, y: 0}. A null input
            // returns null.
            Dictionary<string, string> dictionary = new Dictionary<string, string>();
            try
            {
                foreach (string keyValue in inputList.Values)
                {
                    if (!dictionary.ContainsKey(keyValue))
                    {
                        dictionary.Add(keyValue, defaultValue);
                    }
                }
            }
            catch
            {
                dictionary = null;
            }
            return dictionary;
        }

        /* ***********************************************************
           converts a dictionary with strings in a list with strings
           *************************************************************** */

        public static List<string> ConvertStringDictionary(Dictionary<string, string> inputList)
        {
            // Collects the input's distinct values in enumeration order and ignores its keys; {a:
            // x, b: x, c: y} gives x, y. A null input returns null.
            List<string> list = new List<string>();
            try
            {
                foreach (string keyValue in inputList.Values)
                {
                    if (!list.Contains(keyValue))
                    {
                        list.Add(keyValue);
                    }
                }
            }
            catch
            {
                list = null;
            }
            return list;
        }

        /* ***********************************************************
           returns a list of the returned values of a datatable
           *************************************************************** */

        public static List<string> GetFieldValuesByDataTable(DataTable dt, string sFilter, string sField, StringComparer strComp)
        {
            // Returns the distinct non-null values of sField from the rows matching sFilter, in
            // row order, with equality decided by strComp. No matching rows yields an empty list,
            // unlike ConvertDataTableInDict; a bad filter or field name yields null.
            List<string> lstStr = new List<string>();

            try
            {
                DataRow[] drs = dt.Select(sFilter);
                if (drs.Length > 0)
                {
                    foreach (DataRow dr in drs)
                    {
                        if (!DBNull.Value.Equals(dr[sField]))
                        {
                            string sItem = dr[sField].ToString();
                            // This is the LINQ Contains with a comparer.
                            // StringComparer.OrdinalIgnoreCase keeps only the first of "A" and
                            // "a", and a null strComp falls back to default string equality.
                            if (!lstStr.Contains(sItem, strComp))
                            {
                                lstStr.Add(sItem);
                            }
                        }
                    }
                }
            }
            catch
            {
                lstStr = null;
            }
            return lstStr;
        }

        /* ***********************************************************
           returns a string that is unique in a datatable
           *************************************************************** */

        public static string GetUniqueStringByDataTable(DataTable dt, string sFilter, string sField, string sValue, string sTemplate)
        {
            // Returns sValue when no selected row already holds it. Otherwise it returns the first
            // free variant made of sValue plus sTemplate, with "#" replaced by 1, 2, 3 and so on.
            // A template without "#" returns the empty string, as does any exception.
            string sUnique = string.Empty;
            try
            {
                // index tag
                string tag = "#";

                // check tag value
                if (sTemplate.Contains(tag))
                {
                    // check the complete table for index string
                    DataRow[] drs = dt.Select(sFilter);
                    if (drs.Length > 0)
                    {
                        List<string> valList = new List<string>();

                        // fill list with index strings
                        foreach (DataRow dr in drs)
                        {
                            if (!DBNull.Value.Equals(dr[sField]))
                            {
                                // Values are stored upper-cased and each candidate is upper-cased
                                // before lookup, so the check ignores case while the returned
                                // string keeps sValue's own casing.
                                string val = dr[sField].ToString().ToUpper();
                                if (!valList.Contains(val))
                                {
                                    valList.Add(val);
                                }
                            }
                        }

                        // check list for existing value
                        if (valList.Count > 0)
                        {
                            sUnique = sValue;
                            int i = 0;
                            string sCheck = sValue;
                            // With sValue "Area", sTemplate "_#" and existing AREA and AREA_1:
                            // Area is taken, i = 1 gives Area_1, also taken, and i = 2 gives
                            // Area_2, which is free, so sUnique becomes Area_2 and the loop ends.
                            // If sValue itself is free the loop never runs and sValue is returned.
                            while (valList.Contains(sCheck.ToUpper()))
                            {
                                i++;
                                // Each candidate is built from sValue, not from the previous
                                // candidate, so suffixes do not pile up.
                                string idx = sTemplate.Replace(tag, i.ToString());
                                sCheck = sValue + idx;

                                if (!valList.Contains(sCheck.ToUpper()))
                                {
                                    sUnique = sCheck;
                                }
                            }
                        }
                        else
                        {
                            // Rows matched, but all held DBNull in sField, so nothing can clash.
                            sUnique = sValue;
                        }
                    }
                    else
                    {
                        // No rows match the filter, so sValue is free.
                        sUnique = sValue;
                    }
                }
            }
            catch
            {
                sUnique = string.Empty;
            }
            return sUnique;
        }

        /* ***********************************************************
           converts a datatable to a dictonary of string according to a column
           *************************************************************** */

        public static Dictionary<string, object> GetUniqueDataByColumns(List<DataRow> drs, List<DataColumn> cols)
        {
            // ignore case
            Dictionary<string, object> dictCol = null;

            // For each column in cols, returns the value shared by every row in drs, or null for a
            // column whose values differ; the keys ignore case. Rows (x = 1, y = "a") and (x = 1,
            // y = "b") give {x: 1, y: null}. An empty row list returns null.
            try
            {
                // Marks which columns are still equal across the rows seen so far. A column listed
                // twice in cols makes Add throw, and the method then returns null.
                Dictionary<string, bool> dictStoreCols = new Dictionary<string, bool>();
                foreach (DataColumn col in cols)
                {
                    string colKey = col.ColumnName;
                    dictStoreCols.Add(colKey, true);
                }

                // check all values from the list
                if (drs.Count > 0)
                {
                    foreach (DataRow dr in drs)
                    {
                        // The first row seeds every column's value, storing DBNull as null.
                        if (dictCol == null)
                        {
                            // init all
                            dictCol = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
                            foreach (DataColumn col in cols)
                            {
                                string colKey = col.ColumnName;
                                if (dr[colKey] != System.DBNull.Value)
                                {
                                    dictCol.Add(colKey, dr[colKey]);
                                }
                                else
                                {
                                    dictCol.Add(colKey, null);
                                }
                            }
                        }
                        else
                        {
                            // check next values
                            foreach (DataColumn col in cols)
                            {
                                string colKey = col.ColumnName;
                                // A column already found to differ stays null and is not compared
                                // again, so a later row cannot restore it.
                                if (dictStoreCols[colKey])
                                {
                                    // A DBNull cell in this row, and a null stored value, both
                                    // compare as the empty string, so a null cell and an
                                    // empty-string cell count as equal.
                                    object obj2 = string.Empty;
                                    if (dr[colKey] != System.DBNull.Value)
                                    {
                                        obj2 = dr[colKey];
                                    }

                                    object obj1 = string.Empty;
                                    if (dictCol[colKey] != null && dictCol[colKey] != System.DBNull.Value)
                                    {
                                        obj1 = dictCol[colKey];
                                    }

                                    // check values
                                    if (!obj1.Equals(obj2))
                                    {
                                        // Equals on the boxed values compares by their own type,
                                        // so an Int32 1 and an Int64 1 count as different.
                                        dictStoreCols[colKey] = false;
                                        dictCol[colKey] = null;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch
            {
                dictCol = null;
            }
            return dictCol;
        }

        /* ***********************************************************
           returns true if the given value is unique in the table
           *************************************************************** */

        public static bool IsUniqueStringValueByDataTable(DataTable dt, string sField, string sValue, int id)
        {
            // Delegates with an empty filter, which leaves the filter clause out of the
            // expression.
            return IsUniqueStringValueByDataTable(dt, string.Empty, sField, sValue, id);
        }

        /// <summary>
        /// Returns true when some row, other than the one with the given id, already holds sValue
        /// in sField, and also when building or running the expression fails; false means the value
        /// is unused. An id of -1 or below checks all rows.
        /// </summary>
        public static bool IsUniqueStringValueByDataTable(DataTable dt, string sFilter, string sField, string sValue, int id)
        {
            bool bSame = false;
            try
            {
                // Single quotes in sValue are doubled so the literal stays one string in the
                // DataTable expression, and a null sValue counts as empty. With sField name,
                // sValue A'B, filter type = 1, id 5 and first column id, the expression becomes
                // (type = 1) And name = 'A''B' And id <> 5.
                string sSelect = sField + " = '" + (sValue ?? string.Empty).Replace("'", "''") + "'";
                if (sFilter != string.Empty)
                {
                    sSelect = "(" + sFilter + ") And " + sSelect;
                }

                // check the table for existing string unless the id is given
                if (id > -1)
                {
                    // The first column is taken as the id column, so the exclusion only works for
                    // tables that put their id first.
                    string sIdField = dt.Columns[0].ColumnName;
                    sSelect = sSelect + " And " + sIdField + " <> " + id.ToString();
                }

                // Matching follows the table's CaseSensitive setting, which is false by default.
                if (dt.Select(sSelect).Length > 0)
                {
                    bSame = true;
                }
            }
            catch
            {
                bSame = true;
            }
            return bSame;
        }
    }
}
