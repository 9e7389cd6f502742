/*
 * Runs the data query program's entry point inside the test process, on a per-test temp folder
 * whose database files are built with SQLite from Flurstuecke.sql, and then checks the XML files
 * the program leaves in the exchange folder conn/. Tests that open the configuration dialog go
 * through Drive: its timer hands the visible frmConfig or a message box to scripted acts while the
 * program's own message loop runs. The query tests instead write PMplusQueryData.xml, start an a/q
 * run and read the same file back through RunQueries, with Q and F building that file's items.
 * ReadTable reads a result file, typed only when a schema is given.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Mono.Data.Sqlite;
using Xunit;

namespace Belnotor.Applications.PMplus.DataQuery.Tests
{
    public class DataQueryTests : IDisposable
    {
        // A temp folder with the exchange folder conn/, the Access file Flurstuecke.mdb and the SQL
        // Server GISSRV (catalogs Kataster and Archiv), all made from Flurstuecke.sql.
        readonly string m_dir = Path.Combine(Path.GetTempPath(), "dq" + Guid.NewGuid().ToString("N"));
        /// <summary>
        /// Both are set in the constructor. Start passes m_conn as both the p/ and the d/ argument,
        /// so every XML file these tests write or check lies in that folder.
        /// </summary>
        readonly string m_conn, m_mdb;

        public DataQueryTests()
        {
            m_conn = Path.Combine(m_dir, "conn");
            m_mdb = Path.Combine(m_dir, "Flurstuecke.mdb");
            Directory.CreateDirectory(m_conn);
            Directory.CreateDirectory(Path.Combine(m_dir, "GISSRV"));
            // This is set before any Start, so a run sees this test's folder, whose GISSRV
            // subfolder gets one .db file per catalog below.
            Environment.SetEnvironmentVariable("PMPLUS_SQLSERVER_ROOT", m_dir);
            // The program reads its schemas from Data beside the running program: in a test, the test host's folder.
            string data = Path.Combine(Application.StartupPath, "Data");
            Directory.CreateDirectory(data);
            // A schema is copied only when it is missing, because the Data folder is shared by
            // every test and File.Copy without overwrite throws when the target already exists.
            foreach (string xsd in Directory.GetFiles(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data"), "*.xsd"))
                if (!File.Exists(Path.Combine(data, Path.GetFileName(xsd))))
                    File.Copy(xsd, Path.Combine(data, Path.GetFileName(xsd)));
            // The same script runs against all three files, so the tables the tests query, such as
            // Flurstuecke and Gemarkungen, exist in each of them. Opening the connection creates a
            // file that does not exist yet.
            foreach (string db in new[] { m_mdb, Path.Combine(m_dir, "GISSRV", "Kataster.db"), Path.Combine(m_dir, "GISSRV", "Archiv.db") })
                using (var c = new SqliteConnection("Data Source=" + db))
                {
                    c.Open();
                    new SqliteCommand(File.ReadAllText("Flurstuecke.sql"), c).ExecuteNonQuery();
                }
        }

        /// <summary>
        /// Removes the whole temp tree. The environment variable and the schemas copied into the
        /// Data folder stay for later tests.
        /// </summary>
        public void Dispose() { Directory.Delete(m_dir, true); }

        // The program's start with the arguments the Data library passes (values unquoted).
        int Start(params string[] args)
        {
            // The entry point returns an int exit code, which FieldsOfAStoredConfigAreWritten
            // checks. The language and folder arguments are appended after the test's own:
            // Start("c/3", "a/f") passes c/3 a/f l/DE p/<conn> d/<conn>.
            return (int)typeof(frmConfig).Assembly.EntryPoint.Invoke(null, new object[] { args.Concat(new[] { "l/DE", "p/" + m_conn, "d/" + m_conn }).ToArray() });
        }

        // Runs body while a timer hands the top visible form to each act in turn (act returns false
        // when that form is not yet the one it drives).
        static void Drive(Action body, params Func<Form, bool>[] acts)
        {
            int k = 0;
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // Takes the last visible form in OpenForms, so a message box shown over frmConfig
                // is picked before the dialog.
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                if (k >= acts.Length || top == null) return;
                // k is advanced before the act runs and is set back when the act declines the
                // form, so the same act is offered the top form again on the next tick and the
                // acts run strictly in order.
                int mine = k++;
                if (!acts[mine](top)) k = mine;
            };
            timer.Start();
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            // Fails the test when body returned before every act ran, for example when an expected
            // dialog or message box never appeared.
            Assert.Equal(acts.Length, k);
        }

        /// <summary>
        /// Looks only among the form's direct child controls. An unknown name yields null, and a
        /// control of another type makes the cast throw.
        /// </summary>
        static T Ctl<T>(Form f, string name) where T : Control { return (T)f.Controls[name]; }

        static Func<Form, bool> Dialog(Action<Form> steps)
        {
            // Declines any top form that is not frmConfig, so a message box leaves the act
            // pending.
            return f => { if (!(f is frmConfig)) return false; steps(f); return true; };
        }

        // Closes a message box, keeping its caption.
        static Func<Form, bool> MessageBox(Action<string> caption)
        {
            // Takes any visible form other than frmConfig as the message box. Closing it ends its
            // modal loop so the program can go on.
            return f => { if (f is frmConfig) return false; caption(f.Text); f.Close(); return true; };
        }

        DataTable ReadTable(string file, string xsd = null)
        {
            var ds = new DataSet();
            // The schema must be read before the data. With it, columns get their declared types,
            // which is why the config test compares the ints 1 and 0. Without it, ReadXml infers
            // every column as string, which is why the link test compares "1".
            if (xsd != null) ds.ReadXmlSchema(Path.Combine(Application.StartupPath, "Data", xsd));
            ds.ReadXml(Path.Combine(m_conn, file));
            return ds.Tables[0];
        }

        [Fact]
        public void AddPicksAccessTableShowsFieldsAndSavesLinkAndFields()
        {
            // Filled inside the act while the dialog is still open, and checked only after Drive
            // returns.
            string[] fields = null;
            Drive(() => Start("c/-1", "a/a"), Dialog(f =>
            {
                // Index 1 is saved as data source "1", the value the query tests use with the .mdb
                // file.
                Ctl<ComboBox>(f, "cboDataSource").SelectedIndex = 1;
                Ctl<TextBox>(f, "txtDatabase").Text = m_mdb;   // as the file dialog of "Datei..." sets it
                Ctl<ComboBox>(f, "cboTable").SelectedItem = "Flurstuecke";
                fields = Ctl<ListBox>(f, "lstFields").Items.Cast<string>().ToArray();
                Ctl<Button>(f, "cmdOK").PerformClick();
            }));

            Assert.Contains("Flaeche (DBTYPE_R8)", fields);
            var link = ReadTable("PMplusDataConnection.xml").Rows[0];
            // The link row holds what the dialog was given: source 1, no server, the .mdb path and
            // the table, all read untyped as strings.
            Assert.Equal(new object[] { "1", "", m_mdb, "Flurstuecke" }, link.ItemArray);
            var saved = ReadTable("PMplusQueryFields.xml");
            Assert.Equal(6, saved.Rows.Count);
            Assert.Equal("DBTYPE_DATE", saved.Select("fieldname = 'Erfasst'")[0]["datatype"]);
        }

        [Fact]
        public void ConfigPicksSqlServerDatabaseAndTableIntoTheConfigFile()
        {
            Drive(() => Start("c/-1", "a/c"), Dialog(f =>
            {
                Ctl<ComboBox>(f, "cboDataSource").SelectedIndex = 0;
                // Each setting follows the one it depends on: source, then the server list, then
                // server, database and table.
                Ctl<Button>(f, "cmdServer").PerformClick();
                Ctl<ComboBox>(f, "cboServer").SelectedItem = "GISSRV";
                Ctl<ComboBox>(f, "cboDatabase").SelectedItem = "Kataster";
                Ctl<ComboBox>(f, "cboTable").SelectedItem = "Gemarkungen";
                Ctl<Button>(f, "cmdOK").PerformClick();
            }));

            var cfg = ReadTable("PMplusDataQueryConfig.xml", "PMplusConfigDataQuery.xsd").Rows[0];
            // With the schema, the first two values are ints: id 1, even though the run was
            // started with c/-1, and data source 0.
            Assert.Equal(new object[] { 1, 0, "GISSRV", "Kataster", "Gemarkungen" }, cfg.ItemArray);
        }

        [Fact]
        public void MissingDatabaseShowsNoTables()
        {
            bool tables = true;
            // b/ points at a file that is never created, so the dialog opens with a database it
            // cannot read.
            Drive(() => Start("c/-1", "o/1", "s/", "b/" + Path.Combine(m_dir, "Fehlt.mdb"), "t/Flurstuecke", "a/a"), Dialog(f =>
            {
                // True if either control is enabled. The act records the value and cancels, so
                // that Drive can finish.
                tables = Ctl<ComboBox>(f, "cboTable").Enabled || Ctl<Button>(f, "cmdOK").Enabled;
                Ctl<Button>(f, "cmdCancel").PerformClick();
            }));

            Assert.False(tables);
            // The fields file must exist after the cancelled dialog, since ReadAllText throws
            // otherwise, but it must hold no ConfigFields element.
            Assert.DoesNotContain("<ConfigFields>", File.ReadAllText(Path.Combine(m_conn, "PMplusQueryFields.xml")));
        }

        [Fact]
        public void FieldsOfAStoredConfigAreWritten()
        {
            // The stored config carries id 3, which the c/3 argument selects. The a/f run shows no
            // dialog, so no Drive is needed.
            File.WriteAllText(Path.Combine(m_conn, "PMplusDataQueryConfig.xml"),
                "<PMplusConfigDataQuery><ConfigDataQuery><ConfigId>3</ConfigId><datasource>0</datasource><server>GISSRV</server>" +
                "<database>Kataster</database><table>Gemarkungen</table></ConfigDataQuery></PMplusConfigDataQuery>");

            Assert.Equal(0, Start("c/3", "a/f"));

            var saved = ReadTable("PMplusQueryFields.xml");
            // Each saved row is compared as fieldname:datatype, in file order.
            Assert.Equal(new[] { "Gemarkung:varchar", "Schluessel:integer" },
                saved.Rows.Cast<DataRow>().Select(r => r["fieldname"] + ":" + r["datatype"]));
        }
    
        // A saved query (QueryItem) with its inline config, and one of its fields (QueryData).
        static string Q(int id, int source, string server, string db, string table, string filterQuery = null)
        {
            // Only '<' in the filter is replaced by its entity, so a comparison such as
            // Schluessel<5 stays valid XML. Every other part goes in as given.
            return "<QueryItem><QueryId>" + id + "</QueryId><DataSource>" + source + "</DataSource><Server>" + server + "</Server><Database>" + db +
                   "</Database><Datatable>" + table + "</Datatable>" + (filterQuery == null ? "" : "<FilterQuery>" + filterQuery.Replace("<", "&lt;") + "</FilterQuery>") + "</QueryItem>";
        }

        /// <summary>
        /// Static and never reset, so ExecuteIds stay distinct across all F calls in the process,
        /// whatever order the tests run in.
        /// </summary>
        static int s_exec = 0;
        static string F(int queryId, string name, int fieldType, string value = "", string dataType = "")
        {
            return "<QueryData><ExecuteId>" + ++s_exec + "</ExecuteId><QueryId>" + queryId + "</QueryId><Fieldname>" + name + "</Fieldname><FieldValue>" + value +
                   "</FieldValue><FieldType>" + fieldType + "</FieldType><DataType>" + dataType + "</DataType></QueryData>";
        }

        // Runs a/q on these queries; gives the results and view values by query id, e.g. "2:0 1523.456".
        string[] RunQueries(params string[] items)
        {
            // Replaces the whole file. The a/q run rewrites it with each query's Result and field
            // values, and it is then read back.
            File.WriteAllText(Path.Combine(m_conn, "PMplusQueryData.xml"), "<PMplusQueryData>" + string.Concat(items) + "</PMplusQueryData>");
            Start("c/-1", "a/q");
            var ds = new DataSet();
            ds.ReadXml(Path.Combine(m_conn, "PMplusQueryData.xml"));
            // ReadXml without a schema keeps every value a string, hence the quoted ids in Select.
            // A query's values are those of its FieldType 0 fields in file order; for example,
            // "1:1 " is the result when the single value stays empty.
            return ds.Tables["QueryItem"].Rows.Cast<DataRow>().Select(q => q["QueryId"] + ":" + q["Result"] + string.Concat(
                       ds.Tables["QueryData"].Select("QueryId = '" + q["QueryId"] + "' AND FieldType = '0'").Select(f => " " + f["FieldValue"]))).ToArray();
        }

        [Fact]
        public void QueriesWriteTheFirstMatchingRowAndTheirResult()
        {
            string missing = Path.Combine(m_dir, "Fehlt.mdb");
            // Query 1 names a missing file and gets Result 1 with its value left empty. Queries 2
            // and 3 match and fill their fields. Query 4 matches no row and query 5 reads the
            // Abgaenge table; both keep "alt" with Result 0. Query 6 has an incomplete filter and
            // gets Result 1, keeping "alt".
            var res = RunQueries(
                Q(1, 1, "", missing, "Flurstuecke", "Nummer='7'"), F(1, "Flaeche", 0),
                Q(2, 1, "", m_mdb, "Flurstuecke", "Gemarkung='Lindenau'"), F(2, "Nummer", 0), F(2, "Eigentuemer", 0),
                Q(3, 0, "GISSRV", "Kataster", "Gemarkungen", "Schluessel=4712"), F(3, "Gemarkung", 0),
                Q(4, 1, "", m_mdb, "Flurstuecke", "Nummer='99'"), F(4, "Flaeche", 0, "alt"),
                Q(5, 1, "", m_mdb, "Abgaenge", "Nummer='7'"), F(5, "Datum", 0, "alt"),
                Q(6, 0, "GISSRV", "Kataster", "Gemarkungen", "Schluessel="), F(6, "Gemarkung", 0, "alt"));

            Assert.Equal(new[] { "1:1 ", "2:0 12/3 Müller, Anna", "3:0 Rotbach", "4:0 alt", "5:0 alt", "6:1 alt" }, res);
        }

        [Fact]
        public void FilterFieldsBecomeLiteralsByColumnType()
        {
            string caption = null;
            string[] res = null;
            // Query 1 has no FilterQuery. Its FieldType 1 fields carry the values to match, among
            // them an apostrophe, a US-style date and a decimal, and together they must select row
            // 12/4. Query 2 gives Anzahl the text "eins"; the run reports Result 1 and shows a
            // message box, which the act closes.
            Drive(() => res = RunQueries(
                Q(1, 0, "GISSRV", "Kataster", "Flurstuecke"), F(1, "Nummer", 0),
                F(1, "Eigentuemer", 1, "O'Hara, Sean"), F(1, "Erfasst", 1, "11/20/2019"), F(1, "Flaeche", 1, "880.5"),
                Q(2, 0, "GISSRV", "Kataster", "Flurstuecke"), F(2, "Nummer", 0), F(2, "Anzahl", 1, "eins")),
                MessageBox(c => caption = c));

            Assert.Equal(new[] { "1:0 12/4", "2:1 " }, res);
            Assert.Equal("SQL-Abfrage", caption);
        }

        [Fact]
        public void ValuesAreFormattedByTheirDataType()
        {
            // The part after # in DataType formats the value. N0.0 gives one decimal in the
            // current culture, hence the expected ToString("0.0"). Ddd.MM.yyyy gives 07.04.2021,
            // CUC gives upper case, and N0 leaves the text 12/3 as it is.
            var res = RunQueries(Q(1, 1, "", m_mdb, "Flurstuecke", "Erfasst=#4/7/2021#"),
                F(1, "Flaeche", 0, "", "DBTYPE_R8#N0.0"), F(1, "Erfasst", 0, "", "DBTYPE_DATE#Ddd.MM.yyyy"), F(1, "Nummer", 0, "", "DBTYPE_WVARCHAR#N0"),
                Q(2, 1, "", m_mdb, "Flurstuecke", "Nummer='12/4'"), F(2, "Eigentuemer", 0, "", "DBTYPE_WVARCHAR#CUC"));

            Assert.Equal(new[] { "1:0 " + 1523.456.ToString("0.0") + " 07.04.2021 12/3", "2:0 O'HARA, SEAN" }, res);
        }
    }
}
