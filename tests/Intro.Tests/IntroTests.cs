/*
 * Checks the PM+ start page frmIntro in a temp installation folder that the constructor makes
 * current. The folder holds an IntroConfig.xml, a document, a video, and an xdg-open script on
 * PATH that logs each file name it is asked to open. Some tests read controls right after Show;
 * others click menu items or buttons. Those use Drive, which runs steps against the top visible
 * form while a modal loop runs, and Started, which waits for the log. Dispose restores the working
 * directory and removes the folder.
 */
using System;
using System.IO;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using Belnotor.Applications.Controls;
using Xunit;

namespace Belnotor.Applications.PMplus.PMplusIntro.Tests
{
    public class IntroTests : IDisposable
    {
        private readonly string m_dir = Path.Combine(Path.GetTempPath(), "introtest" + Guid.NewGuid().ToString("N"));
        private readonly string m_oldDir = Environment.CurrentDirectory;

        // An installation folder as the start page reads it: IntroConfig.xml in the current
        // directory, and the document and video it names. Mono opens neither itself, so the
        // desktop's opener (xdg-open, on the PATH) is a script that logs the name it is given.
        public IntroTests()
        {
            Directory.CreateDirectory(m_dir);
            foreach (var name in new[] { "Start.pdf", "Intro.mp4" }) File.WriteAllText(Path.Combine(m_dir, name), name);
            // The script appends the base name of its first argument to started.log, one line per
            // launch.
            File.WriteAllText(Path.Combine(m_dir, "xdg-open"), "#!/bin/sh\nbasename \"$1\" >> \"" + Log + "\"\n");
            System.Diagnostics.Process.Start("chmod", "+x " + Path.Combine(m_dir, "xdg-open")).WaitForExit();
            // Prepended so that this script is found before any installed xdg-open.
            Environment.SetEnvironmentVariable("PATH", m_dir + ":" + Environment.GetEnvironmentVariable("PATH"));
            // One version V1, two items and the start files, with every file given as an absolute
            // path into the folder.
            File.WriteAllText(Path.Combine(m_dir, "IntroConfig.xml"),
                "<intro><app name=\"BricsCAD\"/><version name=\"V1\" setupfile=\"" + m_dir + "/Setup.exe\" configfile=\"" + m_dir + "/Config.exe\"/>" +
                "<item name=\"10101\" file=\"" + m_dir + "/Start.pdf\"/><item name=\"10104\" file=\"#\"/>" +
                "<startfiles document=\"" + m_dir + "/Start.pdf\" video=\"" + m_dir + "/Intro.mp4\" infolink=\"\"/></intro>");
            Environment.CurrentDirectory = m_dir;
        }

        public void Dispose()
        {
            Environment.CurrentDirectory = m_oldDir;
            Directory.Delete(m_dir, true);
        }

        private string Log => Path.Combine(m_dir, "started.log");

        private string Started()
        {
            // Polls up to 50 times 100 ms, five seconds in all, for the first line, then waits 300
            // ms more so a second launch can still log. Returns an empty string if nothing was
            // logged.
            for (int i = 0; i < 50 && !File.Exists(Log); i++) Thread.Sleep(100);
            Thread.Sleep(300);
            return File.Exists(Log) ? File.ReadAllText(Log).Replace("\n", " ").Trim() : string.Empty;
        }

        // Runs body while a timer works off the steps on the top visible form, one by one, each
        // once the top form differs from the one the last step acted on. Actions are posted, since
        // Mono fires no tick while one runs.
        private static void Drive(Action body, params Func<Form, bool>[] steps)
        {
            int i = 0;
            Form last = null;
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                // A step that declines keeps i, so it is tried again on a later tick. In the
                // autostart test, while frmStartInfo is still on top after its step, ticks pass
                // nothing; the next step first sees frmIntro once the posted clicks have closed
                // frmStartInfo.
                if (top != null && top != last && i < steps.Length && steps[i](top)) { i++; last = top; }
            };
            timer.Start();
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            Assert.Equal(steps.Length, i);
        }

