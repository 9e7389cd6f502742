/*
 * Exercises the shared helpers through their public calls: texts looked up by tag for forms and
 * message boxes, opening the help document, map sheet names and neighbour coordinates, and table
 * utilities. Drive answers modal dialogs by polling the open forms on a Windows Forms timer while
 * the blocking call runs, and ClickAnswer presses the matching button and records the box's
 * caption. Opened observes documents being opened by putting a logging script first on PATH;
 * HelpDocument must run before it so that the file to open exists. Most calls here return false
 * when they succeed.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Resources;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Data;
using Xunit;

namespace Belnotor.Applications.PMplus.Common.Tests
{
    public class CommonTests
    {
        /// <summary>
        /// Shared by all tests; the German-language assertions below rely on the "DE" texts.
        /// </summary>
        private static readonly Resource De = new Resource("DE");

        // Runs body (which shows a modal form) while a timer hands the top visible form to act
        // once; act returns true when it has driven that form.
        private static void Drive(Action body, Func<Form, bool> act)
        {
            // Set once act succeeds, so a later tick cannot drive a second form. It is checked
            // after body returns to prove that a dialog really appeared.
            bool done = false;
            // A Windows Forms timer ticks on the UI thread, so it keeps firing inside the message
            // loop that the modal call in body runs.
            var timer = new Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // The last visible form in OpenForms is taken as the newest, which is the dialog
                // that body opened.
                var top = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible);
                if (!done && top != null && act(top)) done = true;
            };
            timer.Start();
            // Stopping in finally keeps a failing body from leaving the timer ticking into later
            // tests.
            try { body(); } finally { timer.Stop(); timer.Dispose(); }
            Assert.True(done);
        }

        /// <summary>
        /// Flattens the control tree depth first, each control before its children, so buttons
        /// nested in panels are found as well.
        /// </summary>
        private static IEnumerable<Control> All(Control c) =>
            c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));

        /// <summary>
        /// Returns a handler for Drive that presses the button for answer and adds the box's
        /// caption to titles. It returns false while the top form has no such button, so Drive
        /// tries again on the next tick.
        /// </summary>
        private static Func<Form, bool> ClickAnswer(DialogResult answer, List<string> titles) => top =>
        {
            // Mono's message box buttons carry the answer only in their text.
            var button = All(top).OfType<Button>().FirstOrDefault(b => b.DialogResult == answer || b.Text.Replace("&", "") == answer.ToString());
            if (button == null) return false;
            // The caption is stored before the click, because clicking closes the form.
            titles.Add(top.Text);
            button.PerformClick();
            return true;
        };

        // The help documents lie beside PMplus.Common.dll in Documentation/.
        private static string HelpDocument()
        {
            // Created beside the assembly that holds Resource, where the help lookup is expected
            // to search.
            string dir = Path.Combine(Path.GetDirectoryName(typeof(Resource).Assembly.Location), "Documentation");
            Directory.CreateDirectory(dir);
            string pdf = Path.Combine(dir, "Dokumentation PM+ 3.0.pdf");
            // A minimal header and trailer are enough, since only the file's existence and path
            // matter to the tests that open it. Each call rewrites the file.
            File.WriteAllText(pdf, "%PDF-1.4\n%%EOF\n");
            return pdf;
        }

        [Fact]
        public void FormControlsGetTheirTextsByTag()
        {
            var form = new Form { Tag = "6900", Text = "frmPdfViewer" };
            var panel = new Panel { Tag = "" };
            var save = new Button { Tag = "701", Text = "x" };
            var noTag = new Label { Text = "bleibt" };
            panel.Controls.Add(save);
            form.Controls.Add(panel);
            form.Controls.Add(noTag);

            // One call walks the form and its nested controls. The form and the button inside the
            // panel take their texts from their tags, while the label without a tag keeps its own
            // text.
            De.SetFormResValues(form);

            Assert.Equal("PM+ Hilfe", form.Text);
            Assert.Equal("&Speichern", save.Text);
            Assert.Equal("bleibt", noTag.Text);
        }

        [Fact]
        public void TagTextSplitsIntoTextAndTooltip()
        {
            // Both start as "alt" so the assertions prove that the call overwrote them.
            string text = "alt", tip = "alt";
            // Unlike most calls here, this one returns true when the tag is found; the stored
            // entry is split into the text and the tooltip.
            Assert.True(De.GetRestValueByTag("6902", ref text, ref tip));
            Assert.Equal("Die PDF-Datei #1 ist nicht vorhanden.", text);
            Assert.Equal("PM+ Hilfe", tip);
            // For an unknown tag it returns false, and GetResStringValue falls back to the given
            // default.
            Assert.False(De.GetRestValueByTag("99999", ref text, ref tip));
            Assert.Equal("fehlt", De.GetResStringValue("99999", "fehlt"));
        }

        [Fact]
        public void LanguagesListTheTablesAndAnUnknownLanguageHasNoTexts()
        {
            // Each row of the language view carries its code in "key", and the expected order is
            // DE then UK.
            var keys = De.GetLanguageDataView().Cast<DataRowView>().Select(r => r["key"].ToString()).ToList();
            Assert.Equal(new[] { "DE", "UK" }, keys);
            // Constructing a resource for an unknown language does not throw; the first lookup
            // does.
            Assert.Throws<MissingManifestResourceException>(() => new Resource("XX").GetResStringValue(701));
        }

        [Fact]
        public void MsgBoxShowsTheMessageAndReturnsTheAnswer()
        {
            // A static setting, so it must be set before MsgBox builds its texts.
            Msg.LanguageKey = "DE";
            var titles = new List<string>();
            DialogResult result = DialogResult.None;
            Drive(() => result = Msg.MsgBox(Msg.MessageType.Question, "5122", new List<string> { "Block A" }),
                ClickAnswer(DialogResult.Yes, titles));
            Assert.Equal(DialogResult.Yes, result);
            // Single also checks that exactly one box was answered.
            Assert.Equal("PM+: Bibliothek", titles.Single());

            // An information box returns no answer.
            Drive(() => result = Msg.MsgBox(Msg.MessageType.Info, "6093", null), ClickAnswer(DialogResult.OK, titles));
            // Although OK is pressed, MsgBox reports None for an information box.
            Assert.Equal(DialogResult.None, result);
        }

        [Fact]
        public void SaveQuestionReturnsTheChoice()
        {
            var question = new frmSaveQuestion(De, 4704, 4705);
            Assert.Equal("Legenden-Layout", question.Text);
            Assert.Equal("&Nicht speichern", question.cmdNoSave.Text);
            // The handler acts only on the save-question form itself, so any other form that is
            // open is left alone.
            Drive(() => question.ShowDialog(), top => { if (top != question) return false; question.cmdNoSave.PerformClick(); return true; });
            // ReturnValue is read after ShowDialog returns and matches the button that was
            // pressed.
            Assert.Equal(frmSaveQuestion.SaveAction.nosave, question.ReturnValue);
        }

        // The desktop's opener (xdg-open, which Mono hands documents to) as a script that notes
        // what it was given.
        private static string Opened(Action open)
        {
            // A fixed temp folder reused by every call; the script is rewritten each time.
            string dir = Path.Combine(Path.GetTempPath(), "Common.Tests.opener");
            string log = Path.Combine(dir, "opened.txt");
            string opener = Path.Combine(dir, "xdg-open");
            Directory.CreateDirectory(dir);
            // The script appends its first argument to the log, so the log holds whatever was to
            // be opened.
            File.WriteAllText(opener, "#!/bin/sh\necho \"$1\" >> \"" + log + "\"\n");
            // The script must be executable to be found and run through PATH.
            System.Diagnostics.Process.Start("chmod", "+x \"" + opener + "\"").WaitForExit();
            // Prepending puts this folder ahead of the system opener. The change stays in effect
            // for the rest of the test process.
            Environment.SetEnvironmentVariable("PATH", dir + ":" + Environment.GetEnvironmentVariable("PATH"));
            // Removing an old log keeps an earlier call's entry from being read as this call's
            // result.
            File.Delete(log);
            open();
            // The opening may happen in another process, so the log is polled for up to 50 × 100
            // ms = 5 s. If the log never appears, ReadAllText throws and the test fails.
            for (int i = 0; i < 50 && !File.Exists(log); i++) System.Threading.Thread.Sleep(100);
            return File.ReadAllText(log).Trim();
        }

        [Fact]
        public void ShowAppHelpOpensTheHelpDocument()
        {
            string pdf = HelpDocument();
            // The exact path of the document is expected to reach the opener.
            Assert.Equal(pdf, Opened(() => Helper.ShowAppHelp("PMplus_1")));
        }

        [Fact]
        public void PdfViewerOpensThePageOfTheDocItem()
        {
            string pdf = HelpDocument();
            using (var viewer = new frmPdfViewer(new ControlData(), De))
            {
                // Page 12 is given for the plotten item, so the URL should end in #page=12.
                var pages = new Dictionary<int, int> { { (int)frmPdfViewer.DocItem.plotten, 12 } };
                // Starts as true so that Assert.False proves the call reported success.
                bool error = true;
                // Mono's web control has no engine, so the viewer hands the page to the desktop.
                string opened = Opened(() => error = viewer.SetPdfUrlByDocItem(frmPdfViewer.DocItem.plotten, pages));
                Assert.False(error);
                // AbsoluteUri escapes the path, so the spaces in the document's file name must
                // appear as %20 in the string the opener received.
                Assert.Equal(new Uri(pdf + "#page=12").AbsoluteUri, opened);
            }
        }

        [Fact]
        public void PdfViewerReportsAMissingDocument()
        {
            using (var viewer = new frmPdfViewer(new ControlData(), De))
            {
                var titles = new List<string>();
                // Starts as false so that Assert.True proves the call reported the error.
                bool error = false;
                // The call is expected to find no document, show one error box that the handler
                // confirms with OK, and leave the viewer hidden.
                Drive(() => error = viewer.SetPdfUrlByDocItem(frmPdfViewer.DocItem.start, null, "fehlt"), ClickAnswer(DialogResult.OK, titles));
                Assert.True(error);
                Assert.False(viewer.ShowForm);
                Assert.Equal("PM+: Hilfe", titles.Single());
            }
        }

        [Fact]
        public void MapNamesOfTheCentreAndItsNeighbours()
        {
            var map = new MapTools();
            // Returns false on success; the GetMapNames call that follows uses the coordinates
            // stored here.
            Assert.False(map.GenerateAdjacentCoordinates(3456789.2, 5432109.7, 1000, 1000, 0, false));
            // Names are keyed by direction: C for the centre sheet, and O, N, SW and so on for its
            // neighbours.
            var names = map.GetMapNames("AB&_5_2_2", 1000, 1000, true);
            // Compared with the centre AB5632D, the east sheet raises the second digit (5732), the
            // north sheet raises the fourth (5633), and the south-west sheet lowers both (5531).
            Assert.Equal("AB5632D", names["C"]);
            Assert.Equal("AB5732D", names["O"]);
            Assert.Equal("AB5633D", names["N"]);
            Assert.Equal("AB5531D", names["SW"]);
        }

        [Fact]
        public void MapNamesOfASheetDividedOnOneAxisAndOfARestOfOneDigit()
        {
            var map = new MapTools();
            // Same centre as before but with a 2000 by 1000 sheet: the digits stay 5632 and only
            // the final letter changes, from D to B.
            map.GenerateAdjacentCoordinates(3456789.2, 5432109.7, 2000, 1000, 0, false);
            Assert.Equal("AB5632B", map.GetMapNames("AB&_5_2_2", 2000, 1000, true)["C"]);
            // A smaller x with 1000 by 1000 sheets gives the final letter C instead of D.
            map.GenerateAdjacentCoordinates(3456491, 5432109.7, 1000, 1000, 0, false);
            Assert.Equal("AB5632C", map.GetMapNames("AB&_5_2_2", 1000, 1000, true)["C"]);
        }

        [Fact]
        public void NeighbourCoordinatesFollowTheMapAngle()
        {
            var map = new MapTools();
            // Centre (5000, 2000), sheets of 1000 by 500, turned by π/2.
            map.GenerateAdjacentCoordinates(5000, 2000, 1000, 500, Math.PI / 2, false);
            // Turned by 90°, the east step of 1000 runs along +y, giving (5000, 3000), and the
            // north step of 500 runs along −x, giving (4500, 2000).
            Assert.Equal(new[] { 5000.0, 3000.0 }, map.CoordinatesValues["O"]);
            Assert.Equal(new[] { 4500.0, 2000.0 }, map.CoordinatesValues["N"]);

            double x = 0, y = 0;
            // With the flag set, a length of 10 at π/2 gives y = −10, not +10.
            map.GetPolarPointValues(10, Math.PI / 2, true, ref x, ref y);
            Assert.Equal(-10.0, y);
        }

        [Fact]
        public void MapPatternNeedsSizeAndDivision()
        {
            var map = new MapTools();
            // A pattern needs the & marker and numeric parts: "AB&_5_x_2" fails on the letter, and
            // "AB_5_2_2" fails on the missing &.
            Assert.True(map.IsStringMapPattern("AB&_5_2_2"));
            Assert.False(map.IsStringMapPattern("AB&_5_x_2"));
            Assert.False(map.IsStringMapPattern("AB_5_2_2"));
        }

        [Fact]
        public void AlignmentListComesFromTheTexts()
        {
            var combo = new ComboBox();
            var form = new Form();
            // The combo must sit on a form so that data binding has a BindingContext; without one,
            // SelectedValue cannot select an entry.
            form.Controls.Add(combo);
            // Tags 206 through 214 give 9 entries, each with its value in "pos"; false means
            // success.
            Assert.False(DataTools.FillListControlByResValues(De, 206, 214, "pos", combo));
            Assert.Equal(9, combo.Items.Count);
            // Selecting by value shows the text of the matching entry.
            combo.SelectedValue = "10";
            Assert.Equal("Mitte zentriert", combo.Text);
        }

        [Fact]
        public void SharedValuesOfRowsWithAnEmptyCell()
        {
            var dt = new DataTable();
            dt.Columns.Add("layer");
            dt.Columns.Add("color");
            // Both rows are empty in layer and agree on color.
            dt.Rows.Add(DBNull.Value, "rot");
            dt.Rows.Add(DBNull.Value, "rot");
            // For each column, returns the value that all rows share.
            var shared = DataTools.GetUniqueDataByColumns(dt.Rows.Cast<DataRow>().ToList(), dt.Columns.Cast<DataColumn>().ToList());
            // A column whose shared value is DBNull comes back as null.
            Assert.Null(shared["layer"]);
            Assert.Equal("rot", shared["color"]);
        }

        [Fact]
        public void UniqueNameGetsTheNextFreeIndex()
        {
            var dt = new DataTable();
            dt.Columns.Add("name");
            dt.Rows.Add("WALL");
            dt.Rows.Add("Wall_1");
            // "Wall" counts as taken because of "WALL", and "Wall_1" is taken, so the # in "_#"
            // becomes 2. A free base name is returned unchanged, as "Tür" shows.
            Assert.Equal("Wall_2", DataTools.GetUniqueStringByDataTable(dt, "", "name", "Wall", "_#"));
            Assert.Equal("Tür", DataTools.GetUniqueStringByDataTable(dt, "", "name", "Tür", "_#"));
            // A suffix format without # gives an empty string.
            Assert.Equal("", DataTools.GetUniqueStringByDataTable(dt, "", "name", "Wall", "_"));
        }
    }
}
