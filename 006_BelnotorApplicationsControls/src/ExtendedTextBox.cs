/*
 * Extends the Windows Forms TextBox with typed input (text, integer, float, date, existing file,
 * folder or new file), keystroke filtering, validation on leaving and an optional browse button
 * placed beside the box in the parent's control list. OnKeyPress rejects unsuitable characters as
 * they are typed, and OnValidating checks the whole entry and keeps focus on failure. Both report
 * through one ErrorProvider, which text changes, Leave and SetError clear or set. The browse
 * button is created lazily by ShowTextBoxButton once ShowButton is true and the box has a parent,
 * and its click opens a file, folder or save dialog that writes the chosen path back into Text.
 * SetResValues replaces button, dialog and error strings by looking up tag keys through Common,
 * and IntValue and DoubleValue read numeric entries back.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.IO;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// <para xml:lang="de">Diese Klasse implementiert eine erweiterte TextBox.</para>
    /// <para xml:lang="en">This class implements extented  textbox</para>
    /// </summary>

    public class ExtendedTextBox : TextBox, IExtendedControl
    {       /// <summary>
            /// This enum describes the types of the Textbox-Entries.
            /// </summary>
        public enum ValueType
        {
            /// <summary>
            /// NewFile names a file that need not exist yet: validation checks only its directory
            /// and the characters of its name, and the button opens a save dialog.
            /// </summary>
            Text, Integer, Float, Date, File, Folder, NewFile
        }
        

        /// <summary>
        /// When false, OnValidating refuses empty text, except while focus is moving to the browse
        /// button.
        /// </summary>
        private bool m_allowedBlank = true;
        /// <summary>
        /// When false, a numeric entry equal to zero is refused in OnValidating.
        /// </summary>
        private bool m_allowedNull = true;

        /// <summary>
        /// Chooses the keystroke filter, the validation branch, the dialog type and, while
        /// automatic alignment is on, the text alignment.
        /// </summary>
        private ValueType m_inputType = ValueType.Text;
        /// <summary>
        /// Resource tag that SetResValues looks up to fill m_invalidChar.
        /// </summary>
        private string m_invalidCharTag = string.Empty;
        /// <summary>
        /// Character set handed to Common.IsInvalidText for each key typed into a Text entry; an
        /// empty value disables the check.
        /// </summary>
        private string m_invalidChar = string.Empty;
        /// <summary>
        /// Lets SetTextAlign pick the alignment from the input type; any TextAlign change event
        /// switches it off.
        /// </summary>
        private bool m_autoTextAlign = true;
        

        /// <summary>
        /// Optional inclusive bounds for Integer and Float entries; null means no bound on that
        /// side, and a value equal to a bound passes.
        /// </summary>
        private long ? m_minValue = null;
        private long ? m_maxValue = null;



        /// <summary>
        /// Default caption; SetResValues may replace it from the resource entry named by
        /// m_buttonTag.
        /// </summary>
        private string m_buttonText = "Durchsuchen ...";
        /// <summary>
        /// Horizontal gap in pixels between the right edge of the box and the button; it is also
        /// part of the TotalWidth sum.
        /// </summary>
        private int m_buttonDistanceLeft = 3;
        /// <summary>
        /// Vertical offset of the button from the box's top; the default -3 places the button three
        /// pixels higher than the box.
        /// </summary>
        private int m_buttonDistanceTop = -3;
        private int m_buttonWidth = 100;
        private int m_buttonHeight = 26;
        private bool m_showButton = false;
        private string m_buttonTag = "";
        private string m_buttonToolTipText = "";        
        /// <summary>
        /// Copied to the button when InitButton creates it, and again whenever ButtonAnchor is set
        /// afterwards.
        /// </summary>
        private AnchorStyles m_buttonAnchor = (AnchorStyles.Top | AnchorStyles.Left);
        /// <summary>
        /// Optional companion control; hover, enter and leave notifications are forwarded to it,
        /// the first two with this control's Name.
        /// </summary>
        public ExtendedPictureBoxControl XPicBoxControl;        
        /// <summary>
        /// Created on demand by InitButton and held in the parent's control collection, not in this
        /// box; null until then.
        /// </summary>
        public Button TextBoxButton;

        /// <summary>
        /// Filled through Common.GetControlLocation; GetControlLocationNull treats 0,0 as not yet
        /// filled.
        /// </summary>
        public int LocationX;
        public int LocationY;

        /// <summary>
        /// When false, clicking the browse button opens no dialog.
        /// </summary>
        private bool m_showDialog = true;

        
        /// <summary>
        /// Resource tag for m_errorText, looked up only when not empty.
        /// </summary>
        private string m_errorTag = string.Empty;
        /// <summary>
        /// Message shown by SetError(true).
        /// </summary>
        private string m_errorText = "Ungültiger Wert!";

        /// <summary>
        /// Resource tag whose entry supplies the dialog description, title and filter in
        /// SetResValues.
        /// </summary>
        private string m_dialogTag = "";
        private string m_dialogDescription = "Ordner wählen";
        private string m_dialogTitle = "Datei wählen";
        private string m_dialogFilter = "Alle Dateien (*.*)|*.*";


        /// <summary>
        /// Resource tag whose entry, split on '|', replaces the eleven messages below in their
        /// listed order.
        /// </summary>
        private string m_errorHandlerTag = "300";
        private string m_errorRequiredText = "Eingabe erforderlich!";
        private string m_errorInvalidText = "Ungültige Eingabe!";
        /// <summary>
        /// The #1 and #2 placeholders in these defaults are replaced with string.Replace before
        /// display, for example #1 by MaxLength or by a bound.
        /// </summary>
        private string m_errorLimitedText = "Eingabe auf #1 Zeichen begrenzt!";
        private string m_errorIllegalText = "Folgende Zeichen sind nicht zulässig: #1";
        private string m_errorPathnameText = "Keine gültige Pfadangabe!";
        private string m_errorFilenameText = "Keine gültige Dateibezeichnung!";
        private string m_errorNullText = "Wert 0 nicht zulässig!";
        private string m_errorBetweenText = "Nur Werte zwischen #1 und #2 zulässig!";
        private string m_errorConfinedText = "Werte #1 #2 nicht zulässig!";
        private string m_errorFloatText = "Nur Eingabe einer Gleitkommazahl zulässig!";
        private string m_errorIntegerText = "Nur Eingabe einer Ganzzahl zulässig!";

        /// <summary>
        /// One provider per box; every check sets or clears its message here, and an empty string
        /// removes the icon.
        /// </summary>
        public System.Windows.Forms.ErrorProvider ErrProvider = new System.Windows.Forms.ErrorProvider();
        /// <summary>
        /// Returned by DoubleValue and IntValue when the text is empty or cannot be parsed.
        /// </summary>
        private double m_defaultNumericValue = 0;

        #region constructor
        /// <summary>
        /// Aligns the text for the default Text type; with ShowButton false by default no button is
        /// created here, which matters because InitButton needs a parent.
        /// </summary>
        public ExtendedTextBox()
        {
            SetTextAlign();            
            ShowTextBoxButton();
        }
        #endregion
        #region public Methods
        public void GetControlLocation()
        {
            // The coordinates are written into LocationX and LocationY by reference.
            Common.GetControlLocation(this, ref LocationX, ref LocationY);
        }

        private void GetControlLocationNull()
        {
            // Both zero counts as not yet fetched, so a box really placed at 0,0 is looked up
            // again on every call.
            if (LocationX == 0 && LocationY == 0)
            {
                Common.GetControlLocation(this, ref LocationX, ref LocationY);
            }
        }
        #endregion
        /// <summary>
        /// returns or change the total width of the TextBox and the Button.
        /// if the width of the element is too low, the width of the Textbox is changed, so that the datas of the 
        /// Button fit.
        /// </summary>
        public int TotalWidth
        {
            get
            {
                return m_totalWidth;
            }
            set
            {
                // The box gets what is left after the gap and the button: 300 with gap 3 and
                // button 100 gives Width 197, while 50 gives -53, so Width becomes 0 and the
                // stored total is raised to 103.
                m_totalWidth = value;
                int width = m_totalWidth - m_buttonDistanceLeft - m_buttonWidth;
                if (width < 0)
                {
                    // Setting Width raises the resize handlers, which also recompute m_totalWidth
                    // from the new Width.
                    this.Width = 0;
                    m_totalWidth = this.Width + m_buttonDistanceLeft + m_buttonWidth;
                }
                else
                {
                    this.Width = width;
                }
            }
        }
        public bool ShowButton
        {
            get
            {
                return m_showButton;
            }
            set
            {
                m_showButton = value;
                // Only an existing button is hidden here; it is shown again in
                // ShowTextBoxButton.
                if (!m_showButton && TextBoxButton != null)
                {
                    TextBoxButton.Visible = false;
                }
            }
        }
        public string ButtonText
        {
            get
            {
                return m_buttonText;
            }
            set
            {
                m_buttonText = value;
                // Before the button exists only the field changes; InitButton copies the value
                // into the button later.
                if (TextBoxButton != null)
                {
                    TextBoxButton.Text = m_buttonText;
                }
            }
        }
        public string ButtonTag
        {
            get
            {
                return m_buttonTag;
            }
            set
            {
                m_buttonTag = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Tag = m_buttonTag;
                }
            }
        }

        public AnchorStyles ButtonAnchor
        {
            get
            {
                return m_buttonAnchor;
            }
            set
            {
                m_buttonAnchor = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Anchor = m_buttonAnchor;
                }
            }
        }

        public int ButtonHeight
        {
            get
            {
                return m_buttonHeight;
            }
            set
            {
                m_buttonHeight = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Height = m_buttonHeight;
                }
            }
        }

        public int ButtonWidth
        {
            get
            {
                return m_buttonWidth;
            }
            set
            {
                m_buttonWidth = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Width = m_buttonWidth;
                }
            }
        }

        public int ButtonDistanceLeft
        {
            get
            {
                return m_buttonDistanceLeft;
            }
            set
            {
                // Read when the button is next positioned on resize or a visibility change; an
                // existing button is not moved here.
                m_buttonDistanceLeft = value;
            }
        }
        public int ButtonDistanceTop
        {
            get
            {
                return m_buttonDistanceTop;
            }
            set
            {
                m_buttonDistanceTop = value;
            }
        }

        public string ButtonToolTipText
        {
            get
            {
                return m_buttonToolTipText;
            }
            set
            {
                // Applied only in ShowTextBoxButton, the next time the button is shown.
                m_buttonToolTipText = value;
            }
        }


        public bool ShowDialog
        {
            get
            {
                return m_showDialog;
            }
            set
            {
                m_showDialog = value;
            }
        }


        public string DialogTag
        {
            get
            {
                return m_dialogTag;
            }
            set
            {
                m_dialogTag = value;
            }
        }
        public string DialogDescription
        {
            get
            {
                return m_dialogDescription;
            }
            set
            {
                m_dialogDescription = value;
            }
        }
        public string DialogTitle
        {
            get
            {
                return m_dialogTitle;
            }
            set
            {
                m_dialogTitle = value;
            }
        }
        public string DialogFilter
        {
            get
            {
                return m_dialogFilter;
            }
            set
            {
                m_dialogFilter = value;
            }
        }
        public string ErrorTag
        {
            get
            {
                return m_errorTag;
            }
            set
            {
                m_errorTag = value;
            }
        }
        public string ErrorText
        {
            get
            {
                return m_errorText;
            }
            set
            {
                m_errorText = value;
            }
        }

        public string ErrorHandlerTag
        {
            get
            {
                return m_errorHandlerTag;
            }
            set
            {
                m_errorHandlerTag = value;
            }
        }
        #region Properties

        public ValueType InputType
        {
            get
            {
                return m_inputType;
            }
            set
            {
                m_inputType = value;
                // Re-aligns at once if automatic alignment is still on.
                SetTextAlign();
            }
        }
        public bool AutoTextAlign
        {
            get
            {
                return m_autoTextAlign;
            }
            set
            {
                m_autoTextAlign = value;
                SetTextAlign();
            }
        }
        public bool AllowedBlank
        {
            get
            {
                return m_allowedBlank;
            }
            set
            {
                m_allowedBlank = value;
            }
        }
        public bool AllowedNull
        {
            get
            {
                return m_allowedNull;
            }
            set
            {
                m_allowedNull = value;
            }
        }

        public string InvalidCharTag
        {
            get
            {
                return m_invalidCharTag;
            }
            set
            {
                m_invalidCharTag = value;
            }
        }
        public string InvalidChar
        {
            get
            {
                return m_invalidChar;
            }
            set
            {
                m_invalidChar = value;
            }
        }
        public long ? MinValue
        {
            get
            {
                return m_minValue;
            }
            set
            {
                m_minValue = value;
            }
        }
        public long ? MaxValue
        {
            get
            {
                return m_maxValue;
            }
            set
            {
                m_maxValue = value;
            }
        }
        public double DefaultNumericValue
        {
            get
            {
                return m_defaultNumericValue;
            }
            set
            {
                m_defaultNumericValue = value;
            }
        }
        public int IntValue
        {

            get
            {
             // Convert.ToInt32 rounds to the nearest integer with ties to even, so 2.5 gives 2 and
             // 3.5 gives 4; a value outside the int range throws OverflowException.
             return Convert.ToInt32(GetDoubleByText()); 
            }

        }
        public double DoubleValue
        {
            get
            {
                return GetDoubleByText();
            }
        }
        /// <summary>
        /// Parses with the invariant culture after the current culture's decimal separator is
        /// turned into '.', so "1.5" and, under a comma culture, "1,5" both read as 1.5.
        /// </summary>
        private double GetDoubleByText()
        {
            // Empty text and any parse failure both fall back to DefaultNumericValue.
            double value = m_defaultNumericValue;
            try
            {
                if (this.Text != String.Empty)
                {
                    value = Convert.ToDouble(this.Text.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, "."), System.Globalization.CultureInfo.InvariantCulture);
                }
                else
                {
                    value = m_defaultNumericValue;
                }
            }
            catch
            {
                value = m_defaultNumericValue;
            }
            return value;
        }
        #endregion
        #region private/ protected methods
        private void SetTextAlign()
        {
            if (m_autoTextAlign)
            {
                // Numeric types are right-aligned and the rest left-aligned; NewFile falls to the
                // default branch and keeps whatever alignment is already set.
                switch (m_inputType)
                {
                    case ValueType.Text:
                        this.TextAlign = HorizontalAlignment.Left;
                        break;
                    case ValueType.Integer:
                        this.TextAlign = HorizontalAlignment.Right;
                        break;
                    case ValueType.Float:
                        this.TextAlign = HorizontalAlignment.Right;
                        break;
                    case ValueType.Date:
                        this.TextAlign = HorizontalAlignment.Left;
                        break;
                    case ValueType.File:
                        this.TextAlign = HorizontalAlignment.Left;
                        break;
                    case ValueType.Folder:
                        this.TextAlign = HorizontalAlignment.Left;
                        break;
                    default:
                        break;
                }
            }

        }



        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            if (XPicBoxControl != null)
            {
                // The Name lets the companion control pick the item that belongs to this box.
                XPicBoxControl.SetPicBoxItemByMouseHover(this.Name);
            }
        }

        protected override void OnEnter(EventArgs e)
        {
            base.OnEnter(e);
            if (XPicBoxControl != null)
            {
                XPicBoxControl.SetPicBoxItemByEnter(this.Name);
            }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (XPicBoxControl != null)
            {
                XPicBoxControl.SetPicBoxItemByLeave();
            }

        }


        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            // Keeps the stored total in step with widths changed outside TotalWidth; with the
            // defaults, Width 197 gives 300.
            m_totalWidth = this.Width + m_buttonDistanceLeft + m_buttonWidth;
        }

        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            m_totalWidth = this.Width + m_buttonDistanceLeft + m_buttonWidth;
            if (TextBoxButton != null)
            {
                // Keeps the button beside the box in parent coordinates, which match because
                // InitButton adds the button to the same parent.
                TextBoxButton.Location = new System.Drawing.Point(this.Location.X + m_buttonDistanceLeft + this.Width, this.Location.Y + m_buttonDistanceTop);
            }
        }
        protected override void OnTextAlignChanged(EventArgs e)
        {

            // Any TextAlign change event, including one raised by the assignments in SetTextAlign,
            // switches automatic alignment off; the setter's call to SetTextAlign then does
            // nothing.
            AutoTextAlign = false;
            base.OnTextAlignChanged(e);
        }


        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            // Typing removes a stale message at once; the next validation sets a new one if
            // needed.
            ErrProvider.SetError(this, "");
        }


        protected override void OnValidating(System.ComponentModel.CancelEventArgs e)
        {
            // Starts from a clear state so that a message from an earlier check never survives an
            // entry that passes.
            ErrProvider.SetError(this, "");
            base.OnValidating(e);
            // Empty text is checked only against AllowedBlank; none of the type checks below run
            // for it.
            if (this.Text == String.Empty)
            {
                if (!m_allowedBlank)
                {
                    // Without a button the refusal is unconditional.
                    if (!m_showButton)
                    {
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorRequiredText);
                        e.Cancel = true;
                    }
                    else
                    {
                        // With a button, focus moving to that button (found by the name given in
                        // InitButton) is let through so the box can be filled from a dialog; any
                        // other target, or none, is refused.
                        if(this.FindForm().ActiveControl != null ){
                        if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                        {
                            e.Cancel = false;
                        }
                        else
                        {
                            System.Media.SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, m_errorRequiredText);
                            e.Cancel = true;
                        }
                        }
                        else
                        {
                            System.Media.SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, m_errorRequiredText);
                            e.Cancel = true;

                        }

                    }
                }

            }
            else
            {
                // DateTime.Parse uses the current culture; only success matters, and the parsed
                // value is discarded.
                if (m_inputType == ValueType.Date)
                {
                    try
                    {
                        DateTime.Parse(this.Text);
                    }
                    catch
                    {
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorInvalidText);
                        e.Cancel = true;
                    }
                }
                if (m_inputType == ValueType.File)
                {
                    // As with empty text, the existence test is skipped while focus is moving to
                    // the browse button.
                    bool checkFileName = false;
                    if (!m_showButton)
                    {
                        checkFileName = true;
                    }
                    else if (this.FindForm().ActiveControl != null)
                    {
                        if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                        {
                            checkFileName = false;
                        }
                        else
                        {
                            checkFileName = true;
                        }
                    }
                    else
                    {
                        checkFileName = true;
                    }
                    if (checkFileName && !File.Exists(this.Text))
                    {
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorFilenameText);
                        e.Cancel = true;

                    }
                }
                if (m_inputType == ValueType.NewFile)
                {
                    try
                    {
                        bool skip = false;
                        // For a bare name such as a.txt the directory part is empty and the
                        // directory test is skipped; for C:\x\a.txt the folder C:\x must exist.
                        string path = Path.GetDirectoryName(this.Text);
                        string file = Path.GetFileName(this.Text);
                        if ((path != String.Empty) && (!Directory.Exists(path)))
                        {
                            System.Media.SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, m_errorPathnameText);
                            e.Cancel = true;
                            // skip stops the name check from overwriting the path message.
                            skip = true;

                        }
                        // The bracketed set holds backslash, slash, colon, asterisk, question
                        // mark, double quote, angle brackets and the pipe sign; the test itself is
                        // left to Common.IsInvalidText.
                        if ((file != String.Empty) && (!skip) && (Common.IsInvalidText(file, @"[\\\/:*?""<>|]")))
                        {
                            System.Media.SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, m_errorFilenameText);
                            e.Cancel = true;
                        }
                    }
                    catch
                    {
                        // Any exception from the Path calls is reported as an invalid file name.
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorFilenameText);
                        e.Cancel = true;
                    }
                }
                if (m_inputType == ValueType.Folder)
                {
                    bool checkPath = false;
                    if (!m_showButton)
                    {
                        checkPath = true;
                    }
                    else if (this.FindForm().ActiveControl != null)
                    {
                        if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                        {
                            checkPath = false;
                        }
                        else
                        {
                            checkPath = true;
                        }
                    }
                    else
                    {
                        checkPath = true;
                    }
                    // A Folder entry must name an existing directory unless focus is moving to the
                    // browse button.
                    if (checkPath && !Directory.Exists(this.Text))
                    {
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorPathnameText);
                        e.Cancel = true;

                    }
                }
                // Integer and Float share one parse, with the same separator handling as
                // GetDoubleByText.
                if ((m_inputType == ValueType.Integer) || (m_inputType == ValueType.Float))
                {

                    double value = 0;
                    try
                    {

                        value = Convert.ToDouble(this.Text.Replace(System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, "."), System.Globalization.CultureInfo.InvariantCulture);
                        // With AllowedNull false, "0" and "-0" are both refused before the bounds
                        // are looked at.
                        if ((value == 0) && (m_allowedNull == false))
                        {
                            System.Media.SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, m_errorNullText);
                            e.Cancel = true;
                        }
                        else
                        {
                            bool skip = false;
                            if (m_minValue != null)
                            {
                                // The double is compared with the long bound as a double. With
                                // MinValue 1, MaxValue 10 and entry 0.5 the message reads "Nur
                                // Werte zwischen 1 und 10 zulässig!"; with only MinValue 5 and
                                // entry 3 it reads "Werte < 5 nicht zulässig!".
                                if (value < m_minValue)
                                {
                                    System.Media.SystemSounds.Beep.Play();
                                    if (m_maxValue != null)
                                    {
                                        ErrProvider.SetError(this, m_errorBetweenText.Replace("#1", m_minValue.ToString()).Replace("#2", m_maxValue.ToString()));
                                    }
                                    else
                                    {
                                        ErrProvider.SetError(this, m_errorConfinedText.Replace("#1", "<").Replace("#2", m_minValue.ToString()));
                                    }
                                    e.Cancel = true;
                                    // Stops the upper-bound check from replacing the message when
                                    // the lower bound has already failed.
                                    skip = true;
                                }

                            }
                            if ((m_maxValue != null) && (!skip))
                            {
                                if (value > m_maxValue)
                                {
                                    System.Media.SystemSounds.Beep.Play();
                                    if (m_minValue != null)
                                    {
                                        ErrProvider.SetError(this, m_errorBetweenText.Replace("#1", m_minValue.ToString()).Replace("#2", m_maxValue.ToString()));
                                    }
                                    else
                                    {
                                        ErrProvider.SetError(this, m_errorConfinedText.Replace("#1", ">").Replace("#2", m_maxValue.ToString()));
                                    }
                                    e.Cancel = true;

                                }
                            }
                        }
                    }
                    catch
                    {
                        System.Media.SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, m_errorInvalidText);
                        e.Cancel = true;
                    }

                    if (!e.Cancel)
                    {
                        // A passing entry is rewritten in invariant form, so "1,50" under a comma
                        // culture becomes "1.5"; this raises TextChanged, which clears the error
                        // again.
                        this.Text = value.ToString(System.Globalization.CultureInfo.InvariantCulture);
                    }

                }


            }
        }
        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            // KeyPress comes before the character is inserted, so this.Text below is still the
            // text without the new key.
            ErrProvider.SetError(this, "");
            base.OnKeyPress(e);
            Boolean nonNumberEntered = false;
            Boolean inputChecked = false;
            if ((m_inputType == ValueType.Integer) || (m_inputType == ValueType.Float))
            {
                if ((this.Text.Length == 1) && (e.KeyChar.ToString() == "-"))
                {
                    nonNumberEntered = false;
                }
                else if (!Char.IsDigit(e.KeyChar) && (!Char.IsControl(e.KeyChar)))
                {
                    // A minus key is let through in every branch, wherever the caret stands; its
                    // placement is judged only by the parse in OnValidating.
                    if (!(e.KeyChar.ToString() == "-")) // prüfen ob ein Negativzeichen vorhanden ist 
                    {
                        nonNumberEntered = true;
                        // For Float, the current culture's decimal, group and negative signs are
                        // allowed only when the text typed so far parses with the invariant
                        // culture.
                        if (m_inputType == ValueType.Float)
                        {
                            System.Globalization.NumberFormatInfo numberForm;
                            numberForm = System.Globalization.CultureInfo.CurrentCulture.NumberFormat;
                            string decimalSep = numberForm.NumberDecimalSeparator;
                            string groupSep = numberForm.NumberGroupSeparator;
                            string negativeSep = numberForm.NegativeSign;
                            string allowedSeps = e.KeyChar.ToString();
                            if (allowedSeps.Equals(decimalSep)
                                    || allowedSeps.Equals(groupSep)
                                    || allowedSeps.Equals(negativeSep))
                            {
                                try
                                {
                                    Convert.ToDouble(this.Text, System.Globalization.CultureInfo.InvariantCulture);
                                    nonNumberEntered = false;
                                }
                                catch
                                {
                                    nonNumberEntered = true;
                                }
                            }
                        }

                    }
                    else
                    {
                        nonNumberEntered = false;
                    }
                }
                else
                {
                    nonNumberEntered = false;
                }

                if (nonNumberEntered == true)
                {
                    System.Media.SystemSounds.Beep.Play();
                    // Handled set to true drops the character, so it never reaches the text.
                    e.Handled = true;
                    if (m_inputType == ValueType.Float)
                    {
                        ErrProvider.SetError(this, m_errorFloatText);
                    }
                    else
                    {
                        ErrProvider.SetError(this, m_errorIntegerText);
                    }


                    // Marks the key as already judged, so later branches do not clear the message
                    // just set.
                    inputChecked = true;
                }
                else
                {
                    ErrProvider.SetError(this, "");
                }
            }

            if (m_inputType == ValueType.Text)
            {
                if ((m_invalidChar != String.Empty) && (m_invalidChar != null) && (inputChecked == false))
                {
                    // The message lists Common.InvalidLayerChars, not m_invalidChar itself.
                    if (Common.IsInvalidText(e.KeyChar, m_invalidChar))
                    {
                        System.Media.SystemSounds.Beep.Play();
                        e.Handled = true;
                        ErrProvider.SetError(this, m_errorIllegalText.Replace("#1", Common.InvalidLayerChars));
                        inputChecked = true;
                    }

                }
                if (!inputChecked)
                {
                    ErrProvider.SetError(this, "");
                }
            }
            // TextBox itself refuses characters beyond MaxLength; this only explains why. With
            // MaxLength 5 and five characters present, any further key shows "Eingabe auf 5
            // Zeichen begrenzt!", control keys included.
            if (this.MaxLength > 0)
            {
                if (this.Text.Length >= this.MaxLength)
                {
                    ErrProvider.SetError(this, m_errorLimitedText.Replace("#1", this.MaxLength.ToString()));
                    return;

                }
                else
                {
                    if (!inputChecked)
                    {
                        ErrProvider.SetError(this, "");
                    }
                }
            }
        }
        private void textBoxbutton_Click(object sender, EventArgs e)
        {

            // Clicks do nothing while ShowDialog is false.
            if (!m_showDialog)
            {
                return;
            }
            // At most one of the three branches matches, since InputType holds one value; the
            // other types open nothing.
            if (m_inputType == ValueType.File)
            {

                System.Windows.Forms.OpenFileDialog obuttonDialog = new System.Windows.Forms.OpenFileDialog();
                obuttonDialog.Title = m_dialogTitle;
                obuttonDialog.Filter = m_dialogFilter;
                // The current text seeds the dialog so it opens on the existing choice.
                if (this.Text != String.Empty)
                {
                    obuttonDialog.FileName = this.Text;
                }
                if (obuttonDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // The error is cleared first; assigning Text clears it again through
                    // OnTextChanged.
                    ErrProvider.SetError(this, "");
                    this.Text = obuttonDialog.FileName;

                }
                else
                {
                    // On cancel, focus is moved back from the button to the box.
                    this.FindForm().ActiveControl = this;

                }
            }
            if (m_inputType == ValueType.Folder)
            {

                FolderBrowserDialog oFolderDialog = new FolderBrowserDialog();
                oFolderDialog.Description = m_dialogDescription;
                if (this.Text != String.Empty)
                {
                    oFolderDialog.SelectedPath = this.Text;
                }
                if (oFolderDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    ErrProvider.SetError(this, "");
                    this.Text = oFolderDialog.SelectedPath;
                }
                else
                {
                    this.FindForm().ActiveControl = this;
                }

            }
            if (m_inputType == ValueType.NewFile)
            {
                SaveFileDialog oSaveFileDialog = new SaveFileDialog();
                oSaveFileDialog.Title = m_dialogTitle;
                oSaveFileDialog.Filter = m_dialogFilter;
                if (this.Text != String.Empty)
                {
                    oSaveFileDialog.FileName = this.Text;
                }
                if (oSaveFileDialog.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    ErrProvider.SetError(this, "");
                    this.Text = oSaveFileDialog.FileName;
                }
                else
                {
                    this.FindForm().ActiveControl = this;
                }
            }

        }

        protected override void OnVisibleChanged(EventArgs e)
        {
            base.OnVisibleChanged(e);
            // Visibility changes are where the button is created, shown or hidden, so ShowButton
            // takes effect once the box is shown or hidden.
            ShowTextBoxButton();
        }
        #endregion

        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);
            // Leave is raised before Validating, so this removes an old message and validation can
            // then set a new one.
            ErrProvider.SetError(this, "");
        }
        private void ShowTextBoxButton()
        {
            if (m_showButton)
            {
                if (TextBoxButton == null)
                {
                    // InitButton adds the button to this.Parent, so this path needs the box to be
                    // on a parent already.
                    InitButton();
                }
                if (m_buttonToolTipText != "")
                {
                    // A new ToolTip is created on every call while tool tip text is set.
                    ToolTip btntooltipText = new ToolTip();
                    btntooltipText.SetToolTip(TextBoxButton, m_buttonToolTipText);
                }

                if (TextBoxButton != null)
                {
                    // The button follows the box's visibility and is placed in parent coordinates:
                    // a box at (10,20) with width 200 and default settings puts the button at
                    // (213,17), size 100 by 26.
                    TextBoxButton.Visible = this.Visible;
                    TextBoxButton.Size = new System.Drawing.Size(m_buttonWidth, m_buttonHeight);
                    TextBoxButton.Location = new System.Drawing.Point(this.Location.X + m_buttonDistanceLeft + this.Width, this.Location.Y + m_buttonDistanceTop);
                    // BringToFront keeps the button above the box where the two overlap.
                    TextBoxButton.BringToFront();
                }
            }
            else
            {
                if (TextBoxButton != null)
                {
                    TextBoxButton.Visible = false;
                }
            }
        }
        /// <summary>
        /// Zeigt das vorhandene Errorprovider Symbol, wenn die Control falsche Eingaben enthält.
        /// </summary>
        public void SetError(Boolean errorState)
        {
            // Shows ErrorText, which may have been loaded through ErrorTag, or clears the icon.
            if (!errorState)
            {
                ErrProvider.SetError(this, String.Empty);
            }
            else
            {
                ErrProvider.SetError(this, m_errorText);
            }
        }
        private void InitButton()
        {
            TextBoxButton = new Button();
            TextBoxButton.Text = m_buttonText;
            TextBoxButton.Tag = m_buttonTag;
            TextBoxButton.Location = new System.Drawing.Point(0, 0);
            // OnValidating recognises focus moving to this button by this exact name.
            TextBoxButton.Name = "_Extended_TextBoxButton";
            TextBoxButton.Size = new System.Drawing.Size(m_buttonWidth, m_buttonHeight);
            TextBoxButton.BackColor = Color.Transparent;
            TextBoxButton.UseVisualStyleBackColor = true;
            TextBoxButton.Anchor = m_buttonAnchor;
            // Added to the parent rather than to the box, so its Location is in the parent's
            // coordinates and the parent's collection holds it.
            this.Parent.Controls.Add(TextBoxButton);
            TextBoxButton.Click += new System.EventHandler(textBoxbutton_Click);
        }

       /// <summary>
       /// Sum of box width, gap and button width, kept current by TotalWidth and the resize
       /// handlers.
       /// </summary>
       private int m_totalWidth;

        private bool SplitErrorHandlerText(string errorHandlerText)
        {
            bool err = false;
            try
            {
                int start = 0;
                // Walks the '|' positions by hand; because the loop needs next > 0, a '|' at index
                // 0 ends it at once and the whole text becomes the first piece.
                int next = errorHandlerText.IndexOf("|");
                var splitArr = new List<string>();
                while (next > 0)
                {
                    splitArr.Add(errorHandlerText.Substring(start, next - start));
                    start = next + 1;
                    next = errorHandlerText.IndexOf("|", start);
                }
                // The text after the last '|', or all of it, is always added, so "A|B" yields "A"
                // and "B".
                next = errorHandlerText.Length;
                splitArr.Add(errorHandlerText.Substring(start, next - start));
                int index = 0;
                foreach (var item in splitArr)
                {
                    // Pieces map by position to the eleven messages; extra pieces are ignored and
                    // missing ones keep their defaults.
                    switch (index)
                    {
                        case 0: m_errorRequiredText = item; break;
                        case 1: m_errorInvalidText = item; break;
                        case 2: m_errorLimitedText = item; break;
                        case 3: m_errorIllegalText = item; break;
                        case 4: m_errorPathnameText = item; break;
                        case 5: m_errorFilenameText = item; break;
                        case 6: m_errorNullText = item; break;
                        case 7: m_errorBetweenText = item; break;
                        case 8: m_errorConfinedText = item; break;
                        case 9: m_errorFloatText = item; break;
                        case 10: m_errorIntegerText = item; break;
                    }
                    index++;
                }
            }
            catch
            {
                // A null text throws on IndexOf and is reported as true.
                err = true;
            }
            return err;
        }
        public System.Resources.ResourceManager ResManager
        {
            // Write-only; forwards to Common.ResManager, which SetResValues also assigns.
            set { Common.ResManager = value; }

        }
        public bool SetResValues(System.Resources.ResourceManager resManager)
        {
            bool err = false;
            try
            {
                // Set before the lookups below, all of which go through Common.
                Common.ResManager = resManager;
                if (this.Tag != null)
                {
                    // Each later assignment to err replaces this one, so the returned flag comes
                    // from the dialog lookup unless an exception sets it to true.
                    err = Common.SetToolTipByTag(this, this.Tag.ToString());
                }

                err = Common.GetRestValueByTag(m_buttonTag, ref m_buttonText, ref m_buttonToolTipText);

                err = Common.GetRestValueByTag(m_dialogTag, ref m_dialogDescription, ref m_dialogTitle, ref m_dialogFilter);
                // Overwritten even when InvalidCharTag is empty, unlike the two error tags below,
                // which are looked up only when set.
                m_invalidChar = Common.GetRestValueByTag(m_invalidCharTag);
                if (m_errorTag != string.Empty)
                {
                    m_errorText = Common.GetRestValueByTag(m_errorTag);


                }
                if (m_errorHandlerTag != string.Empty)
                {
                    string error = Common.GetRestValueByTag(m_errorHandlerTag);
                    // An empty lookup keeps the default messages.
                    if (error != string.Empty)
                        SplitErrorHandlerText(error);
                }
            }
            catch
            {
                err = true;
            }
            return err;

        }
    }
}
