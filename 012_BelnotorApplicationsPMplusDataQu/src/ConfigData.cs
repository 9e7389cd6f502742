/*
 * Loads, edits and saves the XML files that hold data-source settings and saved queries, using
 * DataSets whose shape comes from XSD schemas in the Data folder next to the executable.
 * ReadConfigData fills the settings set that SaveConfigDataItem, ReadConfigDataItem and
 * WriteConfigData use. ReadQueryData fills the query set and builds QueryItems, and it must run
 * before AddQueryData, the SaveInQueryData overloads and WriteQueryData, which all work on that
 * set. Edits stay in memory until WriteQueryData or WriteConfigData writes them back. Every public
 * bool method returns true on failure, after showing the exception message in a message box.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.DataQuery
{
    class ConfigData
    {
        /// <summary>
        /// Settings DataSet. It stays null until ReadConfigData runs, so before that the config
        /// methods below end in their catch blocks.
        /// </summary>
        DataSet m_ds = null;
        /// <summary>
        /// Query DataSet holding the QueryItem and QueryData tables. Only ReadQueryData creates it.
        /// </summary>
        DataSet m_dsData = null;
        string m_configFile = string.Empty;
        string m_dataFile = string.Empty;
        string m_fieldFile = string.Empty;
        string m_singleConfigFile = string.Empty;
        /// <summary>
        /// Query items keyed by QueryId, each carrying its field rows. It stays null when the query
        /// data file does not exist.
        /// </summary>
        Dictionary<int, QueryItem> m_queryItems = null;

        /// <summary>
        /// All four file names are placed in configPath, while the schema files are read from the
        /// Data folder under the application's startup path.
        /// </summary>
        public ConfigData(string configPath)
        {
            m_configFile = Path.Combine(configPath, "PMplusDataQueryConfig.xml");
            m_dataFile = Path.Combine(configPath, "PMplusQueryData.xml");
            m_fieldFile = Path.Combine(configPath, "PMplusQueryFields.xml");
            m_singleConfigFile = Path.Combine(configPath, "PMplusDataConnection.xml");
        }

        /// <summary>
        /// Replacing this dictionary does not touch the DataSet rows that the save and write
        /// methods use.
        /// </summary>
        public Dictionary<int, QueryItem> QueryItems
        {
            get { return m_queryItems; }
            set { m_queryItems = value; }
        }

        /// <summary>
        /// The schema is loaded first, so the tables exist even without a config file. A missing
        /// file leaves the tables empty and still returns false.
        /// </summary>
        public bool ReadConfigData()
        {
            bool err = false;
            try
            {
                m_ds = new DataSet("PMplusConfigDataQuery");
                m_ds.ReadXmlSchema(Path.Combine(Path.Combine(System.Windows.Forms.Application.StartupPath, "Data"), "PMplusConfigDataQuery.xsd"));
                if (File.Exists(m_configFile))
                {
                    m_ds.ReadXml(m_configFile);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Rebuilds the query DataSet and QueryItems from the data file. A field whose QueryId has
        /// no item, or a repeated QueryId, throws and ends the load with an error and a partly
        /// filled dictionary.
        /// </summary>
        public bool ReadQueryData()
        {
            bool err = false;
            try
            {
                m_dsData = new DataSet("PMplusQueryData");
                m_dsData.ReadXmlSchema(Path.Combine(Path.Combine(System.Windows.Forms.Application.StartupPath, "Data"), "PMplusQueryData.xsd"));
                // Without a data file the DataSet holds only its empty schema tables and
                // QueryItems keeps its previous value.
                if (File.Exists(m_dataFile))
                {
                    m_dsData.ReadXml(m_dataFile);

                    m_queryItems = new Dictionary<int, QueryItem>();

                    var dtFlds = m_dsData.Tables["QueryData"];
                    var dtItem = m_dsData.Tables["QueryItem"];

                    foreach (DataRow dr in dtItem.Rows)
                    {
                        QueryItem qItm = new QueryItem();
                        qItm.Id = Convert.ToInt32(dr["QueryId"].ToString());
                        if (!DBNull.Value.Equals(dr["ConfigId"]))
                        {
                            qItm.ConfigId = Convert.ToInt32(dr["ConfigId"].ToString());
                        }
                        // A ConfigItem is built only when data source, database and table are all
                        // present. Server may be absent and then becomes an empty string, and the
                        // item's Id stays at its default.
                        if (!DBNull.Value.Equals(dr["Datasource"]) && 
                            !DBNull.Value.Equals(dr["Database"]) &&
                            !DBNull.Value.Equals(dr["Datatable"]))
                        {
                            string srvr = string.Empty;
                            if (!DBNull.Value.Equals(dr["Server"]))
                            {
                                srvr = dr["server"].ToString();
                            }
                            qItm.Config = new ConfigItem(
                                                Convert.ToInt32(dr["Datasource"].ToString()),
                                                srvr,
                                                dr["Database"].ToString(),
                                                dr["Datatable"].ToString()
                                                );
                            if (!DBNull.Value.Equals(dr["FilterString"]))
                            {
                                qItm.Config.FilterString = dr["FilterString"].ToString();
                            }
                            if (!DBNull.Value.Equals(dr["FilterQuery"]))
                            {
                                qItm.Config.FilterQuery = dr["FilterQuery"].ToString();
                            }
                        }

                        m_queryItems.Add(qItm.Id, qItm);
                    }

                    // Fields are attached only after every item exists, so field rows may come
                    // before their item rows in the file.
                    foreach (DataRow dr in dtFlds.Rows)
                    {
                        FieldItem fItm = new FieldItem();
                        fItm.Id = Convert.ToInt32(dr["ExecuteId"].ToString());
                        fItm.ParentId = Convert.ToInt32(dr["QueryId"].ToString());
                        fItm.Fieldname = dr["FieldName"].ToString();
                        // When FieldValue, Linking or Operator is null, the FieldItem keeps its
                        // default: an empty string, 0 or "=".
                        if (!DBNull.Value.Equals(dr["FieldValue"]))
                            fItm.FieldValue = dr["FieldValue"].ToString();
                        fItm.FieldType = Convert.ToInt32(dr["FieldType"].ToString());
                        fItm.Attrib = dr["Attribute"].ToString();
                        fItm.DataType = dr["DataType"].ToString();
                        if (!DBNull.Value.Equals(dr["Linking"]))
                            fItm.Linking = Convert.ToInt32(dr["Linking"].ToString());
                        if (!DBNull.Value.Equals(dr["Operator"]))
                            fItm.Operator = dr["Operator"].ToString();

                        m_queryItems[fItm.ParentId].FieldItems.Add(fItm);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Collects the view fields (FieldType 0) of a query as name-to-value pairs, with names
        /// compared ignoring case. Two such fields whose names differ only in case make Add throw,
        /// and the result is then null rather than a partial dictionary. A null item also gives
        /// null.
        /// </summary>
        public Dictionary<string, string> GetFieldValues(QueryItem qItm)
        {
            Dictionary<string, string> retValues = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
            try
            {
                foreach (FieldItem fItm in qItm.FieldItems)
                {
                    if (fItm.FieldType == 0)
                    {
                        retValues.Add(fItm.Fieldname, fItm.FieldValue);
                    }
                }
            }
            catch
            {
                retValues = null;
            }
            return retValues;
        }

        /// <summary>
        /// Appends a QueryItem row for configId and one QueryData row per field, held in memory
        /// only until WriteQueryData runs. View fields get FieldType 0 and an empty value; filter
        /// fields get FieldType 1 and the placeholder text "Value".
        /// </summary>
        public bool AddQueryData(int configId, List<string> viewFlds, List<string> filterFlds)
        {
            bool err = false;
            try
            {
                var dtItem = m_dsData.Tables["QueryItem"];
                var dtData = m_dsData.Tables["QueryData"];

                var drNw = dtItem.NewRow();
                drNw["ConfigId"] = configId;
                dtItem.Rows.Add(drNw);
                // AcceptChanges only marks the rows as unchanged; WriteXml still writes them.
                dtItem.AcceptChanges();

                // QueryId is not set above. The value the table gave the row just appended is read
                // back from the last row and becomes the parent id of the field rows.
                int parentId = Convert.ToInt32(dtItem.Rows[dtItem.Rows.Count - 1]["Queryid"].ToString());
                foreach (string fld in viewFlds)
                {
                    var dr = dtData.NewRow();
                    dr["Queryid"] = parentId;
                    dr["Fieldname"] = fld;
                    dr["FieldType"] = 0;
                    dr["FieldValue"] = "";
                    dtData.Rows.Add(dr);
                }
                foreach (string fld in filterFlds)
                {
                    var dr = dtData.NewRow();
                    dr["Queryid"] = parentId;
                    dr["Fieldname"] = fld;
                    dr["FieldType"] = 1;
                    dr["FieldValue"] = "Value";
                    dtData.Rows.Add(dr);
                }
                dtData.AcceptChanges();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Stores a query's outcome as 1 or 0 in the Result column of its QueryItem row. An unknown
        /// parentId changes nothing and still returns false.
        /// </summary>
        public bool SaveInQueryData(bool retValue, int parentId)
        {
            bool err = false;
            try
            {
                var dtItem = m_dsData.Tables["QueryItem"];
                var dr = dtItem.Select("QueryId = " + parentId.ToString());
                if (dr.Length > 0)
                {
                    var dtRow = dr[0];
                    if (retValue)
                        dtRow["Result"] = 1;
                    else
                        dtRow["Result"] = 0;
                    dtItem.AcceptChanges();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Writes returned values into the QueryData rows of one query, matching each row's
        /// upper-cased FieldName against the dictionary keys. When the row's DataType contains '#',
        /// the text after it is a format whose first letter picks the handling: N parses and
        /// formats a number, D parses and formats a date, and C applies the text rules of
        /// FormatTextValue.
        /// </summary>
        public bool SaveInQueryData(Dictionary<string, string> retValues, int parentId)
        {
            bool err = false;
            try
            {
                var dtItem = m_dsData.Tables["QueryData"];
                var dr = dtItem.Select("QueryId = " + parentId.ToString());
                if (dr.Length > 0)
                {
                    foreach (var dtRow in dr)
                    {
                        // The lookup uses the upper-cased name, so with a case-sensitive
                        // dictionary only upper-case keys match. Rows without a matching key keep
                        // their stored value.
                        string fieldName = dtRow["FieldName"].ToString().ToUpper();
                        if (retValues.ContainsKey(fieldName))
                        {
                            // chg becomes true when parsing or formatting fails. The row then
                            // receives the value as given; otherwise it receives the formatted
                            // strValue.
                            bool chg = false;
                            string strValue = retValues[fieldName];
                            string chkFormat = string.Empty;
                            if (!DBNull.Value.Equals(dtRow["DataType"]))
                                chkFormat = dtRow["DataType"].ToString();
                            if (chkFormat.IndexOf("#") > -1)
                            {
                                // Example: DataType "num#N0.00" gives dataFormat "N0.00", so the
                                // value "3.5" is parsed and written as "3.50", using the current
                                // culture's separators.
                                string dataFormat = chkFormat.Substring((chkFormat.IndexOf("#") + 1));
                                if (dataFormat != string.Empty)
                                {
                                    if (!chg)
                                    {
                                        // A letter other than N, D or C leaves strValue as
                                        // received, and it is written unchanged.
                                        string fType = dataFormat.Substring(0, 1).ToUpper();
                                        if (fType == "N")
                                        {
                                            double dblValue = 0;
                                            chg = ConvertToDouble(strValue, ref dblValue);
                                            if (!chg)
                                            {
                                                chg = FormatNumericValue(dataFormat, dblValue, ref strValue);
                                            }
                                        }
                                        if (fType == "D")
                                        {
                                            // The start value is replaced when parsing succeeds.
                                            // When parsing fails the value is never formatted.
                                            DateTime dblValue = DateTime.Now;
                                            chg = ConvertToDate(strValue, ref dblValue);
                                            if (!chg)
                                            {
                                                chg = FormatDateValue(dataFormat, dblValue, ref strValue);
                                            }
                                        }
                                        if (fType == "C")
                                        {
                                            chg = FormatTextValue(dataFormat, ref strValue);
                                        }
                                    }
                                }
                            }
                            if (chg)
                            {
                                dtRow["FieldValue"] = retValues[fieldName];
                            }
                            else
                            {
                                dtRow["FieldValue"] = strValue;
                            }
                        }
                    }
                    dtItem.AcceptChanges();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Splits a format such as "N10_2" into the number between the type letter and the
        /// underscore (10) and the number after the underscore (2). Without an underscore, as in
        /// "N8", only optValA is set. Returns true when the format is only its type letter or a
        /// part is not a valid Int16, as with "N_2".
        /// </summary>
        private bool GetFormatValues(string dataFormat, ref Int16 optValA, ref Int16 optValB)
        {
            bool err = false;
            try
            {
                if (dataFormat.Length > 1)
                {
                    int ndx = dataFormat.IndexOf("_");
                    if (ndx > -1)
                    {
                        optValA = Convert.ToInt16(dataFormat.Substring(1, (ndx - 1)));
                        optValB = Convert.ToInt16(dataFormat.Substring(ndx + 1));
                    }
                    else
                    {
                        optValA = Convert.ToInt16(dataFormat.Substring(1));
                    }
                }
                else
                {
                    err = true;
                }
            }
            catch
            {
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Uses everything after the type letter as a .NET date format string, so "Dyyyy-MM-dd"
        /// writes year, month and day joined by dashes. Returns true when only the letter is
        /// present or the format string is rejected.
        /// </summary>
        private bool FormatDateValue(string dataFormat, DateTime dateValue, ref string dateStrValue)
        {
            bool err = false;
            try
            {
                if (dataFormat.Length > 1)
                {
                    dateStrValue = dateValue.ToString(dataFormat.Substring(1));
                }
                else
                {
                    err = true;
                }
            }
            catch
            {
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Follows the same scheme for numbers: "N0.00" turns 2.5 into "2.50", with the current
        /// culture's decimal separator.
        /// </summary>
        private bool FormatNumericValue(string dataFormat, double dblValue, ref string numStrValue)
        {
            bool err = false;
            try
            {
                if (dataFormat.Length > 1)
                {
                    numStrValue = dblValue.ToString(dataFormat.Substring(1));
                }
                else
                {
                    err = true;
                }
            }
            catch
            {
                err = true;
            }
            return err;
        }

        //LC = Lowercase
        //UC = Uppercase
        //S = ID to right
        //L = ID to left
        private bool FormatTextValue(string dataFormat, ref string numStrValue)
        {
            // UC and LC count only after the type letter, at index 1 or later. If both are
            // present, upper-casing runs first and lower-casing second, so the result is lower
            // case.
            bool err = false;
            try
            {
                if (dataFormat.Length > 1)
                {
                    if(dataFormat.IndexOf("UC") > 0)
                    {
                        numStrValue = numStrValue.ToUpper();
                    }
                    if (dataFormat.IndexOf("LC") > 0)
                    {
                        numStrValue = numStrValue.ToLower();
                    }
                    // An "S" after the type letter starts the cut: the text before its position in
                    // the format is dropped.
                    int ndxStart = dataFormat.IndexOf("S");
                    // Example: the format "C__S__L" applied to "ABCDEFGHIJ" first drops three
                    // characters, giving "DEFGHIJ", and then keeps six, giving "DEFGHI". At either
                    // step, a string shorter than the index is left uncut.
                    if ( ndxStart > 0)
                    {
                        int ndxEnd = dataFormat.IndexOf("L");
                        if(ndxEnd > -1)
                        {
                            // When the first L belongs to LC there is no end cut at all, even if
                            // another L follows.
                            if(dataFormat.IndexOf("LC") == ndxEnd)
                            {
                                ndxEnd = -1;
                            }
                            else
                            {
                                // Searching from index 3 skips an "L" in the format's first characters.
                                // The end index is then applied to the already shortened string.
                                ndxEnd = dataFormat.IndexOf("L", 3);
                            }
                        }
                        if(ndxStart > -1)
                        {
                            if(numStrValue.Length >= ndxStart)
                            {
                                numStrValue = numStrValue.Substring(ndxStart);
                            }
                            if(ndxEnd > -1)
                            {
                                if(numStrValue.Length >= ndxEnd)
                                {
                                    numStrValue = numStrValue.Substring(0, ndxEnd);
                                }
                            }
                        }
                    }
                }
            }
            catch
            {
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Returns true when strValue is not a number under the current culture. dblValue is
        /// assigned only on success.
        /// </summary>
        private bool ConvertToDouble(string strValue, ref double dblValue)
        {
            bool res = false;
            try
            {
                dblValue = Convert.ToDouble(strValue);
            }
            catch
            {
                res = true;
            }
            return res;
        }

        /// <summary>
        /// Returns true when strValue is not a date under the current culture. dttValue is assigned
        /// only on success.
        /// </summary>
        private bool ConvertToDate(string strValue, ref DateTime dttValue)
        {
            bool res = false;
            try
            {
                dttValue = Convert.ToDateTime(strValue);
            }
            catch
            {
                res = true;
            }
            return res;
        }

        /// <summary>
        /// Overwrites the data file with every table of the query DataSet. Before ReadQueryData has
        /// run, nothing is written and false is returned.
        /// </summary>
        public bool WriteQueryData()
        {
            bool err = false;
            try
            {
                if (m_dsData != null)
                {
                    m_dsData.WriteXml(m_dataFile);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Data Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Overwrites the config file with the whole settings DataSet. Before ReadConfigData has
        /// run, m_ds is null and the call ends in the catch block.
        /// </summary>
        public bool WriteConfigData()
        {
            bool err = false;
            try
            {
                m_ds.WriteXml(m_configFile);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Updates the ConfigDataQuery row whose ConfigId equals itm.Id. When Id is 0 or less, or
        /// no row matches, it appends a new row instead, whose ConfigId is not set here. It then
        /// saves the whole settings file.
        /// </summary>
        public bool SaveConfigDataItem(ConfigItem itm)
        {
            bool err = false;
            try
            {
                bool newItem = true;
                var dtItem = m_ds.Tables["ConfigDataQuery"];
                var dtFlds = m_ds.Tables["ConfigDataFields"];

                DataRow dr = null;
                if (itm.Id > 0)
                {
                    var drs = dtItem.Select("ConfigId = " + itm.Id.ToString());
                    if (drs.Length > 0)
                    {
                        dr = drs[0];
                        newItem = false;
                    }
                }
                if (newItem)
                    dr = dtItem.NewRow();
                dr["datasource"] = itm.DataSource;
                dr["server"] = itm.Server;
                dr["database"] = itm.DataBase;
                dr["table"] = itm.Table;
                if (newItem)
                    dtItem.Rows.Add(dr);
                dtItem.AcceptChanges();

                // WriteConfigData shows its own message on failure. Its result does not change
                // this method's return value.
                WriteConfigData();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Returns null when no row has this ConfigId or when reading fails. FilterString,
        /// FilterQuery and Fields keep their defaults.
        /// </summary>
        public ConfigItem ReadConfigDataItem(int id)
        {
            ConfigItem cItm = null;
            try
            {
                var dtItem = m_ds.Tables["ConfigDataQuery"];
                var drs = dtItem.Select("ConfigId = " + id.ToString());
                if (drs.Length > 0)
                {
                    var dr = drs[0];
                    cItm = new ConfigItem();
                    cItm.Id = Convert.ToInt32(dr["configId"].ToString());
                    cItm.DataSource = Convert.ToInt32(dr["datasource"].ToString());
                    cItm.Server = dr["server"].ToString();
                    cItm.DataBase = dr["database"].ToString();
                    cItm.Table = dr["table"].ToString();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Save Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                cItm = null;
            }
            return cItm;
        }

        /// <summary>
        /// Writes one item as a single row into its own file, with all four values stored as text,
        /// and replaces the file on each call.
        /// </summary>
        public bool WriteSingleConfigData(ConfigItem cfgItem)
        {
            bool err = false;
            try
            {
                var dt = new DataTable("ConfigData");

                DataColumn dc = null;
                // Create first column and add to the DataTable.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "datasource";
                dt.Columns.Add(dc);                
                // Create second column.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "server";
                dt.Columns.Add(dc);
                // Create third column.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "database";
                dt.Columns.Add(dc);
                // Create fourth column.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "datatable";
                dt.Columns.Add(dc);

                DataRow dr = null;
                dr = dt.NewRow();
                dr["datasource"] = cfgItem.DataSource.ToString();
                dr["server"] = cfgItem.Server;
                dr["database"] = cfgItem.DataBase;
                dr["datatable"] = cfgItem.Table;
                dt.Rows.Add(dr);
                dt.AcceptChanges();

                dt.WriteXml(m_singleConfigFile);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }

        /// <summary>
        /// Writes the name and data type of each field into the field file. The dictionary keys are
        /// not stored, and rows follow the dictionary's enumeration order.
        /// </summary>
        public bool WriteConfigFields(Dictionary<string, FieldItem> fieldList)
        {
            bool err = false;
            try
            {
                var dt = new DataTable("ConfigFields");

                DataColumn dc = null;
                // Create first column.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "fieldname";
                dt.Columns.Add(dc);
                // Create second column.
                dc = new DataColumn();
                dc.DataType = System.Type.GetType("System.String");
                dc.ColumnName = "datatype";
                dt.Columns.Add(dc);
               foreach(var cItm in fieldList.Values)
                {
                    DataRow dr = null;
                    dr = dt.NewRow();
                    dr["fieldname"] = cItm.Fieldname;
                    dr["datatype"] = cItm.DataType;
                    dt.Rows.Add(dr);
                }
                dt.AcceptChanges();

                dt.WriteXml(m_fieldFile);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                err = true;
            }
            return err;
        }
    }
}
