/*
 * Keeps per-form layout settings (the stored screen size, forms, their controls and grid columns)
 * in a typed DataSet that is read from and written to an XML file. ReadSettingsXml has to run
 * first: it creates or loads SettingsDs and makes sure there is a System row. The select and add
 * methods then set a chain of public cursor fields: Formular, then Steuerelement, then that
 * control's column rows, which later calls read. SavePropertyLayout and ReadPropertyLayout convert
 * between that table chain and per-group column dictionaries for a DataGridView. Most methods
 * report failure by returning true rather than throwing.
 */
using Belnotor.Applications.PMplus.Common;
using static Belnotor.Applications.PMplus.Common.EntityProperties;
using System;
using System.Windows.Forms;
using System.IO;
using System.Data;
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.Data
{
    /// <summary>
    /// Each select or add call overwrites the cursor fields, so callers read them right after the
    /// call that set them.
    /// </summary>
    public class ControlData
    {
        /// <summary>
        /// SettingsDs stays null until ReadSettingsXml assigns it; the other methods use it inside
        /// try blocks, so earlier calls end in their catch branches.
        /// </summary>
        public PMplusControlSettingsDs SettingsDs;
        public PMplusControlSettingsDs.SystemRow SystemItem = null;
        public PMplusControlSettingsDs.FormulareRow[] FormularList = null;
        public PMplusControlSettingsDs.FormulareRow Formular = null;
        public PMplusControlSettingsDs.SteuerelementeRow[] SteuerelementeList = null;
        public PMplusControlSettingsDs.SteuerelementeRow Steuerelement = null;
        public PMplusControlSettingsDs.SpaltenRow Spalte = null;
        /// <summary>
        /// Holds the column rows of the selected control, set by SelectSteuerelementByName. While
        /// it is null, SelectSpalteByIndex and SelectSpaltenAsArray end in the catch and return
        /// true.
        /// </summary>
        private PMplusControlSettingsDs.SpaltenRow[] m_spaltenList = null;
        /// <summary>
        /// Holds the same rows keyed by Spaltenindex; a form lookup that finds nothing sets it to
        /// null.
        /// </summary>
        public Dictionary<int, PMplusControlSettingsDs.SpaltenRow> SpaltenList = null;

        /// <summary>
        /// Captured once at construction; the System row methods query SystemInformation again
        /// instead of using these fields.
        /// </summary>
        public int MonitorWidth;
        public int MonitorHeight;
        public int MonitorCount;

        public DataView FormularDV;

        public ControlData()
        {
            this.MonitorWidth = SystemInformation.PrimaryMonitorSize.Width;
            this.MonitorHeight = SystemInformation.PrimaryMonitorSize.Height;
            this.MonitorCount = SystemInformation.MonitorCount;
        }

        /// <summary>
        /// Doubles single quotes so a name can sit inside a quoted DataTable.Select literal: a'b
        /// becomes a''b, giving the filter Formular = 'a''b'. Null passes through and concatenates
        /// as an empty string.
        /// </summary>
        private static string EscapeFilterValue(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        //systemowe

        public bool ReadSettingsXml(string settingsXmlFile)
        {
            // Returns true on failure. A missing file is first created by writing an empty
            // dataset, so ReadXml has a file to load. After that the result is the flag from
            // SelectSystemItems, and any exception gives true.
            bool error = false;
            try
            {
                if (File.Exists(settingsXmlFile) == false)
                {
                    this.SettingsDs = new PMplusControlSettingsDs();
                    error = this.WriteSettingsXml(settingsXmlFile);
                }
                // A fresh dataset replaces any earlier one, so cursor rows selected before still
                // belong to the old dataset until they are reselected.
                this.SettingsDs = new PMplusControlSettingsDs();
                this.SettingsDs.ReadXml(settingsXmlFile);
                // Marks the loaded rows unchanged, so IsModifiedAllSettingsTables reports only
                // edits made after loading.
                this.SettingsDs.AcceptChanges();
                error = this.SelectSystemItems();
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Commits every table before writing. After a successful write GetChanges returns null
        /// everywhere, deleted rows are gone, and RejectAllSettingsTables can no longer undo the
        /// saved edits.
        /// </summary>
        public bool WriteSettingsXml(string settingsXmlFile)
        {
            bool error = false;
            try
            {
                foreach (DataTable settingsDt in this.SettingsDs.Tables)
                {
                    settingsDt.AcceptChanges();
                }
                this.SettingsDs.AcceptChanges();
                this.SettingsDs.WriteXml(settingsXmlFile);
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Commits pending edits in memory without touching the file; after this they cannot be
        /// rejected.
        /// </summary>
        public bool UpdateAllSettingsTables()
        {
            bool error = false;
            try
            {
                foreach (DataTable dt in this.SettingsDs.Tables)
                {
                    if (dt.GetChanges() != null) dt.AcceptChanges();
                }
                this.SettingsDs.AcceptChanges();
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Restores each modified table to its state at the last load, write or commit: added rows
        /// are removed and deleted rows come back. Cursor fields are not reset, so reselect after
        /// calling this.
        /// </summary>
        public bool RejectAllSettingsTables()
        {
            bool error = false;
            try
            {
                foreach (DataTable dt in this.SettingsDs.Tables)
                {
                    if (dt.GetChanges() != null) dt.RejectChanges();
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// modified is set to true when any table has pending changes; the return value only
        /// reports whether the check itself failed.
        /// </summary>
        public bool IsModifiedAllSettingsTables(ref bool modified)
        {
            bool error = false;
            modified = false;
            try
            {
                foreach (DataTable dt in this.SettingsDs.Tables)
                {
                    if (dt.GetChanges() != null) modified = true;
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Uses the first System row and brings its screen size up to date. When there are no rows,
        /// or the selection throws, it adds a row with the current primary monitor size instead.
        /// </summary>
        public bool SelectSystemItems()
        {
            bool error = false;
            try
            {
                PMplusControlSettingsDs.SystemRow[] systemList = (PMplusControlSettingsDs.SystemRow[])this.SettingsDs.System.Select();
                if (systemList.Length > 0)
                {
                    this.SystemItem = systemList[0];
                    error = this.UpdateSystemItems();
                }
                else
                {
                    error = this.AddSystemItems();
                    this.SystemItem = null;
                }
            }
            catch
            {
                error = this.AddSystemItems();
            }
            return error;
        }
        /// <summary>
        /// The added row stays pending, so IsModifiedAllSettingsTables reports true until the row
        /// is committed or written.
        /// </summary>
        public bool AddSystemItems()
        {
            bool error = false;
            try
            {
                PMplusControlSettingsDs.SystemRow item = this.SettingsDs.System.NewSystemRow();
                item.Breite = SystemInformation.PrimaryMonitorSize.Width;
                item.Hoehe = SystemInformation.PrimaryMonitorSize.Height;
                this.SettingsDs.System.AddSystemRow(item);
                this.SystemItem = item;                
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Writes the current primary monitor size only when it differs, then calls AcceptChanges
        /// on the row, so a screen change by itself does not mark the settings modified. Example: a
        /// stored 1920x1080 on a 2560x1440 screen becomes 2560x1440 with no pending change. A null
        /// SystemItem ends in the catch.
        /// </summary>
        public bool UpdateSystemItems()
        {
            bool error = false;
            try
            {
                if (this.SystemItem.Hoehe != SystemInformation.PrimaryMonitorSize.Height
                    || this.SystemItem.Breite != SystemInformation.PrimaryMonitorSize.Width)
                {
                    this.SystemItem.Breite = SystemInformation.PrimaryMonitorSize.Width;
                    this.SystemItem.Hoehe = SystemInformation.PrimaryMonitorSize.Height;
                    this.SystemItem.AcceptChanges();
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }

        //formulare

        public bool SelectFormulareByName(string formular)
        {
            bool error = false;
            try
            {
                // Matches Formular exactly after quote escaping; with duplicate names the first
                // row is used, and its Steuerelemente child rows become the search list. A miss
                // clears the whole cursor chain, but a match leaves Steuerelement, Spalte and
                // SpaltenList from earlier calls as they were.
                PMplusControlSettingsDs.FormulareRow[] rows = (PMplusControlSettingsDs.FormulareRow[])
                    this.SettingsDs.Formulare.Select("Formular = '" + EscapeFilterValue(formular) + "'");
                if (rows.Length > 0)
                {
                    this.Formular = rows[0];
                    this.SteuerelementeList = this.Formular.GetSteuerelementeRows();
                }
                else
                {
                    this.Formular = null;
                    this.SteuerelementeList = null;
                    this.Steuerelement = null;
                    this.Spalte = null;
                    this.SpaltenList = null;
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Returns true without searching when no form is selected. The loop runs to the end, so
        /// with duplicate names the last match wins, and each match reloads the column rows and
        /// SpaltenList. When nothing matches, Steuerelement becomes null while the column lists
        /// from the previous control remain.
        /// </summary>
        public bool SelectSteuerelementByName(string element)
        {
            bool error = false;
            try
            {
                if (this.SteuerelementeList == null) return true;
                this.Steuerelement = null;
                foreach (PMplusControlSettingsDs.SteuerelementeRow row in this.SteuerelementeList)
                {
                    if (row.Steuerelement == element)
                    {
                        this.Steuerelement = row;
                        this.m_spaltenList = row.GetSpaltenRows();
                        this.SelectSpaltenAsArray();
                    }
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }

        //spalten

        public bool SelectSpalteByIndex(short index)
        {
            bool error = false;
            try
            {
                // Spalte is cleared first so a miss leaves it null; when several rows share the
                // index, the last one wins.
                this.Spalte = null;
                foreach (PMplusControlSettingsDs.SpaltenRow row in this.m_spaltenList)
                {
                    if (row.Spaltenindex == index)
                    {
                        this.Spalte = row;
                    }
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Builds SpaltenList keyed by Spaltenindex and keeps the first row for each index.
        /// Example: rows with indexes 0, 2, 2 give keys 0 and 2, where key 2 holds the first of the
        /// two rows.
        /// </summary>
        public bool SelectSpaltenAsArray()
        {
            bool error = false;
            try
            {
                this.SpaltenList = new Dictionary<int, PMplusControlSettingsDs.SpaltenRow>();
                foreach (PMplusControlSettingsDs.SpaltenRow row in this.m_spaltenList)
                {
                    if(this.SpaltenList.ContainsKey(row.Spaltenindex) == false)
                        this.SpaltenList.Add(row.Spaltenindex, row);
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }

        /// <summary>
        /// Returns true with exists set when the name is already present, so a caller has to check
        /// exists to tell a duplicate from a failure. Otherwise a new row is added and becomes
        /// Formular; SteuerelementeList is not refreshed.
        /// </summary>
        public bool AddFormulare(string newFormular, ref bool exists)
        {
            bool error = false;
            exists = false;
            try
            {
                PMplusControlSettingsDs.FormulareRow[] rows = (PMplusControlSettingsDs.FormulareRow[])this.SettingsDs.Formulare.Select("Formular = '" + EscapeFilterValue(newFormular) + "'");
                if (rows.Length > 0)
                {
                    exists = true;
                    return true;
                }
                exists = false;
                PMplusControlSettingsDs.FormulareRow row = this.SettingsDs.Formulare.NewFormulareRow();
                int formId = row.FormularId;
                row.Formular = newFormular;
                this.SettingsDs.Formulare.AddFormulareRow(row);
                this.Formular = row;
            }
            catch
            {
                error = true;
            }
            return error;
        }
        public bool AddSteuerelemente(string newElement, ref bool exists)
        {
            bool error = false;
            exists = false;
            try
            {
                // The duplicate check covers the whole Steuerelemente table, not only the selected
                // form, so a name used under another form counts as existing. The new row is
                // linked to Formular, which must be selected first; a null Formular ends in the
                // catch.
                PMplusControlSettingsDs.SteuerelementeRow[] rows = (PMplusControlSettingsDs.SteuerelementeRow[])this.SettingsDs.Steuerelemente.Select("Steuerelement = '" + EscapeFilterValue(newElement) + "'");
                if (rows.Length > 0)
                {
                    exists = true;
                    return true;
                }

                exists = false;
                PMplusControlSettingsDs.SteuerelementeRow  row = this.SettingsDs.Steuerelemente.NewSteuerelementeRow();
                int elemId = row.SteuerelementId;
                row.Steuerelement = newElement;
                row.FormularId = this.Formular.FormularId;
                this.SettingsDs.Steuerelemente.AddSteuerelementeRow(row);
                this.Steuerelement = row;
            }
            catch
            {
                error = true;
            }
            return error;
        }

        /// <summary>
        /// Creates a detached row in Spalte. The caller fills in Spaltenindex and SteuerelementId
        /// and then calls AddSpalte to insert it.
        /// </summary>
        public bool NewSpalte()
        {
            bool error = false;
            try
            {
                this.Spalte = this.SettingsDs.Spalten.NewSpaltenRow();
            }
            catch
            {
                this.Spalte = null;
                error = true;
            }
            return error;
        }
        public bool AddSpalte(ref bool exists)
        {
            bool error = false;
            exists = false;
            try
            {
                // Looks for a row with the same index under the same control. If one is found,
                // Spalte switches to that stored row, the detached row is dropped, and both exists
                // and the return value are true.
                PMplusControlSettingsDs.SpaltenRow[] rows = (PMplusControlSettingsDs.SpaltenRow[])
                    this.SettingsDs.Spalten.Select("Spaltenindex = " + this.Spalte.Spaltenindex.ToString()
                    + " and SteuerelementId = " + this.Spalte.SteuerelementId.ToString());
                if (rows.Length > 0)
                {
                    exists = true;
                    this.Spalte = rows[0];
                    return true;
                }
                exists = false;
                this.SettingsDs.Spalten.AddSpaltenRow(this.Spalte);
            }
            catch
            {
                error = true;
            }
            return error;
        }

        //properties col setup

        public bool SavePropertyLayout(Dictionary<CadObjectGroup, Dictionary<int, DataGridViewColumnItem>> prpColItems,
            string frmName, string dgvName)
        {
            bool error = false;
            try
            {
                // Finds or creates the form row, so the control rows below have a FormularId to
                // attach to.
                error = this.SelectFormulareByName(frmName);
                bool exists = false;
                if (this.Formular == null) 
                {
                    error = this.AddFormulare(frmName, ref exists);
                }

                // Collects the form's controls whose name starts with dgvName and is longer than
                // it, keyed by name; a repeated name makes Add throw, and the whole save returns
                // true.
                Dictionary<string, PMplusControlSettingsDs.SteuerelementeRow> existRowList =
                    new Dictionary<string,PMplusControlSettingsDs.SteuerelementeRow>();
                foreach (PMplusControlSettingsDs.SteuerelementeRow row in this.Formular.GetSteuerelementeRows())
                {
                    if (row.Steuerelement.Length > dgvName.Length && row.Steuerelement.Substring(0, dgvName.Length) == dgvName)
                    {
                        existRowList.Add(row.Steuerelement, row);
                    }
                }

                foreach (KeyValuePair<CadObjectGroup, Dictionary<int, DataGridViewColumnItem>> pItem in prpColItems)
                {
                    PMplusControlSettingsDs.SteuerelementeRow elemRow = null;
                    // Each group gets its own control row named dgvName, an underscore and the
                    // group's ToString. Example: grid with a group that prints as X gives grid_X.
                    string elemKey = dgvName + "_" + pItem.Key.ToString();
                    if (existRowList.ContainsKey(elemKey))
                    {
                        elemRow = existRowList[elemKey];
                    }
                    else
                    {
                        PMplusControlSettingsDs.SteuerelementeRow item = this.SettingsDs.Steuerelemente.NewSteuerelementeRow();
                        item.Steuerelement = elemKey;
                        item.FormularId = this.Formular.FormularId;
                        this.SettingsDs.Steuerelemente.AddSteuerelementeRow(item);
                        elemRow = item;
                    }
                    // Existing column rows are deleted and rebuilt from the dictionary, so columns
                    // missing from the input disappear from the settings.
                    foreach (PMplusControlSettingsDs.SpaltenRow row in elemRow.GetSpaltenRows())
                        row.Delete();
                    int sortIndex = -1;
                    int sortOrder = -1;
                    foreach (KeyValuePair<int, DataGridViewColumnItem> colItem in pItem.Value)
                    {
                        PMplusControlSettingsDs.SpaltenRow item = this.SettingsDs.Spalten.NewSpaltenRow();
                        item.SteuerelementId = elemRow.SteuerelementId;
                        item.Spaltenindex = colItem.Key;
                        item.Reihenfolge = colItem.Value.ColumnPosition;
                        item.Spaltenbreite = colItem.Value.ColumnWidth;
                        item.Sichtbarkeit = colItem.Value.ColumnVisible;
                        this.SettingsDs.Spalten.AddSpaltenRow(item);
                        // Only sort orders 1 and 2 count; when several columns carry one, the last
                        // in dictionary order is kept. If no column is sorted, the control's
                        // stored sort fields stay as they were.
                        if ((colItem.Value.ColumnSortorder == 1) || (colItem.Value.ColumnSortorder == 2))
                        {
                            sortIndex = colItem.Key;
                            sortOrder = colItem.Value.ColumnSortorder;
                        }
                    }
                    if (sortIndex > -1)
                    {
                        if (sortOrder == 1 || sortOrder == 2)
                        {
                            elemRow.Sortierungsspalte = sortIndex;
                            elemRow.Sortierungsfolge = Convert.ToInt16(sortOrder);
                            // Commits only this control row; the new and deleted column rows stay
                            // pending until the tables are committed or written.
                            elemRow.AcceptChanges();
                        }
                    }
                }
            }
            catch
            {
                error = true;
            }
            return error;
        }
        /// <summary>
        /// Returns an entry for every CadObjectGroup value, left empty for groups with no stored
        /// control. An unknown form gives an empty dictionary, and any exception gives null.
        /// </summary>
        public Dictionary<CadObjectGroup, Dictionary<int, DataGridViewColumnItem>> ReadPropertyLayout(
            string frmName, string dgvName)
        {
            Dictionary<CadObjectGroup, Dictionary<int, DataGridViewColumnItem>> prpColItems =
                new Dictionary<CadObjectGroup, Dictionary<int, DataGridViewColumnItem>>();
            try
            {
                this.SelectFormulareByName(frmName);
                if (this.Formular != null)
                {
                    Dictionary<string, PMplusControlSettingsDs.SteuerelementeRow> existRowList =
                        new Dictionary<string, PMplusControlSettingsDs.SteuerelementeRow>();
                    foreach (PMplusControlSettingsDs.SteuerelementeRow row in this.Formular.GetSteuerelementeRows())
                    {
                        // Uses the same prefix rule as SavePropertyLayout, so names saved there
                        // are found here.
                        if (row.Steuerelement.Length > dgvName.Length 
                            && row.Steuerelement.Substring(0, dgvName.Length) == dgvName)
                        {
                            existRowList.Add(row.Steuerelement, row);
                        }
                    }

                    foreach (CadObjectGroup objgrp in Enum.GetValues(typeof(CadObjectGroup)))
                    {
                        string elemKey = dgvName + "_" + objgrp.ToString();
                        Dictionary<int, DataGridViewColumnItem> colItems =
                            new Dictionary<int, DataGridViewColumnItem>();
                        if (existRowList.ContainsKey(elemKey))
                        {
                            PMplusControlSettingsDs.SteuerelementeRow elemRow = existRowList[elemKey];
                            int sortIndex = -1;
                            int sortOrder = -1;
                            // The sort is restored only when both fields are set and the order is
                            // 1 or 2; it is then applied to the column whose index matches
                            // Sortierungsspalte.
                            if (!elemRow.IsSortierungsfolgeNull() && !elemRow.IsSortierungsspalteNull())
                            {                                
                                if (elemRow.Sortierungsfolge == 1 || elemRow.Sortierungsfolge == 2)
                                {
                                    sortIndex = elemRow.Sortierungsspalte;
                                    sortOrder = Convert.ToInt32(elemRow.Sortierungsfolge);
                                }
                            }
                            foreach (PMplusControlSettingsDs.SpaltenRow row in elemRow.GetSpaltenRows())
                            {
                                DataGridViewColumnItem item = new DataGridViewColumnItem();
                                // Null fields keep the DataGridViewColumnItem defaults. A repeated
                                // Spaltenindex makes colItems.Add throw, so the method returns
                                // null.
                                if (!row.IsSichtbarkeitNull()) item.ColumnVisible = row.Sichtbarkeit;
                                if (!row.IsSpaltenbreiteNull()) item.ColumnWidth = row.Spaltenbreite;
                                if (!row.IsReihenfolgeNull()) item.ColumnPosition = row.Reihenfolge;
                                if (row.Spaltenindex == sortIndex) item.ColumnSortorder = sortOrder;
                                colItems.Add(row.Spaltenindex, item);
                            }
                        }
                        prpColItems.Add(objgrp, colItems);
                    }
                }
            }
            catch
            {
                prpColItems = null;
            }
            return prpColItems;
        }
    }
}
