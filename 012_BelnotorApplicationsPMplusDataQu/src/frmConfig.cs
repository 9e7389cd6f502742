/*
 * Windows Forms dialog where a user picks a data source (SQL Server with Windows authentication,
 * or an Access .mdb file through the Jet OLE DB provider), then a server, a database and a table.
 * It lists the table's columns and saves the choice through ConfigData. It can also run stored
 * queries without showing any UI. StartAction picks the mode. FillData replays a stored
 * configuration into the controls by running the Read* methods in cascade order, each filling the
 * next list and enabling the next row of controls. m_cfItem and m_fieldList are the shared state:
 * GetConfigItem refreshes m_cfItem from the controls, GenerateSqlText builds a SELECT from it, and
 * ExecuteQuery runs one such SELECT per stored query item and saves the first non-empty row.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Globalization;

namespace Belnotor.Applications.PMplus.DataQuery
{
    /// <summary>
    /// One class serves two roles: a modal editor (actions "c", "d", "a") and a query runner ("q",
    /// "f") that only uses the controls as a holder for the current server, database and table.
    /// Most methods return true on error and false on success.
    /// </summary>
    public class frmConfig : System.Windows.Forms.Form
    {
        private System.Windows.Forms.ToolTip cfgToolTip;
        private System.Windows.Forms.ComboBox cboDataSource;
        private System.Windows.Forms.Label lblDataSource;
        private System.Windows.Forms.ComboBox cboServer;
        private System.Windows.Forms.Label lblServer;
        private System.Windows.Forms.ComboBox cboDatabase;
        private System.Windows.Forms.Label lblDatabase;
        private System.Windows.Forms.ComboBox cboTable;
        private System.Windows.Forms.Label lblTable;
        private System.Windows.Forms.Label lblFilter;
        private System.Windows.Forms.TextBox txtDatabase;
        private System.Windows.Forms.Button cmdMdbFile;
        private System.Windows.Forms.Button cmdServer;
        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdAdd;
        private System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.Button cmdSave;
        private System.Windows.Forms.Button cmdHelp;
        private System.Windows.Forms.Button cmdSQL;
        private System.Windows.Forms.ListBox lstFields;
        private System.Windows.Forms.Button cmdQuery;

        /// <summary>
        /// Created from the config path in the constructor and read at once. Every read and write
        /// of configuration, field and query data goes through it.
        /// </summary>
        private ConfigData m_cfData = null;
        /// <summary>
        /// The configuration being edited or run. FillData and ExecuteQueryByItem assign it, and
        /// GetConfigItem overwrites it from the controls. GenerateSqlText reads its DataSource to
        /// pick the date literal form.
        /// </summary>
        private ConfigItem m_cfItem = null;
        /// <summary>
        /// Cache of the network server enumeration. It is filled on the first ReadSqlServerData
        /// call and reused afterwards, so later browse clicks skip the slow enumeration.
        /// </summary>
        private DataTable m_dtSqlServer = null;
        /// <summary>
        /// Columns of the selected table, keyed by name without regard to case. ReadSqlServerFields
        /// and ReadMdbFields rebuild it, and it stays null until a table has been read.
        /// </summary>
        private Dictionary<string, FieldItem> m_fieldList = null;
        /// <summary>
        /// Localized text that cmdServer_Click shows in the server box while enumeration blocks the
        /// UI.
        /// </summary>
        private string m_wait = string.Empty;
        private string m_mdbSelectTitle = string.Empty;
        private string m_mdbSelectFilter = string.Empty;
        /// <summary>
        /// Compared with txtDatabase.Text by the Mdb readers, which only connect when the two
        /// differ.
        /// </summary>
        private string m_curDatabase = string.Empty;
        /// <summary>
        /// Server whose database list is loaded. ReadSqlServerDatabases reloads only when
        /// cboServer.Text differs from it, so repeated validation of the same server keeps the
        /// list.
        /// </summary>
        private string m_curServer = string.Empty;
        private string m_firstItm = string.Empty;
        private Resource m_res = null;
        private string m_languageKey = "DE";
        private string m_configPath = string.Empty;
        /// <summary>
        /// Set by InitConfigItem. While it is non-null, FillData uses it instead of reading a
        /// stored item by id.
        /// </summary>
        private ConfigItem m_initConfigItem = null;
        /// <summary>
        /// True for actions "d" and "a". It makes Save and OK call WriteSingleConfigData instead of
        /// SaveConfigDataItem.
        /// </summary>
        private bool m_singleConfig = false;
        private string m_filterString = string.Empty;
        private System.ComponentModel.IContainer components = null;
        
        /// <summary>
        /// InitializeComponent must run first so every control exists before Resource localizes
        /// them. The config store is read last, after the controls are reset, so that a later
        /// FillData finds both ready.
        /// </summary>
        public frmConfig(string languageKey, string configPath)
        {
            InitializeComponent();
            m_languageKey = languageKey;
            m_configPath = configPath;
            m_res = new Resource(languageKey, cfgToolTip);
            m_res.ResValues(this);
            m_res.ResValues(cboDataSource);
            m_res.ResValues(lblDataSource);
            m_res.ResValues(cboServer);
            m_res.ResValues(lblServer);
            m_res.ResValues(cboDatabase);
            m_res.ResValues(txtDatabase);
            m_res.ResValues(lblDatabase);
            m_res.ResValues(cboTable);
            m_res.ResValues(lblTable);
            m_res.ResValues(lblFilter);
            m_res.ResValues(cmdMdbFile);
            m_res.ResValues(cmdServer);
            m_res.ResValues(cmdAdd);
            m_res.ResValues(cmdOK);
            m_res.ResValues(cmdCancel);
            m_res.ResValues(cmdSave);
            m_res.ResValues(cmdHelp);
            m_res.ResValues(cmdSQL);
            m_res.ResValues(cmdQuery);

            m_wait = m_res.GetResString(1060);
            m_mdbSelectTitle = m_res.GetResString(1061);
            m_mdbSelectFilter = m_res.GetResString(1062);

            // The SQL Server and Access inputs share one position on the form.
            // cboDataSource_SelectedIndexChanged shows the set that matches the chosen source.
            cboDatabase.Visible = false;
            cmdMdbFile.Visible = false;
            cmdServer.Visible = false;

            // Everything below the data source row starts disabled. The cascade enables each row
            // only after the row above it has loaded.
            DisabledInputCtls();
            InitInputCtls();
            m_cfData = new ConfigData(configPath);
            m_cfData.ReadConfigData();

            InitDataGrid();
        }

        private void InitDataGrid()
        {

        }

        /// <summary>
        /// Builds a preset item that FillData later prefers over the stored one. dataSource must
        /// parse as an integer: "1" gives source 1, while "x" makes Convert throw, clears the
        /// preset and returns true.
        /// </summary>
        public bool InitConfigItem(string dataSource, string serverDb, string dataBase, string dataTable)
        {
            bool retValue = false;

            try
            {
                m_initConfigItem = new ConfigItem(Convert.ToInt32(dataSource), serverDb, dataBase, dataTable);
            }
            catch
            {
                m_initConfigItem = null;
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Only stored and returned by the code here.
        /// </summary>
        public string FilterString
        {
            get
            {
                return m_filterString;
            }
            set
            {
                m_filterString = value;
            }
        }

        /// <summary>
        /// Each entry has the form "Name (Type)", for example "Amount (int)". GetFieldnameByItem
        /// strips that suffix again. A null m_fieldList leaves the list empty.
        /// </summary>
        private void FillFieldDataTable()
        {
            lstFields.Items.Clear();

            if (m_fieldList != null)
            {
                foreach (FieldItem fldItm in m_fieldList.Values)
                {
                    lstFields.Items.Add(fldItm.Fieldname + " (" + fldItm.DataType + ")");
                }                
            }
        }

        /// <summary>
        /// Full reset, used when the data source changes: server, database, path and table are all
        /// cleared.
        /// </summary>
        private void InitInputCtls()
        {
            cboServer.Text = string.Empty;
            cboDatabase.Text = string.Empty;
            txtDatabase.Text = string.Empty;
            cboTable.Text = string.Empty;
            cboDatabase.SelectedIndex = -1;
            cboTable.SelectedIndex = -1;
            FillFieldDataTable();
        }

        /// <summary>
        /// Lighter reset for a new .mdb file: the path and server stay, and only the selections
        /// below them are cleared.
        /// </summary>
        private void InitInputCtlsMdb()
        {
            cboTable.Text = string.Empty;
            cboDatabase.SelectedIndex = -1;
            cboTable.SelectedIndex = -1;
            FillFieldDataTable();
        }

        private void DisabledInputCtls()
        {
            EnabledInputCtls(false, false, false, false, false);
        }

        /// <summary>
        /// The flags follow the cascade server, database, table, fields. bOutField also gates OK,
        /// Save and SQL, so none of them can act before a table's columns are loaded. A false
        /// bOutField also empties the column list.
        /// </summary>
        private void EnabledInputCtls(bool bServer, bool bDatabase, bool bTable, 
                   bool bOutField, bool bFilter)
        {
            cboServer.Enabled = bServer;
            lblServer.Enabled = bServer;
            cboDatabase.Enabled = bDatabase;
            txtDatabase.Enabled = bDatabase;
            lblDatabase.Enabled = bDatabase;
            cmdMdbFile.Enabled = bDatabase;
            cboTable.Enabled = bTable;
            lblTable.Enabled = bTable;
            lblFilter.Enabled = bOutField;
            lstFields.Enabled = bOutField;
            cmdOK.Enabled = bOutField;
            cmdSave.Enabled = bOutField;
            cmdSQL.Enabled = bOutField;

            if (!bOutField)
                lstFields.Items.Clear();
        }

        /// <summary>
        /// Codes: "q" runs all stored queries, "f" loads a config and writes its field list without
        /// showing the form, and "c" opens the editor. "d" opens it in single-config mode, and "a"
        /// does the same and writes the field list after the dialog closes. An unknown code does
        /// nothing and returns false. Exceptions are shown and turn into true.
        /// </summary>
        public bool StartAction(string appAction, string activeConfig)
        {
            bool bError = false;

            try
            {
                switch (appAction)
                {
                    case "q":
                        // query data
                        bError = ExecuteQuery();
                        break;

                    case "f":
                        FillDataById(activeConfig);

                        // FillDataById leaves m_fieldList null when the config or its table cannot
                        // be read. An empty dictionary is written in that case.
                        if (m_fieldList == null)
                            m_fieldList = new Dictionary<string, FieldItem>(StringComparer.OrdinalIgnoreCase);

                        m_cfData.WriteConfigFields(m_fieldList);
                        break;

                    case "c":
                        FillDataById(activeConfig);
                        // ShowDialog blocks until the form closes, so for "a" the fields written
                        // afterwards are those of the last table the user picked.
                        ShowDialog();
                        break;

                    case "d":
                        m_singleConfig = true;
                        FillDataById(activeConfig);
                        ShowDialog();
                        break;

                    case "a":
                        m_singleConfig = true;
                        FillDataById(activeConfig);
                        ShowDialog();

                        if (m_fieldList == null)
                            m_fieldList = new Dictionary<string, FieldItem>(StringComparer.OrdinalIgnoreCase);

                        m_cfData.WriteConfigFields(m_fieldList);
                        break;
                }
            }
            catch (Exception ex)
            {
                bError = true;
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            return bError;
        }

        /// <summary>
        /// Bracket quoting, which both SQL Server and Access accept. A closing bracket inside the
        /// name is doubled, so a]b becomes [a]]b].
        /// </summary>
        private string QuoteName(string name)
        {
            return "[" + name.Replace("]", "]]") + "]";
        }

        /// <summary>
        /// Checks the value with the invariant culture but returns the trimmed original text rather
        /// than a reformatted number: " 12.5 " gives "12.5". "1,5" fails because Float style allows
        /// no group separators. "NaN" and "Infinity" do parse, so they are rejected explicitly.
        /// Null becomes empty and fails.
        /// </summary>
        private string NumericLiteral(string value)
        {
            double number;
            string text = (value ?? string.Empty).Trim();

            if (!double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, out number)
                || double.IsNaN(number) || double.IsInfinity(number))
            {
                throw new FormatException("Invalid numeric filter value.");
            }

            return text;
        }

        /// <summary>
        /// Access date literal: the value v becomes #v#. Text containing '#' is rejected so the
        /// literal cannot be closed early.
        /// </summary>
        private string DateLiteral(string value)
        {
            string text = value ?? string.Empty;

            if (text.IndexOf('#') > -1)
            {
                throw new FormatException("Invalid date filter value.");
            }

            return "#" + text + "#";
        }

        /// <summary>
        /// Items with FieldType 0 become output columns, and every other item becomes an equality
        /// filter. When filterQuery is non-empty, the filter items are ignored and filterQuery is
        /// appended verbatim as the WHERE clause. The result is empty when there is no output
        /// column, when there is no filter, or when any value fails to convert (an error box is
        /// shown). So this never returns an unfiltered query.
        /// </summary>
        private string GenerateSqlText(List<FieldItem> fldItems, string filterQuery)
        {
            string retValue = string.Empty;

            try
            {
                string queryFields = string.Empty;
                string filterFields = string.Empty;
                bool bValidQuery = false;
                bool bHasFilter = false;

                // Refreshes m_cfItem from the controls, so the DataSource test in the date branch
                // matches the source currently selected.
                GetConfigItem();

                foreach (FieldItem fldItm in fldItems)
                {
                    if (fldItm.FieldType == 0)
                    {
                        // output fields
                        bValidQuery = true;
                        queryFields += QuoteName(fldItm.Fieldname) + ", ";
                    }
                    else
                    {
                        if (filterQuery == string.Empty)
                        {
                            // filter fields
                            bHasFilter = true;
                            // The SqlType code picks the literal form: "C" is a quoted string, "D"
                            // a # date on Access and a quoted 'yyyy-MM-dd' date on SQL Server, and
                            // anything else must parse as a number.
                            string strType = fldItm.SqlType;

                            switch (fldItm.SqlType)
                            {
                                case "C":
                                    strType = "'" + (fldItm.FieldValue ?? string.Empty).Replace("'", "''") + "'";
                                    break;

                                case "D":
                                    if (m_cfItem.DataSource == 1)
                                        strType = DateLiteral(fldItm.FieldValue);
                                    else
                                    {
                                        // Parsed with the invariant culture. A midnight value is
                                        // written date-only, and any other value with time of day.
                                        // A parse failure throws into the catch below.
                                        DateTime date = DateTime.Parse(fldItm.FieldValue ?? string.Empty, CultureInfo.InvariantCulture);
                                        strType = "'" + date.ToString(date.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) + "'";
                                    }
                                    break;

                                default:
                                    strType = NumericLiteral(fldItm.FieldValue);
                                    break;
                            }

                            // Each condition ends in " AND ", and the tail is cut off after the
                            // loop.
                            filterFields += QuoteName(fldItm.Fieldname) + "=" + strType + " AND ";
                        }
                    }
                }

                // Drops the trailing ", " (two characters): "[A], [B], " becomes "[A], [B]".
                if (queryFields.Length > 2)
                    queryFields = queryFields.Substring(0, queryFields.Length - 2);

                // Drops the trailing " AND " (five characters): "[Id]=5 AND " becomes "[Id]=5".
                if (filterFields.Length > 5)
                    filterFields = filterFields.Substring(0, filterFields.Length - 5);

                retValue = "SELECT " + queryFields;
                retValue += " FROM " + QuoteName(cboTable.Text);

                if (filterQuery != string.Empty)
                {
                    // specific filter query
                    bHasFilter = true;
                    retValue += " WHERE " + filterQuery;
                }
                else
                {
                    // associated config filter
                    retValue += " WHERE " + filterFields;
                }

                // Without a filter the text ends in a bare " WHERE ", and without outputs the
                // column list is empty. Both cases are cleared here.
                if (!bHasFilter || !bValidQuery)
                {
                    retValue = string.Empty;
                }

            }
            catch
            {
                retValue = string.Empty;
                MessageBox.Show(m_res.GetResString(2505), m_res.GetResString(2504), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }


            return retValue;
        }

        /// <summary>
        /// Unfiltered SELECT * over the current table, used only for the SQL preview button.
        /// </summary>
        private string GenerateSqlText()
        {
            string retValue = string.Empty;

            try
            {
                retValue = "SELECT * FROM " + QuoteName(cboTable.Text);
            }
            catch
            {
                retValue = string.Empty;
                MessageBox.Show(m_res.GetResString(2505), m_res.GetResString(2504), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            return retValue;
        }

        /// <summary>
        /// Enumerates SQL Server instances visible on the network. Rows are read from the cache on
        /// repeat calls, and the combo is refilled each time. Returns true on error.
        /// </summary>
        private bool ReadSqlServerData()
        {
            bool retValue = false;

            try
            {
                if (m_dtSqlServer == null)
                {
                    System.Data.Sql.SqlDataSourceEnumerator instance = System.Data.Sql.SqlDataSourceEnumerator.Instance;
                    m_dtSqlServer = instance.GetDataSources();
                }

                cboServer.Items.Clear();

                foreach (System.Data.DataRow rw in m_dtSqlServer.Rows)
                {
                    // Path.Combine joins host and instance with a backslash, giving HOST\INSTANCE.
                    // An empty instance name leaves just the host. Duplicate entries are skipped
                    // below.
                    string serverValue = System.IO.Path.Combine(rw["servername"].ToString(), rw["instancename"].ToString());
                    if (!cboServer.Items.Contains(serverValue))
                    {
                        cboServer.Items.Add(serverValue);
                    }
                }
            }
            catch
            {
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Runs on every server selection and validation. Only a changed server text clears
        /// everything below it and queries the server's database list with integrated security.
        /// Either way the database row is enabled when the list has entries. After cmdServer_Click
        /// disables it for an unchanged server, this call only re-enables it.
        /// </summary>
        private bool ReadSqlServerDatabases()
        {
            bool retValue = false;
            SqlConnection myConn = null;

            try
            {
                if (m_curServer != cboServer.Text)
                {
                    cboDatabase.Items.Clear();
                    cboDatabase.Enabled = false;
                    lblDatabase.Enabled = false;
                    cboTable.Items.Clear();

                    lblTable.Enabled = false;
                    cboTable.Enabled = false;    
                    FillFieldDataTable();
                    lblFilter.Enabled = false;
                    lstFields.Enabled = false;
                    lstFields.Items.Clear();
                    cmdOK.Enabled = false;
                    cmdSave.Enabled = false;
                    cmdSQL.Enabled = false;

                    m_curServer = cboServer.Text;
                    string connectionString = "Data Source=" + cboServer.Text + "; Integrated Security=True;";

                    myConn = new SqlConnection(connectionString);
                    myConn.Open();

                    // The "Databases" schema collection has one row per database, with its name in
                    // database_name.
                    DataTable dtCatalog = myConn.GetSchema("Databases");
                    myConn.Close();

                    foreach (System.Data.DataRow rw in dtCatalog.Rows)
                    {
                        cboDatabase.Items.Add(rw["database_name"]);
                    }
                }

                if (cboDatabase.Items.Count > 0)
                {
                    cboDatabase.Enabled = true;
                    lblDatabase.Enabled = true;
                }
            }
            catch
            {
                retValue = true;
            }

            // Cleanup runs in its own try so a failing Close cannot change the result already
            // decided above.
            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// Lists the tables of the chosen database. Column 2 of the "Tables" schema row holds the
        /// table name, and rows are not filtered by table type. The row is enabled only when names
        /// were found.
        /// </summary>
        private bool ReadSqlServerTables()
        {
            bool retValue = false;
            SqlConnection myConn = null;

            try
            {
                cboTable.Items.Clear();
                cboTable.Enabled = false;
                lblTable.Enabled = false;
                string connectionString = "Data Source=" + cboServer.Text + ";Initial Catalog=" + cboDatabase.Text + ";Integrated Security=True";

                myConn = new SqlConnection(connectionString);
                myConn.Open();

                DataTable dtTables = myConn.GetSchema("Tables");
                myConn.Close();

                foreach (System.Data.DataRow rw in dtTables.Rows)
                {
                    cboTable.Items.Add(rw[2]);
                }

                if (cboTable.Items.Count > 0)
                {
                    cboTable.Enabled = true;
                    lblTable.Enabled = true;
                }
            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// Runs sqlText and copies the first row that has any non-empty value into retValues, with
        /// keys uppercased. Rows ("","") then ("A","") write empty values first and are then
        /// overwritten with "A" and "", after which found stops further copying. No rows leaves
        /// retValues untouched. Null values turn into "" through ToString.
        /// </summary>
        private bool ReadSqlServerFieldData(string sqlText, ref Dictionary<string, string> retValues)
        {
            bool retValue = false;
            SqlConnection myConn = null;

            try
            {
                string connectionString = "Data Source=" + cboServer.Text + ";Initial Catalog=" + cboDatabase.Text + ";Integrated Security=True";

                myConn = new SqlConnection(connectionString);
                myConn.Open();

                SqlDataReader dtReader = null;
                SqlCommand myCmd = new SqlCommand(sqlText, myConn);
                dtReader = myCmd.ExecuteReader();

                bool found = false;
                while (dtReader.Read())
                {
                    if (!found)
                    {
                        for (int i = 0; i < dtReader.FieldCount; i++)
                        {
                            string fieldValue = dtReader.GetValue(i).ToString();
                            string fieldName = dtReader.GetName(i).ToUpper();

                            // The indexer overwrites instead of throwing, so a later row and
                            // repeated column names simply replace earlier values.
                            retValues[fieldName] = fieldValue;
                            if (fieldValue != string.Empty)
                                found = true;
                        }
                    }
                }

            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// SELECT * is executed only for its reader schema, and no row is read. Every column starts
        /// with FieldType -1 and an SqlType of C, D or N from GetDataType. Duplicate column names
        /// make Add throw, which returns true.
        /// </summary>
        private bool ReadSqlServerFields()
        {
            bool retValue = false;
            SqlConnection myConn = null;

            try
            {
                string connectionString = "Data Source=" + cboServer.Text + ";Initial Catalog=" + cboDatabase.Text + ";Integrated Security=True";

                myConn = new SqlConnection(connectionString);
                myConn.Open();

                SqlDataReader dtReader = null;
                SqlCommand myCmd = new SqlCommand("select * from " + QuoteName(cboTable.Text), myConn);
                dtReader = myCmd.ExecuteReader();

                m_fieldList = new Dictionary<string, FieldItem>(StringComparer.OrdinalIgnoreCase);

                for (int i = 0; i < dtReader.FieldCount; i++)
                {
                    FieldItem fldItm = new FieldItem();

                    fldItm.Fieldname = dtReader.GetName(i);
                    fldItm.DataType = dtReader.GetDataTypeName(i);
                    fldItm.FieldType = -1;
                    fldItm.SqlType = GetDataType(fldItm.DataType);
                    m_fieldList.Add(fldItm.Fieldname, fldItm);
                }

                FillFieldDataTable();
            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// Lists the user tables of the .mdb file through Jet 4.0. Names starting with "MSys" are
        /// skipped. Names of three characters or fewer are added directly because Substring(0, 4)
        /// would throw on them: "MSysObjects" is skipped, "Kun" is added.
        /// </summary>
        private bool ReadMdbTables()
        {
            bool retValue = false;
            OleDbConnection myConn = null;

            try
            {
                if (m_curDatabase != txtDatabase.Text)
                {
                    InitInputCtlsMdb();
                    cboTable.Items.Clear();
                    cboTable.Enabled = false;
                    lblTable.Enabled = false;
                    lblFilter.Enabled = false;
                    lstFields.Enabled = false;
                    lstFields.Items.Clear();
                    cmdOK.Enabled = false;
                    cmdSave.Enabled = false;
                    cmdSQL.Enabled = false;

                    string connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + txtDatabase.Text;

                    myConn = new OleDbConnection();
                    myConn.ConnectionString = connectionString;
                    myConn.Open();

                    string sTable = "TABLES";
                    DataTable dtTables = myConn.GetSchema(sTable);
                    myConn.Close();

                    foreach (System.Data.DataRow rw in dtTables.Rows)
                    {
                        string tableName = rw[2].ToString();
                        if (tableName.Length > 3)
                        {
                            if (tableName.Substring(0, 4) != "MSys")
                                cboTable.Items.Add(tableName);
                        }
                        else
                        {
                            cboTable.Items.Add(tableName);
                        }
                    }

                    if (cboTable.Items.Count > 0)
                    {
                        cboTable.Enabled = true;
                        lblTable.Enabled = true;
                    }
                }
            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// Same first non-empty row logic as ReadSqlServerFieldData, over the Access file. Nothing
        /// is read when the path equals m_curDatabase.
        /// </summary>
        private bool ReadMdbFieldData(string sqlText, ref Dictionary<string, string> retValues)
        {
            bool retValue = false;
            OleDbConnection myConn = null;

            try
            {
                if (m_curDatabase != txtDatabase.Text)
                {
                    string connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + txtDatabase.Text;

                    myConn = new OleDbConnection();
                    myConn.ConnectionString = connectionString;
                    myConn.Open();

                    OleDbDataReader dtReader = null;
                    OleDbCommand myCmd = new OleDbCommand(sqlText, myConn);
                    dtReader = myCmd.ExecuteReader();

                    bool found = false;
                    while (dtReader.Read())
                    {
                        if (!found)
                        {
                            for (int i = 0; i < dtReader.FieldCount; i++)
                            {
                                string fieldValue = dtReader.GetValue(i).ToString();
                                string fieldName = dtReader.GetName(i).ToUpper();

                                retValues[fieldName] = fieldValue;
                                if (fieldValue != string.Empty)
                                    found = true;
                            }
                        }
                    }
                }
            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        /// <summary>
        /// Access counterpart of ReadSqlServerFields: column names and type names come from the
        /// reader schema of a SELECT *.
        /// </summary>
        private bool ReadMdbFields()
        {
            bool retValue = false;
            OleDbConnection myConn = null;

            try
            {
                if (m_curDatabase != txtDatabase.Text)
                {
                    string connectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + txtDatabase.Text;

                    myConn = new OleDbConnection();
                    myConn.ConnectionString = connectionString;
                    myConn.Open();

                    OleDbDataReader dtReader = null;
                    OleDbCommand myCmd = new OleDbCommand("select * from " + QuoteName(cboTable.Text), myConn);
                    dtReader = myCmd.ExecuteReader();

                    m_fieldList = new System.Collections.Generic.Dictionary<string, FieldItem>(StringComparer.OrdinalIgnoreCase);

                    for (int i = 0; i < dtReader.FieldCount; i++)
                    {
                        FieldItem fldItm = new FieldItem();

                        fldItm.Fieldname = dtReader.GetName(i);
                        fldItm.DataType = dtReader.GetDataTypeName(i);
                        fldItm.FieldType = -1;
                        fldItm.SqlType = GetDataType(fldItm.DataType);
                        m_fieldList.Add(fldItm.Fieldname, fldItm);
                    }

                    FillFieldDataTable();
                }
            }
            catch
            {
                retValue = true;
            }

            try
            {
                if (myConn != null)
                {
                    if (myConn.State == ConnectionState.Open)
                    {
                        myConn.Close();
                    }
                }
            }
            catch { }

            return retValue;
        }

        private void frmConfig_Load(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Refills the server list from the cached or fresh enumeration.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            ReadSqlServerData();
        }

        /// <summary>
        /// Item order fixes index 0 as SQL Server and any other index as the Access file. SQL
        /// Server enables only the server row. Access enables only the database row with its file
        /// button, and the server stays disabled.
        /// </summary>
        private void cboDataSource_SelectedIndexChanged(object sender, EventArgs e)
        {
            InitInputCtls();

            if (cboDataSource.SelectedIndex == 0)
            {
                cboDatabase.Visible = true;
                txtDatabase.Visible = false;
                cmdMdbFile.Visible = false;
                cmdServer.Visible = true;
                EnabledInputCtls(true, false, false, false, false);
            }
            else
            {
                cboDatabase.Visible = false;
                txtDatabase.Visible = true;
                cmdMdbFile.Visible = true;
                cmdServer.Visible = false;
                EnabledInputCtls(false, true, false, false, false);
            }
        }

        /// <summary>
        /// Selecting the source first fires cboDataSource_SelectedIndexChanged, which clears the
        /// inputs. That is why server, database and table are set after it. Returns true on error.
        /// </summary>
        private bool ShowConfigItemData(ConfigItem cfItm)
        {
            bool retValue = false;

            try
            {
                cboDataSource.SelectedIndex = cfItm.DataSource;
                cboServer.Text = cfItm.Server;
                if (cfItm.DataSource == 0)
                {
                    cboDatabase.Text = cfItm.DataBase;
                }
                else
                {
                    txtDatabase.Text = cfItm.DataBase;
                }
                cboTable.Text = cfItm.Table;
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Creates the item only when none exists. An existing item keeps its other properties,
        /// such as Id and FilterQuery, while source, server, table and the database from the
        /// control matching the source are overwritten.
        /// </summary>
        private bool GetConfigItem()
        {
            bool retValue = false;

            try
            {
                if (m_cfItem == null)
                    m_cfItem = new ConfigItem();

                m_cfItem.DataSource = cboDataSource.SelectedIndex;
                m_cfItem.Server = cboServer.Text;

                if (cboDataSource.SelectedIndex == 0)
                {
                    m_cfItem.DataBase = cboDatabase.Text;
                }
                else
                {
                    m_cfItem.DataBase = txtDatabase.Text;
                }

                m_cfItem.Table = cboTable.Text;
            }
            catch (Exception ex)
            {
                retValue = true;
                MessageBox.Show(ex.Message, "Save Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            return retValue;
        }

        /// <summary>
        /// Reverses the "Name (Type)" list format by cutting at the last "(" and dropping the space
        /// before it. "Amount (int)" has "(" at 7 and yields "Amount". Text without "(" or starting
        /// with it is returned unchanged.
        /// </summary>
        private string GetFieldnameByItem(string itm)
        {
            string retValue = itm;
            int pos = retValue.LastIndexOf("(");
            if (pos > 0)
            {
                retValue = retValue.Substring(0, pos - 1);
            }

            return retValue;
        }

        /// <summary>
        /// Maps a provider type name to N, D or C by substring. CHAR is checked last, so it wins:
        /// "datetime" gives D, "nvarchar" gives C, and "int" gives N.
        /// </summary>
        private string GetDataType(string sType)
        {
            string retValue = "N";

            if (sType.ToUpper().IndexOf("DATE") > -1)
                retValue = "D";

            if (sType.ToUpper().IndexOf("CHAR") > -1)
                retValue = "C";

            return retValue;
        }

        /// <summary>
        /// Setting the path fires txtDatabase_TextChanged, which reads tables only for an existing
        /// path containing ".mdb". The explicit call reads them for any chosen file.
        /// </summary>
        private void cmdMdbFile_Click(object sender, EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.Title = m_mdbSelectTitle;
            dlg.Filter = m_mdbSelectFilter;
            dlg.Multiselect = false;

            DialogResult result = dlg.ShowDialog();
            if (result == DialogResult.OK)
            {
                txtDatabase.Text = dlg.FileName;
                ReadMdbTables();
            }

        }

        /// <summary>
        /// Refresh repaints the wait text before the blocking enumeration. The previous server is
        /// then restored and its databases reloaded. If m_curServer still matches it, that reload
        /// only re-enables the database row disabled just above.
        /// </summary>
        private void cmdServer_Click(object sender, EventArgs e)
        {
            string currentServer = cboServer.Text;

            cboServer.Text = m_wait;
            cboServer.Refresh();
            ReadSqlServerData();
            cboServer.Text = string.Empty;
            cboDatabase.SelectedIndex = -1;
            EnabledInputCtls(true, false, false, false, false);

            if (currentServer != string.Empty)
            {
                cboServer.Text = currentServer;
                ReadSqlServerDatabases();
            }
        }

        /// <summary>
        /// Picking a listed server loads its databases.
        /// </summary>
        private void cboServer_SelectedIndexChanged(object sender, EventArgs e)
        {
            ReadSqlServerDatabases();
        }

        /// <summary>
        /// Typed server names load when focus leaves the box. The m_curServer check prevents a
        /// second load after a selection.
        /// </summary>
        private void cboServer_Validated(object sender, EventArgs e)
        {
            ReadSqlServerDatabases();
        }

        /// <summary>
        /// Reads the columns for the chosen source, then opens the column list and OK, Save and SQL
        /// even when the read failed.
        /// </summary>
        private void cboTable_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (cboDataSource.SelectedIndex == 0)
            {
                ReadSqlServerFields();
            }
            else
            {
                ReadMdbFields();
            }

            lstFields.Enabled = true;
            lblFilter.Enabled = true;
            cmdOK.Enabled = true;
            cmdSave.Enabled = true;
            cmdSQL.Enabled = true;
        }

        /// <summary>
        /// A new database invalidates everything below it, so those controls are disabled before
        /// the table list is reloaded.
        /// </summary>
        private void cboDatabase_SelectedIndexChanged(object sender, EventArgs e)
        {
            cboTable.Enabled = false;
            lblTable.Enabled = false;
            lstFields.Enabled = false;
            lstFields.Items.Clear();
            lblFilter.Enabled = false;
            cmdOK.Enabled = false;
            cmdSave.Enabled = false;
            cmdSQL.Enabled = false;

            if (cboDataSource.SelectedIndex == 0)
            {
                ReadSqlServerTables();
            }
            else
            {
                ReadMdbTables();
            }

            if (cboDatabase.Items.Count > 0)
            {
                cboTable.Enabled = true;
                lblTable.Enabled = true;
            }
        }

        private void txtDatabase_Validated(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Reads tables only for text longer than three characters, with ".mdb" after index 2 in
        /// any case, that names an existing file. "abc.mdb" has it at 3 and passes. "a.mdb" has it
        /// at 1 and is skipped.
        /// </summary>
        private void txtDatabase_TextChanged(object sender, EventArgs e)
        {
            if (txtDatabase.Text.Length > 3)
            {
                if (txtDatabase.Text.ToLower().IndexOf(".mdb") > 2)
                {
                    if (System.IO.File.Exists(txtDatabase.Text))
                    {
                        ReadMdbTables();
                    }
                }
            }
        }

        /// <summary>
        /// Loads the stored query items, runs each one, stores a per-item flag (Result 1 means
        /// failure), and writes all query data at the end. retValue is overwritten by each call, so
        /// only the final write's status is returned. A repeated item Id makes resList.Add throw
        /// into the catch.
        /// </summary>
        private bool ExecuteQuery()
        {
            bool retValue = false;
            Dictionary<int, bool> resList = new Dictionary<int, bool>();

            try
            {
                retValue = m_cfData.ReadQueryData();

                if (m_cfData.QueryItems != null)
                {
                    foreach (QueryItem quItm in m_cfData.QueryItems.Values)
                    {
                        bool result = ExecuteQueryByItem(quItm);
                        if (result)
                            quItm.Result = 1;
                        else
                            quItm.Result = 0;

                        resList.Add(quItm.Id, result);
                        retValue = m_cfData.SaveInQueryData(result, quItm.Id);
                    }

                    retValue = m_cfData.WriteQueryData();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Query Data", MessageBoxButtons.OK, MessageBoxIcon.Error);
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Uses the item's own config or reads one by ConfigId, then loads it into the controls,
        /// which rebuilds m_fieldList and sets the table that GenerateSqlText selects from. Every
        /// requested field must exist in the live table. Their DataType and SqlType are refreshed
        /// from it before the SQL is built. A missing config, missing field, empty SQL or read
        /// error gives true. Null FieldItems gives false with nothing read.
        /// </summary>
        private bool ExecuteQueryByItem(QueryItem quItm)
        {
            bool retValue = false;

            try
            {
                if (quItm.Config != null)
                {
                    m_cfItem = quItm.Config;
                }
                else
                {
                    m_cfItem = m_cfData.ReadConfigDataItem(quItm.ConfigId);
                }

                if (m_cfItem != null)
                {
                    FillDataByConfig(m_cfItem);

                    if (quItm.FieldItems != null)
                    {
                        bool invalidFields = false;
                        foreach (FieldItem fldItem in quItm.FieldItems)
                        {
                            // The lookup ignores case because m_fieldList was built with
                            // OrdinalIgnoreCase. A null m_fieldList throws here and the item
                            // fails.
                            if (!m_fieldList.ContainsKey(fldItem.Fieldname))
                            {
                                invalidFields = true;
                            }
                            else
                            {
                                FieldItem fldItemConfig = m_fieldList[fldItem.Fieldname];
                                fldItem.DataType = fldItemConfig.DataType;
                                fldItem.SqlType = GetDataType(fldItem.DataType);
                            }
                        }

                        if (!invalidFields)
                        {
                            string sqlText = GenerateSqlText(quItm.FieldItems, m_cfItem.FilterQuery);

                            if (sqlText != string.Empty)
                            {
                                Dictionary<string, string> retValues = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

                                // DataSource 1 reads the Access file, and every other value goes
                                // to SQL Server. A read error skips the save and fails the
                                // item.
                                if (m_cfItem.DataSource == 1)
                                {
                                    retValue = ReadMdbFieldData(sqlText, ref retValues);
                                }
                                else
                                {
                                    retValue = ReadSqlServerFieldData(sqlText, ref retValues);
                                }

                                if (!retValue)
                                    retValue = m_cfData.SaveInQueryData(retValues, quItm.Id);
                            }
                            else
                            {
                                retValue = true;
                            }
                        }
                        else
                        {
                            retValue = true;
                        }
                    }

                }
                else
                {
                    retValue = true;
                }
            }
            catch
            {
                retValue = true;
            }

            return retValue;
        }

        private bool FillDataById(string id)
        {
            return FillData(id, null);
        }

        private bool FillDataByConfig(ConfigItem cfItem)
        {
            return FillData(string.Empty, cfItem);
        }

        /// <summary>
        /// A non-empty id must be numeric, otherwise Convert throws and an error box is shown. A
        /// preset from InitConfigItem beats the stored item. The rest replays the cascade in UI
        /// order: source, server, database list, database, table list, table, columns. The database
        /// and table combos are drop-down lists that take a Text only when it is already in their
        /// list, which is why each list is read before its value is set. retValue ends up holding
        /// only the last step's status.
        /// </summary>
        private bool FillData(string id, ConfigItem cfItem)
        {
            bool retValue = false;

            try
            {
                if (id != string.Empty)
                {
                    m_cfItem = new ConfigItem();
                    int configId = -1;
                    if (id != string.Empty)
                        configId = Convert.ToInt32(id);

                    if (m_initConfigItem != null)
                    {
                        m_cfItem = m_initConfigItem;
                    }
                    else
                    {
                        m_cfItem = m_cfData.ReadConfigDataItem(configId);
                    }
                }
                else
                {
                    m_cfItem = cfItem;
                }

                if (m_cfItem != null)
                {
                    cboDataSource.SelectedIndex = m_cfItem.DataSource;
                    cboServer.Text = m_cfItem.Server;

                    // The server's database list is read only when a server is stored.
                    if (m_cfItem.Server != string.Empty)
                    {
                        retValue = ReadSqlServerDatabases();
                    }

                    if (m_cfItem.DataSource == 1)
                    {
                        txtDatabase.Text = m_cfItem.DataBase;
                    }
                    else
                    {
                        cboDatabase.Text = m_cfItem.DataBase;
                    }

                    if (m_cfItem.DataSource == 1)
                    {
                        retValue = ReadMdbTables();
                    }
                    else
                    {
                        retValue = ReadSqlServerTables();
                    }

                    cboTable.Text = m_cfItem.Table;

                    if (m_cfItem.DataSource == 1)
                    {
                        retValue = ReadMdbFields();
                    }
                    else
                    {
                        retValue = ReadSqlServerFields();
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, "Config-Information", MessageBoxButtons.OK, MessageBoxIcon.Error);
                retValue = true;
            }

            return retValue;
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        /// <summary>
        /// Requires a table, copies the controls into m_cfItem and stores it. The form stays open.
        /// </summary>
        private void cmdSave_Click(object sender, EventArgs e)
        {
            if (!ValidateFieldsInput())
            {
                GetConfigItem();

                if (!m_singleConfig)
                {
                    m_cfData.SaveConfigDataItem(m_cfItem);
                }
                else
                {
                    m_cfData.WriteSingleConfigData(m_cfItem);
                }
            }
        }

        /// <summary>
        /// Same save as cmdSave_Click, after which the form closes. Nothing is saved or closed
        /// without a table.
        /// </summary>
        private void cmdOK_Click(object sender, EventArgs e)
        {
            if (!ValidateFieldsInput())
            {
                GetConfigItem();

                if (!m_singleConfig)
                {
                    m_cfData.SaveConfigDataItem(m_cfItem);
                }
                else
                {
                    m_cfData.WriteSingleConfigData(m_cfItem);
                }

                this.Close();
            }
        }

        /// <summary>
        /// Returns true, with a message box, when no table is chosen.
        /// </summary>
        private bool ValidateFieldsInput()
        {
            bool retValue = false;

            if (cboTable.Text == string.Empty)
            {
                retValue = true;
                MessageBox.Show(m_res.GetResString(2506), m_res.GetResString(2500), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }

            return retValue;
        }

        /// <summary>
        /// Writes the current field list, then runs a fixed statement through
        /// ReadSqlServerFieldData against whatever server and database the controls hold. The
        /// designer hides this button.
        /// </summary>
        private void cmdAdd_Click(object sender, EventArgs e)
        {
            m_cfData.WriteConfigFields(m_fieldList);

            Dictionary<string, string> retValues = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

            ReadSqlServerFieldData(@"Select algeName, algeId from baalGemeinde where algeId = '936F9C7E-A870-4CDB-A85A-9C30FB424360'", ref retValues);
            Int32 count = retValues.Count;
        }

        private void dgvFields_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
        {

        }

        private void dgvFields_UserAddedRow(object sender, DataGridViewRowEventArgs e)
        {

        }

        private void dgvFields_RowValidating(object sender, DataGridViewCellCancelEventArgs e)
        {

        }

        private void dgvFields_RowValidated(object sender, DataGridViewCellEventArgs e)
        {

        }

        private void dgvFields_Validating(object sender, System.ComponentModel.CancelEventArgs e)
        {

        }

        /// <summary>
        /// Shows the unfiltered SELECT for the chosen table. The designer hides this button.
        /// </summary>
        private void cmdSQL_Click(object sender, EventArgs e)
        {
            string sqlStm = GenerateSqlText();

            if (sqlStm != string.Empty)
            {
                MessageBox.Show(sqlStm, m_res.GetResString(2504), MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Passes frmCreateQuery a map of column name to type name built from m_fieldList, along
        /// with the current config's Id. Keys stay unique because m_fieldList keys are already
        /// unique under the same comparer.
        /// </summary>
        private void cmdQuery_Click(object sender, EventArgs e)
        {
            if (m_cfItem != null)
            {
                frmCreateQuery frmQuery = new frmCreateQuery();
                Dictionary<string, string> fldList = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);

                foreach (FieldItem fldItem in m_fieldList.Values)
                {
                    fldList.Add(fldItem.Fieldname, fldItem.DataType);
                }

                frmQuery.StartQueryForm(m_languageKey, m_configPath, fldList, m_cfItem.Id);
                frmQuery = null;
            }
        }

        private void cmdHelp_Click(object sender, EventArgs e)
        {
            MessageBox.Show("Not implemented", "Help", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }

        /// <summary>
        /// components owns the tooltip, so it is disposed with the form.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Designer layout. The data source item order makes index 0 SQL Server and index 1 the
        /// Access file, and the rest of the form relies on that. The database and table combos are
        /// drop-down lists, the path box is read-only so it changes only through the file dialog or
        /// code, and the column list allows no selection.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmConfig));
            this.cfgToolTip = new System.Windows.Forms.ToolTip(this.components);
            this.cboDataSource = new System.Windows.Forms.ComboBox();
            this.lblDataSource = new System.Windows.Forms.Label();
            this.cboServer = new System.Windows.Forms.ComboBox();
            this.lblServer = new System.Windows.Forms.Label();
            this.cboDatabase = new System.Windows.Forms.ComboBox();
            this.lblDatabase = new System.Windows.Forms.Label();
            this.cboTable = new System.Windows.Forms.ComboBox();
            this.lblTable = new System.Windows.Forms.Label();
            this.lblFilter = new System.Windows.Forms.Label();
            this.txtDatabase = new System.Windows.Forms.TextBox();
            this.cmdMdbFile = new System.Windows.Forms.Button();
            this.cmdServer = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdAdd = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdSave = new System.Windows.Forms.Button();
            this.cmdHelp = new System.Windows.Forms.Button();
            this.cmdSQL = new System.Windows.Forms.Button();
            this.lstFields = new System.Windows.Forms.ListBox();
            this.cmdQuery = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // cboDataSource
            // 
            this.cboDataSource.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.cboDataSource.FormattingEnabled = true;
            this.cboDataSource.Items.AddRange(new object[] {
            "Microsoft SQL Server",
            "Microsoft Access-Datenbankdatei"});
            this.cboDataSource.Location = new System.Drawing.Point(119, 21);
            this.cboDataSource.Name = "cboDataSource";
            this.cboDataSource.Size = new System.Drawing.Size(310, 21);
            this.cboDataSource.TabIndex = 6;
            this.cboDataSource.Tag = "1003";
            this.cboDataSource.SelectedIndexChanged += new System.EventHandler(this.cboDataSource_SelectedIndexChanged);
            // 
            // lblDataSource
            // 
            this.lblDataSource.Location = new System.Drawing.Point(0, 24);
            this.lblDataSource.Name = "lblDataSource";
            this.lblDataSource.Size = new System.Drawing.Size(113, 18);
            this.lblDataSource.TabIndex = 7;
            this.lblDataSource.Tag = "1002";
            this.lblDataSource.Text = "label1";
            this.lblDataSource.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // cboServer
            // 
            this.cboServer.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.cboServer.Enabled = false;
            this.cboServer.FormattingEnabled = true;
            this.cboServer.Location = new System.Drawing.Point(119, 48);
            this.cboServer.Name = "cboServer";
            this.cboServer.Size = new System.Drawing.Size(310, 21);
            this.cboServer.Sorted = true;
            this.cboServer.TabIndex = 6;
            this.cboServer.Tag = "1006";
            this.cboServer.SelectedIndexChanged += new System.EventHandler(this.cboServer_SelectedIndexChanged);
            this.cboServer.Validated += new System.EventHandler(this.cboServer_Validated);
            // 
            // lblServer
            // 
            this.lblServer.Enabled = false;
            this.lblServer.Location = new System.Drawing.Point(0, 51);
            this.lblServer.Name = "lblServer";
            this.lblServer.Size = new System.Drawing.Size(113, 18);
            this.lblServer.TabIndex = 7;
            this.lblServer.Tag = "1005";
            this.lblServer.Text = "label1";
            this.lblServer.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // cboDatabase
            // 
            this.cboDatabase.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.cboDatabase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboDatabase.Enabled = false;
            this.cboDatabase.FormattingEnabled = true;
            this.cboDatabase.Location = new System.Drawing.Point(119, 75);
            this.cboDatabase.Name = "cboDatabase";
            this.cboDatabase.Size = new System.Drawing.Size(310, 21);
            this.cboDatabase.Sorted = true;
            this.cboDatabase.TabIndex = 6;
            this.cboDatabase.Tag = "1008";
            this.cboDatabase.SelectedIndexChanged += new System.EventHandler(this.cboDatabase_SelectedIndexChanged);
            // 
            // lblDatabase
            // 
            this.lblDatabase.Enabled = false;
            this.lblDatabase.Location = new System.Drawing.Point(0, 78);
            this.lblDatabase.Name = "lblDatabase";
            this.lblDatabase.Size = new System.Drawing.Size(113, 18);
            this.lblDatabase.TabIndex = 7;
            this.lblDatabase.Tag = "1007";
            this.lblDatabase.Text = "label1";
            this.lblDatabase.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // cboTable
            // 
            this.cboTable.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.cboTable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboTable.Enabled = false;
            this.cboTable.FormattingEnabled = true;
            this.cboTable.Location = new System.Drawing.Point(119, 101);
            this.cboTable.Name = "cboTable";
            this.cboTable.Size = new System.Drawing.Size(310, 21);
            this.cboTable.Sorted = true;
            this.cboTable.TabIndex = 6;
            this.cboTable.Tag = "1010";
            this.cboTable.SelectedIndexChanged += new System.EventHandler(this.cboTable_SelectedIndexChanged);
            // 
            // lblTable
            // 
            this.lblTable.Enabled = false;
            this.lblTable.Location = new System.Drawing.Point(0, 104);
            this.lblTable.Name = "lblTable";
            this.lblTable.Size = new System.Drawing.Size(113, 18);
            this.lblTable.TabIndex = 7;
            this.lblTable.Tag = "1009";
            this.lblTable.Text = "label1";
            this.lblTable.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // lblFilter
            // 
            this.lblFilter.Enabled = false;
            this.lblFilter.Location = new System.Drawing.Point(0, 130);
            this.lblFilter.Name = "lblFilter";
            this.lblFilter.Size = new System.Drawing.Size(113, 18);
            this.lblFilter.TabIndex = 7;
            this.lblFilter.Tag = "1013";
            this.lblFilter.Text = "label1";
            this.lblFilter.TextAlign = System.Drawing.ContentAlignment.TopRight;
            // 
            // txtDatabase
            // 
            this.txtDatabase.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.txtDatabase.Location = new System.Drawing.Point(119, 75);
            this.txtDatabase.Name = "txtDatabase";
            this.txtDatabase.ReadOnly = true;
            this.txtDatabase.Size = new System.Drawing.Size(310, 20);
            this.txtDatabase.TabIndex = 11;
            this.txtDatabase.Tag = "1015";
            this.txtDatabase.TextChanged += new System.EventHandler(this.txtDatabase_TextChanged);
            this.txtDatabase.Validated += new System.EventHandler(this.txtDatabase_Validated);
            // 
            // cmdMdbFile
            // 
            this.cmdMdbFile.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdMdbFile.Location = new System.Drawing.Point(433, 72);
            this.cmdMdbFile.Name = "cmdMdbFile";
            this.cmdMdbFile.Size = new System.Drawing.Size(96, 27);
            this.cmdMdbFile.TabIndex = 12;
            this.cmdMdbFile.Tag = "1050";
            this.cmdMdbFile.Text = "button4";
            this.cmdMdbFile.UseVisualStyleBackColor = true;
            this.cmdMdbFile.Click += new System.EventHandler(this.cmdMdbFile_Click);
            // 
            // cmdServer
            // 
            this.cmdServer.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdServer.Location = new System.Drawing.Point(433, 45);
            this.cmdServer.Name = "cmdServer";
            this.cmdServer.Size = new System.Drawing.Size(96, 27);
            this.cmdServer.TabIndex = 14;
            this.cmdServer.Tag = "1051";
            this.cmdServer.Text = "button5";
            this.cmdServer.UseVisualStyleBackColor = true;
            this.cmdServer.Click += new System.EventHandler(this.cmdServer_Click);
            // 
            // cmdOK
            // 
            this.cmdOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdOK.Location = new System.Drawing.Point(142, 290);
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Size = new System.Drawing.Size(92, 27);
            this.cmdOK.TabIndex = 12;
            this.cmdOK.Tag = "2301";
            this.cmdOK.Text = "button4";
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdAdd
            // 
            this.cmdAdd.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdAdd.Location = new System.Drawing.Point(17, 198);
            this.cmdAdd.Name = "cmdAdd";
            this.cmdAdd.Size = new System.Drawing.Size(96, 27);
            this.cmdAdd.TabIndex = 12;
            this.cmdAdd.Tag = "2300";
            this.cmdAdd.Text = "button4";
            this.cmdAdd.UseVisualStyleBackColor = true;
            this.cmdAdd.Visible = false;
            this.cmdAdd.Click += new System.EventHandler(this.cmdAdd_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdCancel.Location = new System.Drawing.Point(339, 290);
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Size = new System.Drawing.Size(92, 27);
            this.cmdCancel.TabIndex = 12;
            this.cmdCancel.Tag = "2302";
            this.cmdCancel.Text = "button4";
            this.cmdCancel.UseVisualStyleBackColor = true;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdSave
            // 
            this.cmdSave.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.cmdSave.Location = new System.Drawing.Point(240, 290);
            this.cmdSave.Name = "cmdSave";
            this.cmdSave.Size = new System.Drawing.Size(92, 27);
            this.cmdSave.TabIndex = 12;
            this.cmdSave.Tag = "2303";
            this.cmdSave.Text = "button4";
            this.cmdSave.UseVisualStyleBackColor = true;
            this.cmdSave.Click += new System.EventHandler(this.cmdSave_Click);
            // 
            // cmdHelp
            // 
            this.cmdHelp.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdHelp.Location = new System.Drawing.Point(437, 290);
            this.cmdHelp.Name = "cmdHelp";
            this.cmdHelp.Size = new System.Drawing.Size(92, 27);
            this.cmdHelp.TabIndex = 12;
            this.cmdHelp.Tag = "2304";
            this.cmdHelp.Text = "button4";
            this.cmdHelp.UseVisualStyleBackColor = true;
            this.cmdHelp.Click += new System.EventHandler(this.cmdHelp_Click);
            // 
            // cmdSQL
            // 
            this.cmdSQL.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdSQL.Location = new System.Drawing.Point(12, 290);
            this.cmdSQL.Name = "cmdSQL";
            this.cmdSQL.Size = new System.Drawing.Size(96, 27);
            this.cmdSQL.TabIndex = 12;
            this.cmdSQL.Tag = "2305";
            this.cmdSQL.Text = "button4";
            this.cmdSQL.UseVisualStyleBackColor = true;
            this.cmdSQL.Visible = false;
            this.cmdSQL.Click += new System.EventHandler(this.cmdSQL_Click);
            // 
            // lstFields
            // 
            this.lstFields.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) | System.Windows.Forms.AnchorStyles.Left) | System.Windows.Forms.AnchorStyles.Right)));
            this.lstFields.FormattingEnabled = true;
            this.lstFields.Location = new System.Drawing.Point(119, 131);
            this.lstFields.Name = "lstFields";
            this.lstFields.SelectionMode = System.Windows.Forms.SelectionMode.None;
            this.lstFields.Size = new System.Drawing.Size(310, 147);
            this.lstFields.TabIndex = 15;
            // 
            // cmdQuery
            // 
            this.cmdQuery.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
            this.cmdQuery.Location = new System.Drawing.Point(12, 251);
            this.cmdQuery.Name = "cmdQuery";
            this.cmdQuery.Size = new System.Drawing.Size(96, 27);
            this.cmdQuery.TabIndex = 16;
            this.cmdQuery.Tag = "2391";
            this.cmdQuery.Text = "button4";
            this.cmdQuery.UseVisualStyleBackColor = true;
            this.cmdQuery.Visible = false;
            this.cmdQuery.Click += new System.EventHandler(this.cmdQuery_Click);
            // 
            // frmConfig
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(546, 327);
            this.Controls.Add(this.cmdQuery);
            this.Controls.Add(this.lstFields);
            this.Controls.Add(this.cmdServer);
            this.Controls.Add(this.cmdHelp);
            this.Controls.Add(this.cmdSQL);
            this.Controls.Add(this.cmdAdd);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdSave);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.cmdMdbFile);
            this.Controls.Add(this.txtDatabase);
            this.Controls.Add(this.lblFilter);
            this.Controls.Add(this.lblTable);
            this.Controls.Add(this.lblDatabase);
            this.Controls.Add(this.lblServer);
            this.Controls.Add(this.lblDataSource);
            this.Controls.Add(this.cboTable);
            this.Controls.Add(this.cboDatabase);
            this.Controls.Add(this.cboServer);
            this.Controls.Add(this.cboDataSource);
            this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MaximumSize = new System.Drawing.Size(3000, 2075);
            this.MinimizeBox = false;
            this.MinimumSize = new System.Drawing.Size(550, 350);
            this.Name = "frmConfig";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Tag = "1000";
            this.Text = "frmConfig";
            this.Load += new System.EventHandler(this.frmConfig_Load);
            this.ResumeLayout(false);
            this.PerformLayout();
        }
    }
}
