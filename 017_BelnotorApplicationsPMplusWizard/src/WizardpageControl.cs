/*
 * Provides a reusable wizard page shell with a header (title, description, image), a main area
 * that shows either a read-only protocol box with a progress bar or a result picture with info
 * text, and a bottom row of navigation buttons. The hosting form is looked up on Load. Back, Next,
 * Cancel and Repeat each write a jump value into the shared WizardBase.FormReturnValue, record the
 * button used in ButtonValue and close that form, so the caller can read both afterwards to choose
 * the next page. Setting PageTypeValue switches controls and button states per page kind, and the
 * protocol box is resized whenever the controls around it or its margins change.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Common;
using Belnotor.Applications.PMplus.Wizard.Properties;

namespace Belnotor.Applications.PMplus.Wizard
{
    public partial class WizardpageControl : UserControl
    {
        /// <summary>
        /// Handle for the main form
        /// </summary>
        private Form m_wizForm;

        /// <summary>
        /// HilfeKey, wenn Hilfe aktiviert
        /// </summary>
        private int m_helpKey;
        /// <summary>
        /// The document item for specific help content
        /// </summary>
        private frmPdfViewer.DocItem m_helpDocItem;
        /// <summary>
        /// The caption of the form
        /// </summary>
        private string m_formCaption = "Parameter";

        /// <summary>
        /// Holds the current page kind. It is written only through PageTypeValue, which also
        /// reapplies the matching control layout.
        /// </summary>
        private PageType m_pageTypeValue;

        /// <summary>
        /// Offset added to -1 when Back is clicked. With 0 the stored return value is -1; with 2 it
        /// is 1.
        /// </summary>
        private int m_backJumpPage;
        /// <summary>
        /// Offset added to 1 when Next is clicked, or when Cancel is clicked on a Finish page. With
        /// 0 the stored return value is 1; with 2 it is 3.
        /// </summary>
        private int m_nextJumpPage;

        /// <summary>
        /// Defines the way the form will be closed
        /// 0 = Cancel, 1 = Next, -1 = Back
        /// </summary>
        private short m_buttonValue;

        /// <summary>
        /// Only stored and returned through CloseButtonTag; no handler shown here reads it.
        /// </summary>
        private string m_closeButtonTag = string.Empty;

        /// <summary>
        /// Left edge of the protocol box in pixels. The default 11 matches the designer position of
        /// ProtocolRichTextBox.
        /// </summary>
        private int m_protocolLeft = 11;
        /// <summary>
        /// Gap in pixels kept below the protocol box when SetProtocolHeight computes its height.
        /// </summary>
        private int m_protocolBottom = 11;

        #region Erstellung Eigenschaften

        /// <summary>
        /// Builds the designer controls and resets the shared WizardBase.FormReturnValue to 0.
        /// Every new page therefore starts without a pending jump, even if an earlier page left one
        /// behind.
        /// </summary>
        public WizardpageControl() : base()
        {
            InitializeComponent();
            WizardBase.FormReturnValue = 0;
        }

        /// <summary>
        /// Page kinds handled by SetPageTypeValues. Each value selects which controls are shown and
        /// which buttons stay usable.
        /// </summary>
        public enum PageType
        {
            Wizard = 0,
            Report = 1,
            Result = 2,
            Finish = 3
        }

        /// <summary>
        /// Defines, how the form is closed
        /// </summary>
        public short ButtonValue
        {
            // Set by the Back (-1), Next (1), Cancel (0) and Repeat (0) handlers just before the
            // form is closed.
            get { return m_buttonValue; }
            set { m_buttonValue = value; }
        }

        /// <summary>
        /// FormReturnValue enables to jump between different pages
        /// </summary>
        public int FormReturnValue
        {
            // Passes straight through to the static WizardBase.FormReturnValue, so every page
            // instance reads and writes the same value.
            get { return WizardBase.FormReturnValue; }
            set { WizardBase.FormReturnValue = value; }
        }

        /// <summary>
        /// Beinhaltet das Bild der Wizardseite
        /// </summary>
        public Image WizardpageImage
        {
            // Replaces the small header image that the designer loads from the project resources.
            get { return picWizardpage.Image; }
            set { picWizardpage.Image = value; }
        }

        /// <summary>
        /// Kennzeichnet die Seite, auf die zurückgesprungen wird
        /// </summary>
        public int BackJumpPage
        {
            set { m_backJumpPage = value; }
            get { return m_backJumpPage; }
        }

        /// <summary>
        /// Kennzeichnet die Seite, auf die vorgesprungen wird
        /// </summary>
        public int NextJumpPage
        {
            set { m_nextJumpPage = value; }
            get { return m_nextJumpPage; }
        }

        /// <summary>
        /// Hilfebutton sichtbar
        /// </summary>
        public bool ShowHelpButton
        {
            get { return HelpButton.Visible; }
            set { HelpButton.Visible = value; }
        }

        /// <summary>
        /// Save-Button sichtbar
        /// </summary>
        public bool ShowSaveButton
        {
            get { return SaveButton.Visible; }
            set { SaveButton.Visible = value; }
        }

        /// <summary>
        /// Show RepeatButton if true
        /// </summary>
        public bool ShowRepeatButton
        {
            get { return RepeatButton.Visible; }
            set { RepeatButton.Visible = value; }
        }

        /// <summary>
        /// ProgressBar visible
        /// </summary>
        public bool ShowProgressBar
        {
            get { return ProtocolProgressBar.Visible; }
            // The progress bar sits below the protocol box, so its height is recomputed to give
            // back or reclaim that strip.
            set { ProtocolProgressBar.Visible = value; SetProtocolHeight(); }
        }

        /// <summary>
        /// Protocol visible
        /// </summary>
        public bool ShowProtocol
        {
            get { return ProtocolRichTextBox.Visible; }
            // The height is recomputed here as well, so the box fits whatever the progress bar's
            // current visibility is.
            set { ProtocolRichTextBox.Visible = value; SetProtocolHeight(); }
        }

        /// <summary>
        /// Picture visible
        /// </summary>
        public bool ShowPicture
        {
            get { return picTarget.Visible; }
            set { picTarget.Visible = value; }
        }

        /// <summary>
        /// Resultinfo visible
        /// </summary>
        public bool ShowResultinfo
        {
            get { return lblInfo.Visible; }
            set { lblInfo.Visible = value; }
        }

        /// <summary>
        /// ProgressBar Text visible
        /// </summary>
        public bool ShowProgressBarText
        {
            get { return ProtocolProgressBar.DisplayText; }
            set { ProtocolProgressBar.DisplayText = value; }
        }

        /// <summary>
        /// ProgressBar Custom text
        /// </summary>
        public string ProgressBarCustomText
        {
            get { return ProtocolProgressBar.CustomText; }
            set { ProtocolProgressBar.CustomText = value; }
        }

        /// <summary>
        /// ProgressBar Text Color
        /// </summary>
        public Color ProgressBarTextColor
        {
            get { return ProtocolProgressBar.TextColor; }
            set { ProtocolProgressBar.TextColor = value; }
        }

        /// <summary>
        /// ProgressBar Text Font
        /// </summary>
        public Font ProgressBarTextFont
        {
            get { return ProtocolProgressBar.TextFont; }
            set { ProtocolProgressBar.TextFont = value; }
        }

        /// <summary>
        /// ProgressBar Text Position Y
        /// </summary>
        public double ProgressBarTextPositionY
        {
            get { return ProtocolProgressBar.PositionY; }
            set { ProtocolProgressBar.PositionY = value; }
        }

        /// <summary>
        /// ProgressBar Height
        /// </summary>
        public int ProgressBarHeight
        {
            get { return ProtocolProgressBar.Height; }
            set { ProtocolProgressBar.Height = value; }
        }


        /// <summary>
        /// Abbrechen-Button aktiviert
        /// </summary>
        public bool EnabledCancelButton
        {
            get { return CancelButton.Enabled; }
            set { CancelButton.Enabled = value; }
        }

        /// <summary>
        /// Hilfe-Enabled
        /// </summary>
        public bool EnabledHelpButton
        {
            get { return HelpButton.Enabled; }
            set { HelpButton.Enabled = value; }
        }

        /// <summary>
        /// Zurück-Button aktiviert
        /// </summary>
        public bool EnabledBackButton
        {
            get { return BackButton.Enabled; }
            set { BackButton.Enabled = value; }
        }

        /// <summary>
        /// Weiter-Button aktiviert
        /// </summary>
        public bool EnabledNextButton
        {
            get { return NextButton.Enabled; }
            set { NextButton.Enabled = value; }
        }

        /// <summary>
        /// Save-Button enabled
        /// </summary>
        public bool EnabledSaveButton
        {
            get { return SaveButton.Enabled; }
            set { SaveButton.Enabled = value; }
        }

        /// <summary>
        /// Repeat Button enabled
        /// </summary>
        public bool EnabledRepeatButton
        {
            get { return RepeatButton.Enabled; }
            set { RepeatButton.Enabled = value; }
        }

        /// <summary>
        /// Hilfe-Button Text
        /// </summary>
        public string HelpButtonText
        {
            get { return HelpButton.Text; }
            set { HelpButton.Text = value; }
        }

        /// <summary>
        /// Save-Button Text
        /// </summary>
        public string SaveButtonText
        {
            get { return SaveButton.Text; }
            set { SaveButton.Text = value; }
        }

        /// <summary>
        /// Zurück-Button Text
        /// </summary>
        public string BackButtonText
        {
            get { return BackButton.Text; }
            set { BackButton.Text = value; }
        }

        /// <summary>
        /// Weiter-Button Text
        /// </summary>
        public string NextButtonText
        {
            get { return NextButton.Text; }
            set { NextButton.Text = value; }
        }

        /// <summary>
        /// Abbrechen-Button Text
        /// </summary>
        public string CancelButtonText
        {
            get { return CancelButton.Text; }
            set { CancelButton.Text = value; }
        }

        /// <summary>
        /// Repeat-Button Text
        /// </summary>
        public string RepeatButtonText
        {
            get { return RepeatButton.Text; }
            set { RepeatButton.Text = value; }
        }

        /// <summary>
        /// Hilfe-Button Tag
        /// </summary>
        public string HelpButtonTag
        {
            // Casts Tag to string. The designer sets string tags such as "4000" and SetControlTags
            // also stores strings; a non-string object placed in Tag directly would make this cast
            // throw.
            get { return (string)HelpButton.Tag; }
            set { HelpButton.Tag = value; }
        }

        /// <summary>
        /// Save-Button Tag
        /// </summary>
        public string SaveButtonTag
        {
            get { return (string)SaveButton.Tag; }
            set { SaveButton.Tag = value; }
        }

        /// <summary>
        /// Zurück-Button Tag
        /// </summary>
        public string BackButtonTag
        {
            get { return (string)BackButton.Tag; }
            set { BackButton.Tag = value; }
        }

        /// <summary>
        /// Weiter-Button Tag
        /// </summary>
        public string NextButtonTag
        {
            get { return (string)NextButton.Tag; }
            set { NextButton.Tag = value; }
        }

        /// <summary>
        /// Abbrechen-Button Tag
        /// </summary>
        public string CancelButtonTag
        {
            get { return (string)CancelButton.Tag; }
            set { CancelButton.Tag = value; }
        }

        /// <summary>
        /// Abbrechen/Close-Button Tag
        /// </summary>
        public string CloseButtonTag
        {
            get { return m_closeButtonTag; }
            set { m_closeButtonTag = value; }
        }

        /// <summary>
        /// Repeat-Button Tag
        /// </summary>
        public string RepeatButtonTag
        {
            get { return (string)RepeatButton.Tag; }
            set { RepeatButton.Tag = value; }
        }

        /// <summary>
        /// Titel-Text auf dem Wizardpage
        /// </summary>
        public string TitleText
        {
            get { return lblTitle.Text; }
            set { lblTitle.Text = value; }
        }

        /// <summary>
        /// Beschreibungstext auf dem Wizardpage
        /// </summary>
        public string DescriptionText
        {
            get { return lblDescription.Text; }
            set { lblDescription.Text = value; }
        }

        /// <summary>
        /// Infotext auf dem Wizardpage
        /// </summary>
        public string InfoText
        {
            get { return lblInfo.Text; }
            set { lblInfo.Text = value; }
        }

        /// <summary>
        /// Titel-Tag auf dem Wizardpage
        /// </summary>
        public string TitleTag
        {
            get { return (string)lblTitle.Tag; }
            set { lblTitle.Tag = value; }
        }

        /// <summary>
        /// Beschreibungstag auf dem Wizardpage
        /// </summary>
        public string DescriptionTag
        {
            get { return (string)lblDescription.Tag; }
            set { lblDescription.Tag = value; }
        }

        /// <summary>
        /// Info-Tag auf dem Wizardpage
        /// </summary>
        public string InfoTag
        {
            get { return (string)lblInfo.Tag; }
            set { lblInfo.Tag = value; }
        }

        /// <summary>
        /// Protokoll Left
        /// </summary>
        public int ProtocolLeft
        {
            get { return m_protocolLeft; }
            // Moving the left edge also changes the width, so the right margin stays at 11 pixels.
            set { m_protocolLeft = value; SetProtocolWidth(); }
        }

        /// <summary>
        /// Protokoll Bottom
        /// </summary>
        public int ProtocolBottom
        {
            get { return m_protocolBottom; }
            // Changing the bottom gap recomputes the height, keeping the box's top edge where it
            // is.
            set { m_protocolBottom = value; SetProtocolHeight(); }
        }

        /// <summary>
        /// read-only property wizard number from item tag
        /// </summary>
        public int WizardNr
        {
            get
            {
                // Read-only and not stored on the page; the number always comes from WizardBase.
                return WizardBase.WizardNr;
            }
        }

        /// <summary>
        /// Fits the protocol box between its top edge and m_protocolBottom. With the designer's
        /// panel height 256 and the default gap 11, a visible progress bar gives 256 - 11 - 20 - 11
        /// = 214, the designer height, while a hidden bar gives 256 - 13 - 11 = 232. The box is
        /// anchored to the bottom, so later panel resizes move its bottom edge too.
        /// </summary>
        private void SetProtocolHeight()
        {
            if (ProtocolProgressBar.Visible)
            {
                ProtocolRichTextBox.Height = (pnlMain.Height - 11 - 20) - m_protocolBottom;
            }
            else
            {
                ProtocolRichTextBox.Height = (pnlMain.Height - 13) - m_protocolBottom;
            }
        }

        /// <summary>
        /// Uses the control's own width. At the designer width 540 with the default left of 11 this
        /// gives 540 - 11 - 11 = 518, and the box is then moved to x = 11.
        /// </summary>
        private void SetProtocolWidth()
        {
            ProtocolRichTextBox.Width = this.Width - 11 - m_protocolLeft;
            ProtocolRichTextBox.Left = m_protocolLeft;
        }

        #endregion

        #region Methoden

        /// <summary>
        ///  set tags from a form to the controls
        /// </summary>
        /// <param name="formTag"></param>
        /// <param name="descriptionTag"></param>
        /// <param name="infoTag"></param>
        public void SetControlTags(int? formTag, int? descriptionTag, int? infoTag)
        {
            // A null int? turns into an empty string through ToString, so a missing tag is stored
            // as "" rather than as null.
            SetControlTags(formTag.ToString(), descriptionTag.ToString(), infoTag.ToString());
        }

        /// <summary>
        ///  set tags from a form to the controls
        /// </summary>
        /// <param name="formTag"></param>
        /// <param name="descriptionTag"></param>
        /// <param name="infoTag"></param>
        public void SetControlTags(string formTag, string descriptionTag, string infoTag)
        {
            // The form tag is stored on the page control itself, not on any child label.
            Tag = formTag;
            lblDescription.Tag = descriptionTag;
            lblInfo.Tag = infoTag;
        }

        /// <summary>
        /// Serves as a switch in WizardpageControl_Load: as long as it is not null, the host form
        /// is moved to WizardBase.FormLocation. The default "Parameter" keeps that move switched
        /// on.
        /// </summary>
        public string FormCaption
        {
            get
            {
                return m_formCaption;
            }
            set
            {
                m_formCaption = value;
            }
        }

        public PageType PageTypeValue
        {
            get
            {
                return m_pageTypeValue;
            }
            set
            {
                m_pageTypeValue = value;
                // Every assignment reapplies the layout, even when the same page kind is assigned
                // again. Any ShowX or EnabledX values set earlier can be overwritten here, so set
                // the page kind first.
                SetPageTypeValues();
            }
        }


        /// <summary>
        /// Seitenabhängige Einstellungen
        /// </summary>
        private void SetPageTypeValues()
        {
            // Each case changes only the controls it names. For example, Result leaves the
            // protocol visibility and the Back/Next enabled states as they were, and Wizard does
            // not re-enable Back and Next after Report or Finish disabled them.
            switch (m_pageTypeValue)
            {
                case PageType.Wizard:
                    NextButton.Text = "&Weiter >";
                    ProtocolRichTextBox.Visible = false;
                    ProtocolProgressBar.Visible = false;
                    picTarget.Visible = false;
                    lblInfo.Visible = false;
                    SaveButton.Visible = false;
                    break;
                // A running report shows the protocol and progress bar and locks Back and Next.
                // Other code has to enable Next again once the report is done.
                case PageType.Report:
                    NextButton.Text = "&Weiter >";
                    ProtocolRichTextBox.Visible = true;
                    ProtocolProgressBar.Visible = true;
                    NextButton.Enabled = false;
                    BackButton.Enabled = false;
                    picTarget.Visible = false;
                    lblInfo.Visible = false;
                    SaveButton.Visible = false;
                    break;
                case PageType.Result:
                    NextButton.Text = "&Fertigstellen";
                    picTarget.Visible = true;
                    lblInfo.Visible = true;
                    SaveButton.Visible = false;
                    break;
                // The final page turns Cancel into a Close button and shows Save so the protocol
                // can be stored. cmdCancel gives this page its own return value.
                case PageType.Finish:
                    CancelButton.Text = "&Schließen";
                    ProtocolRichTextBox.Visible = true;
                    ProtocolProgressBar.Visible = true;
                    picTarget.Visible = false;
                    lblInfo.Visible = false;
                    NextButton.Enabled = false;
                    BackButton.Enabled = false;
                    SaveButton.Visible = true;
                    break;
            }
            // Called after the switch because the cases change the progress bar's visibility,
            // which the height calculation depends on.
            SetProtocolHeight();
        }

        /// <summary>
        /// Attribut HelpDocItem
        /// </summary>
        public frmPdfViewer.DocItem HelpDocItem
        {
            set
            {
                m_helpDocItem = value;
            }
            get
            {
                return m_helpDocItem;
            }
        }

        /// <summary>
        /// Hilfeschlüssel für die Hilfeaufrufe merken
        /// </summary>
        public int HelpKey
        {
            set
            {
                m_helpKey = value;
            }
            get
            {
                return m_helpKey;
            }
        }

        /// <summary>
        /// Jump back from the actual page to the first lower visible page
        /// </summary>
        private void cmdBack_Click(object sender, System.EventArgs e)
        {
            // m_wizForm is set only in WizardpageControl_Load, so a click before the page is
            // loaded onto a form would find it null.
            WizardBase.FormReturnValue = -1 + m_backJumpPage;
            m_buttonValue = -1;
            // close form
            m_wizForm.Close();
        }

        /// <summary>
        /// Jump to the next higher visible page
        /// </summary>
        private void cmdNext_Click(object sender, System.EventArgs e)
        {
            // Adds the configured skip to a single step forward. The caller reads the result after
            // the form has closed.
            WizardBase.FormReturnValue = 1 + m_nextJumpPage;
            m_buttonValue = 1;
            // close form
            m_wizForm.Close();
        }

        /// <summary>
        /// Close the form with return value 0, on the finish page with the next jump page
        /// </summary>
        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            // Cancel normally reports 0. On a Finish page, where this button reads Close, it
            // reports the same forward value Next would, while ButtonValue still records 0.
            WizardBase.FormReturnValue = 0;
            // Special handling on the last page
            if (m_pageTypeValue == PageType.Finish)
            {
                WizardBase.FormReturnValue = 1 + m_nextJumpPage;
            }
            m_buttonValue = 0;
            // close form
            m_wizForm.Close();
        }

        private void Wizardpage_FormClosing(object sender, FormClosingEventArgs e)
        {
            e.Cancel = WizardBase.FormClosing();
        }

        public void CloseForm(bool cancel)
        {
            // Only resets the shared return value and records the close mode in WizardBase; the
            // form itself is not closed here.
            WizardBase.FormReturnValue = 0;
            if (cancel)
            {
                WizardBase.CloseMode = WizardBase.PageCloseMode.Cancel;
            }
            else
            {
                WizardBase.CloseMode = WizardBase.PageCloseMode.Close;
            }
        }

        //=========================================================================================
        // event handler for online-help button
        //=========================================================================================
        private void cmdHilfe_Click(object sender, System.EventArgs e)
        {
            // Passes the stored document item, not HelpKey, to the help viewer.
            WizardBase.ShowWizardHelp(m_helpDocItem);
        }

        /// <summary>
        /// Repeat process mode
        /// </summary>
        private void RepeatButton_Click(object sender, EventArgs e)
        {
            // Reports 0 like Cancel, but without the Finish-page special case, so ButtonValue and
            // the return value cannot tell Repeat apart from Cancel.
            WizardBase.FormReturnValue = 0;
            m_buttonValue = 0;
            // close form
            m_wizForm.Close();
        }

        /// <summary>
        /// Form load procedure
        /// </summary>
        private void WizardpageControl_Load(object sender, System.EventArgs e)
        {
            // Any failure, such as FindForm returning null when the control is not hosted on a
            // form, is caught and shown to the user in full rather than stopping the load.
            try
            {
                //----------------------------------------------------
                // fetch main form
                //----------------------------------------------------
                m_wizForm = this.FindForm();
                if (m_formCaption != null)
                {
                    m_wizForm.Location = WizardBase.FormLocation;
                }
                // When WizardBase reports true for the current page number, Back is disabled on
                // this page.
                if (WizardBase.ValidateWizardPageNr())
                {
                    BackButton.Enabled = false;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.ToString());
            }
        }

        public void SetNavigatorItemPicture(string navigatorControlName, int iconNr)
        {
        }

        /// <summary>
        /// Returns true when appending failed and false on success. The whole Text is reassigned:
        /// with "A" already present, adding "B" gives "A", a newline, then "B"; with an empty box
        /// the line is used as is, so there is no leading newline.
        /// </summary>
        public bool AddTextToProtocol(string protocolLine)
        {
            bool problemOccurred = false;
            try
            {
                if (ProtocolRichTextBox.Text != string.Empty)
                {
                    ProtocolRichTextBox.Text = ProtocolRichTextBox.Text + Environment.NewLine + protocolLine;
                }
                else
                {
                    ProtocolRichTextBox.Text = protocolLine;
                }
                // Puts the caret at the end and scrolls to it, so the newest line stays in view.
                ProtocolRichTextBox.SelectionStart = ProtocolRichTextBox.Text.Length;
                ProtocolRichTextBox.ScrollToCaret();
            }
            catch
            {
                problemOccurred = true;
            }
            return problemOccurred;
        }
        #endregion

        #region Ereignisse
        /// <summary>
        /// Handles a click on the strip as a whole rather than on its single item. It copies the
        /// selection if there is one, otherwise the whole protocol, and passing true asks the
        /// clipboard to keep the data after the application exits.
        /// </summary>
        private void contextMenuStrip_Click(object sender, EventArgs e)
        {
            if (ProtocolRichTextBox.SelectedText != string.Empty)
            {
                Clipboard.SetDataObject(ProtocolRichTextBox.SelectedText, true);
            }
            else
            {
                Clipboard.SetDataObject(ProtocolRichTextBox.Text, true);
            }
        }

        /// <summary>
        /// Disables the menu while the protocol is empty, so there is nothing to copy from an empty
        /// box.
        /// </summary>
        private void contextMenuStrip_Opening(object sender, System.ComponentModel.CancelEventArgs e)
        {
            if (ProtocolRichTextBox.Text != string.Empty)
            {
                contextMenuStrip.Enabled = true;
            }
            else
            {
                contextMenuStrip.Enabled = false;
            }
        }

        private void SaveButton_Click(object sender, EventArgs e)
        {
            // With an empty protocol the click does nothing and no dialog is shown.
            if (ProtocolRichTextBox.Text != string.Empty)
            {
                try
                {
                    if (rtfSaveFileDialog.ShowDialog() == DialogResult.OK)
                    {
                        bool saveAsRTF = false;
                        // The extension is compared in upper case, so "report.RTF" and
                        // "report.rtf" both save as rich text. A ".txt" name, a name without an
                        // extension or any other extension saves as plain text.
                        if (System.IO.Path.GetExtension(rtfSaveFileDialog.FileName).ToUpper() == ".RTF")
                        {
                            saveAsRTF = true;
                        }
                        if (saveAsRTF)
                        {
                            ProtocolRichTextBox.SaveFile(rtfSaveFileDialog.FileName, RichTextBoxStreamType.RichText);
                        }
                        else
                        {
                            ProtocolRichTextBox.SaveFile(rtfSaveFileDialog.FileName, RichTextBoxStreamType.PlainText);
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Errors raised by the dialog or by writing the file are shown as a message
                    // box with the message only, and the page stays open.
                    MessageBox.Show(ex.Message);
                }
            }
        }
        #endregion

        #region supporting public functions
        /// <summary>
        /// Return a reference to a navigator control of the main form
        /// </summary>
        /// <returns></returns>
        private Belnotor.Applications.Controls.ExtendedNavigatorControl GetNavigatorControl()
        {
            Belnotor.Applications.Controls.ExtendedNavigatorControl oNavigatorControl = null;
            if (FindForm() != null)
            {
                foreach (Control control in FindForm().Controls)
                {
                    if (control is Belnotor.Applications.Controls.ExtendedNavigatorControl)
                    {
                        oNavigatorControl = (Belnotor.Applications.Controls.ExtendedNavigatorControl)control;
                    }
                }
            }
            return oNavigatorControl;
        }
        #endregion
    }
}
