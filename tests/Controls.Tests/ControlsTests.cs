/*
 * Puts each extended control on a shown form and checks its behaviour. The checks cover numeric,
 * folder, date and blank validation with their error texts, the invariant number form under de-DE,
 * and combo selection by value. They also cover form placement, list view tooltips and sorting,
 * grid editing, filtering and uniqueness, and the dialog, message box and splash screen. Show adds
 * controls to the per-test form m_form, which Dispose closes after each test. WhenOpen must be set
 * up before the blocking call, because that call returns only once its dialog has closed. Res
 * supplies the texts for tags from the test assembly's TestStrings resources.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Resources;
using System.Windows.Forms;
using Xunit;

namespace Belnotor.Applications.Controls.Tests
{
    /// <summary>
    /// Each control sits on a shown form (Xvfb), as the add-in's dialogs place it; modal dialogs are driven by a timer
    /// that finds the open form and presses its button.
    /// </summary>
    public class ControlsTests : IDisposable
    {
        /// <summary>
        /// xUnit creates a new instance for each test, so each test gets its own host form, which
        /// is closed in Dispose.
        /// </summary>
        private readonly Form m_form = new Form();
        /// <summary>
        /// The tags used below, such as "900", "500" and "501", are looked up here.
        /// </summary>
        private static readonly ResourceManager Res = new ResourceManager("Belnotor.Applications.Controls.Tests.TestStrings", typeof(ControlsTests).Assembly);

        private T Show<T>(T ctl) where T : Control
        {
            m_form.Controls.Add(ctl);
            m_form.Show();
            // Processes pending messages so the newly shown form and control are created and laid
            // out before the test reads or validates them.
            Application.DoEvents();
            return ctl;
        }

        /// <summary>Runs the action once the modal dialog of type TForm is open (posted through a timer).</summary>
        private static void WhenOpen<TForm>(Action<TForm> action) where TForm : Form
        {
            // A Windows Forms timer ticks on the UI thread, so it fires inside the modal message
            // loop of the dialog being waited for.
            Timer t = new Timer { Interval = 50 };
            t.Tick += (s, e) =>
            {
                // OfType<TForm> also matches derived forms; with TForm = Form, any visible form
                // qualifies.
                TForm f = Application.OpenForms.OfType<TForm>().FirstOrDefault(x => x.Visible);
                if (f != null)
                {
                    // Stopped before action runs, so the action runs only once even if the dialog
                    // stays open.
                    t.Stop();
                    action(f);
                }
            };
            t.Start();
        }

        public void Dispose()
        {
            // Disposing the host form also disposes the controls that Show added to it.
            m_form.Close();
            m_form.Dispose();
        }

        [Fact]
        public void TextBox_IntegerOutsideRange_IsRefused_ValidValueIsKept()
        {
            // An integer box limited to 1..10.
            ExtendedTextBox txt = Show(new ExtendedTextBox { InputType = ExtendedTextBox.ValueType.Integer, MinValue = 1, MaxValue = 10 });
            txt.Text = "12";
            // ValidateChildren returns false when any control refuses its value; the message is
            // read from the box's own error provider.
            Assert.False(m_form.ValidateChildren());
            Assert.Equal("Nur Werte zwischen 1 und 10 zulässig!", txt.ErrProvider.GetError(txt));
            txt.Text = "7";
            // 7 lies inside the range, so validation passes.
            Assert.True(m_form.ValidateChildren());
        }

        [Fact]
        public void TextBox_FloatIsWrittenInNormalForm_BlankAndMissingFolderAreRefused()
        {
            ExtendedTextBox num = Show(new ExtendedTextBox { InputType = ExtendedTextBox.ValueType.Float, Text = "1.50" });
            ExtendedTextBox dir = Show(new ExtendedTextBox { InputType = ExtendedTextBox.ValueType.Folder, Text = "/no/such/folder" });
            // A box that may not be blank, left empty.
            ExtendedTextBox req = Show(new ExtendedTextBox { AllowedBlank = false });
            // One validation pass rewrites the float and reports the missing folder.
            Assert.False(m_form.ValidateChildren());
            // "1.50" is rewritten in normal form as "1.5".
            Assert.Equal("1.5", num.Text);
            Assert.Equal("Keine gültige Pfadangabe!", dir.ErrProvider.GetError(dir));
            // With a folder that exists, validation still fails, now because of the blank required
            // box.
            dir.Text = System.IO.Path.GetTempPath();
            Assert.False(m_form.ValidateChildren());
            Assert.Equal("Eingabe erforderlich!", req.ErrProvider.GetError(req));
        }

        [Fact]
        public void MaskedTextBox_RefusesInvalidDateAndBlank()
        {
            // 31 is not a valid month, so the date is refused.
            ExtendedMaskedTextBox date = Show(new ExtendedMaskedTextBox { InputType = ExtendedMaskedTextBox.ValueType.Date, Text = "31.31.2020" });
            ExtendedMaskedTextBox req = Show(new ExtendedMaskedTextBox { AllowedBlank = false });
            Assert.False(m_form.ValidateChildren());
            Assert.Equal("Keine gültige Datumseingabe!", date.ErrProvider.GetError(date));
            // After the date is cleared, validation still fails because of the blank required box.
            date.Text = "";
            Assert.False(m_form.ValidateChildren());
            Assert.Equal("Eingabe erforderlich!", req.ErrProvider.GetError(req));
        }

        [Fact]
        public void ComboBox_SetValueSelectsListEntry_UnknownValueBecomesText()
        {
            ExtendedComboBox cbo = Show(new ExtendedComboBox { InputType = ExtendedComboBox.ValueType.Integer });
            cbo.DisplayMember = "Value";
            cbo.ValueMember = "Key";
            // Entries show Value (A3, A4) and carry Key (1, 2) as their value.
            cbo.DataSource = new List<KeyValuePair<int, string>> { new KeyValuePair<int, string>(1, "A3"), new KeyValuePair<int, string>(2, "A4") };
            // False means the value was found and its entry selected.
            Assert.False(cbo.SetValue(2, ExtendedComboBox.ValueType.Integer));
            Assert.Equal("A4", cbo.Text);
            // GetIntValue reads the key of the selected entry, not its text.
            Assert.Equal(2, cbo.GetIntValue());
            // A value with no matching entry is shown as plain text.
            cbo.SetValue(7, ExtendedComboBox.ValueType.Integer);
            Assert.Equal("7", cbo.Text);
        }

        [Fact]
        public void ComboBox_TypedNumbersAreKeptInInvariantForm()
        {
            // Saved so that the finally block can restore the thread's culture for later tests.
            System.Globalization.CultureInfo culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            // Under de-DE the dot is the group separator and the comma the decimal separator, so
            // "2.5" could be misread as 25.
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            try
            {
                ExtendedComboBox scale = Show(new ExtendedComboBox { InputType = ExtendedComboBox.ValueType.Integer, Text = "2.5" });
                ExtendedComboBox size = Show(new ExtendedComboBox { InputType = ExtendedComboBox.ValueType.Float, Text = "1.5" });
                Assert.True(m_form.ValidateChildren());
                // The second pass checks that text written by the first pass reads back the same
                // and is not reinterpreted under de-DE.
                Assert.True(m_form.ValidateChildren());
                Assert.Equal("2.5", scale.Text);
                Assert.Equal("1.5", size.Text);
            }
            finally
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void FloatBoxes_CommaOfACommaCulture_IsTheDecimalSeparator()
        {
            System.Globalization.CultureInfo culture = System.Threading.Thread.CurrentThread.CurrentCulture;
            System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("de-DE");
            try
            {
                ExtendedTextBox txt = Show(new ExtendedTextBox { InputType = ExtendedTextBox.ValueType.Float, Text = "1,5" });
                ExtendedMaskedTextBox msk = Show(new ExtendedMaskedTextBox { InputType = ExtendedMaskedTextBox.ValueType.Float, Text = "2,5" });
                ExtendedComboBox cbo = Show(new ExtendedComboBox { InputType = ExtendedComboBox.ValueType.Float, Text = "3,5" });
                // Under de-DE the comma is taken as the decimal point, so "1,5" reads as 1.5 even
                // before validation.
                Assert.Equal(1.5, txt.DoubleValue);
                Assert.True(m_form.ValidateChildren());
                // Validation rewrites all three boxes with the invariant dot.
                Assert.Equal(new[] { "1.5", "2.5", "3.5" }, new[] { txt.Text, msk.Text, cbo.Text });
            }
            finally
            {
                System.Threading.Thread.CurrentThread.CurrentCulture = culture;
            }
        }

        [Fact]
        public void Form_StoredPositionBelowTwoMonitorsSideBySide_IsCentred()
        {
            using (ExtendedForm frm = new ExtendedForm { FormBorderStyle = FormBorderStyle.Sizable })
            {
                // Returns false on success. The expected point is the stored size centred: (1280 −
                // 400) / 2 = 440 and (1024 − 300) / 2 = 362.
                Assert.False(frm.SetFormSettings(400, 300, 100, 1100, 1280, 1024, 2));
                Assert.Equal(new System.Drawing.Point(440, 362), frm.Location);
            }
        }

        [Fact]
        public void ListView_ItemToolTipIsItemTextAndTheListsToolTip()
        {
            // Tag "900" supplies the list's own tooltip text, and PositionType.Left puts the item
            // text before it.
            ExtendedListView lvw = Show(new ExtendedListView { View = View.Details, ShowItemToolTips = true, Tag = "900", ItemToolTipNamePosition = ExtendedListView.PositionType.Left });
            lvw.Items.Add("Plan A");
            lvw.SetResValues(Res);
            Assert.Equal("Plan A Änderungen speichern", lvw.Items[0].ToolTipText);
        }

        [Fact]
        public void ListView_SortsByColumnAndReversesOnSecondClick()
        {
            ExtendedListView lvw = Show(new ExtendedListView { View = View.Details });
            lvw.Columns.Add("Name");
            lvw.Columns.Add("Maßstab");
            // Keys are the item ids; each list holds the cells of one row in column order.
            lvw.DataSourceVisualization(new Dictionary<int, List<string>>
            {
                { 1, new List<string> { "Plan A", "b" } }, { 2, new List<string> { "Plan B", "c" } }, { 3, new List<string> { "Plan C", "a" } },
            });
            // Column 1 holds b, c and a, so an ascending sort gives Plan C, Plan A, Plan B.
            lvw.SortByColumnIndex(1);
            Assert.Equal(new[] { "Plan C", "Plan A", "Plan B" }, lvw.Items.Cast<ListViewItem>().Select(i => i.Text));
            // Sorting the same column again reverses the order to c, b, a.
            lvw.SortByColumnIndex(1);
            Assert.Equal(new[] { "Plan B", "Plan A", "Plan C" }, lvw.Items.Cast<ListViewItem>().Select(i => i.Text));
            // Rows are recoloured after sorting, and the second one is dark.
            Assert.Equal(lvw.ColorDark, lvw.Items[1].BackColor);
        }

        [Fact]
        public void DataGridView_ShowsTableWithColumnTexts_FiltersAndRefusesBadCell()
        {
            ExtendedDataGridView dgv = new ExtendedDataGridView { ErrorType = true };
            // Plotter values must be unique regardless of case.
            dgv.Columns.Add(new ExtendedDataGridViewTextBoxColumn { Name = "Plotter", DataPropertyName = "Plotter", UniqueValue = ExtendedDataGridViewTextBoxColumn.UniqueType.CaseInSensitiv });
            // Offset accepts integers from 0 to 50.
            dgv.Columns.Add(new ExtendedDataGridViewTextBoxColumn { Name = "Offset", DataPropertyName = "Offset", InputType = ExtendedDataGridViewTextBoxColumn.ValueType.Integer, MinValue = 0, MaxValue = 50 });
            ExtendedDataGridContextMenu menu = new ExtendedDataGridContextMenu { ParentDataGridView = dgv };
            dgv.ContextMenuStrip = menu;
            Show(dgv);
            DataTable dt = new DataTable();
            dt.Columns.Add("Plotter");
            dt.Columns.Add("Offset", typeof(int));
            dt.Rows.Add("HP 500", 5);
            dt.Rows.Add("Canon", 10);
            // Tags are matched to columns in order: "500" to Plotter and "501" to Offset.
            dgv.SetColumnTagList(new List<string> { "500", "501" });
            // False means success; the table's two rows are shown.
            Assert.False(dgv.DataSourceVisualization(dt));
            Assert.False(dgv.SetResValues(Res));
            // Header texts come from the tags through Res.
            Assert.Equal("PM+ Planmanager", dgv.Columns[0].HeaderText);
            // The second row gets the dark alternating colour.
            Assert.Equal(dgv.ColorDark, dgv.Rows[1].DefaultCellStyle.BackColor);

            // Builds menu entries for the columns; a drop-down item is expected to carry Offset's
            // header text from tag 501.
            menu.AddColumnMenuItems();
            Assert.Contains(menu.Items.OfType<ToolStripMenuItem>().SelectMany(i => i.DropDownItems.OfType<ToolStripItem>()), i => i.Text == "Lizenziert für:");
            dgv.Columns.Add(new DataGridViewCheckBoxColumn { HeaderText = "" });
            dgv.Columns.Add(new DataGridViewCheckBoxColumn { HeaderText = "" });
            // Rebuilding with two more columns whose headers are empty must not throw.
            menu.AddColumnMenuItems();

            // Filtering Plotter by "Can" leaves only Canon; the placeholder new row is left out of
            // the count.
            dgv.DataSourceFilter("Can", "Plotter");
            Assert.Equal(1, dgv.Rows.Cast<DataGridViewRow>().Count(r => !r.IsNewRow));
            // An empty filter shows all rows again, so row 0 is HP 500 once more for the edit
            // below.
            dgv.DataSourceFilter("", "Plotter");

            dgv.CurrentCell = dgv.Rows[0].Cells[1];
            // Edits Offset in the first row, so the typed text goes through the column's range
            // check.
            dgv.BeginEdit(true);
            dgv.EditingControl.Text = "99";
            // EndEdit fails for 99 and leaves the message on the cell.
            Assert.False(dgv.EndEdit());
            Assert.Equal("Nur Werte zwischen 0 und 50 zulässig!", dgv.Rows[0].Cells[1].ErrorText);
            dgv.EditingControl.Text = "20";
            // 20 lies in range, and the edit is committed to the bound DataTable.
            Assert.True(dgv.EndEdit());
            Assert.Equal(20, dt.Rows[0]["Offset"]);
            // "hp 500" matches the existing "HP 500" when case is ignored, so it is reported as a
            // duplicate.
            Assert.Equal("Wert bereits vorhanden!", dgv.GetCellError(0, 1, "hp 500"));
        }

        [Theory]
        [InlineData(true, true, false)]
        [InlineData(false, false, true)]
        public void Dialog_ShowsMessageAndReportsPressedButton(bool pressA, bool aValue, bool bValue)
        {
            using (ExtendedDialog dlg = new ExtendedDialog())
            {
                dlg.SetDialogText("Layout speichern?", "Das Layout wurde geändert.", "PM+ - Frage", "");
                // Set up before ShowDialogForm, which blocks until a button closes the dialog.
                WhenOpen<ExtendedDialog>(f =>
                {
                    // The first text passed to SetDialogText is shown in LabelInfo.
                    Assert.Equal("Layout speichern?", f.LabelInfo.Text);
                    (pressA ? f.ButtonA : f.ButtonB).PerformClick();
                });
                dlg.ShowDialogForm(ExtendedDialog.DialogType.Question, ExtendedDialog.ButtonsType.YesNo, false, null);
                // Each button's value records whether that button was pressed: pressing A gives
                // true and false, pressing B gives false and true.
                Assert.Equal(aValue, dlg.ButtonAValue);
                Assert.Equal(bValue, dlg.ButtonBValue);
                // A question dialog shows an icon.
                Assert.NotNull(dlg.PictureBoxIcon.Image);
            }
        }

        [Fact]
        public void MessageBox_ShowsTaggedTextAndReturnsPressedButton()
        {
            ExtendedMessageBox msg = new ExtendedMessageBox(Res);
            string caption = null;
            // With TForm = Form the handler takes the first visible form. m_form is not shown in
            // this test, so that form is the message box.
            WhenOpen<Form>(f =>
            {
                caption = f.Text;
                // Mono's message box sets no DialogResult on its buttons: find "No" by its text.
                f.Controls.OfType<Button>().First(b => b.Text == "No" || b.Text == "Nein").PerformClick();
            });
            // Tag 900 gives the caption, the same text that the list view tooltip test shows.
            Assert.Equal(DialogResult.No, msg.MsgBox(ExtendedMessageBox.MessageType.Question, 900));
            Assert.Equal("Änderungen speichern", caption);
        }

        [Fact]
        public void SplashScreen_ShowsVersionAndTextsThenClosesItself()
        {
            using (ExtendedSplashScreen splash = new ExtendedSplashScreen(300, 0, "500", "SplashScreenAC_", string.Empty, "Beispiel Ingenieurbüro", "Anwender, Firma", "501"))
            {
                splash.SetVersionInfo("Version 3.1", 20, 200, System.Drawing.Color.White, 18);
                // False means success.
                Assert.False(splash.SetResValues(Res));
                string texts = null;
                // Captured once the splash is on screen and before it closes; the texts of all its
                // controls are joined with |, including an empty one.
                splash.Shown += (s, e) => texts = string.Join("|", splash.Controls.Cast<Control>().Select(c => c.Text));
                // Returns only after the splash has closed itself, so no handler has to press a
                // button.
                splash.ShowDialog();
                Assert.Equal("Version 3.1", splash.VersionText);
                // Tags 500 and 501 give the first and third texts, followed by the given name and
                // the version.
                Assert.Equal("PM+ Planmanager||Lizenziert für:|Anwender, Firma|Version 3.1", texts);
            }
        }
    }
}
