/*
 * A dialog for editing a DataView row-filter expression. InitForm lists the grid's visible bound
 * columns and loads the starting text. Toolbar buttons and double-clicks on the list insert tokens
 * at the caret through PasteStringInSqlText. OK checks the text by applying it as a RowFilter to
 * the supplied table, and ReturnValue and SqlText report the outcome to the caller.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedDataGridContextMenuEdit : Form
    {
        private DataTable m_examDataTable;
        private IContainer components;
        private ExtendedTextBox txtEditor;
        public Button cmdAbbruch;
        public Button cmdOK;
        private ToolStrip tstMain;
        private ToolStripButton toolStripButton1;
        private ToolStripButton toolStripButton3;
        private ToolStripButton toolStripButton5;
        private ToolStripButton toolStripButton6;
        private ToolStripButton toolStripButton7;
        private ToolStripButton toolStripButton8;
        private ToolStripButton toolStripButton12;
        private ToolStripButton toolStripButton13;
        private ToolStripButton toolStripButton14;
        private ToolStripButton toolStripButton15;
        private ToolStripButton toolStripButton2;
        private ToolStripButton toolStripButton4;
        private ToolStripButton toolStripButton9;
        private ToolStripButton toolStripButton10;
        private ToolStripButton toolStripButton11;
        private SplitContainer splEditor;
        private ExtendedListView lsvData;
        private ColumnHeader colDatafield;
        private ColumnHeader colDatatyp;
        /// <summary>
        /// Stays -1 until OK (1) or cancel (0) closes the form, so closing through the title bar
        /// leaves -1.
        /// </summary>
        private short m_returnValue = -1;
        private string m_msgSqlNotOk = "SQL nicht OK!";

        public ExtendedDataGridContextMenuEdit()
        {
            InitializeComponent();

            // Every toolbar item shares one handler that pastes its Text, so a button's caption is
            // exactly the token inserted.
            foreach (object item in tstMain.Items)
            {
                ((ToolStripItem)item).Click += toolStripButton_Click;
            }
        }

        /// <summary>
        /// Returns false on success and true if anything threw; the exception message is shown in a
        /// message box first.
        /// </summary>
        public bool InitForm(string sqlText, DataGridView parentDGV, DataTable examDataTable, Color hideColor, string msgSqlNotOk)
        {
            bool flag1 = false;
            bool flag2;
            try
            {
                m_examDataTable = examDataTable;
                m_msgSqlNotOk = msgSqlNotOk;
                lsvData.LabelEdit = false;
                foreach (DataGridViewColumn column in parentDGV.Columns)
                {
                    // Skips columns whose back colour equals hideColor, since they count as
                    // hidden, and columns without a DataPropertyName, since a filter cannot refer
                    // to them.
                    if (column.DefaultCellStyle.BackColor != hideColor && column.DataPropertyName != string.Empty)
                    {
                        ListViewItem listViewItem = lsvData.Items.Add(column.HeaderText);
                        // The item Name holds the data property name, which is what a double-click
                        // inserts, not the header text.
                        listViewItem.Name = column.DataPropertyName;
                        // Drops the first seven characters of the full type name, e.g.
                        // "System.Int32" becomes "Int32".
                        string name = column.ValueType.ToString().Substring(7);
                        listViewItem.SubItems.Add(name);
                    }
                }
                lsvData.AddStripColor();
                txtEditor.Text = sqlText;
                flag2 = flag1;
            }
            catch (Exception ex)
            {
                flag2 = true;
                MessageBox.Show(ex.Message);
            }
            return flag2;
        }

        public short ReturnValue
        {
            get
            {
                return m_returnValue;
            }
        }

        public string SqlText
        {
            get
            {
                return txtEditor.Text;
            }
        }

        /// <summary>
        /// Pads the token with spaces so it does not merge with its neighbours. For example, with
        /// text "a" and the caret at the end, "=" has the non-space 'a' before it and the end of
        /// the text after it, so "a = " results. "(" gets no trailing space, ")" no leading space,
        /// and quotes and "*" get neither. Paste replaces any selection, and errors are swallowed.
        /// </summary>
        private void PasteStringInSqlText(string sqlStr)
        {
            try
            {
                string str1 = string.Empty;
                string str2 = string.Empty;
                int selectionStart = txtEditor.SelectionStart;
                if (selectionStart > 0 && txtEditor.Text.Substring(txtEditor.SelectionStart - 1, 1) != " ")
                    str1 = " ";
                if (selectionStart < txtEditor.Text.Length && txtEditor.Text.Substring(txtEditor.SelectionStart, 1) != " ")
                    str2 = " ";
                if (selectionStart == txtEditor.Text.Length)
                    str2 = " ";
                if (sqlStr == ")")
                    str1 = string.Empty;
                if (sqlStr == "(")
                    str2 = string.Empty;
                if (sqlStr == "'" || sqlStr == "*")
                {
                    str1 = string.Empty;
                    str2 = string.Empty;
                }
                txtEditor.Paste(str1 + sqlStr + str2);
            }
            catch
            {
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            bool flag = true;
            if (m_examDataTable != null)
            {
                try
                {
                    // Assigning RowFilter parses the expression against the table's columns and
                    // throws if it is invalid; the view itself is discarded. Without a table the
                    // text is accepted unchecked.
                    new DataView(m_examDataTable).RowFilter = txtEditor.Text;
                }
                catch
                {
                    flag = false;
                    MessageBox.Show(m_msgSqlNotOk, "SQL Editor", MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
            }
            // On an invalid filter the dialog stays open so the text can be corrected.
            if (!flag)
                return;
            m_returnValue = 1;
            Close();
        }

        private void cmdAbbruch_Click(object sender, EventArgs e)
        {
            m_returnValue = 0;
            Close();
        }

        private void toolStripButton_Click(object sender, EventArgs e)
        {
            ToolStripButton toolStripButton = (ToolStripButton)sender;
            PasteStringInSqlText(toolStripButton.Text);
        }

        private void lsvData_DoubleClick(object sender, EventArgs e)
        {
            // With MultiSelect off, at most one item is selected.
            if (lsvData.SelectedItems.Count <= 0)
                return;
            PasteStringInSqlText(lsvData.SelectedItems[0].Name);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
                components.Dispose();
            base.Dispose(disposing);
        }

        /// <summary>
        /// The toolbar buttons show text only, their captions being the tokens pasted; the list
        /// starts editable until InitForm turns LabelEdit off.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(ExtendedDataGridContextMenuEdit));
            txtEditor = new ExtendedTextBox();
            cmdAbbruch = new Button();
            cmdOK = new Button();
            tstMain = new ToolStrip();
            toolStripButton1 = new ToolStripButton();
            toolStripButton3 = new ToolStripButton();
            toolStripButton5 = new ToolStripButton();
            toolStripButton6 = new ToolStripButton();
            toolStripButton7 = new ToolStripButton();
            toolStripButton8 = new ToolStripButton();
            toolStripButton12 = new ToolStripButton();
            toolStripButton13 = new ToolStripButton();
            toolStripButton14 = new ToolStripButton();
            toolStripButton15 = new ToolStripButton();
            toolStripButton2 = new ToolStripButton();
            toolStripButton4 = new ToolStripButton();
            toolStripButton9 = new ToolStripButton();
            toolStripButton10 = new ToolStripButton();
            toolStripButton11 = new ToolStripButton();
            splEditor = new SplitContainer();
            lsvData = new ExtendedListView();
            colDatafield = new ColumnHeader();
            colDatatyp = new ColumnHeader();
            tstMain.SuspendLayout();
            ((ISupportInitialize)splEditor).BeginInit();
            splEditor.Panel1.SuspendLayout();
            splEditor.Panel2.SuspendLayout();
            splEditor.SuspendLayout();
            SuspendLayout();
            txtEditor.AllowedBlank = true;
            txtEditor.AllowedNull = true;
            txtEditor.AutoTextAlign = true;
            txtEditor.ButtonAnchor = AnchorStyles.Left | AnchorStyles.Top;
            txtEditor.ButtonDistanceLeft = 3;
            txtEditor.ButtonDistanceTop = -3;
            txtEditor.ButtonHeight = 26;
            txtEditor.ButtonTag = "";
            txtEditor.ButtonText = "Durchsuchen ...";
            txtEditor.ButtonToolTipText = "";
            txtEditor.ButtonWidth = 100;
            txtEditor.DefaultNumericValue = 0.0;
            txtEditor.Dock = DockStyle.Fill;
            txtEditor.DialogDescription = "Ordner wählen";
            txtEditor.DialogFilter = "Alle Dateien (*.*)|*.*";
            txtEditor.DialogTag = "";
            txtEditor.DialogTitle = "Datei wählen";
            txtEditor.ErrorHandlerTag = "300";
            txtEditor.ErrorTag = "";
            txtEditor.ErrorText = "Ungültiger Wert!";
            txtEditor.InputType = ExtendedTextBox.ValueType.Text;
            txtEditor.InvalidChar = "";
            txtEditor.InvalidCharTag = "";
            txtEditor.Location = new Point(0, 0);
            txtEditor.MaxValue = null;
            txtEditor.MinValue = null;
            txtEditor.Multiline = true;
            txtEditor.Name = "txtEditor";
            txtEditor.ShowButton = false;
            txtEditor.ShowDialog = true;
            txtEditor.Size = new Size(204, 192);
            txtEditor.TabIndex = 0;
            txtEditor.TotalWidth = 307;
            cmdAbbruch.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            cmdAbbruch.BackColor = SystemColors.Control;
            cmdAbbruch.Cursor = Cursors.Default;
            cmdAbbruch.ForeColor = SystemColors.ControlText;
            cmdAbbruch.Location = new Point(377, 230);
            cmdAbbruch.Name = "cmdAbbruch";
            cmdAbbruch.RightToLeft = RightToLeft.No;
            cmdAbbruch.Size = new Size(81, 25);
            cmdAbbruch.TabIndex = 41;
            cmdAbbruch.Tag = "404";
            cmdAbbruch.Text = "&Abbrechen";
            cmdAbbruch.UseVisualStyleBackColor = false;
            cmdAbbruch.Click += cmdAbbruch_Click;
            cmdOK.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            cmdOK.BackColor = SystemColors.Control;
            cmdOK.Cursor = Cursors.Default;
            cmdOK.ForeColor = SystemColors.ControlText;
            cmdOK.Location = new Point(291, 230);
            cmdOK.Name = "cmdOK";
            cmdOK.RightToLeft = RightToLeft.No;
            cmdOK.Size = new Size(81, 25);
            cmdOK.TabIndex = 40;
            cmdOK.Tag = "401";
            cmdOK.Text = "&OK";
            cmdOK.UseVisualStyleBackColor = false;
            cmdOK.Click += cmdOK_Click;
            tstMain.Items.AddRange(new ToolStripItem[15]
            {
        toolStripButton1,
        toolStripButton3,
        toolStripButton5,
        toolStripButton6,
        toolStripButton7,
        toolStripButton8,
        toolStripButton12,
        toolStripButton13,
        toolStripButton14,
        toolStripButton15,
        toolStripButton2,
        toolStripButton4,
        toolStripButton9,
        toolStripButton10,
        toolStripButton11
            });
            tstMain.Location = new Point(0, 0);
            tstMain.Name = "tstMain";
            tstMain.Size = new Size(466, 25);
            tstMain.TabIndex = 42;
            tstMain.Text = "toolStrip1";
            toolStripButton1.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton1.Image = (Image)componentResourceManager.GetObject("toolStripButton1.Image");
            toolStripButton1.ImageTransparentColor = Color.Magenta;
            toolStripButton1.Name = "toolStripButton1";
            toolStripButton1.Size = new Size(23, 22);
            toolStripButton1.Text = "=";
            toolStripButton3.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton3.Image = (Image)componentResourceManager.GetObject("toolStripButton3.Image");
            toolStripButton3.ImageTransparentColor = Color.Magenta;
            toolStripButton3.Name = "toolStripButton3";
            toolStripButton3.Size = new Size(27, 22);
            toolStripButton3.Text = "<>";
            toolStripButton5.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton5.Image = (Image)componentResourceManager.GetObject("toolStripButton5.Image");
            toolStripButton5.ImageTransparentColor = Color.Magenta;
            toolStripButton5.Name = "toolStripButton5";
            toolStripButton5.Size = new Size(23, 22);
            toolStripButton5.Text = "<";
            toolStripButton6.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton6.Image = (Image)componentResourceManager.GetObject("toolStripButton6.Image");
            toolStripButton6.ImageTransparentColor = Color.Magenta;
            toolStripButton6.Name = "toolStripButton6";
            toolStripButton6.Size = new Size(27, 22);
            toolStripButton6.Text = "<=";
            toolStripButton7.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton7.Image = (Image)componentResourceManager.GetObject("toolStripButton7.Image");
            toolStripButton7.ImageTransparentColor = Color.Magenta;
            toolStripButton7.Name = "toolStripButton7";
            toolStripButton7.Size = new Size(27, 22);
            toolStripButton7.Text = ">=";
            toolStripButton8.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton8.Image = (Image)componentResourceManager.GetObject("toolStripButton8.Image");
            toolStripButton8.ImageTransparentColor = Color.Magenta;
            toolStripButton8.Name = "toolStripButton8";
            toolStripButton8.Size = new Size(23, 22);
            toolStripButton8.Text = ">";
            toolStripButton12.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton12.Image = (Image)componentResourceManager.GetObject("toolStripButton12.Image");
            toolStripButton12.ImageTransparentColor = Color.Magenta;
            toolStripButton12.Name = "toolStripButton12";
            toolStripButton12.Size = new Size(23, 22);
            toolStripButton12.Text = "(";
            toolStripButton13.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton13.Image = (Image)componentResourceManager.GetObject("toolStripButton13.Image");
            toolStripButton13.ImageTransparentColor = Color.Magenta;
            toolStripButton13.Name = "toolStripButton13";
            toolStripButton13.Size = new Size(23, 22);
            toolStripButton13.Text = ")";
            toolStripButton14.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton14.Image = (Image)componentResourceManager.GetObject("toolStripButton14.Image");
            toolStripButton14.ImageTransparentColor = Color.Magenta;
            toolStripButton14.Name = "toolStripButton14";
            toolStripButton14.Size = new Size(23, 22);
            toolStripButton14.Text = "*";
            toolStripButton15.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton15.Image = (Image)componentResourceManager.GetObject("toolStripButton15.Image");
            toolStripButton15.ImageTransparentColor = Color.Magenta;
            toolStripButton15.Name = "toolStripButton15";
            toolStripButton15.Size = new Size(23, 22);
            toolStripButton15.Text = "'";
            toolStripButton2.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton2.Image = (Image)componentResourceManager.GetObject("toolStripButton2.Image");
            toolStripButton2.ImageTransparentColor = Color.Magenta;
            toolStripButton2.Name = "toolStripButton2";
            toolStripButton2.Size = new Size(33, 22);
            toolStripButton2.Text = "LIKE";
            toolStripButton4.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton4.Image = (Image)componentResourceManager.GetObject("toolStripButton4.Image");
            toolStripButton4.ImageTransparentColor = Color.Magenta;
            toolStripButton4.Name = "toolStripButton4";
            toolStripButton4.Size = new Size(23, 22);
            toolStripButton4.Tag = "";
            toolStripButton4.Text = "IN";
            toolStripButton9.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton9.Image = (Image)componentResourceManager.GetObject("toolStripButton9.Image");
            toolStripButton9.ImageTransparentColor = Color.Magenta;
            toolStripButton9.Name = "toolStripButton9";
            toolStripButton9.Size = new Size(36, 22);
            toolStripButton9.Text = "AND";
            toolStripButton10.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton10.Image = (Image)componentResourceManager.GetObject("toolStripButton10.Image");
            toolStripButton10.ImageTransparentColor = Color.Magenta;
            toolStripButton10.Name = "toolStripButton10";
            toolStripButton10.Size = new Size(27, 22);
            toolStripButton10.Text = "OR";
            toolStripButton11.DisplayStyle = ToolStripItemDisplayStyle.Text;
            toolStripButton11.Image = (Image)componentResourceManager.GetObject("toolStripButton11.Image");
            toolStripButton11.ImageTransparentColor = Color.Magenta;
            toolStripButton11.Name = "toolStripButton11";
            toolStripButton11.Size = new Size(34, 22);
            toolStripButton11.Text = "NOT";
            splEditor.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            splEditor.Location = new Point(7, 30);
            splEditor.Name = "splEditor";
            splEditor.Panel1.Controls.Add(txtEditor);
            splEditor.Panel2.Controls.Add(lsvData);
            splEditor.Size = new Size(452, 192);
            splEditor.SplitterDistance = 204;
            splEditor.TabIndex = 43;
            lsvData.AllowColumnReorder = true;
            lsvData.ColorDark = SystemColors.GradientActiveCaption;
            lsvData.ColorLight = SystemColors.Window;
            lsvData.Columns.AddRange(new ColumnHeader[2]
            {
        colDatafield,
        colDatatyp
            });
            lsvData.CorrectionLength = 0;
            lsvData.CorrectionX = 0;
            lsvData.CorrectionY = 0;
            lsvData.Dock = DockStyle.Fill;
            lsvData.FullRowSelect = true;
            lsvData.HideSelection = false;
            lsvData.ItemToolTipNamePosition = ExtendedListView.PositionType.None;
            lsvData.LabelEdit = true;
            lsvData.Location = new Point(0, 0);
            lsvData.MultiSelect = false;
            lsvData.Name = "lsvData";
            lsvData.Size = new Size(244, 192);
            lsvData.SqlLines = null;
            lsvData.TabIndex = 0;
            lsvData.UniqueItemText = false;
            lsvData.UseCompatibleStateImageBehavior = false;
            lsvData.View = View.Details;
            lsvData.DoubleClick += lsvData_DoubleClick;
            colDatafield.Text = "Datenfeld";
            colDatafield.Width = 125;
            colDatatyp.Text = "Datentyp";
            colDatatyp.Width = 100;
            AutoScaleDimensions = new SizeF(6f, 13f);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new Size(466, 262);
            Controls.Add(splEditor);
            Controls.Add(tstMain);
            Controls.Add(cmdAbbruch);
            Controls.Add(cmdOK);
            Icon = (Icon)componentResourceManager.GetObject("$this.Icon");
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "ExtendedDataGridContextMenuEdit";
            StartPosition = FormStartPosition.CenterParent;
            Text = "SQL Editor";
            tstMain.ResumeLayout(false);
            tstMain.PerformLayout();
            splEditor.Panel1.ResumeLayout(false);
            splEditor.Panel1.PerformLayout();
            splEditor.Panel2.ResumeLayout(false);
            ((ISupportInitialize)splEditor).EndInit();
            splEditor.ResumeLayout(false);
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
