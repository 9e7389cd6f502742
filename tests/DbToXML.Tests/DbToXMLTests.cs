/*
 * Runs the definition converter's entry point in-process on a PMplus.mdb built with SQLite from
 * PMplusDef.sql, clicking through frmMain and its message boxes by timer. Drive offers the top
 * visible form to each act in order. Main posts its steps onto frmMain, and Answer presses a
 * message box button found by its text while collecting the box titles. The first test reads the
 * written XML back through DefData; the second checks that an unreadable source leaves frmMain
 * open and writes no target file.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Data;
using Mono.Data.Sqlite;
using Xunit;

namespace Belnotor.Applications.PMplus.DbToXML.Tests
{
    public class DbToXMLTests : IDisposable
    {
        // A temp folder with the definition database PMplus.mdb made from PMplusDef.sql.
        readonly string m_dir = Path.Combine(Path.GetTempPath(), "d2x" + Guid.NewGuid().ToString("N"));
        readonly string m_mdb, m_xml;

        public DbToXMLTests()
        {
            Directory.CreateDirectory(m_dir);
            m_mdb = Path.Combine(m_dir, "PMplus.mdb");
            m_xml = Path.Combine(m_dir, "PMplusDefMdb.xml");
            using (var c = new SqliteConnection("Data Source=" + m_mdb))
            {
                c.Open();
                new SqliteCommand(File.ReadAllText("PMplusDef.sql"), c).ExecuteNonQuery();
            }
        }

        public void Dispose() { Directory.Delete(m_dir, true); }

        // The program's start with the arguments of the add-in's import wizard.
        static void Start(string mdb, string xml)
        {
            // Each value is attached to its switch with no separator, and the entry point's return
            // value is not used.
            typeof(frmMain).Assembly.EntryPoint.Invoke(null, new object[] { new[] { "/s" + mdb, "/t" + xml, "/a" } });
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
                // A declined form puts k back, so the same act is offered the top form again on
                // the next tick.
                if (!acts[mine](top)) k = mine;
            };
            timer.Start();
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            Assert.Equal(acts.Length, k);
        }

        static Func<Form, bool> Main(Action<frmMain> steps)
        {
            // Later from the message loop: a modal form it opens must not wait inside the timer's tick.
            return f => { if (!(f is frmMain)) return false; f.BeginInvoke((Action)(() => steps((frmMain)f))); return true; };
        }

        // Answers a message box with the button of this text (Mono's buttons carry the answer only in their text).
        static Func<Form, bool> Answer(string button, List<string> titles)
        {
            return f =>
            {
                // Searches all nested controls, since the button may sit inside a panel, and
                // removes '&' mnemonics before comparing.
                var b = All(f).OfType<Button>().FirstOrDefault(x => x.Text.Replace("&", "") == button);
                // frmMain is always declined, and a box whose matching button is not there yet is
                // retried on the next tick.
                if (f is frmMain || b == null) return false;
                titles.Add(f.Text);
                b.PerformClick();
                return true;
            };
        }

        /// <summary>
        /// Depth-first: each control is followed by all of its descendants.
        /// </summary>
        static IEnumerable<Control> All(Control c) { return c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x))); }

        static T Ctl<T>(Form f, string name) where T : Control { return (T)f.Controls[name]; }

        [Fact]
        public void ConvertsTheDefinitionDatabaseIntoTheFileTheAddInReads()
        {
            // The target file already exists here, and this run shows a Yes/No box before the
            // final OK box. The second test has no target file and gets no such box.
            File.WriteAllText(m_xml, "alt");
            var titles = new List<string>();
            int progress = 0;
            Drive(() => Start(m_mdb, m_xml),
                Main(f => Ctl<Button>(f, "btnStart").PerformClick()),
                Answer("Yes", titles),
                f => { progress = Ctl<ProgressBar>(Application.OpenForms.OfType<frmMain>().First(), "progressBarKonvert").Value; return Answer("OK", titles)(f); });

            Assert.Equal(new[] { "PM+-Konfigurations-Datei erstellen", "Konvertierung PM+-Definitionen" }, titles);
            Assert.Equal(13, progress);
            DefData def = new DefData();
            Assert.False(def.ReadDefXml(m_xml));
            Assert.Equal(new[] { "Lageplan A3", "Übersicht A1" }, def.DefDs.Optionen.Select(o => o.Option));
            Assert.True(def.DefDs.Optionen[0].PlanBezAnzeige);
            Assert.Equal(new[] { "Bearbeiter", "Massstab" }, def.DefDs.Optionen[0].GetAttributeRows().Select(a => a.Bezeichnung));
            Assert.Equal(8, def.DefDs.Typen.Count);
            // The first option's Nordpfeil holds a block id, which must resolve through
            // FindByBlockId to NORD_K.
            Assert.Equal("NORD_K", def.DefDs.Bloecke.FindByBlockId(def.DefDs.Optionen[0].Nordpfeil).Block);
        }

        [Fact]
        public void AFileThatIsNoDatabaseKeepsTheFormOpen()
        {
            // A text file is used as the source. The target is never created in this test and must
            // still be absent afterwards.
            File.WriteAllText(m_mdb + ".txt", "keine Datenbank");
            var titles = new List<string>();
            bool open = false;
            Drive(() => Start(m_mdb + ".txt", m_xml),
                Main(f => Ctl<Button>(f, "btnStart").PerformClick()),
                Answer("OK", titles),
                Main(f => { open = true; Ctl<Button>(f, "btnCancel").PerformClick(); }));

            Assert.True(open);
            Assert.Equal(new[] { "Konvertierung PM+-Definitionen" }, titles);
            Assert.False(File.Exists(m_xml));
        }
    }
}
