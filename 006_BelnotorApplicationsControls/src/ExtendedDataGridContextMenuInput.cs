/*
 * Collects one or two filter values, as text, number or date plus time, for a filter on a grid
 * column. A caller first calls InitForm with the data type and range mode, then shows the form,
 * then reads ReturnValue, FirstValue and SecondValue. InitForm picks which overlapping input
 * controls are visible and fixes the form size. Typing in either text box re-checks whether OK may
 * be pressed. The OK handler turns the inputs into typed values, ordering a range so the smaller
 * value comes first.
 */
using System;
using System.Globalization;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Ein  Dialog zur Eingabe der zu Filternden Werte.</summary>
    public class ExtendedDataGridContextMenuInput : Form
    {
        /// <summary>Gibt an, ob zwei Eingabefelder benötigt werden</summary>
        private bool m_bothValues;
        /// <summary>Beihnhaltet die Rückgabe des ersten Filterwertes</summary>
        private object m_firstValue;
        /// <summary>Beihnhaltet die Rückgabe des zweiten Filterwertes</summary>
        private object m_secondeValue;
        private System.ComponentModel.IContainer components;
        /// <summary>Dient als Abbruchknopf des Dialoges.</summary>
        public System.Windows.Forms.Button cmdAbbruch;
        /// <summary>Dient als OK- Button des Dialoges</summary>
        public System.Windows.Forms.Button cmdOK;
        /// <summary>
        /// The text boxes serve Txt and Num, and the date and time pickers serve Dat; the A
        /// controls hold the first value and the B controls the second, and both sets share the
        /// same two rows.
        /// </summary>
        private ExtendedTextBox txtValueA;
        private ExtendedTextBox txtValueB;
        private DateTimePicker dtpDateValueA;
        private DateTimePicker dtpDateValueB;
        private DateTimePicker dtpTimeValueA;
        private DateTimePicker dtpTimeValueB;
        private Label lblValueA;
        private Label lblValueB;

        /// <summary>Gibt nach erfolgter Bestätigung den Wert 1 zurück</summary>
        private short m_returnValue = -1;
        /// <summary>Gibt die Eingabeart vor</summary>
        private ExtendedDataGridContextMenu.QueryDataType m_dataType = ExtendedDataGridContextMenu.QueryDataType.Num;

        /// <summary>Erstellt einne neue Instanz der Klasse ExtendedDataGridContextMenuInput</summary>
        public ExtendedDataGridContextMenuInput()
        {
            InitializeComponent();
        }

        /// <summary>Initializiert den Dialoge</summary>
        public bool InitForm(ExtendedDataGridContextMenu.QueryDataType dataType, bool bothValues, string caption, string labelValueA, string labelValueB, Object firstValue)
        {
            // The result is inverted: false means success, and true means an exception was caught
            // and its message shown.
            bool rs = false;

            try
            {
                Text = caption;
                lblValueA.Text = labelValueA;
                lblValueB.Text = labelValueB;

                // Everything is hidden first because the text boxes and pickers sit on the same
                // positions, and only the set for the chosen type may show.
                txtValueA.Visible = false;
                txtValueB.Visible = false;
                dtpDateValueA.Visible = false;
                dtpDateValueB.Visible = false;
                dtpTimeValueA.Visible = false;
                dtpTimeValueB.Visible = false;
                lblValueB.Visible = false;
                m_bothValues = bothValues;
                m_dataType = dataType;

                switch (m_dataType)
                {
                    case ExtendedDataGridContextMenu.QueryDataType.Txt:
                        txtValueA.InputType = ExtendedTextBox.ValueType.Text;
                        txtValueB.InputType = ExtendedTextBox.ValueType.Text;
                        txtValueA.Visible = true;
                        
                        if (m_bothValues == true)
                        {
                            txtValueB.Visible = true;
                        }

                        // A null firstValue leaves whatever text the box already holds.
                        if (firstValue != null)
                        {
                            txtValueA.Text = firstValue.ToString();
                        }

                        break;
                    case ExtendedDataGridContextMenu.QueryDataType.Num:
                        txtValueA.InputType = ExtendedTextBox.ValueType.Float;
                        txtValueB.InputType = ExtendedTextBox.ValueType.Float;
                        txtValueA.Visible = true;

                        if (m_bothValues == true)
                        {
                            txtValueB.Visible = true;
                        }

                        if (firstValue != null)
                        {
                            // The invariant culture writes 3.5 as "3.5" in any locale, which the
                            // OK handler parses back with the same culture.
                            txtValueA.Text = Convert.ToString(firstValue, CultureInfo.InvariantCulture);
                        }
                        break;
                    case ExtendedDataGridContextMenu.QueryDataType.Dat:
                        // Pickers always hold a value and raise no TextChanged that would run
                        // EnabledOkButton, so OK is enabled here.
                        cmdOK.Enabled = true;
                        dtpDateValueA.Visible = true;
                        dtpTimeValueA.Visible = true;

                        if (m_bothValues == true)
                        {
                            dtpDateValueB.Visible = true;
                            dtpTimeValueB.Visible = true;

                            // The default upper bound is midnight at the start of tomorrow; at
                            // 14:30 on the 5th it becomes the 6th at 00:00.
                            DateTime dtB = DateTime.Now;
                            dtB = dtB.Date.AddDays(1.0);
                            dtpDateValueB.Value = dtB;
                            dtpTimeValueB.Value = dtB;

                        }

                        if (firstValue != null)
                        {
                            // A firstValue that is not a DateTime throws here, and the catch below
                            // reports it and returns true.
                            DateTime dt = (DateTime)firstValue;
                            dtpDateValueA.Value = dt;
                            dtpTimeValueA.Value = dt;

                            if (m_bothValues == true)
                            {
                                // A given first value replaces the default upper bound with
                                // exactly one day later, for example the 5th at 09:00 gives the
                                // 6th at 09:00.
                                dt = dt.AddDays(1.0);
                                dtpDateValueB.Value = dt;
                                dtpTimeValueB.Value = dt;
                            }
                        }

                        break;
                }

                // The height is 145 for two input rows and 115 for one.
                int height = 145;

                if (m_bothValues == false)
                {
                    height = 115;
                }
                else
                {
                    lblValueB.Visible = true;
                }

                // Equal minimum and maximum sizes fix the form for Num and Dat; other types can be
                // resized only in width, from 275 to 575, and the text boxes stretch along because
                // they are anchored right.
                switch (m_dataType)
                {
                    case ExtendedDataGridContextMenu.QueryDataType.Num:
                        MinimumSize = new System.Drawing.Size(210, height);
                        MaximumSize = new System.Drawing.Size(210, height);
                        break;
                    case ExtendedDataGridContextMenu.QueryDataType.Dat:
                        MinimumSize = new System.Drawing.Size(290, height);
                        MaximumSize = new System.Drawing.Size(290, height);
                        break;
                    default:
                        MinimumSize = new System.Drawing.Size(275, height);
                        MaximumSize = new System.Drawing.Size(575, height);
                        break;
                }
            }
            catch (Exception ex)
            {
                rs = true;
                MessageBox.Show(ex.Message);
            }

            return rs;
        }

        /// <summary>Gibt den Rückgabewert des Dialoges zurück</summary>
        public short ReturnValue
        {
            // The value is -1 until a button is pressed: 1 after OK and 0 after cancel, so closing
            // the window any other way leaves -1.
            get { return m_returnValue; }
        }

        /// <summary>Gibt den ersten Wert des Filters zurück</summary>
        public object FirstValue
        {
            get { return m_firstValue; }
        }

        /// <summary>Gibt den zweiten Wert des Filters zurück</summary>
        public object SecondValue
        {
            get { return m_secondeValue; }
        }

        /// <summary>
        /// With one value, OK needs non-empty text in A; with two, both boxes must be non-empty and
        /// differ. The check compares text, so "1" and "1.0" count as different. Dat always enables
        /// OK.
        /// </summary>
        private void EnabledOkButton()
        {
            cmdOK.Enabled = false;

            if(m_dataType == ExtendedDataGridContextMenu.QueryDataType.Dat)
            {
                cmdOK.Enabled = true;
                return;
            }

            if (m_bothValues == false)
            {
                if (txtValueA.Text != string.Empty)
                {
                    cmdOK.Enabled = true;
                    return;
                }
            }
            else
            {
                if (txtValueA.Text != string.Empty && txtValueB.Text != string.Empty && txtValueA.Text != txtValueB.Text)
                {
                    cmdOK.Enabled = true;
                }
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            switch (m_dataType)
            {
                case ExtendedDataGridContextMenu.QueryDataType.Txt:
                    // SecondValue gets B's text even in single-value mode, where B is hidden.
                    m_firstValue = txtValueA.Text;
                    m_secondeValue = txtValueB.Text;
                    break;
                case ExtendedDataGridContextMenu.QueryDataType.Num:
                    // Replacing the comma lets "3,5" and "3.5" both parse as 3.5 under the
                    // invariant culture.
                    double firstDbl = System.Convert.ToDouble(txtValueA.Text.Replace(",", "."), CultureInfo.InvariantCulture);

                    if (m_bothValues == false)
                    {
                        m_firstValue = firstDbl;
                    }
                    else
                    {
                        double secondDbl = System.Convert.ToDouble(txtValueB.Text.Replace(",", "."), CultureInfo.InvariantCulture);

                        // A reversed range is swapped, so inputs 10 and 2 give FirstValue 2 and
                        // SecondValue 10.
                        if (secondDbl < firstDbl)
                        {
                            m_firstValue = secondDbl;
                            m_secondeValue = firstDbl;
                        }
                        else
                        {
                            m_firstValue = firstDbl;
                            m_secondeValue = secondDbl;
                        }
                    }
                    break;
                case ExtendedDataGridContextMenu.QueryDataType.Dat:
                    // The date comes from the date picker and the hour, minute and second from the
                    // time picker; milliseconds are dropped. For example, the 5th and 08:15:30.250
                    // give the 5th at 08:15:30.
                    DateTime firstDateValue = dtpDateValueA.Value.Date;
                    DateTime firstTimeValue = dtpTimeValueA.Value;
                    DateTime secondDateValue = dtpDateValueB.Value.Date;
                    DateTime secondTimeValue = dtpTimeValueB.Value;

                    DateTime firstDateTimeValue = firstDateValue.AddHours(firstTimeValue.Hour).AddMinutes(firstTimeValue.Minute).AddSeconds(firstTimeValue.Second);
                    DateTime secondDateTimeValue = secondDateValue.AddHours(secondTimeValue.Hour).AddMinutes(secondTimeValue.Minute).AddSeconds(secondTimeValue.Second);

                    // Only a range is swapped; in single mode SecondValue still receives the
                    // combined B pickers.
                    if (m_bothValues == true && secondDateTimeValue < firstDateTimeValue)
                    {
                        m_firstValue = secondDateTimeValue;
                        m_secondeValue = firstDateTimeValue;
                    }
                    else
                    {
                        m_firstValue = firstDateTimeValue;
                        m_secondeValue = secondDateTimeValue;
                    }

                    break;
                // Types other than the three handled above are treated like Txt.
                default:
                    m_firstValue = txtValueA.Text;
                    m_secondeValue = txtValueB.Text;
                    break;
            }

            // ReturnValue is set before Close so the caller can read it once the form has closed.
            m_returnValue = 1;
            Close();
        }

        private void cmdAbbruch_Click(object sender, EventArgs e)
        {
            m_returnValue = 0;
            Close();
        }

        private void txtValueA_TextChanged(object sender, EventArgs e)
        {
            EnabledOkButton();
        }

        private void txtValueB_TextChanged(object sender, EventArgs e)
        {
            EnabledOkButton();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// cmdOK starts disabled; InitForm enables it for dates, and EnabledOkButton enables it for
        /// text input.
        /// </summary>
        private void InitializeComponent()
        {
            cmdAbbruch = new Button();
            cmdOK = new Button();
            txtValueA = new ExtendedTextBox();
            txtValueB = new ExtendedTextBox();
            dtpDateValueA = new DateTimePicker();
            dtpDateValueB = new DateTimePicker();
            dtpTimeValueA = new DateTimePicker();
            dtpTimeValueB = new DateTimePicker();
            lblValueA = new Label();
            lblValueB = new Label();
            SuspendLayout();

            // Command Abbruch
            cmdAbbruch.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            cmdAbbruch.BackColor = System.Drawing.SystemColors.Control;
            cmdAbbruch.Cursor = Cursors.Default;
            cmdAbbruch.ForeColor = System.Drawing.SystemColors.ControlText;
            cmdAbbruch.Location = new System.Drawing.Point(184, 73);
            cmdAbbruch.Name = "cmdAbbruch";
            cmdAbbruch.RightToLeft = RightToLeft.No;
            cmdAbbruch.Size = new System.Drawing.Size(81, 25);
            cmdAbbruch.TabIndex = 39;
            cmdAbbruch.Tag = "404";
            cmdAbbruch.Text = "&Abbrechen";
            cmdAbbruch.UseVisualStyleBackColor = false;
            cmdAbbruch.Click += new System.EventHandler(cmdAbbruch_Click);

            // Command OK
            cmdOK.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
            cmdOK.BackColor = System.Drawing.SystemColors.Control;
            cmdOK.Cursor = Cursors.Default;
            cmdOK.Enabled = false;
            cmdOK.ForeColor = System.Drawing.SystemColors.ControlText;
            cmdOK.Location = new System.Drawing.Point(97, 73);
            cmdOK.Name = "cmdOK";
            cmdOK.RightToLeft = RightToLeft.No;
            cmdOK.Size = new System.Drawing.Size(81, 25);
            cmdOK.TabIndex = 38;
            cmdOK.Tag = "401";
            cmdOK.Text = "&OK";
            cmdOK.UseVisualStyleBackColor = false;
            cmdOK.Click += new System.EventHandler(cmdOK_Click);

            // txtValueA
            txtValueA.AllowedBlank = true;
            txtValueA.AllowedNull = true;
            txtValueA.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right));
            txtValueA.AutoTextAlign = true;
            txtValueA.ButtonAnchor = ((AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left));
            txtValueA.ButtonDistanceLeft = 3;
            txtValueA.ButtonDistanceTop = -3;
            txtValueA.ButtonHeight = 26;
            txtValueA.ButtonTag = "";
            txtValueA.ButtonText = "Durchsuchen ...";
            txtValueA.ButtonToolTipText = "";
            txtValueA.ButtonWidth = 100;
            txtValueA.DefaultNumericValue = 0;
            txtValueA.DialogDescription = "Ordner wählen";
            txtValueA.DialogFilter = "Alle Dateien (*.*)|*.*";
            txtValueA.DialogTag = "";
            txtValueA.DialogTitle = "Datei wählen";
            txtValueA.ErrorHandlerTag = "300";
            txtValueA.ErrorTag = "";
            txtValueA.ErrorText = "Ungültiger Wert!";
            txtValueA.InputType = ExtendedTextBox.ValueType.Text;
            txtValueA.InvalidChar = "";
            txtValueA.InvalidCharTag = "";
            txtValueA.Location = new System.Drawing.Point(97, 12);
            txtValueA.MaxValue = new Nullable<long>();
            txtValueA.MinValue = new Nullable<long>();
            txtValueA.Name = "txtValueA";
            txtValueA.ShowButton = false;
            txtValueA.ShowDialog = true;
            txtValueA.Size = new System.Drawing.Size(168, 20);
            txtValueA.TabIndex = 40;
            txtValueA.TotalWidth = 271;
            txtValueA.TextChanged += new System.EventHandler(txtValueA_TextChanged);
            
            // txtValueB
            txtValueB.AllowedBlank = true;
            txtValueB.AllowedNull = true;
            txtValueB.Anchor = ((AnchorStyles)((AnchorStyles.Top | AnchorStyles.Left) | AnchorStyles.Right));
            txtValueB.AutoTextAlign = true;
            txtValueB.ButtonAnchor = ((AnchorStyles)(AnchorStyles.Top | AnchorStyles.Left));
            txtValueB.ButtonDistanceLeft = 3;
            txtValueB.ButtonDistanceTop = -3;
            txtValueB.ButtonHeight = 26;
            txtValueB.ButtonTag = "";
            txtValueB.ButtonText = "Durchsuchen ...";
            txtValueB.ButtonToolTipText = "";
            txtValueB.ButtonWidth = 100;
            txtValueB.DefaultNumericValue = 0;
            txtValueB.DialogDescription = "Ordner wählen";
            txtValueB.DialogFilter = "Alle Dateien (*.*)|*.*";
            txtValueB.DialogTag = "";
            txtValueB.DialogTitle = "Datei wählen";
            txtValueB.ErrorHandlerTag = "300";
            txtValueB.ErrorTag = "";
            txtValueB.ErrorText = "Ungültiger Wert!";
            txtValueB.InputType = ExtendedTextBox.ValueType.Text;
            txtValueB.InvalidChar = "";
            txtValueB.InvalidCharTag = "";
            txtValueB.Location = new System.Drawing.Point(97, 38);
            txtValueB.MaxValue = new Nullable<long>();
            txtValueB.MinValue = new Nullable<long>();
            txtValueB.Name = "txtValueB";
            txtValueB.ShowButton = false;
            txtValueB.ShowDialog = true;
            txtValueB.Size = new System.Drawing.Size(168, 20);
            txtValueB.TabIndex = 40;
            txtValueB.TotalWidth = 271;
            txtValueB.TextChanged += new System.EventHandler(txtValueB_TextChanged);

            // dtpDateValueA

            dtpDateValueA.Format = DateTimePickerFormat.Short;
            dtpDateValueA.Location = new System.Drawing.Point(97, 12);
            dtpDateValueA.Name = "dtpDateValueA";
            dtpDateValueA.Size = new System.Drawing.Size(81, 20);
            dtpDateValueA.TabIndex = 41;

            // dtpDateValueB

            dtpDateValueB.Format = DateTimePickerFormat.Custom;
            dtpDateValueB.Location = new System.Drawing.Point(97, 38);
            dtpDateValueB.Name = "dtpDateValueB";
            dtpDateValueB.Size = new System.Drawing.Size(81, 20);
            dtpDateValueB.TabIndex = 41;

            // dtpTimeValueA

            dtpTimeValueA.Format = DateTimePickerFormat.Time;
            dtpTimeValueA.Location = new System.Drawing.Point(184, 12);
            dtpTimeValueA.Name = "dtpTimeValueA";
            dtpTimeValueA.Size = new System.Drawing.Size(81, 20);
            dtpTimeValueA.TabIndex = 41;

            // dtpTimeValueB

            dtpTimeValueB.Format = DateTimePickerFormat.Time;
            dtpTimeValueB.Location = new System.Drawing.Point(184, 38);
            dtpTimeValueB.Name = "dtpTimeValueB";
            dtpTimeValueB.Size = new System.Drawing.Size(81, 20);
            dtpTimeValueB.TabIndex = 41;  

            // lblValueA

            lblValueA.Location = new System.Drawing.Point(-6, 15);
            lblValueA.Name = "lblValueA";
            lblValueA.Size = new System.Drawing.Size(100, 17);
            lblValueA.TabIndex = 42;
            lblValueA.Text = "Zahlenwert von:";
            lblValueA.TextAlign = System.Drawing.ContentAlignment.MiddleRight;

            // lblValueB

            lblValueB.Location = new System.Drawing.Point(-6, 39);
            lblValueB.Name = "lblValueB";
            lblValueB.Size = new System.Drawing.Size(100, 17);
            lblValueB.TabIndex = 42;
            lblValueB.Text = "Zahlenwert bis:";
            lblValueB.TextAlign = System.Drawing.ContentAlignment.MiddleRight;  

            // ExtendedDataGridContextMenuInput

            AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            ClientSize = new System.Drawing.Size(277, 106);
            Controls.Add(lblValueB);
            Controls.Add(lblValueA);
            Controls.Add(cmdAbbruch);
            Controls.Add(cmdOK);
            Controls.Add(dtpTimeValueB);
            Controls.Add(dtpDateValueB);
            Controls.Add(dtpTimeValueA);
            Controls.Add(dtpDateValueA);
            Controls.Add(txtValueB);
            Controls.Add(txtValueA);
            FormBorderStyle = FormBorderStyle.SizableToolWindow;
            Name = "ExtendedDataGridContextMenuInput";
            StartPosition = FormStartPosition.CenterParent;
            Text = "ExtendedDataGridContextMenuInpit";
            ResumeLayout(false);
            PerformLayout();
        }
    }
}
