/*
 * Looks up localized strings in an embedded string table, using a language key to choose the
 * table, and writes them onto WinForms controls. The table's ResourceManager is created lazily on
 * the first lookup and then shared by every method. Keys are a prefix such as "str" followed by a
 * tag, usually taken from a control's Tag. A value may hold "text|tooltip", which
 * GetRestValueByTag splits for the control and menu setters. SetFormResValues walks a form's
 * control tree, and the replace methods fill numbered #n# placeholders in the looked-up text.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Resources;
using System.Data;
using System.Linq;

namespace Belnotor.Applications.PMplus.Common
{
    public class Resource
    {
        /// <summary>
        /// Null until the first lookup or until InitStrResManager or LoadStrResManager runs; every
        /// lookup method creates it first if needed.
        /// </summary>
        private System.Resources.ResourceManager m_strResManager; 

        /// <summary>
        /// Used when a constructor gets an empty key, so new Resource(string.Empty) reads the "DE"
        /// table.
        /// </summary>
        private string m_languageKey = "DE";  

        /// <summary>
        /// A single ToolTip shared by every SetReplaceToolTipByControl call, so all replaced
        /// tooltips from this instance live on one component.
        /// </summary>
        private ToolTip m_replaceToolTip;

        /// <summary>
        /// Only stores the key; the resource manager is built on the first lookup with whatever key
        /// is current then.
        /// </summary>
        public Resource(string languageKey)
        {
            if (languageKey != string.Empty)
            {
                m_languageKey = languageKey;
            }
        }

        /// <summary>
        /// With initResManager true the manager is built at once for the given or default key, and
        /// a construction error shows the error box from InitStrResManager.
        /// </summary>
        public Resource(string languageKey, bool initResManager )
        {
            if (languageKey != string.Empty)
            {
                m_languageKey = languageKey;
            }
            if (initResManager)
            {
                this.InitStrResManager();
            }
        }

        public string LanguageKey
        {
            get
            {
                return this.m_languageKey;
            }
            // Changing the key does not touch an existing manager; lookups keep using the old
            // table until LoadStrResManager rebuilds it.
            set
            {
                this.m_languageKey = value;
            }
        }

        #region ResourceMethods

        // Vorsicht Paramter tagValue kommt immer ohne Prefix (str oder mss) !
        public string GetResStringValue(string tagValue, string defaultValue)
        {
            // The "str" prefix is added here, so a tag "Save" reads key "strSave"; both a missing
            // key (null) and an empty value fall back to defaultValue.
            string resText = GetResStringValue("str" + tagValue);
            if (string.IsNullOrEmpty(resText))
            {
                resText = defaultValue;
            }
            return resText;
        }
        
        // Vorsicht Paramter tagValue kommt immer ohne Prefix (str oder mss) !
        public string GetResStringValue(int tagValue )
        {
               // For example tag 105 reads key "str105"; a missing key returns null, with no
               // default.
               return GetResStringValue("str" + tagValue.ToString()); 
        }

        // Vorsicht Paramter tagValue kommt immer ohne Prefix (str oder mss) !
        public string GetResStringValue(int tagValue, string prfValue)
        {
            // The caller gives the prefix, so (7, "mss") reads key "mss7".
            return GetResStringValue(prfValue + tagValue.ToString());
        }

        public string GetResStringValue(string tagValue)
        {
            // Lazy creation here lets callers skip any explicit init; this overload adds no
            // prefix, so the caller passes the full key.
            if (m_strResManager == null)
            {
                this.InitStrResManager();
            }
            return m_strResManager.GetString(tagValue);
        }

        // Vorsicht Paramter tagValue kommt immer ohne Prefix (str oder mss) !
        public bool GetRestValueByTag(string tagValue, ref string textValue1, ref string textValue2)
        {
            // Uses the "str" prefix, so tag "Save" reads key "strSave".
            return GetRestValueByTag(tagValue, ref textValue1, ref textValue2, "str");
        }

        // Vorsicht Paramter tagValue kommt immer ohne Prefix (str oder mss) !
        // Wenn prfValue = str (String) muess dies nicht spezifiziert werden!
        public bool GetRestValueByTag(string tagValue, ref string textValue1, ref string textValue2, string prfValue)
        {
            bool blnErr = false;
            string tagValDiv = string.Empty;
            // An empty tag returns false before any lookup, and both ref values stay unchanged.
            if (tagValue != string.Empty)
            {
                tagValue = prfValue + tagValue;
                if (m_strResManager == null)
                {
                    this.InitStrResManager();
                }
                string tmpValue = m_strResManager.GetString(tagValue);
                // Returns true only when the key exists; a missing key returns false and leaves
                // both ref values unchanged.
                if (tmpValue != null)
                {
                    blnErr = true;
                    // Splits at the first "|": "Save|Stores the file" gives textValue1 "Save" and
                    // textValue2 "Stores the file". An empty side, as in "|Tip", leaves that ref
                    // value as the caller passed it.
                    int tmpPrf = tmpValue.IndexOf("|");
                    if (tmpPrf > -1)
                    {
                        tagValDiv = tmpValue.Substring(0, tmpPrf);
                        if (tagValDiv != "")
                        {
                            textValue1 = tagValDiv;
                        }
                        tagValDiv = tmpValue.Substring(tmpPrf + 1);
                        if (tagValDiv != "")
                        {
                            textValue2 = tagValDiv;
                        }
                    }
                    else
                    {
                        // With no separator the whole value is the text, and textValue2 is not
                        // touched.
                        textValue1 = tmpValue;
                    }
                }
                else
                {
                    blnErr = false;
                }
            }
            else
            {
                blnErr = false;
            }
            return blnErr;
        }

        /// <summary>
        /// Returns the lookup result, true when the key exists. A null Tag throws inside ToString,
        /// is caught, and also returns true.
        /// </summary>
        public bool SetControlResStringsbyControl(Control ctl)
        {
            bool blnErr = false;
            try
            {
                if (ctl.Tag.ToString() != string.Empty)
                {
                    string tagValDiv = string.Empty;
                    string tmpValue = string.Empty;
                    blnErr = GetRestValueByTag(ctl.Tag.ToString(), ref tmpValue, ref tagValDiv);
                    // The control's text and tooltip change only for non-empty parts, so a missing
                    // key leaves the control as it was.
                    if (tmpValue != string.Empty)
                    {
                        ctl.Text = tmpValue;
                    }
                    if (tagValDiv != string.Empty)
                    {
                        // Each call creates a new ToolTip component for the control.
                        ToolTip toolTip1 = new ToolTip();
                        toolTip1.SetToolTip(ctl, tagValDiv);
                    }
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        /// <summary>
        /// Same text/tooltip split as for controls, but the tooltip goes to the menu item's own
        /// ToolTipText, so no ToolTip component is needed.
        /// </summary>
        public bool SetToolStripResStringsbyControl(ToolStripMenuItem tStripItem)
        {
            bool blnErr = false;
            try
            {
                if (tStripItem.Tag.ToString() != string.Empty)
                {
                    string tagValDiv = string.Empty;
                    string tmpValue = string.Empty;
                    blnErr = GetRestValueByTag(tStripItem.Tag.ToString(), ref tmpValue, ref tagValDiv);
                    if (tmpValue != string.Empty)
                    {
                        tStripItem.Text = tmpValue;
                    }
                    if (tagValDiv != string.Empty)
                    {
                        tStripItem.ToolTipText = tagValDiv;
                    }
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;

        }

        /// <summary>
        /// Liste von tags wird aufgelöst und wieder in die Liste gespeichert ! 
        /// </summary>
        public bool GetResListValues(ref List<string> tagValues)
        {
            bool blnErr = false;
            try
            {
                if (m_strResManager == null)
                {
                    this.InitStrResManager();
                }
                // Replaces each entry in place with the text for "str" + entry. Entries whose key
                // is missing or empty keep their tag, so the list can mix translated and raw
                // values.
                for (int i = 0; i < tagValues.Count; i++)
                {
                    string tmpValue = m_strResManager.GetString("str" + tagValues[i]);
                    if (!string.IsNullOrEmpty(tmpValue))
                    {
                        tagValues[i] = tmpValue;
                    }
                }

            }
            catch
            {
                blnErr = true;
            }
            return blnErr;

        }

        public bool GetResDictValues(ref Dictionary<int, string> tagValues)
        {
            bool blnErr = false;
            try
            {
                if (m_strResManager == null)
                {
                    this.InitStrResManager();
                }

                // The keys are copied to a list first, because assigning a value while enumerating
                // the Keys collection itself would invalidate the enumerator.
                foreach (var item in tagValues.Keys.ToList())
                {
                    // The value, not the key, is the tag: {3: "Save"} reads "strSave" and becomes
                    // {3: translated text}.
                    string tmpValue = m_strResManager.GetString("str" + tagValues[item]);
                    if (!string.IsNullOrEmpty(tmpValue))
                    {
                        tagValues[item] = tmpValue;
                    }
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        public bool GetResDictStringValues(ref Dictionary<string, string> tagValues)
        {
            bool blnErr = false;
            try
            {
                if (m_strResManager == null)
                {
                    this.InitStrResManager();
                }

                foreach (var item in tagValues.Keys.ToList())
                {
                    // Here the key is the full resource name with no prefix added, and only the
                    // value is replaced.
                    string tmpValue = m_strResManager.GetString(item);
                    if (!string.IsNullOrEmpty(tmpValue))
                    {
                        tagValues[item] = tmpValue;
                    }
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        #endregion

        #region ResourceLoad

        /// <summary>
        /// StrResManger Property Getter
        /// </summary>
        public System.Resources.ResourceManager StrResManager
        {
            get
            {
                // Calling InitStrResManager on each get is cheap after the first time, because it
                // creates a manager only while the field is null.
                this.InitStrResManager();
                return m_strResManager;
            }
        }

        /// <summary>
        /// Ressource Stringtable Manager wird geladen !
        /// </summary>
        public bool LoadStrResManager()
        {
            // Always builds a new manager and replaces any existing one, so this is the call that
            // makes a changed LanguageKey take effect. For key "EN" the base name is
            // Belnotor.Applications.PMplus.Common.StringResEN. The constructor does not read the
            // resources, so a missing table shows up as a MissingManifestResourceException at the
            // first GetString, not in this catch.
            bool blnErr = false;
            try
            {
                m_strResManager = new System.Resources.ResourceManager("Belnotor.Applications.PMplus.Common.StringRes" + m_languageKey, System.Reflection.Assembly.GetExecutingAssembly());
            }
            catch
            {
                blnErr = true;
                MessageBox.Show("Error: Resourcen-File", "PM+ - Error", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            return blnErr;
        }

        /// <summary>
        /// Ressource Stringtable Manager wird geladen, falls noch nicht vorhanden !
        /// </summary>
        private bool InitStrResManager()
        {
            bool blnErr = false;
            try
            {
                if (m_strResManager == null)
                {
                    // Same base name as LoadStrResManager, but built only once. The first creation
                    // fixes the table until LoadStrResManager replaces it.
                    m_strResManager = new System.Resources.ResourceManager("Belnotor.Applications.PMplus.Common.StringRes" + m_languageKey, System.Reflection.Assembly.GetExecutingAssembly());
                }
            }
            catch
            {
                // Any error is reported to the user with a message box and signalled by returning
                // true.
                blnErr = true;
                MessageBox.Show("Error: Resourcen-File", "PM+ - Error", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            return blnErr;
        }

        #endregion

        #region ResourceLanguage

        /// <summary>
        /// DataTable für die Ressource mit Sprachen wird aus der Ressource geladen !
        /// </summary>
        public DataTable GetLanguageDataTable()
        {
            DataTable languages = new DataTable("languages");
            try
            {
                DataColumn dColumn = null;
                dColumn = new DataColumn("key");
                languages.Columns.Add(dColumn);
                dColumn = new DataColumn("description");
                languages.Columns.Add(dColumn);
                DataRow dRow = null;

                // The language list is a separate "Languages" resource, independent of the current
                // language key.
                System.Resources.ResourceManager m_langResManager = new System.Resources.ResourceManager("Belnotor.Applications.PMplus.Common.Languages", System.Reflection.Assembly.GetExecutingAssembly());
                // Reads the set for the current UI culture, creating it if needed and falling back
                // to parent cultures.
                System.Resources.ResourceSet resourceSet = m_langResManager.GetResourceSet(System.Globalization.CultureInfo.CurrentCulture, true, true);

                string strLangKey = string.Empty;
                string description = string.Empty;

                foreach (System.Collections.DictionaryEntry item in resourceSet)
                {
                    strLangKey = item.Key.ToString();
                    // Only entries with keys of at most three characters count as languages, so
                    // "DE" or "EN" become rows and longer keys are skipped.
                    if (strLangKey.Length <= 3)
                    {
                        description = item.Value.ToString();
                        dRow = languages.NewRow();
                        dRow["key"] = strLangKey;
                        dRow["description"] = description;
                        languages.Rows.Add(dRow);
                    }
                }

            }
            catch
            {
                // After an error the table is still returned, with whatever rows were added before
                // the failure.
                MessageBox.Show("Error: Language-Resource", "PM+ - Error", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            return languages;
        }

        /// <summary>
        /// DataView f√ºr die Ressource mit Sprachen wird Dataview aus der Ressource geladen !
        /// </summary>
        public DataView GetLanguageDataView()
        {
            DataView langView = null;
            try
            {
                langView = new DataView(this.GetLanguageDataTable());
                if (langView != null)
                {
                    // Sorting by the key column gives, for example, "DE" before "EN" in a bound
                    // list.
                    langView.Sort = "key ASC";
                }
            }
            catch
            {
                MessageBox.Show("Error: Language-Resource", "PM+ - Error", MessageBoxButtons.OK, MessageBoxIcon.Stop);
            }
            return langView;
        }

        #endregion

        #region ResourceDynamic

        public string GetReplaceStringByList(string strValue, List<string> strValues)
        {
            string strResValue = strValue;
            try
            {
                int intCount = 1;
                string strReplace;
                // Placeholders are numbered from 1 in list order: "File #1# of #2#" with ["3",
                // "7"] gives "File 3 of 7". The passes run in turn, so an inserted value that
                // itself contains a later placeholder such as "#2#" is replaced too.
                foreach (string item in strValues)
                {
                    strReplace = "#" + intCount.ToString() + "#";
                    strResValue = strResValue.Replace(strReplace, item);
                    intCount++;
                }
            }
            catch
            {
                // On an exception the caller gets the unchanged input string back, not a partly
                // replaced one.
                strResValue = strValue;
            }
            return strResValue;
        }

        public string GetReplaceStringByString(string strValue, string strValueNew)
        {
            List<string> strList = new List<string>();
            strList.Add(strValueNew);
            return this.GetReplaceStringByList(strValue, strList);
        }

        public bool ReplaceResStringsByControl(string strValue, Control ctl)
        {
            List<string> strNewValues = new List<string>();
            strNewValues.Add(strValue);
            // A single value fills only placeholder #1#.
            return this.ReplaceResStringsByControl(strNewValues, ctl);

        }

        public bool ReplaceResStringsByControl(List<string> strValues, Control ctl)
        {
            bool blnErr = false;
            try
            {
                int intCount = 1;
                string strReplace;
                foreach (string item in strValues)
                {
                    strReplace = "#" + intCount.ToString() + "#";
                    // Works on the control's current Text, so the placeholders must still be
                    // present. After a first call they are gone, and a second call with new values
                    // changes nothing.
                    ctl.Text = ctl.Text.Replace(strReplace, item);
                    intCount++;
                }

            }
            catch
            {
                blnErr = true;
            }
            return blnErr;

        }

        public bool SetReplaceToolTipByControl(string strValue, Control ctl, string strResValue)
        {
            List<string> strNewValues = new List<string>();
            strNewValues.Add(strValue);
            return this.SetReplaceToolTipByControl(strNewValues, ctl, strResValue);

        }

        public bool SetReplaceToolTipByControl(List<string> strValues, Control ctl, string strResValue)
        {
            bool blnErr = false;
            try
            {
                // An empty key falls back to the control's Tag; a null Tag throws, is caught, and
                // returns true.
                if (strResValue == string.Empty)
                {
                    strResValue = ctl.Tag.ToString();
                }
                if (strResValue != string.Empty)
                {
                    if (m_strResManager == null)
                    {
                        this.InitStrResManager();
                    }
                    // A missing key gives null, which passes the empty check and then throws at
                    // IndexOf, so the method returns true without setting a tooltip.
                    string tmpValue = m_strResManager.GetString("str" + strResValue);
                    if (tmpValue != string.Empty)
                    {
                        string resValue = string.Empty;
                        int tmpPrf = tmpValue.IndexOf("|");
                        // Only the part after "|" is used, because the tooltip is the second half
                        // of a "text|tooltip" value; a value without a separator is used whole.
                        if (tmpPrf > -1)
                        {
                            resValue = tmpValue.Substring(tmpPrf + 1);
                        }
                        else
                        {
                            resValue = tmpValue;
                        }
                        resValue = this.GetReplaceStringByList(resValue, strValues);
                        if (m_replaceToolTip == null)
                        {
                            m_replaceToolTip = new ToolTip();
                        }
                        m_replaceToolTip.SetToolTip(ctl, resValue);
                    }
                }
                else
                {
                    blnErr = true;
                }
            }
            catch
            {
                blnErr = true;
            }
            return blnErr;
        }

        #endregion

        #region FormValues

        /// <summary>
        /// The manager is created first, then the form's own caption is set, then every nested
        /// control; the return value is always false.
        /// </summary>
        public bool SetFormResValues(Form frm)
        {
            bool blnErr = false;
            this.InitStrResManager();
            this.SetControlResStringsbyControl(frm);
            this.SetControlResValues(frm);
            return blnErr;
        }

        private void SetControlResValues(Control container)
        {
            foreach (Control ctl in container.Controls)
            {
                if (ctl.Tag != null)
                {
                    // The MenuStrip is found by type name, and its items are translated through
                    // their own Tags rather than its Text. It is reached only when the strip
                    // itself has a non-null Tag.
                    if (ctl.GetType().Name == "MenuStrip")
                    {
                        MenuStrip tmpCtl = (MenuStrip)ctl;
                        this.SetMenuStripResValues(tmpCtl.Items);
                    }
                    else
                    {
                        this.SetControlResStringsbyControl(ctl);
                    }
                }
                // The recursion runs for every control, tagged or not, so tagged controls inside
                // untagged panels are still translated.
                SetControlResValues(ctl);
            }
        }

        private void SetMenuStripResValues(ToolStripItemCollection items)
        {
            string tmpValue = string.Empty;
            string tagValDiv = string.Empty;
            for (int i = 0; i <= items.Count - 1; i++)
            {
                if (items[i] is ToolStripMenuItem)
                {
                    if (items[i].Tag != null)
                    {
                            // The buffers are reset for each item; otherwise a missing key would
                            // copy the previous item's text.
                            tagValDiv = string.Empty;
                            tmpValue = string.Empty;
                            this.GetRestValueByTag(items[i].Tag.ToString(), ref tmpValue, ref tagValDiv, "str");
                            // Text and tooltip are always assigned, so a tagged item whose key is
                            // missing ends up with empty text.
                            items[i].Text = tmpValue;
                            items[i].ToolTipText = tagValDiv;
                    }
                    // Sub-menus are handled depth-first, whether or not the parent item has a Tag;
                    // items that are not ToolStripMenuItem, such as separators, are skipped.
                    this.SetMenuStripResValues(((ToolStripMenuItem)items[i]).DropDownItems);
                }
            }
        }

        #endregion
    }
}
