/*
 * Tests the update checker against a local HTTP server that serves version and information XML,
 * written per test into www/. The desktop opener is replaced by a script that logs whatever it is
 * given, so tests can assert on what would have been shown. The constructor builds this
 * environment before each test, and Dispose stops the server and deletes the folder. End-to-end
 * tests run the program's entry point while a WinForms timer clicks through its forms. Other tests
 * call the checks directly and read their results.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Threading;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Common;
using Belnotor.Applications.PMplus.Data;
using Xunit;

namespace Belnotor.Applications.PMplus.Versions.Tests
{
    public class VersionsTests : IDisposable
    {
        /// <summary>
        /// The same arguments go to the entry point and to InitApplication. "c/25" and "a/ACAD"
        /// match the "25" and "ACAD" that the served rows and ReadWebVersionsXml use.
        /// </summary>
        private static readonly string[] Args = { "l/DE", "c/25", "a/ACAD", "v/3.0" };
        /// <summary>
        /// xUnit creates a new instance for each test, so every test gets its own folder, server
        /// and log.
        /// </summary>
        private readonly string m_dir = Path.Combine(Path.GetTempPath(), "versionstest" + Guid.NewGuid().ToString("N"));
        private readonly HttpListener m_server = new HttpListener();
        private readonly string m_url;

        // A local update server (HttpListener on 127.0.0.1) serving the files the test writes to www/,
        // the program's setting pointed at it, a per-test user folder for PMplusInfoSetting.xml, and a
        // desktop opener (xdg-open) that only logs what it is given.
        public VersionsTests()
        {
            Directory.CreateDirectory(Path.Combine(m_dir, "www"));
            Directory.CreateDirectory(Path.Combine(m_dir, "bin"));
            string opener = Path.Combine(m_dir, "bin", "xdg-open");
            // The script exits 0 for --version, so a check for the opener succeeds. Otherwise it
            // appends its first argument as one line to the log. Log only needs m_dir, which is
            // set before the constructor body runs.
            File.WriteAllText(opener, "#!/bin/sh\n[ \"$1\" = --version ] && exit 0\necho \"$1\" >> \"" + Log + "\"\n");
            System.Diagnostics.Process.Start("chmod", "+x " + opener).WaitForExit();
            // The script's folder is prepended, with ':' as on Unix, so this script is found
            // before any real xdg-open.
            Environment.SetEnvironmentVariable("PATH", Path.Combine(m_dir, "bin") + ":" + Environment.GetEnvironmentVariable("PATH"));
            // The stored-information file is looked up under this folder.
            // OnlyInformationNewerThanTheStoredOneIsShown builds its path from here.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(m_dir, "config"));

            // A port that is free now, from the system (a random one may be taken).
            var probe = new System.Net.Sockets.TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            m_url = "http://127.0.0.1:" + port + "/";
            m_server.Prefixes.Add(m_url);
            m_server.Start();
            // Runs as a background thread so it cannot keep the test process alive.
            new Thread(Serve) { IsBackground = true }.Start();
            // Points the program at the local server instead of its configured one.
            Properties.Settings.Default["UpdateServer"] = m_url;
        }

        public void Dispose()
        {
            // Closing the listener makes GetContext throw, which ends Serve through its empty
            // catch.
            m_server.Close();
            Directory.Delete(m_dir, true);
        }

        private void Serve()
        {
            try
            {
                while (true)
                {
                    var ctx = m_server.GetContext();
                    // Only the file name of the request path is kept, so /PMplusVersions.xml maps
                    // to www/PMplusVersions.xml. A missing file gets a 404 with an empty body.
                    string file = Path.Combine(m_dir, "www", Path.GetFileName(ctx.Request.Url.AbsolutePath));
                    ctx.Response.StatusCode = File.Exists(file) ? 200 : 404;
                    if (File.Exists(file)) { byte[] data = File.ReadAllBytes(file); ctx.Response.OutputStream.Write(data, 0, data.Length); }
                    ctx.Response.Close();
                }
            }
            catch { }
        }

        private string Log => Path.Combine(m_dir, "opened.log");

        private string[] Opened(int count)
        {
            // Polls up to 50 times at 100 ms, about 5 s, until the log has count lines. It then
            // waits 200 ms more so late extra lines also appear and fail exact comparisons. If
            // nothing was ever opened, it returns an empty array.
            for (int i = 0; i < 50 && (!File.Exists(Log) || File.ReadAllLines(Log).Length < count); i++) Thread.Sleep(100);
            Thread.Sleep(200);
            return File.Exists(Log) ? File.ReadAllLines(Log) : new string[0];
        }

        // Rows of PMplusVersions.xml: CadApp, MinCadVersion, MaxCadVersion, CurrentVersion, RequiredVersion, Setup.
        private void ServeVersions(params string[][] rows)
        {
            // Each row is six strings in the order above, inserted as they are. Information,
            // UpdateDate and UpdateVersion are the same for every row.
            File.WriteAllText(Path.Combine(m_dir, "www", "PMplusVersions.xml"), "<PMplusVersions>" + string.Concat(rows.Select(r =>
                "<Version><CadApp>" + r[0] + "</CadApp><MinCadVersion>" + r[1] + "</MinCadVersion><MaxCadVersion>" + r[2] +
                "</MaxCadVersion><CurrentVersion>" + r[3] + "</CurrentVersion><RequiredVersion>" + r[4] + "</RequiredVersion><Setup>" + r[5] +
                "</Setup><Information>Neue Funktionen</Information><UpdateDate>2026-11-01</UpdateDate><UpdateVersion>1</UpdateVersion></Version>")) + "</PMplusVersions>");
        }

        // Rows of PMplusInformation.xml: Id, InfoDate, InfoType, Version.
        private void ServeInformation(params string[][] rows)
        {
            // The hyperlink is m_url + "info" + Id + ".htm", so Id 7 becomes <m_url>info7.htm.
            // That is the line the tests expect in the opener log.
            File.WriteAllText(Path.Combine(m_dir, "www", "PMplusInformation.xml"), "<PMplusInformation>" + string.Concat(rows.Select(r =>
                "<Info><Id>" + r[0] + "</Id><InfoDate>" + r[1] + "</InfoDate><Description>Hinweis</Description><Hyperlink>" + m_url + "info" + r[0] +
                ".htm</Hyperlink><InfoType>" + r[2] + "</InfoType><Version>" + r[3] + "</Version></Info>")) + "</PMplusInformation>");
        }

        // The program as its Main joins it, while a timer works off the steps on the top visible form.
        private static int RunProgram(params Func<Form, bool>[] steps)
        {
            int i = 0, exitCode = -1;
            Form last = null;
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // The top form is the last visible one in OpenForms. A step runs only when that
                // form differs from the one the previous step handled. A step that returns false
                // leaves i unchanged and is tried again on the next tick.
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                if (top != null && top != last && i < steps.Length && steps[i](top)) { i++; last = top; }
            };
            timer.Start();
            // Main runs on the test thread, so timer ticks arrive only while Main's forms pump
            // messages on that thread.
            try { exitCode = (int)typeof(Versions).Assembly.EntryPoint.Invoke(null, new object[] { Args }); }
            finally { timer.Stop(); timer.Dispose(); }
            // Fewer steps than given means an expected form never showed up.
            Assert.Equal(steps.Length, i);
            return exitCode;
        }

        private static Func<Form, bool> Click<T>(string name) where T : Form
        {
            return top =>
            {
                if (!(top is T)) return false;
                // The click is posted and runs after the tick returns, so a click that opens a
                // modal form does not block inside the tick. Controls.Find searches child controls
                // too, and [0] throws if no control has that name.
                top.BeginInvoke((Action)((Button)top.Controls.Find(name, true)[0]).PerformClick);
                return true;
            };
        }

        private static Func<Form, bool> Message(List<string> seen)
        {
            return top =>
            {
                // Message boxes are recognised by the type name MessageBoxForm. Their text is read
                // from the non-public msgbox_text field, and the first button closes the box.
                if (top.GetType().Name != "MessageBoxForm") return false;
                seen.Add((string)top.GetType().GetField("msgbox_text", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(top));
                top.BeginInvoke((Action)top.Controls.OfType<Button>().First().PerformClick);
                return true;
            };
        }

        // The setups the version check takes from the server's list.
        private static string[] Taken(string installed)
        {
            // Runs the version check directly, with no forms, for the given installed version with
            // "25" and "DE". It then reads the non-public m_dlFiles list to get the setups that
            // were chosen.
            var versions = new Versions();
            versions.InitApplication(Args);
            Assert.False(versions.ReadWebVersionsXml(installed, "25", "DE"));
            var list = (List<VersionDetails>)typeof(Versions).GetField("m_dlFiles", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).GetValue(versions);
            return list.Select(v => v.SetupFile).ToArray();
        }

        [Fact]
        public void CancelEndsWithExitCodeZero()
        {
            ServeVersions(new[] { "ACAD", "20", "29", "3.1", "3.0", "Setup31.exe" });
            // Cancel exits with 0, and the missing log shows that nothing was opened.
            Assert.Equal(0, RunProgram(Click<frmUpdateControl>("cmdCancel")));
            Assert.False(File.Exists(Log));
        }

        [Fact]
        public void ExecuteListsNewerSetupsWithLinks()
        {
            ServeVersions(new[] { "ACAD", "20", "29", "3.1.2", "3.0", "PMplus312_$C$.exe" });
            // Execute followed by closing the downloads form exits with 1. The opener receives an
            // HTML file in which $C$ is replaced by 25, so PMplus312_$C$.exe becomes
            // PMplus312_25.exe, with a .pdf link next to it.
            Assert.Equal(1, RunProgram(Click<frmUpdateControl>("cmdExecute"), Click<frmDownloads>("cmdClose")));
            string html = File.ReadAllText(Opened(1).Single());
            Assert.Contains("PM+ Update 3.1.2", html);
            Assert.Contains("href=\"https://www.downloads.example/PMplus312_25.exe\"", html);
            Assert.Contains("href=\"https://www.downloads.example/PMplus312_25.pdf\"", html);
        }

        [Fact]
        public void ExecuteWithoutNewerVersionSaysSo()
        {
            // The current version 3.0 equals the installed v/3.0, so only a message appears.
            ServeVersions(new[] { "ACAD", "20", "29", "3.0", "2.0", "Setup30.exe" });
            var seen = new List<string>();
            Assert.Equal(1, RunProgram(Click<frmUpdateControl>("cmdExecute"), Message(seen)));
            Assert.Equal(new[] { "Es ist keine neue Version erforderlich (3.0)." }, seen);
        }

        [Fact]
        public void ExecuteWithServerUnreachableSaysSo()
        {
            // Closed before the run, so the request to the port fails.
            m_server.Close();
            var seen = new List<string>();
            Assert.Equal(1, RunProgram(Click<frmUpdateControl>("cmdExecute"), Message(seen)));
            Assert.Equal(new[] { "Die Versionsdatei im Internet ist nicht erreichbar." }, seen);
        }

        [Fact]
        public void NewInformationIsStoredAndShownOnce()
        {
            ServeVersions(new[] { "ACAD", "20", "29", "3.0", "2.0", "Setup30.exe" });
            ServeInformation(new[] { "7", "2026-10-01", "News", "" });
            var seen = new List<string>();
            // There are two runs, but Opened(1) must return exactly one line, so info 7 is opened
            // on the first run only. The id and date stored after that are read back.
            RunProgram(Click<frmUpdateControl>("cmdExecute"), Message(seen));
            RunProgram(Click<frmUpdateControl>("cmdExecute"), Message(seen));
            Assert.Equal(new[] { m_url + "info7.htm" }, Opened(1));
            var stored = new InfoData();
            stored.ReadSettingsXml();
            Assert.Equal("7", stored.Id);
            Assert.Equal(new DateTime(2026, 10, 1), stored.InfoDate.Date);
        }

        [Fact]
        public void VersionsCompareAsVersionsNotAsText()
        {
            // Unified texts must order as numbers do under plain string comparison: 3.0.10 above
            // 3.0.9 and 10.0 above 9.1. Trailing zero parts must not matter.
            Assert.True(string.Compare(Utils.GetUnifiedVersionText("3.0.10"), Utils.GetUnifiedVersionText("3.0.9")) > 0);
            Assert.True(string.Compare(Utils.GetUnifiedVersionText("10.0"), Utils.GetUnifiedVersionText("9.1")) > 0);
            Assert.Equal(Utils.GetUnifiedVersionText("3.0"), Utils.GetUnifiedVersionText("3.0.0.0"));
            ServeVersions(new[] { "ACAD", "20", "29", "3.0.10", "3.0", "Setup3010.exe" });
            Assert.Equal(new[] { "Setup3010.exe" }, Taken("3.0.9"));
        }

        [Fact]
        public void OnlyTheCadAppAndItsVersionRangeCount()
        {
            // Only ACAD rows whose range includes 25 count. BCAD is a different app, 20–24 and
            // 26–29 leave out 25, and 25–25 includes it.
            ServeVersions(new[] { "BCAD", "20", "29", "3.1", "3.0", "Bcad.exe" }, new[] { "ACAD", "20", "24", "3.1", "3.0", "Old.exe" },
                new[] { "ACAD", "26", "29", "3.1", "3.0", "New.exe" }, new[] { "ACAD", "25", "25", "3.1", "3.0", "This.exe" });
            Assert.Equal(new[] { "This.exe" }, Taken("3.0"));
        }

        [Fact]
        public void SetupNeedsItsRequiredVersionInstalled()
        {
            // Installed 3.0 meets Setup31's required 2.9 but not Setup32's required 3.1, so only
            // Setup31 is taken.
            ServeVersions(new[] { "ACAD", "20", "29", "3.2", "3.1", "Setup32.exe" }, new[] { "ACAD", "20", "29", "3.1", "2.9", "Setup31.exe" });
            Assert.Equal(new[] { "Setup31.exe" }, Taken("3.0"));
        }

        [Fact]
        public void OnlyInformationNewerThanTheStoredOneIsShown()
        {
            // Written with its schema, as InfoData.ReadSettingsXml can read it.
            var stored = new InfoData { Id = "7", InfoDate = new DateTime(2026, 10, 1) };
            stored.AddInfoDateToDataTable(true);
            Version data = typeof(InfoData).Assembly.GetName().Version;
            // Mirrors the lookup path: XDG_CONFIG_HOME, then PM+, then the major and minor version
            // of the data assembly.
            string folder = Path.Combine(m_dir, "config", "PM+", data.Major + "." + data.Minor);
            Directory.CreateDirectory(folder);
            stored.Dt.WriteXml(Path.Combine(folder, "PMplusInfoSetting.xml"), System.Data.XmlWriteMode.WriteSchema);
            // 6 is older than the stored one, 8 an update to a version already installed.
            ServeInformation(new[] { "6", "2026-09-01", "News", "" }, new[] { "8", "2026-10-15", "Update", "3.0" }, new[] { "9", "2026-11-01", "News", "" });
            var versions = new Versions();
            versions.InitApplication(Args);
            Assert.False(versions.ReadWebInformationXml());
            Assert.Equal(new[] { m_url + "info9.htm" }, Opened(1));
        }
    }
}
