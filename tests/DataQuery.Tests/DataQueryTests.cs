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
        readonly string m_conn, m_mdb;

        public DataQueryTests()
        {
            m_conn = Path.Combine(m_dir, "conn");
            m_mdb = Path.Combine(m_dir, "Flurstuecke.mdb");
            Directory.CreateDirectory(m_conn);
            Directory.CreateDirectory(Path.Combine(m_dir, "GISSRV"));
            Environment.SetEnvironmentVariable("PMPLUS_SQLSERVER_ROOT", m_dir);
            foreach (string db in new[] { m_mdb, Path.Combine(m_dir, "GISSRV", "Kataster.db"), Path.Combine(m_dir, "GISSRV", "Archiv.db") })
                using (var c = new SqliteConnection("Data Source=" + db))
                {
                    c.Open();
                    new SqliteCommand(File.ReadAllText("Flurstuecke.sql"), c).ExecuteNonQuery();
                }
        }

        public void Dispose() { Directory.Delete(m_dir, true); }

        // The program's start with the arguments the Data library passes (values unquoted).
        int Start(params string[] args)
        {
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
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                if (k >= acts.Length || top == null) return;
                int mine = k++;
                if (!acts[mine](top)) k = mine;
            };
            timer.Start();
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            Assert.Equal(acts.Length, k);
        }

        static T Ctl<T>(Form f, string name) where T : Control { return (T)f.Controls[name]; }

        static Func<Form, bool> Dialog(Action<Form> steps)
        {
            return f => { if (!(f is frmConfig)) return false; steps(f); return true; };
        }

        // Closes a message box, keeping its caption.
        static Func<Form, bool> MessageBox(Action<string> caption)
        {
            return f => { if (f is frmConfig) return false; caption(f.Text); f.Close(); return true; };
        }

        DataTable ReadTable(string file, string xsd = null)
        {
            var ds = new DataSet();
            if (xsd != null) ds.ReadXmlSchema(Path.Combine(Application.StartupPath, "Data", xsd));
            ds.ReadXml(Path.Combine(m_conn, file));
            return ds.Tables[0];
        }

        [Fact]
        public void AddPicksAccessTableShowsFieldsAndSavesLinkAndFields()
        {
            string[] fields = null;
            Drive(() => Start("c/-1", "a/a"), Dialog(f =>
            {
                Ctl<ComboBox>(f, "cboDataSource").SelectedIndex = 1;
                Ctl<TextBox>(f, "txtDatabase").Text = m_mdb;   // as the file dialog of "Datei..." sets it
                Ctl<ComboBox>(f, "cboTable").SelectedItem = "Flurstuecke";
                fields = Ctl<ListBox>(f, "lstFields").Items.Cast<string>().ToArray();
                Ctl<Button>(f, "cmdOK").PerformClick();
            }));

            Assert.Contains("Flaeche (DBTYPE_R8)", fields);
            var link = ReadTable("PMplusDataConnection.xml").Rows[0];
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
                Ctl<Button>(f, "cmdServer").PerformClick();
                Ctl<ComboBox>(f, "cboServer").SelectedItem = "GISSRV";
                Ctl<ComboBox>(f, "cboDatabase").SelectedItem = "Kataster";
                Ctl<ComboBox>(f, "cboTable").SelectedItem = "Gemarkungen";
                Ctl<Button>(f, "cmdOK").PerformClick();
            }));

            var cfg = ReadTable("PMplusDataQueryConfig.xml", "PMplusConfigDataQuery.xsd").Rows[0];
            Assert.Equal(new object[] { 1, 0, "GISSRV", "Kataster", "Gemarkungen" }, cfg.ItemArray);
        }

        [Fact]
        public void OkWithoutTableAsksForATable()
        {
            // A table chosen, then another database: the table list is new and nothing is chosen.
            string caption = null;
            Drive(() => Start("c/-1", "a/c"), Dialog(f =>
            {
                Ctl<ComboBox>(f, "cboDataSource").SelectedIndex = 0;
                Ctl<ComboBox>(f, "cboServer").Text = "GISSRV";
                Ctl<ComboBox>(f, "cboServer").Items.Add("GISSRV");
                Ctl<ComboBox>(f, "cboServer").SelectedItem = "GISSRV";
                Ctl<ComboBox>(f, "cboDatabase").SelectedItem = "Kataster";
                Ctl<ComboBox>(f, "cboTable").SelectedItem = "Flurstuecke";
                Ctl<ComboBox>(f, "cboDatabase").SelectedItem = "Archiv";
                Ctl<Button>(f, "cmdOK").PerformClick();
                Ctl<Button>(f, "cmdCancel").PerformClick();
            }), MessageBox(c => caption = c));

            Assert.Equal("Eingabe prüfen", caption);
            Assert.False(File.Exists(Path.Combine(m_conn, "PMplusDataQueryConfig.xml")));
        }

        [Fact]
        public void MissingDatabaseShowsNoTables()
        {
            bool tables = true;
            Drive(() => Start("c/-1", "o/1", "s/", "b/" + Path.Combine(m_dir, "Fehlt.mdb"), "t/Flurstuecke", "a/a"), Dialog(f =>
            {
                tables = Ctl<ComboBox>(f, "cboTable").Enabled || Ctl<Button>(f, "cmdOK").Enabled;
                Ctl<Button>(f, "cmdCancel").PerformClick();
            }));

            Assert.False(tables);
            Assert.Equal(0, ReadTable("PMplusQueryFields.xml").Rows.Count);
        }

        [Fact]
        public void FieldsOfAStoredConfigAreWritten()
        {
            File.WriteAllText(Path.Combine(m_conn, "PMplusDataQueryConfig.xml"),
                "<PMplusConfigDataQuery><ConfigDataQuery><ConfigId>3</ConfigId><datasource>0</datasource><server>GISSRV</server>" +
                "<database>Kataster</database><table>Gemarkungen</table></ConfigDataQuery></PMplusConfigDataQuery>");

            Assert.Equal(0, Start("c/3", "a/f"));

            var saved = ReadTable("PMplusQueryFields.xml");
            Assert.Equal(new[] { "Gemarkung:varchar", "Schluessel:integer" },
                saved.Rows.Cast<DataRow>().Select(r => r["fieldname"] + ":" + r["datatype"]));
        }
    }
}