        private static Func<Form, bool> Click<T>(params string[] names) where T : Form
        {
            return top =>
            {
                if (!(top is T)) return false;
                // Controls are searched recursively and the first match is clicked. Each click is
                // posted, so the clicks run after the tick in the order given, cmdVideo before
                // cmdClose.
                foreach (var name in names) top.BeginInvoke((Action)((Button)top.Controls.Find(name, true)[0]).PerformClick);
                return true;
            };
        }

        private static ToolStripMenuItem Menu(Form intro, string name)
        {
            // Searches only the items one level below mstMain's top items; First throws if none
            // has the name.
            var menus = ((MenuStrip)intro.Controls.Find("mstMain", true)[0]).Items.OfType<ToolStripMenuItem>();
            return menus.SelectMany(m => m.DropDownItems.OfType<ToolStripMenuItem>()).First(i => i.Name == name);
        }

        [Fact]
        public void StartPageOpensWithConfigAndTexts()
        {
            using (var intro = new frmIntro(false))
            {
                intro.Show();
                Assert.Equal("PM+ Start", intro.Text);
                Assert.Equal("V1", intro.Controls.Find("cboVersions", true)[0].Text);
                // The file comes from the configfile attribute of version V1.
                Assert.Equal(m_dir + "/Config.exe", ((ExtendedLabelMenuItem)intro.Controls.Find("mnuConfig", true)[0]).File);
                Assert.Contains("BricsCAD", intro.Controls.Find("mnuConfig", true)[0].Text);
                Assert.False(intro.Controls.Find("mnuLicense", true)[0].Enabled);
            }
        }

        [Fact]
        public void ChosenVersionSetsItsSetupAndConfigFiles()
        {
            var config = Path.Combine(m_dir, "IntroConfig.xml");
            // Adds a second version V2 before startfiles. The combo must then show V2, and
            // switching to index 0 must bring back V1's setup and config files.
            File.WriteAllText(config, File.ReadAllText(config).Replace("<startfiles ", "<version name=\"V2\" setupfile=\"" + m_dir + "/Setup2.exe\" configfile=\"" + m_dir + "/Config2.exe\"/><startfiles "));
            using (var intro = new frmIntro(false))
            {
                intro.Show();
                var versions = (ComboBox)intro.Controls.Find("cboVersions", true)[0];
                Assert.Equal("V2", versions.Text);
                versions.SelectedIndex = 0;
                Assert.Equal(m_dir + "/Setup.exe", ((ExtendedLabelMenuItem)intro.Controls.Find("mnuSetup", true)[0]).File);
                Assert.Equal(m_dir + "/Config.exe", ((ExtendedLabelMenuItem)intro.Controls.Find("mnuConfig", true)[0]).File);
            }
        }

        [Fact]
        public void InfoMenuShowsAbout()
        {
            using (var intro = new frmIntro(false))
            {
                intro.Show();
                // Drive fails unless the click keeps the body running until frmAbout appears and
                // its OK button is clicked.
                Drive(Menu(intro, "tsmInfo").PerformClick, Click<frmAbout>("cmdOK"));
            }
        }

        [Fact]
        public void DocumentItemStartsItsFileOnce()
        {
            using (var intro = new frmIntro(false))
            {
                intro.Show();
                var doc = intro.Controls.Find("mnuDoc", true)[0];
                // Control.OnClick is protected, so it is called by reflection to raise the item's
                // Click the way a user click would.
                typeof(Control).GetMethod("OnClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(doc, new object[] { EventArgs.Empty });
                // Must be exactly one line; two launches would give "Start.pdf Start.pdf".
                Assert.Equal("Start.pdf", Started());
            }
        }

        [Fact]
        public void AutostartOpensDocumentAndStartInfoWithVideo()
        {
            var intro = new frmIntro(true);
            // ShowDialog blocks the body. The first step presses video and close on frmStartInfo,
            // and the second posts Close to frmIntro, which ends ShowDialog.
            Drive(() => intro.ShowDialog(), Click<frmStartInfo>("cmdVideo", "cmdClose"),
                top => { if (!(top is frmIntro)) return false; top.BeginInvoke((Action)top.Close); return true; });
            // Sorted because the two launches may log in either order.
            Assert.Equal("Intro.mp4 Start.pdf", string.Join(" ", Started().Split(' ').OrderBy(x => x)));
        }
    }
}
