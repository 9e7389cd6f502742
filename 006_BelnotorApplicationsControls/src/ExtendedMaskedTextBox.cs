/*
 * Provides a Windows Forms masked text box that checks its input according to a chosen value type
 * and can show a browse button next to itself. OnKeyPress filters keys as they are typed: digits
 * and signs for numbers, and a configurable set of forbidden characters for text. OnValidating
 * checks the finished text for required input, a valid date, an existing file or folder, or a
 * number inside its limits. On a failure it beeps, shows a message through the ErrorProvider and
 * cancels the focus change. The browse button is added to the parent's controls, placed to the
 * right of the box, and opens a file or folder dialog whose result becomes the text. SetResValues
 * fills the button, dialog and forbidden-character texts from the shared resource manager in
 * Common.
 */
using System;
using System.IO;
using System.Drawing;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;

using System.Media;
using System.Resources;

using Belnotor.Applications.Controls;
using System.Globalization;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Meets IExtendedControl through ResManager and SetResValues, which both write the resource
    /// manager held statically in Common, so every control using Common shares it.
    /// </summary>
    public class ExtendedMaskedTextBox : MaskedTextBox, IExtendedControl
    {
        /// <summary>
        /// The chosen member decides the alignment in SetTextAlign, the key filter in OnKeyPress,
        /// the checks in OnValidating and which dialog the button opens.
        /// </summary>
        public enum ValueType
        {
            Text,
            Integer,
            Float,
            Date,
            File,
            Folder
        }

        /// <summary>
        /// Starts as Text, the first enum member, so a new box aligns left and applies no numeric
        /// key filter until InputType is set.
        /// </summary>
        private ValueType m_inputType;
        /// <summary>
        /// Checked only in OnValidating when the text is empty; false makes input required.
        /// </summary>
        private bool m_allowedBlank = true;
        /// <summary>
        /// Applies only to Integer and Float input; false rejects a parsed value of exactly 0,
        /// which includes texts such as "0.0".
        /// </summary>
        private bool m_allowedNull = true;
        /// <summary>
        /// Resource tag that SetResValues resolves into m_invalidChar.
        /// </summary>
        private string m_invalidCharTag = string.Empty;
        /// <summary>
        /// Characters checked per key in Text mode; null or empty turns the check off.
        /// </summary>
        private string m_invalidChar = string.Empty;
        private bool m_autoTextAlign = true;
        /// <summary>
        /// Null means there is no lower bound; OnValidating compares the bound as a double against
        /// the parsed input.
        /// </summary>
        private long? m_minValue;
        /// <summary>
        /// Null means there is no upper bound.
        /// </summary>
        private long? m_maxValue;

        private bool m_showButton = false;
        private string m_buttonText = "Durchsuchen ...";
        private int m_buttonDistanceLeft = 3;
        /// <summary>
        /// A negative offset places the button 3 pixels above the top edge of the box.
        /// </summary>
        private int m_buttonDistanceTop = -3;
        private int m_buttonWidth = 100;
        private int m_buttonHeight = 26;
        private string m_buttonTag = "";
        private string m_buttonToolTipText = "";
        private AnchorStyles m_buttonAnchor = AnchorStyles.Top | AnchorStyles.Left;

        private bool m_showDialog = true;
        private string m_dialogTag = "";
        private string m_dialogDescription = "Ordner wählen";
        private string m_dialogTitle = "Datei wählen";
        private string m_dialogFilter = "Alle Dateien (*.*)|*.*";

        /// <summary>
        /// Intended to equal box width plus gap plus button width; OnSizeChanged recomputes it, and
        /// the TotalWidth setter derives the box width from it.
        /// </summary>
        private int m_totalWidth = 0;

        /// <summary>
        /// Optional picture box controller that is notified with this control's Name on hover,
        /// enter and leave; null disables the calls.
        /// </summary>
        public ExtendedPictureBoxControl XPicBoxControl;
        /// <summary>
        /// Stays null until InitButton creates it on the first ShowTextBoxButton call made while
        /// ShowButton is true.
        /// </summary>
        public Button TextBoxButton;
        /// <summary>
        /// Each box owns its own provider, so error icons set here attach only to this control.
        /// </summary>
        public ErrorProvider ErrProvider = new ErrorProvider();

        /// <summary>
        /// Filled by reference through Common.GetControlLocation; both stay 0 until one of the
        /// location methods runs.
        /// </summary>
        public int LocationX;
        public int LocationY;

        /// <summary>
        /// At construction m_showButton is still false, so ShowTextBoxButton only hides a button
        /// that does not exist yet, and the alignment follows the default Text type.
        /// </summary>
        public ExtendedMaskedTextBox()
        {
            this.SetTextAlign();
            this.ShowTextBoxButton();
        }

        #region "public"

        /// <summary>
        /// Rückgabe der X/Y-Koordinaten dieses Controls
        /// </summary>
        public void GetControlLocation()
        {
            Common.GetControlLocation(this, ref LocationX, ref LocationY);
        }

        /// <summary>
        /// Prüfung der X/Y-Koordinaten dieses Controls und ggf. Rückgabe
        /// </summary>
        private void GetControlLocationNull()
        {
            // Both coordinates at zero are taken to mean "not yet read", so an existing non-zero
            // pair is not fetched again.
            if (LocationX == 0 && LocationY == 0)
            {
                Common.GetControlLocation(this, ref LocationX, ref LocationY);
            }
        }

        public int TotalWidth
        {
            get { return m_totalWidth; }
            // Gives the box whatever the total leaves after the gap and the button, for example
            // 300 - 3 - 100 = 197; setting Width also raises OnSizeChanged, which recomputes
            // m_totalWidth from the new width.
            set
            {
                m_totalWidth = value;
                int width = m_totalWidth - m_buttonDistanceLeft - m_buttonWidth;
                // A total smaller than the gap plus the button, for example 50 - 3 - 100 = -53,
                // cannot be met, so the box is shrunk to zero.
                if (width < 0)
                {
                    this.Width = 0;
                    // Recomputes the total from the width the control really reports, for example
                    // 0 + 3 + 100 = 103, so the stored total is never below what the layout takes.
                    m_totalWidth = this.Width + m_buttonDistanceLeft + m_buttonWidth;
                }
                else
                {
                    this.Width = width;
                }
            }
        }

        /// <summary>
        /// TextBoxButton anzeigen
        /// </summary>
        public bool ShowButton
        {
            get { return m_showButton; }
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

        /// <summary>
        /// Text für die TextBox-Button angeben
        /// </summary>
        public string ButtonText
        {
            get { return m_buttonText; }
            set
            {
                // A button that already exists takes the new text at once; otherwise InitButton
                // reads the field later.
                m_buttonText = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Text = m_buttonText;
                }
            }
        }

        /// <summary>
        /// Sprachdatei-Tag für den TextBox-Button
        /// </summary>
        public string ButtonTag
        {
            get { return m_buttonTag; }
            set
            {
                // Stores the resource tag that SetResValues uses to look up the button text and
                // tooltip.
                m_buttonTag = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Tag = m_buttonTag;
                }
            }
        }

        /// <summary>
        /// Anchor für den TextBox-Button
        /// </summary>
        public AnchorStyles ButtonAnchor
        {
            get { return m_buttonAnchor; }
            set
            {
                m_buttonAnchor = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Anchor = m_buttonAnchor;
                }
            }
        }

        /// <summary>
        /// Höhe des TextBox-Button
        /// </summary>
        public int ButtonHeight
        {
            get { return m_buttonHeight; }
            set
            {
                // A button that already exists is resized at once; ShowTextBoxButton applies the
                // stored size again each time it runs.
                m_buttonHeight = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Height = m_buttonHeight;
                }
            }
        }

        /// <summary>
        /// Breite des TextBox-Button
        /// </summary>
        public int ButtonWidth
        {
            get { return m_buttonWidth; }
            set
            {
                m_buttonWidth = value;
                if (TextBoxButton != null)
                {
                    TextBoxButton.Width = m_buttonWidth;
                }
            }
        }

        /// <summary>
        /// horizontaler Abstand des TextBox-Button von der TextBox
        /// </summary>
        public int ButtonDistanceLeft
        {
            get { return m_buttonDistanceLeft; }
            // Read only when ShowTextBoxButton places the button or a width is recomputed, so a
            // change shows up at the next visibility or size change.
            set { m_buttonDistanceLeft = value; }
        }

        /// <summary>
        /// vertikaler Abstand des TextBox-Button von der TextBox
        /// </summary>
        public int ButtonDistanceTop
        {
            get { return m_buttonDistanceTop; }
            // Like the left distance, this offset is applied only when ShowTextBoxButton places
            // the button again.
            set { m_buttonDistanceTop = value; }
        }

        /// <summary>
        /// ToolTipText für den Tooltip-Button
        /// </summary>
        public string ButtonToolTipText
        {
            get { return m_buttonToolTipText; }
            // Applied in ShowTextBoxButton; an empty string leaves the button without a new
            // tooltip.
            set { m_buttonToolTipText = value; }
        }

        /// <summary>
        /// Dialogfenster für TextBox-Button anzeigen
        /// </summary>
        public bool ShowDialog
        {
            get { return m_showDialog; }
            // When false, a click on the button returns at once without opening a dialog.
            set { m_showDialog = value; }
        }

        /// <summary>
        /// Sprachdatei-Tag für Dialogfenster des TextBox-Button des Typs Folder angeben
        /// </summary>
        public string DialogTag
        {
            // Resource tag for the dialog texts; SetResValues fills the description, title and
            // filter from it.
            get { return m_dialogTag; }
            set { m_dialogTag = value; }
        }

        /// <summary>
        /// Beschreibung für Dialogfenster des TextBox-Button des Typs Folder
        /// </summary>
        public string DialogDescription
        {
            get { return m_dialogDescription; }
            set { m_dialogDescription = value; }
        }

        /// <summary>
        /// Titel für Dialogfenster des TextBox-Button des Typs File
        /// </summary>
        public string DialogTitle
        {
            get { return m_dialogTitle; }
            set { m_dialogTitle = value; }
        }

        /// <summary>
        /// Filter für Dialogfenster des TextBox-Button des Typs File
        /// </summary>
        public string DialogFilter
        {
            get { return m_dialogFilter; }
            set { m_dialogFilter = value; }
        }

        /// <summary>
        /// Eingabetyp für die TextBox
        /// </summary>
        public ValueType InputType
        {
            get { return m_inputType; }
            set
            {
                m_inputType = value;
                // Changing the type reapplies the automatic alignment, for example right-aligned
                // text for Integer.
                this.SetTextAlign();
            }
        }

        /// <summary>
        /// Automatische Textausrichtung je nach Eingabetyp
        /// </summary>
        public bool AutoTextAlign
        {
            get { return m_autoTextAlign; }
            set
            {
                m_autoTextAlign = value;
                // Turning this back on at once aligns the text for the current input type.
                this.SetTextAlign();
            }
        }

        /// <summary>
        /// Leere Eingaben zulässig?
        /// </summary>
        public bool AllowedBlank
        {
            get { return m_allowedBlank; }
            set { m_allowedBlank = value; }
        }

        /// <summary>
        /// 0 (Null)-Eingaben zulässig?
        /// </summary>
        public bool AllowedNull
        {
            get { return m_allowedNull; }
            set { m_allowedNull = value; }
        }

        /// <summary>
        /// Sprachdateitag mit ungültigen Zeichen
        /// </summary>
        public string InvalidCharTag
        {
            get { return m_invalidCharTag; }
            set { m_invalidCharTag = value; }
        }

        /// <summary>
        /// ungültige Zeichen
        /// </summary>
        public string InvalidChar
        {
            get { return m_invalidChar; }
            set { m_invalidChar = value; }
        }

        /// <summary>
        /// minimaler Input-Value
        /// </summary>
        public long? MinValue
        {
            get { return m_minValue; }
            set { m_minValue = value; }
        }

        /// <summary>
        /// maximaler Input-Value
        /// </summary>
        public long? MaxValue
        {
            get { return m_maxValue; }
            set { m_maxValue = value; }
        }

        #endregion

        #region "private"

        /// <summary>
        /// Textausrichtung je nach Eingabetyp setzen
        /// </summary>
        private void SetTextAlign()
        {
            // Does nothing while automatic alignment is off, so an alignment set by hand stays.
            if (m_autoTextAlign)
            {
                // Numbers are right-aligned; Text, Date, File and Folder are left-aligned.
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

        #endregion

        #region "Events"

        /// <summary>
        /// Event "OnMouseHover"
        /// überschrieben, um die XPictureBox neu zu setzen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnMouseHover(EventArgs e)
        {
            // The base handler runs first, so hover subscribers see the event before the picture
            // box is updated.
            base.OnMouseHover(e);

            if (XPicBoxControl != null)
            {
                XPicBoxControl.SetPicBoxItemByMouseHover(this.Name);
            }
        }

        /// <summary>
        /// Event "OnEnter"
        /// überschrieben, um die XPictureBox neu zu setzen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnEnter(EventArgs e)
        {
            base.OnEnter(e);

            if (XPicBoxControl != null)
            {
                // Passes the control's Name, so the picture box can pick its entry for this field
                // when it gets focus.
                XPicBoxControl.SetPicBoxItemByEnter(this.Name);
            }
        }

        /// <summary>
        /// Event "OnMouseLeave"
        /// überschrieben, um die XPictureBox neu zu setzen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave (e);

            if (XPicBoxControl != null)
            {
                // Leaving needs no name, because the picture box only resets its hover state.
                XPicBoxControl.SetPicBoxItemByLeave();
            }
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            base.OnSizeChanged(e);
            // Keeps the stored total width in step with the real width, for example a width of 197
            // with a 3 pixel gap and a 100 pixel button gives 300.
            m_totalWidth = this.Width + m_buttonDistanceLeft + m_buttonWidth;
        }

        protected override void OnTextAlignChanged(EventArgs e)
        {
            // Any raised TextAlignChanged switches automatic alignment off, so later InputType
            // changes no longer override the alignment.
            AutoTextAlign = false;
            base.OnTextAlignChanged(e);
        }

        /// <summary>
        /// Event "OnTextChanged"
        /// überschrieben, um Fehlerprovider zurückzusetzen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            // Any change to the text clears the error icon, so an earlier message does not stay
            // after the user corrects the input.
            ErrProvider.SetError(this, "");
        }

        /// <summary>
        /// Event "OnValidating"
        /// überschrieben, um Eingabe zu prüfen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnValidating(CancelEventArgs e)
        {
            // The checks below run after the base handler and can only set Cancel; they never
            // clear a Cancel set earlier, except in the branch that lets focus move to the button.
            base.OnValidating(e);

            // Empty text skips every type check, so an empty Date, File, Folder or number field
            // passes whenever blank input is allowed.
            if (this.Text == string.Empty)      // Keine Eingabe
            {
                if (!m_allowedBlank )
                {
                    if (!m_showButton)      // kein Button
                    {
                        SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, "Eingabe erforderlich!");
                        e.Cancel = true;
                    }
                    else
                    {
                        // The button branch calls FindForm, so it expects the box to sit on a
                        // form.
                        if (this.FindForm().ActiveControl != null)
                        {
                            // Focus moving to this box's own browse button, recognised by the
                            // fixed name given in InitButton, does not count as leaving empty, so
                            // the user can still pick a file or folder.
                            if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                            {
                                e.Cancel = false;
                            }
                            else
                                {
                                    SystemSounds.Beep.Play();
                                    ErrProvider.SetError(this, "Eingabe erforderlich!");
                                    e.Cancel = true;
                                }
                          }
                        else
                            {
                                SystemSounds.Beep.Play();
                                ErrProvider.SetError(this, "Eingabe erforderlich!");
                                e.Cancel = true;
                            }
                    }
                }
            }
            else        // Eingabe in der Textbox
            {
                if (m_inputType == ValueType.Date)      // Datum
                {
                    // The parsed date is not kept; only whether the current culture can read the
                    // text decides the result.
                    DateTime dtDatum = DateTime.Now;
                    try
                    {
                        dtDatum = Convert.ToDateTime(this.Text);
                    }
                    catch
                    {
                        SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, "Keine gültige Datumseingabe!");
                        e.Cancel = true;
                    }
                }
                if (m_inputType == ValueType.File)      // Datei
                {
                    bool bCheck = false;

                    // Without a button the file must always exist; with a button, the check is
                    // skipped while focus is moving to it, so a path still being typed can be
                    // completed through the dialog.
                    if (!m_showButton)      // kein Button vorhanden
                    {
                        bCheck = true;
                    }
                    else
                    {
                        if (this.FindForm().ActiveControl != null)
                        {
                            if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                            {
                                bCheck = false;
                            }
                            else
                            {
                                bCheck = true;
                            }
                        }
                        else
                        {
                            bCheck = true;
                        }
                    }

                    if (bCheck)
                    {
                        // A path that does not exist, or is not a file, cancels the focus change
                        // and leaves the text as typed.
                        if (!File.Exists(this.Text))
                        {
                            SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, "Datei-Angabe fehlerhaft!");
                            e.Cancel = true;
                        }
                    }
                }
                if (m_inputType == ValueType.Folder)      // Ordner
                {
                    bool bCheck = false;

                    if (!m_showButton)      // kein Button vorhanden
                    {
                        bCheck = true;
                    }
                    else
                    {
                        if (this.FindForm().ActiveControl != null)
                        {
                            if (this.FindForm().ActiveControl.Name == "_Extended_TextBoxButton")
                            {
                                bCheck = false;
                            }
                            else
                            {
                                bCheck = true;
                            }
                        }
                        else
                        {
                            bCheck = true;
                        }
                    }

                    if (bCheck)
                    {
                        // The folder case works like the file case but tests Directory.Exists, so
                        // a path to a file fails here.
                        if (!Directory.Exists(this.Text))
                        {
                            SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, "Ordner-Angabe fehlerhaft!");
                            e.Cancel = true;
                        }
                    }
                }
                if (m_inputType == ValueType.Integer || m_inputType == ValueType.Float)         // Ganzzahl oder Gleitkommazahl
                {
                    // Integer and Float share one double parse, so an Integer field also accepts a
                    // value such as "1.5".
                    double dbValue = 0;

                    try
                    {
                        // Parsing uses the invariant culture once the current culture's decimal
                        // separator, which the key filter accepts, is turned into '.'.
                        dbValue = Convert.ToDouble(this.Text.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, "."), CultureInfo.InvariantCulture);
                        // The zero check comes first; when it fails, the range checks are skipped
                        // and only its message is shown.
                        if (dbValue == 0 && !m_allowedNull)
                        {
                            SystemSounds.Beep.Play();
                            ErrProvider.SetError(this, "Wert 0 nicht zulässig!");
                            e.Cancel = true;
                        }
                        else
                        {
                            bool IntExit = false;
                            // prüfung des MinValue muss vor dem MaxValue stattfinden, damit im Edit-Mode
                            // zumindest der MinValue aktualisiert wird, falls der MaxValue noch in Bearbeitung ist!
                            if (m_minValue != null)
                            {
                                // With MinValue 10 and MaxValue 20, an input of 5 fails here and
                                // shows "Nur Werte zwischen 10 und 20 zulässig!"; IntExit then
                                // stops the maximum check from overwriting that message.
                                if (dbValue < (double?)m_minValue)     // Minimum unterschritten
                                {
                                    SystemSounds.Beep.Play();
                                    if (m_maxValue != null)     // zusätzlich obere Grenze
                                    {
                                        ErrProvider.SetError(this, "Nur Werte zwischen " + m_minValue.ToString() + " und " + m_maxValue.ToString() + " zulässig!");
                                    }
                                    else
                                        ErrProvider.SetError(this, "Werte < " + m_minValue.ToString() + " nicht zulässig!");

                                    e.Cancel = true;
                                    IntExit = true;
                                }
                            }
                            if (m_maxValue != null && !IntExit)
                            {
                                // With only MaxValue 20 set, an input of 25 shows "Werte > 20
                                // nicht zulässig!"; a value equal to a bound passes.
                                if (dbValue > (double?)m_maxValue)     // Maximum überschritten
                                {
                                    SystemSounds.Beep.Play();
                                    if (m_minValue != null)     // zusätzlich untere Grenze
                                    {
                                        ErrProvider.SetError(this, "Nur Werte zwischen " + m_minValue.ToString() + " und " + m_maxValue.ToString() + " zulässig!");
                                    }
                                    else
                                        ErrProvider.SetError(this, "Werte > " + m_maxValue.ToString() + " nicht zulässig!");

                                    e.Cancel = true;
                                }
                            }                                
                        }
                    }
                    catch
                    {
                        // Any text the parse cannot read lands here, for example letters pasted
                        // into the field.
                        SystemSounds.Beep.Play();
                        ErrProvider.SetError(this, "Ungültige Werteingabe!");
                        e.Cancel = true;
                    }

                    // Alle Prüfungen O.K.?
                    if (!e.Cancel)
                    {
                            // Überführung des Wertes in das jeweils eingestellte Format auf Basis der tatsächlich eingegebenen Zahl
                        if (m_inputType == ValueType.Integer)       // Int
                        {
                            // Normalises the integer text, for example "007" becomes "7"; a value
                            // given with a decimal point is kept, as the parse above reads it.
                            this.Text = dbValue.ToString(CultureInfo.InvariantCulture);
                        }
                        else                                        // Float
                        {
                            // The float is written back in the invariant format, matching the parse above.
                            this.Text = dbValue.ToString(CultureInfo.InvariantCulture);
                        }
                    }
                }                
            }
        }
        
        /// <summary>
        /// Event "OnKeyPress"
        /// überschrieben, um Eingabe in der Textbox zu prüfen
        /// </summary>
        /// <param name="e"></param>
        protected override void OnKeyPress(KeyPressEventArgs e)
        {           
            // The base mask handling runs first; setting Handled below then drops the key for this
            // control.
            base.OnKeyPress(e);
            // Once set, this flag stops later blocks from clearing the error message shown for
            // this key.
            bool blnError = false;

            if (m_inputType == ValueType.Integer || m_inputType == ValueType.Float)
            {
                bool blnKeyError = false;
                // in der Textbox steht schon etwas
                if (Text.Length > 0 && e.KeyChar.ToString() == "-")       // Vorzeichen bei den Zahlen
                {
                    // A minus is accepted only as the first character; once any text is present it
                    // is rejected.
                    blnKeyError = true;
                }
                else
                {
                    // Control characters such as Backspace always pass, so editing keys are never
                    // blocked.
                    if (!char.IsDigit(e.KeyChar) && !char.IsControl(e.KeyChar))     // keine Ziffer und auch kein Steuerungscode
                    {
                        if (e.KeyChar.ToString() != "-")       // Vorzeichen bei den Zahlen
                        {
                            blnKeyError = true;
                            if (m_inputType == ValueType.Float) // Float-Typ
                            {
                                // Gleitkommazahl?
                                NumberFormatInfo numberInfo = CultureInfo.CurrentCulture.NumberFormat;
                                string decimalSeparator = numberInfo.NumberDecimalSeparator;
                                string groupSeparator = numberInfo.NumberGroupSeparator;
                                string negativeSign = numberInfo.NegativeSign;
                                string keyInput = e.KeyChar.ToString();

                                // In Float mode the current culture's decimal, group or negative
                                // sign is accepted only if the text so far already parses; with
                                // empty text the parse throws, so such a sign cannot be the first
                                // key.
                                if (keyInput.Equals(decimalSeparator) ||
                                    keyInput.Equals(groupSeparator) ||
                                    keyInput.Equals(negativeSign))
                                {
                                    try
                                    {
                                        Convert.ToDouble(this.Text, CultureInfo.InvariantCulture);
                                        blnKeyError = false;
                                    }
                                    catch
                                    {
                                        blnKeyError = true;
                                    }
                                }
                            }
                        }
                        else
                            { blnKeyError = false; }    // Vorzeichen ist im setzen ok
                    }
                }

                // A rejected key beeps, is marked handled so it is not inserted, and leaves a
                // message naming the expected number type.
                if (blnKeyError)
                {
                    SystemSounds.Beep.Play();
                    e.Handled = true;
                    if (m_inputType == ValueType.Float)
                    {
                        ErrProvider.SetError(this, "Nur Eingabe einer Gleitkommazahl zulässig!");
                    }
                    else
                    {
                        ErrProvider.SetError(this, "Nur Eingabe einer Ganzzahl zulässig!");
                    }
                    blnError = true;
                }
                else
                {
                    ErrProvider.SetError(this, "");
                }
            }
            
            if (m_inputType == ValueType.Text)      // Text
            {
                // Skipped when a numeric error was already set, and in any case only Text mode
                // reaches this check.
                if (m_invalidChar != string.Empty && m_invalidChar != null && !blnError)
                {
                    if (Common.IsInvalidText(e.KeyChar, m_invalidChar))
                    {
                        SystemSounds.Beep.Play();
                        e.Handled = true;
                        // The message lists Common.InvalidLayerChars, not the configured
                        // m_invalidChar.
                        ErrProvider.SetError(this, "Folgende Zeichen sind nicht zulässig: " + Common.InvalidLayerChars);
                        blnError = true;
                    }
                }
                if (!blnError)
                {
                    ErrProvider.SetError(this, "");
                }
            }

            // Applies to every input type; a MaxLength of 0 turns the check off.
            if (MaxLength > 0)                      // MaxLength für alle gesetzt
            {
                // Shows the message once the text has reached the limit; the key itself is not
                // marked handled here.
                if (Text.Length >= MaxLength)       // Eingabe wird max. überschritten
                {
                    ErrProvider.SetError(this, "Eingabe auf " + MaxLength.ToString() + " Zeichen begrenzt!");
                    blnError = true;
                }
                else
                {
                    if (!blnError)
                    {
                        ErrProvider.SetError(this, "");
                    }
                }
            }
        }

        /// <summary>
        /// TextBoxButton wurde angeklickt
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void textBoxbutton_Click(object sender, EventArgs e)
        {
            // Clicks are ignored when ShowDialog is false; for Text, Integer, Float and Date types
            // neither branch below opens anything.
            if (!m_showDialog)      // kein File-/Folder-Dialog anzeigen
            {
                return;
            }

            if (m_inputType == ValueType.File)      // Datei
            {
                OpenFileDialog ofd_file = new OpenFileDialog();
                ofd_file.Title = m_dialogTitle;
                ofd_file.Filter = m_dialogFilter;
                // Starts the dialog at the path already typed, if there is one.
                if (this.Text != string.Empty)
                {
                    ofd_file.FileName = this.Text;
                }
                // Only a confirmed choice replaces the text, and the change raises OnTextChanged,
                // which clears the error icon.
                if (ofd_file.ShowDialog() == DialogResult.OK)
                {
                    this.Text = ofd_file.FileName;
                }
                else
                {
                    // On cancel, focus goes back to the box, so the empty-input and existence
                    // checks run again when the user leaves it.
                    this.FindForm().ActiveControl = this;
                }
            }

            if (m_inputType == ValueType.Folder)      // Ordner 
            {
                FolderBrowserDialog fbd_folder = new FolderBrowserDialog();
                fbd_folder.Description = m_dialogDescription;
                if (this.Text != string.Empty)
                {
                    fbd_folder.SelectedPath = this.Text;
                }
                if (fbd_folder.ShowDialog() == DialogResult.OK)
                {
                    this.Text = fbd_folder.SelectedPath;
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

            // Each visibility change creates the button if it is still missing and shows, hides or
            // places it again in step with the box.
            ShowTextBoxButton();
        }

        protected override void OnLeave(EventArgs e)
        {
            base.OnLeave(e);

            // Leaving always clears the icon, even after a failed validation.
            ErrProvider.SetError(this, "");
        }

        #endregion

        #region "private"

        /// <summary>
        /// TextBoxButton anzeigen
        /// </summary>
        private void ShowTextBoxButton()
        {
            if (m_showButton)
            {
                // The button is created only once; later calls reuse it.
                if (TextBoxButton == null)
                {
                    InitButton();
                }

                if (m_buttonToolTipText != "")
                {
                    // A new ToolTip component is created on every call while a tooltip text is
                    // set.
                    ToolTip tip = new ToolTip();
                    tip.SetToolTip(TextBoxButton, m_buttonToolTipText);
                }

                if (TextBoxButton != null)
                {
                    // The button follows the box's own visibility rather than showing on its own.
                    TextBoxButton.Visible = this.Visible;
                    TextBoxButton.Size = new Size(m_buttonWidth, m_buttonHeight);
                    // Places the button to the right of the box, for example a box at (10, 20)
                    // that is 197 wide puts it at (10 + 3 + 197, 20 - 3) = (210, 17) with the
                    // default offsets.
                    TextBoxButton.Location = new Point(this.Location.X + m_buttonDistanceLeft + this.Width, this.Location.Y + m_buttonDistanceTop);
                    // Brought to the front so other siblings in the parent do not cover it.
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
        /// Button anlegen
        /// </summary>
        private void InitButton()
        {
            TextBoxButton = new Button();
            TextBoxButton.Text = m_buttonText;
            TextBoxButton.Tag = m_buttonTag;
            TextBoxButton.Location = new Point(0, 0);
            // OnValidating finds the button by this exact name; renaming it here would break the
            // rule that lets focus move to the button.
            TextBoxButton.Name = "_Extended_TextBoxButton";
            TextBoxButton.Size = new Size(m_buttonWidth, m_buttonHeight);
            TextBoxButton.BackColor = Color.Transparent;
            TextBoxButton.UseVisualStyleBackColor = true;
            TextBoxButton.Anchor = m_buttonAnchor;
            // The button is added to the parent, not to the box, so a parent must be set before
            // ShowButton takes effect.
            this.Parent.Controls.Add(TextBoxButton);

            // Wired once at creation, matching the single call to InitButton.
            TextBoxButton.Click += new System.EventHandler(this.textBoxbutton_Click);
        }
        #endregion

        #region IExtendedControl Member
        /// <summary>
        /// Sprachdateibezug an Ctrl geben
        /// </summary>
        public System.Resources.ResourceManager ResManager
        {
            // Setting this here changes the manager for every control that uses Common.
            set { Common.ResManager = value; }
        }

        /// <summary>
        /// Sprachdateibezug an Properties uebergeben
        /// </summary>
        public bool SetResValues(System.Resources.ResourceManager resManager)
        {
            // The returned value is that of the last lookup that ran, or true if any step throws.
            bool retVal = false;

            try
            {
                Common.ResManager = resManager;

                if (this.Tag != null)
                {
                    // The tooltip for the box itself is looked up only when a Tag is set.
                    retVal = Common.SetToolTipByTag(this, this.Tag.ToString());
                }

                // These lookups write straight into the backing fields, so the property setters do
                // not run and an existing button keeps its current text.
                retVal = Common.GetRestValueByTag(m_buttonTag, ref m_buttonText, ref m_buttonToolTipText);        //ButtonText
                retVal = Common.GetRestValueByTag(m_dialogTag, ref m_dialogDescription, ref m_dialogTitle, ref m_dialogFilter);

                // Replaces the forbidden-character list with the resource value for
                // m_invalidCharTag.
                m_invalidChar = Common.GetRestValueByTag(m_invalidCharTag);            //InvalidChar

            }
            catch
            {
                // A lookup failure is caught and reported only through the return value.
                retVal = true;
            }

            return retVal;

        }
        #endregion


    }
}
