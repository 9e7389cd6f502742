/*
 * A bordered panel pairs a small preview box with a combo box, and lets a color be chosen in four
 * ways: by a list item, by typed "R;G;B" text, by a typed key into a fixed color table, or through
 * a color dialog. The preview's BackColor is the single store of the current color, and every path
 * that sets a custom color then starts m_timer. On its tick the timer rewrites the combo text as
 * "R; G; B" from the preview and stops. m_selectedIndex remembers the last named list item (-1 for
 * a custom color), and m_cboValue lets the SelectedIndexChanged handler act only after the
 * drop-down has closed. Typed text is checked on Validating, which keeps focus and sets the
 * ErrorProvider message when parsing fails; the combo's TextChanged handler clears that message.
 */
#region using

using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
#endregion

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Panel combining a color combo box with a color preview.
    /// </summary>
    public class ExtendedColorComboBox : Panel
    {
        #region Data

        /// <summary>
        /// List and free-text entry for the color; its Text is parsed on Validating and overwritten
        /// by the timer's tick.
        /// </summary>
        private ComboBox m_cboCtl = new ComboBox();

        /// <summary>
        /// The preview's BackColor is the control's only record of the current color;
        /// RgbColorString, the color dialog and the timer all read it from here.
        /// </summary>
        private PictureBox m_picCtl = new PictureBox();

        /// <summary>
        /// A Windows Forms timer, so Tick runs on the UI thread once control returns to the message
        /// loop; each color-setting path starts it and Tick stops it again, giving one text rewrite
        /// per Start.
        /// </summary>
        private Timer m_timer = new Timer();

        /// <summary>
        /// Errors are set on the panel itself, not on the inner combo, so the icon is placed next
        /// to the whole control.
        /// </summary>
        private ErrorProvider m_errorProvider = new System.Windows.Forms.ErrorProvider();

        /// <summary>
        /// Index of the last named list item that was picked, or -1 when a custom color is shown or
        /// nothing has been picked yet. SelectedIndexChanged compares against it to ignore
        /// re-selecting the same item, and it is restored when the color dialog is cancelled.
        /// </summary>
        private int m_selectedIndex = -1;

        /// <summary>
        /// Index of the list item that opens the color dialog instead of naming a color; it
        /// defaults to 0, the first item. ColorByCboText also excludes this item's text from its
        /// list-match check.
        /// </summary>
        private int m_colorItemIndex;

        /// <summary>
        /// Message the ErrorProvider shows whenever ColorByCboText rejects the combo text.
        /// </summary>
        private string m_errorString = "Ungültige Eingabe!";

        /// <summary>
        /// When true, empty combo text passes validation and resets the preview to white.
        /// </summary>
        private bool m_allowBlank = true;

        /// <summary>
        /// Set by DropDownClosed and cleared at the end of every SelectedIndexChanged call. Index
        /// changes made while it is clear, such as the timer's reset to -1, are therefore ignored
        /// by that handler.
        /// </summary>
        private bool m_cboValue;

        /// <summary>
        /// Stored by the DistanceComboBoxLeft setter; the getter does not read it back and instead
        /// recomputes the distance from the current widths.
        /// </summary>
        private int m_distanceComboBoxLeft = 2;
        #endregion

        public ExtendedColorComboBox()
        {
            // Builds and wires the child controls; the timer is left stopped, so no text rewrite
            // happens until a color is first set.
            InitControls();
            m_timer.Stop();
        }

        #region Controls

        private void InitControls()
        {
            /// 
            /// cboColor
            /// 
            m_cboCtl.Anchor = System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left | System.Windows.Forms.AnchorStyles.Right;
            // The anchors set just before this make the combo stretch with the panel on resize,
            // and DistanceComboBoxLeft derives its value from the resulting widths.
            m_cboCtl.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            m_cboCtl.FormattingEnabled = true;
            // The combo starts at x = 20, just right of the 15-pixel-wide preview placed at x = 2.
            m_cboCtl.Location = new System.Drawing.Point(20, -1);
            m_cboCtl.Name = "cboColor";
            m_cboCtl.Size = new System.Drawing.Size(180, 21);
            m_cboCtl.SelectedIndexChanged += new System.EventHandler(cboColor_SelectedIndexChanged);
            m_cboCtl.DropDownClosed += new System.EventHandler(cboColor_DropDownClosed);
            m_cboCtl.Validating += new System.ComponentModel.CancelEventHandler(cboColor_Validating);
            m_cboCtl.TextChanged += new System.EventHandler(cboColor_TextChanged);

            /// 
            /// pnlColor
            /// 
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.m_picCtl);
            this.Controls.Add(this.m_cboCtl);
            this.Name = "pnlColor";

            /// 
            /// picColor
            /// 
            m_picCtl.BackColor = System.Drawing.Color.White;
            m_picCtl.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            m_picCtl.Location = new System.Drawing.Point(2, 2);
            m_picCtl.Name = "picColor";
            m_picCtl.Size = new System.Drawing.Size(15, 15);
            m_picCtl.TabStop = false;
            m_picCtl.BackColorChanged += new System.EventHandler(picColor_BackColorChanged);

            // Tick is the only place that writes the RGB text back into the combo.
            m_timer.Tick += new System.EventHandler(timer_Tick);
        }

        #endregion

        #region AccessMethods

        /// <summary>
        /// Space to the left of the combo, computed as panel width minus combo width minus 21
        /// pixels. For example, a 200-pixel panel with a 177-pixel combo gives 200 - 177 - 21 = 2.
        /// The setter inverts this: setting 2 on a 200-pixel panel makes the combo 200 - 21 - 2 =
        /// 177 wide. Only the width changes, not the combo's Location.
        /// </summary>
        public int DistanceComboBoxLeft
        {
            get { return this.Width - m_cboCtl.Width - 21; }
            set
            {
                m_distanceComboBoxLeft = value;
                m_cboCtl.Width = this.Width - 21 - m_distanceComboBoxLeft;
            }
        }

        /// <summary>
        /// Access the color ComboBox Control

        /// </summary>
        public ComboBox ColorComboBox
        {
            // Exposes the inner combo; this class adds no list items itself, so its list is filled
            // from outside through this property, with ColorItemIndex naming the dialog entry
            // among those items.
            get { return m_cboCtl; }
            set { m_cboCtl = value; }
        }

        /// <summary>
        /// Access the color PictureBox Control

        /// </summary>
        public PictureBox ColorPictureBox
        {
            get { return m_picCtl; }
            set { m_picCtl = value; }
        }

        /// <summary>
        /// Changing this does not touch the current selection or preview; it only changes how later
        /// selections and typed text are handled.
        /// </summary>
        public int ColorItemIndex
        {
            get { return m_colorItemIndex; }
            set { m_colorItemIndex = value; }
        }

        /// <summary>
        /// Selected Index

        /// </summary>
        public int SelectedIndex
        {
            // Reads the combo directly, so after the timer has shown a custom color this returns
            // -1.
            get { return m_cboCtl.SelectedIndex; }
            set
            {
                // Any index other than the dialog entry resets the preview to white and forgets
                // the last named pick before the combo moves. Setting the dialog entry's index
                // keeps the current preview color.
                if (value != m_colorItemIndex)
                {
                    m_picCtl.BackColor = System.Drawing.Color.White;
                    m_selectedIndex = -1;
                }
                // This raises SelectedIndexChanged, which records the index or opens the dialog
                // only if m_cboValue is still set from a closed drop-down.
                m_cboCtl.SelectedIndex = value;
            }
        }

        /// <summary>
        /// Allow blank.

        /// </summary>
        public bool AllowedBlank
        {
            get { return m_allowBlank; }
            set { m_allowBlank = value; }
        }

        /// <summary>
        /// Error String

        /// </summary>
        public string ErrorString
        {
            get { return m_errorString; }
            set { m_errorString = value; }
        }

        /// <summary>
        /// RGB Color
        /// format: X;X;X

        /// </summary>
        public string RgbColorString
        {
            // Built from the preview; pure red gives "255;0;0". This form has no spaces, unlike
            // the timer's combo text, and SetRgbColor(string) accepts it back.
            get { return this.m_picCtl.BackColor.R.ToString() + ";" + this.m_picCtl.BackColor.G.ToString() + ";" + this.m_picCtl.BackColor.B.ToString(); }
        }

        #endregion

        #region Methods

        /// <summary>
        /// Color.FromArgb throws ArgumentException for a component outside 0–255. That exception is
        /// caught, its message is shown in a box, and the preview is left unchanged.
        /// m_selectedIndex is left as it was by this overload.
        /// </summary>
        public void SetRgbColor(int valueR, int valueG, int valueB)
        {
            try
            {
                m_picCtl.BackColor = Color.FromArgb(valueR, valueG, valueB);
                // Schedules the one-time rewrite of the combo text to the new RGB value.
                m_timer.Start();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }
        /// <summary>
        /// Set the specified Color.

        /// </summary>
        /// <param name="rgbColor">Color in the format R;G;B.</param>
        /// <returns>True if an error occurred.</returns>
        public bool SetRgbColor(string rgbColor)
        {
            // false means success; every rejected or failing input sets it to true.
            bool result = false;
            try
            {
                // A null argument throws here and ends in the catch block, which shows a message
                // box and returns true.
                string[] color = rgbColor.Split(';');
                // Input without exactly two semicolons skips all checks and returns true, and the
                // color is not changed.
                if (color.Length == 3)
                {
                    int valueR = -1;
                    int valueG = -1;
                    int valueB = -1;

                    // Parts are trimmed, so " 12 " reads as 12. Each part is parsed only after the
                    // one before it passes the 0–255 check. For example, "10;300;x" stops at 300
                    // and returns true without ever parsing "x". A non-numeric or empty part makes
                    // Convert.ToInt32 throw, which ends in the catch block.
                    valueR = Convert.ToInt32(color[0].Trim());
                    if (valueR > -1 && valueR < 256)
                    {
                        valueG = Convert.ToInt32(color[1].Trim());
                        if (valueG > -1 && valueG < 256)
                        {
                            valueB = Convert.ToInt32(color[2].Trim());
                            if (valueB > -1 && valueB < 256)
                            {
                                System.Drawing.Color newColor = Color.FromArgb(valueR, valueG, valueB);
                                m_picCtl.BackColor = newColor;
                                // Forgetting the named pick means a later selection of that same
                                // item counts as a change in SelectedIndexChanged.
                                m_selectedIndex = -1;
                                m_timer.Start();
                            }
                            else
                            {
                                result = true;
                            }
                        }
                        else
                        {
                            result = true;
                        }
                    }
                    else
                    {
                        result = true;
                    }
                }
                else
                {
                    result = true;
                }
            }
            catch (System.Exception ex)
            {
                result = true;
                MessageBox.Show(ex.Message);
            }
            return result;
        }

        /// <summary>
        /// Looks the key up in the fixed table; keys 1 to 255 set that color and schedule the text
        /// rewrite. Any other key yields Color.Empty from the lookup, which this method assigns to
        /// the preview as returned.
        /// </summary>
        public void SetIndexColor(int colorIndex)
        {
            try
            {
                System.Drawing.Color newColor = GetTrueColorByIndex(colorIndex);
                m_picCtl.BackColor = newColor;
                m_timer.Start();
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }

        #endregion

        #region Additional methods

        /// <summary>
        /// Converts from combobox text to color.

        /// </summary>
        /// <returns>True if an error occurred.</returns>
        private bool ColorByCboText()
        {
            // Returns true on error and, in that case, also sets the ErrorProvider message on the
            // panel. Success does not clear an existing message; the combo's TextChanged handler
            // does that.
            bool errorDetected = false;

            try
            {
                bool foundIdentic = false;
                string colorString = m_cboCtl.Text;
                // Text equal to any list item other than the dialog entry counts as a named
                // choice: it is accepted without parsing and the preview is left as it is. The
                // dialog entry's own text is not matched here, so it falls through to parsing.
                for (int i = 0; i < m_cboCtl.Items.Count; i++)
                {
                    if (i != m_colorItemIndex && m_cboCtl.Items[i].ToString() == colorString)
                        foundIdentic = true;
                }

                if (!foundIdentic)
                {
                    // Empty text is an error here; the blank case allowed by m_allowBlank is
                    // handled in the Validating handler before this method is reached.
                    if (colorString != string.Empty)
                    {
                        string[] color = colorString.Split(';');
                        // Three parts are read as an R;G;B triple, each checked for 0–255 before
                        // the next one is parsed. For example, "12; 300; 4" stops at G = 300 and
                        // reports an error.
                        if (color.Length == 3)
                        {
                            int valueR = -1;
                            int valueG = -1;
                            int valueB = -1;

                            valueR = Convert.ToInt32(color[0].Trim());
                            if (valueR > -1 && valueR < 256)
                            {
                                valueG = Convert.ToInt32(color[1].Trim());
                                if (valueG > -1 && valueG < 256)
                                {
                                    valueB = Convert.ToInt32(color[2].Trim());
                                    if (valueB > -1 && valueB < 256)
                                    {
                                        System.Drawing.Color newColor = Color.FromArgb(valueR, valueG, valueB);
                                        m_picCtl.BackColor = newColor;
                                        // Clearing the named pick lets a later re-selection of the
                                        // previous item be handled as a change.
                                        m_selectedIndex = -1;
                                        m_timer.Start();
                                    }
                                    else
                                    {
                                        errorDetected = true;
                                    }
                                }
                                else
                                {
                                    errorDetected = true;
                                }
                            }
                            else
                            {
                                errorDetected = true;
                            }
                        }
                        else
                        {
                            // Any other text must be a whole number used as a table key. "5" looks
                            // up key 5, "0" or "256" yield Color.Empty and an error, and "a;b"
                            // makes Convert throw and ends in the catch block.
                            int indexColor = Convert.ToInt32(colorString.Trim());
                            System.Drawing.Color newColor = GetTrueColorByIndex(indexColor);
                            if (newColor != Color.Empty)
                            {
                                m_picCtl.BackColor = newColor;
                                m_selectedIndex = -1;
                                m_timer.Start();
                            }
                            else
                            {
                                errorDetected = true;
                            }
                        }
                    }
                    else
                    {
                        errorDetected = true;
                    }
                }
                if (errorDetected)
                {
                    m_errorProvider.SetError(this, m_errorString);
                }
            }
            catch
            {
                // Parse exceptions get the same error result and message as a range or lookup
                // failure.
                errorDetected = true;
                m_errorProvider.SetError(this, m_errorString);
            }
            return errorDetected;
        }

        /// <summary>
        /// Builds a dictionary from keys 1 to 255 to fixed RGB values on every call, and returns
        /// the entry for the key or Color.Empty for any key outside that range. Callers treat
        /// Color.Empty as an unknown key. Some keys share a value; for example, 1 and 10 both map
        /// to 255,0,0.
        /// </summary>
        private System.Drawing.Color GetTrueColorByIndex(int indexColor)
        {
            System.Drawing.Color trueColor = Color.Empty;
            Dictionary<int, System.Drawing.Color> listDrawingColors = new Dictionary<int, System.Drawing.Color>();
            listDrawingColors.Add(1, Color.FromArgb(255, 0, 0));
            listDrawingColors.Add(2, Color.FromArgb(255, 255, 0));
            listDrawingColors.Add(3, Color.FromArgb(0, 255, 0));
            listDrawingColors.Add(4, Color.FromArgb(0, 255, 255));
            listDrawingColors.Add(5, Color.FromArgb(0, 0, 255));
            listDrawingColors.Add(6, Color.FromArgb(255, 0, 255));
            listDrawingColors.Add(7, Color.FromArgb(255, 255, 255));
            listDrawingColors.Add(8, Color.FromArgb(128, 128, 128));
            listDrawingColors.Add(9, Color.FromArgb(192, 192, 192));
            listDrawingColors.Add(10, Color.FromArgb(255, 0, 0));
            listDrawingColors.Add(11, Color.FromArgb(255, 127, 127));
            listDrawingColors.Add(12, Color.FromArgb(204, 0, 0));
            listDrawingColors.Add(13, Color.FromArgb(204, 102, 102));
            listDrawingColors.Add(14, Color.FromArgb(153, 0, 0));
            listDrawingColors.Add(15, Color.FromArgb(153, 76, 76));
            listDrawingColors.Add(16, Color.FromArgb(127, 0, 0));
            listDrawingColors.Add(17, Color.FromArgb(127, 63, 63));
            listDrawingColors.Add(18, Color.FromArgb(76, 0, 0));
            listDrawingColors.Add(19, Color.FromArgb(76, 38, 38));
            listDrawingColors.Add(20, Color.FromArgb(255, 63, 0));
            listDrawingColors.Add(21, Color.FromArgb(255, 159, 127));
            listDrawingColors.Add(22, Color.FromArgb(204, 51, 0));
            listDrawingColors.Add(23, Color.FromArgb(204, 127, 102));
            listDrawingColors.Add(24, Color.FromArgb(153, 38, 0));
            listDrawingColors.Add(25, Color.FromArgb(153, 95, 76));
            listDrawingColors.Add(26, Color.FromArgb(127, 31, 0));
            listDrawingColors.Add(27, Color.FromArgb(127, 79, 63));
            listDrawingColors.Add(28, Color.FromArgb(76, 19, 0));
            listDrawingColors.Add(29, Color.FromArgb(76, 47, 38));
            listDrawingColors.Add(30, Color.FromArgb(255, 127, 0));
            listDrawingColors.Add(31, Color.FromArgb(255, 191, 127));
            listDrawingColors.Add(32, Color.FromArgb(204, 102, 0));
            listDrawingColors.Add(33, Color.FromArgb(204, 153, 102));
            listDrawingColors.Add(34, Color.FromArgb(153, 76, 0));
            listDrawingColors.Add(35, Color.FromArgb(153, 114, 76));
            listDrawingColors.Add(36, Color.FromArgb(127, 63, 0));
            listDrawingColors.Add(37, Color.FromArgb(127, 95, 63));
            listDrawingColors.Add(38, Color.FromArgb(76, 38, 0));
            listDrawingColors.Add(39, Color.FromArgb(76, 57, 38));
            listDrawingColors.Add(40, Color.FromArgb(255, 191, 0));
            listDrawingColors.Add(41, Color.FromArgb(255, 223, 127));
            listDrawingColors.Add(42, Color.FromArgb(204, 153, 0));
            listDrawingColors.Add(43, Color.FromArgb(204, 178, 102));
            listDrawingColors.Add(44, Color.FromArgb(153, 114, 0));
            listDrawingColors.Add(45, Color.FromArgb(153, 133, 76));
            listDrawingColors.Add(46, Color.FromArgb(127, 95, 0));
            listDrawingColors.Add(47, Color.FromArgb(127, 111, 63));
            listDrawingColors.Add(48, Color.FromArgb(76, 57, 0));
            listDrawingColors.Add(49, Color.FromArgb(76, 66, 38));
            listDrawingColors.Add(50, Color.FromArgb(255, 255, 0));
            listDrawingColors.Add(51, Color.FromArgb(255, 255, 127));
            listDrawingColors.Add(52, Color.FromArgb(204, 204, 0));
            listDrawingColors.Add(53, Color.FromArgb(204, 204, 102));
            listDrawingColors.Add(54, Color.FromArgb(153, 153, 0));
            listDrawingColors.Add(55, Color.FromArgb(153, 153, 76));
            listDrawingColors.Add(56, Color.FromArgb(127, 127, 0));
            listDrawingColors.Add(57, Color.FromArgb(127, 127, 63));
            listDrawingColors.Add(58, Color.FromArgb(76, 76, 0));
            listDrawingColors.Add(59, Color.FromArgb(76, 76, 38));
            listDrawingColors.Add(60, Color.FromArgb(191, 255, 0));
            listDrawingColors.Add(61, Color.FromArgb(223, 255, 127));
            listDrawingColors.Add(62, Color.FromArgb(153, 204, 0));
            listDrawingColors.Add(63, Color.FromArgb(178, 204, 102));
            listDrawingColors.Add(64, Color.FromArgb(114, 153, 0));
            listDrawingColors.Add(65, Color.FromArgb(133, 153, 76));
            listDrawingColors.Add(66, Color.FromArgb(95, 127, 0));
            listDrawingColors.Add(67, Color.FromArgb(111, 127, 63));
            listDrawingColors.Add(68, Color.FromArgb(57, 76, 0));
            listDrawingColors.Add(69, Color.FromArgb(66, 76, 38));
            listDrawingColors.Add(70, Color.FromArgb(127, 255, 0));
            listDrawingColors.Add(71, Color.FromArgb(191, 255, 127));
            listDrawingColors.Add(72, Color.FromArgb(102, 204, 0));
            listDrawingColors.Add(73, Color.FromArgb(153, 204, 102));
            listDrawingColors.Add(74, Color.FromArgb(76, 153, 0));
            listDrawingColors.Add(75, Color.FromArgb(114, 153, 76));
            listDrawingColors.Add(76, Color.FromArgb(63, 127, 0));
            listDrawingColors.Add(77, Color.FromArgb(95, 127, 63));
            listDrawingColors.Add(78, Color.FromArgb(38, 76, 0));
            listDrawingColors.Add(79, Color.FromArgb(57, 76, 38));
            listDrawingColors.Add(80, Color.FromArgb(63, 255, 0));
            listDrawingColors.Add(81, Color.FromArgb(159, 255, 127));
            listDrawingColors.Add(82, Color.FromArgb(51, 204, 0));
            listDrawingColors.Add(83, Color.FromArgb(127, 204, 102));
            listDrawingColors.Add(84, Color.FromArgb(38, 153, 0));
            listDrawingColors.Add(85, Color.FromArgb(95, 153, 76));
            listDrawingColors.Add(86, Color.FromArgb(31, 127, 0));
            listDrawingColors.Add(87, Color.FromArgb(79, 127, 63));
            listDrawingColors.Add(88, Color.FromArgb(19, 76, 0));
            listDrawingColors.Add(89, Color.FromArgb(47, 76, 38));
            listDrawingColors.Add(90, Color.FromArgb(0, 255, 0));
            listDrawingColors.Add(91, Color.FromArgb(127, 255, 127));
            listDrawingColors.Add(92, Color.FromArgb(0, 204, 0));
            listDrawingColors.Add(93, Color.FromArgb(102, 204, 102));
            listDrawingColors.Add(94, Color.FromArgb(0, 153, 0));
            listDrawingColors.Add(95, Color.FromArgb(76, 153, 76));
            listDrawingColors.Add(96, Color.FromArgb(0, 127, 0));
            listDrawingColors.Add(97, Color.FromArgb(63, 127, 63));
            listDrawingColors.Add(98, Color.FromArgb(0, 76, 0));
            listDrawingColors.Add(99, Color.FromArgb(38, 76, 38));
            listDrawingColors.Add(100, Color.FromArgb(0, 255, 63));
            listDrawingColors.Add(101, Color.FromArgb(127, 255, 159));
            listDrawingColors.Add(102, Color.FromArgb(0, 204, 51));
            listDrawingColors.Add(103, Color.FromArgb(102, 204, 127));
            listDrawingColors.Add(104, Color.FromArgb(0, 153, 38));
            listDrawingColors.Add(105, Color.FromArgb(76, 153, 95));
            listDrawingColors.Add(106, Color.FromArgb(0, 127, 31));
            listDrawingColors.Add(107, Color.FromArgb(63, 127, 79));
            listDrawingColors.Add(108, Color.FromArgb(0, 76, 19));
            listDrawingColors.Add(109, Color.FromArgb(38, 76, 47));
            listDrawingColors.Add(110, Color.FromArgb(0, 255, 127));
            listDrawingColors.Add(111, Color.FromArgb(127, 255, 191));
            listDrawingColors.Add(112, Color.FromArgb(0, 204, 102));
            listDrawingColors.Add(113, Color.FromArgb(102, 204, 153));
            listDrawingColors.Add(114, Color.FromArgb(0, 153, 76));
            listDrawingColors.Add(115, Color.FromArgb(76, 153, 114));
            listDrawingColors.Add(116, Color.FromArgb(0, 127, 63));
            listDrawingColors.Add(117, Color.FromArgb(63, 127, 95));
            listDrawingColors.Add(118, Color.FromArgb(0, 76, 38));
            listDrawingColors.Add(119, Color.FromArgb(38, 76, 57));
            listDrawingColors.Add(120, Color.FromArgb(0, 255, 191));
            listDrawingColors.Add(121, Color.FromArgb(127, 255, 223));
            listDrawingColors.Add(122, Color.FromArgb(0, 204, 153));
            listDrawingColors.Add(123, Color.FromArgb(102, 204, 178));
            listDrawingColors.Add(124, Color.FromArgb(0, 153, 114));
            listDrawingColors.Add(125, Color.FromArgb(76, 153, 133));
            listDrawingColors.Add(126, Color.FromArgb(0, 127, 95));
            listDrawingColors.Add(127, Color.FromArgb(63, 127, 111));
            listDrawingColors.Add(128, Color.FromArgb(0, 76, 57));
            listDrawingColors.Add(129, Color.FromArgb(38, 76, 66));
            listDrawingColors.Add(130, Color.FromArgb(0, 255, 255));
            listDrawingColors.Add(131, Color.FromArgb(127, 255, 255));
            listDrawingColors.Add(132, Color.FromArgb(0, 204, 204));
            listDrawingColors.Add(133, Color.FromArgb(102, 204, 204));
            listDrawingColors.Add(134, Color.FromArgb(0, 153, 153));
            listDrawingColors.Add(135, Color.FromArgb(76, 153, 153));
            listDrawingColors.Add(136, Color.FromArgb(0, 127, 127));
            listDrawingColors.Add(137, Color.FromArgb(63, 127, 127));
            listDrawingColors.Add(138, Color.FromArgb(0, 76, 76));
            listDrawingColors.Add(139, Color.FromArgb(38, 76, 76));
            listDrawingColors.Add(140, Color.FromArgb(0, 191, 255));
            listDrawingColors.Add(141, Color.FromArgb(127, 223, 255));
            listDrawingColors.Add(142, Color.FromArgb(0, 153, 204));
            listDrawingColors.Add(143, Color.FromArgb(102, 178, 204));
            listDrawingColors.Add(144, Color.FromArgb(0, 114, 153));
            listDrawingColors.Add(145, Color.FromArgb(76, 133, 153));
            listDrawingColors.Add(146, Color.FromArgb(0, 95, 127));
            listDrawingColors.Add(147, Color.FromArgb(63, 111, 127));
            listDrawingColors.Add(148, Color.FromArgb(0, 57, 76));
            listDrawingColors.Add(149, Color.FromArgb(38, 66, 76));
            listDrawingColors.Add(150, Color.FromArgb(0, 127, 255));
            listDrawingColors.Add(151, Color.FromArgb(127, 191, 255));
            listDrawingColors.Add(152, Color.FromArgb(0, 102, 204));
            listDrawingColors.Add(153, Color.FromArgb(102, 153, 204));
            listDrawingColors.Add(154, Color.FromArgb(0, 76, 153));
            listDrawingColors.Add(155, Color.FromArgb(76, 114, 153));
            listDrawingColors.Add(156, Color.FromArgb(0, 63, 127));
            listDrawingColors.Add(157, Color.FromArgb(63, 95, 127));
            listDrawingColors.Add(158, Color.FromArgb(0, 38, 76));
            listDrawingColors.Add(159, Color.FromArgb(38, 57, 76));
            listDrawingColors.Add(160, Color.FromArgb(0, 63, 255));
            listDrawingColors.Add(161, Color.FromArgb(127, 159, 255));
            listDrawingColors.Add(162, Color.FromArgb(0, 51, 204));
            listDrawingColors.Add(163, Color.FromArgb(102, 127, 204));
            listDrawingColors.Add(164, Color.FromArgb(0, 38, 153));
            listDrawingColors.Add(165, Color.FromArgb(76, 95, 153));
            listDrawingColors.Add(166, Color.FromArgb(0, 31, 127));
            listDrawingColors.Add(167, Color.FromArgb(63, 79, 127));
            listDrawingColors.Add(168, Color.FromArgb(0, 19, 76));
            listDrawingColors.Add(169, Color.FromArgb(38, 47, 76));
            listDrawingColors.Add(170, Color.FromArgb(0, 0, 255));
            listDrawingColors.Add(171, Color.FromArgb(127, 127, 255));
            listDrawingColors.Add(172, Color.FromArgb(0, 0, 204));
            listDrawingColors.Add(173, Color.FromArgb(102, 102, 204));
            listDrawingColors.Add(174, Color.FromArgb(0, 0, 153));
            listDrawingColors.Add(175, Color.FromArgb(76, 76, 153));
            listDrawingColors.Add(176, Color.FromArgb(0, 0, 127));
            listDrawingColors.Add(177, Color.FromArgb(63, 63, 127));
            listDrawingColors.Add(178, Color.FromArgb(0, 0, 76));
            listDrawingColors.Add(179, Color.FromArgb(38, 38, 76));
            listDrawingColors.Add(180, Color.FromArgb(63, 0, 255));
            listDrawingColors.Add(181, Color.FromArgb(159, 127, 255));
            listDrawingColors.Add(182, Color.FromArgb(51, 0, 204));
            listDrawingColors.Add(183, Color.FromArgb(127, 102, 204));
            listDrawingColors.Add(184, Color.FromArgb(38, 0, 153));
            listDrawingColors.Add(185, Color.FromArgb(95, 76, 153));
            listDrawingColors.Add(186, Color.FromArgb(31, 0, 127));
            listDrawingColors.Add(187, Color.FromArgb(79, 63, 127));
            listDrawingColors.Add(188, Color.FromArgb(19, 0, 76));
            listDrawingColors.Add(189, Color.FromArgb(47, 38, 76));
            listDrawingColors.Add(190, Color.FromArgb(127, 0, 255));
            listDrawingColors.Add(191, Color.FromArgb(191, 127, 255));
            listDrawingColors.Add(192, Color.FromArgb(102, 0, 204));
            listDrawingColors.Add(193, Color.FromArgb(153, 102, 204));
            listDrawingColors.Add(194, Color.FromArgb(76, 0, 153));
            listDrawingColors.Add(195, Color.FromArgb(114, 76, 153));
            listDrawingColors.Add(196, Color.FromArgb(63, 0, 127));
            listDrawingColors.Add(197, Color.FromArgb(95, 63, 127));
            listDrawingColors.Add(198, Color.FromArgb(38, 0, 76));
            listDrawingColors.Add(199, Color.FromArgb(57, 38, 76));
            listDrawingColors.Add(200, Color.FromArgb(191, 0, 255));
            listDrawingColors.Add(201, Color.FromArgb(223, 127, 255));
            listDrawingColors.Add(202, Color.FromArgb(153, 0, 204));
            listDrawingColors.Add(203, Color.FromArgb(178, 102, 204));
            listDrawingColors.Add(204, Color.FromArgb(114, 0, 153));
            listDrawingColors.Add(205, Color.FromArgb(133, 76, 153));
            listDrawingColors.Add(206, Color.FromArgb(95, 0, 127));
            listDrawingColors.Add(207, Color.FromArgb(111, 63, 127));
            listDrawingColors.Add(208, Color.FromArgb(57, 0, 76));
            listDrawingColors.Add(209, Color.FromArgb(66, 38, 76));
            listDrawingColors.Add(210, Color.FromArgb(255, 0, 255));
            listDrawingColors.Add(211, Color.FromArgb(255, 127, 255));
            listDrawingColors.Add(212, Color.FromArgb(204, 0, 204));
            listDrawingColors.Add(213, Color.FromArgb(204, 102, 204));
            listDrawingColors.Add(214, Color.FromArgb(153, 0, 153));
            listDrawingColors.Add(215, Color.FromArgb(153, 76, 153));
            listDrawingColors.Add(216, Color.FromArgb(127, 0, 127));
            listDrawingColors.Add(217, Color.FromArgb(127, 63, 127));
            listDrawingColors.Add(218, Color.FromArgb(76, 0, 76));
            listDrawingColors.Add(219, Color.FromArgb(76, 38, 76));
            listDrawingColors.Add(220, Color.FromArgb(255, 0, 191));
            listDrawingColors.Add(221, Color.FromArgb(255, 127, 223));
            listDrawingColors.Add(222, Color.FromArgb(204, 0, 153));
            listDrawingColors.Add(223, Color.FromArgb(204, 102, 178));
            listDrawingColors.Add(224, Color.FromArgb(153, 0, 114));
            listDrawingColors.Add(225, Color.FromArgb(153, 76, 133));
            listDrawingColors.Add(226, Color.FromArgb(127, 0, 95));
            listDrawingColors.Add(227, Color.FromArgb(127, 63, 111));
            listDrawingColors.Add(228, Color.FromArgb(76, 0, 57));
            listDrawingColors.Add(229, Color.FromArgb(76, 38, 66));
            listDrawingColors.Add(230, Color.FromArgb(255, 0, 127));
            listDrawingColors.Add(231, Color.FromArgb(255, 127, 191));
            listDrawingColors.Add(232, Color.FromArgb(204, 0, 102));
            listDrawingColors.Add(233, Color.FromArgb(204, 102, 153));
            listDrawingColors.Add(234, Color.FromArgb(153, 0, 76));
            listDrawingColors.Add(235, Color.FromArgb(153, 76, 114));
            listDrawingColors.Add(236, Color.FromArgb(127, 0, 63));
            listDrawingColors.Add(237, Color.FromArgb(127, 63, 95));
            listDrawingColors.Add(238, Color.FromArgb(76, 0, 38));
            listDrawingColors.Add(239, Color.FromArgb(76, 38, 57));
            listDrawingColors.Add(240, Color.FromArgb(255, 0, 63));
            listDrawingColors.Add(241, Color.FromArgb(255, 127, 159));
            listDrawingColors.Add(242, Color.FromArgb(204, 0, 51));
            listDrawingColors.Add(243, Color.FromArgb(204, 102, 127));
            listDrawingColors.Add(244, Color.FromArgb(153, 0, 38));
            listDrawingColors.Add(245, Color.FromArgb(153, 76, 95));
            listDrawingColors.Add(246, Color.FromArgb(127, 0, 31));
            listDrawingColors.Add(247, Color.FromArgb(127, 63, 79));
            listDrawingColors.Add(248, Color.FromArgb(76, 0, 19));
            listDrawingColors.Add(249, Color.FromArgb(76, 38, 47));
            listDrawingColors.Add(250, Color.FromArgb(51, 51, 51));
            listDrawingColors.Add(251, Color.FromArgb(91, 91, 91));
            listDrawingColors.Add(252, Color.FromArgb(132, 132, 132));
            listDrawingColors.Add(253, Color.FromArgb(173, 173, 173));
            listDrawingColors.Add(254, Color.FromArgb(214, 214, 214));
            listDrawingColors.Add(255, Color.FromArgb(255, 255, 255));

            // ContainsKey guards the indexer, which would throw KeyNotFoundException for a missing
            // key.
            if (listDrawingColors.ContainsKey(indexColor))
                trueColor = listDrawingColors[indexColor];
            return trueColor;
        }
        #endregion

        #region EventMethods

        private void cboColor_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            // Acts only on a change away from the remembered item while the drop-down flag is set;
            // all other calls just clear the flag.
            if (m_selectedIndex != m_cboCtl.SelectedIndex && m_cboValue)
            {
                // A named item: the index is remembered and the preview is reset to white. The
                // timer is not started, so the combo keeps showing the item's text.
                if (m_cboCtl.SelectedIndex != m_colorItemIndex)
                {
                    m_selectedIndex = m_cboCtl.SelectedIndex;
                    m_picCtl.BackColor = System.Drawing.Color.White;
                }
                else
                {
                    // The dialog entry: the dialog opens on the current preview color. OK adopts
                    // the chosen color, forgets the named pick and schedules the RGB text rewrite.
                    ColorDialog colorDialog = new ColorDialog();
                    colorDialog.Color = this.m_picCtl.BackColor;
                    if (colorDialog.ShowDialog() == DialogResult.OK)
                    {
                        m_picCtl.BackColor = colorDialog.Color;
                        m_selectedIndex = -1;
                        m_timer.Start();
                    }
                    else
                    {
                        // On cancel, the previous named pick is restored. This assignment
                        // re-enters the handler, which now sees equal indices and only clears
                        // m_cboValue. When no named item had been picked (-1), the timer is
                        // restarted so the combo shows the current RGB text again.
                        m_cboCtl.SelectedIndex = m_selectedIndex;
                        if (m_selectedIndex == -1)
                            m_timer.Start();
                    }
                }
            }
            // Cleared on every call, including the re-entrant one, so only the next drop-down
            // close re-arms the handler.
            m_cboValue = false;
        }

        private void cboColor_Validating(object sender, CancelEventArgs e)
        {
            bool errorDetected = false;

            // Setting e.Cancel keeps focus in the control until the text is valid. Blank text is
            // accepted and shown as white only when AllowedBlank is true; otherwise it goes to
            // ColorByCboText, which rejects it.
            if (m_allowBlank == true && m_cboCtl.Text == string.Empty)
            {
                m_picCtl.BackColor = System.Drawing.Color.White;
                errorDetected = false;
            }
            else
            {
                // Parses the text, updates the preview on success and sets the error icon on
                // failure.
                errorDetected = this.ColorByCboText();
            }
            e.Cancel = errorDetected;
        }

        private void cboColor_DropDownClosed(object sender, System.EventArgs e)
        {
            // Arms SelectedIndexChanged for the selection change that follows the drop-down.
            m_cboValue = true;
        }

        private void cboColor_TextChanged(object sender, EventArgs e)
        {
            // Raises the panel's own TextChanged with the combo's event data, so the panel's
            // subscribers see combo edits. The next step passes an empty string, which removes any
            // ErrorProvider message on the panel.
            base.OnTextChanged(e);
            m_errorProvider.SetError(this, "");
        }

        private void picColor_BackColorChanged(object sender, EventArgs e)
        {
        }

        private void timer_Tick(object sender, EventArgs e)
        {
            // The selection is cleared first so the assigned text stands as a custom value. A
            // preview of 255,0,0 yields "255; 0; 0", which ColorByCboText parses back because each
            // part is trimmed. Setting Text also raises TextChanged, which clears any error.
            m_cboCtl.SelectedIndex = -1;
            m_cboCtl.Text = this.m_picCtl.BackColor.R.ToString() + "; " + this.m_picCtl.BackColor.G.ToString() + "; " + this.m_picCtl.BackColor.B.ToString();
            // Stopping here means each Start produces exactly one rewrite.
            this.m_timer.Stop();
        }

        #endregion
    }
}
