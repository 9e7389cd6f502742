/*
 * Runs a multi-page wizard in which each page is its own Form shown in turn, with StartpageControl
 * supplying a start or summary page body and its Back, Next, Cancel and Help buttons. Pages talk
 * to the driver through static fields of WizardBase. A page writes a signed step into
 * FormReturnValue and closes its form. StartWizard, blocked on that form, then adds the step to
 * the current page number and shows the next page. A step of 0, or a page number outside 1 to the
 * form count, ends the loop; closing with a step of 0 goes through FormClosing, which may ask the
 * user and veto the close according to CloseMode.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using Belnotor.Applications.Controls;
using Belnotor.Applications.PMplus.Common;
using Belnotor.Applications.PMplus.Wizard.Properties;
using DocItem = Belnotor.Applications.PMplus.Common.frmPdfViewer.DocItem;

namespace Belnotor.Applications.PMplus.Wizard;

/// <summary>
/// A page body that fills a wizard page form: a picture on the left, heading, info and order texts
/// on a white panel, and a navigation bar at the bottom. It finds its host form on Load, so it must
/// sit on a Form before Load fires. Its buttons close that host after recording the step that
/// WizardBase.StartWizard will apply.
/// </summary>
public class StartpageControl : UserControl
{
    /// <summary>
    /// Start shows the forward button and the check box with their start-page texts; Summary
    /// relabels both through SetPageTypeValues when PageTypeValue is assigned.
    /// </summary>
    public enum PageType
    {
        Start,
        Summary
    }

    /// <summary>
    /// Host form found by FindForm on Load; the button handlers close it, so they rely on Load
    /// having run.
    /// </summary>
    private Form m_wizForm;

    /// <summary>
    /// Only tested against null on Load; any non-null value lets the host take
    /// WizardBase.FormLocation.
    /// </summary>
    private string m_formCaption = "Startseite";

    private DocItem m_helpDocItem;

    private int m_helpKey;

    private PageType m_pageTypeValue;

    private string m_finishButtonTag = string.Empty;

    private string m_repeatTag = string.Empty;

    private bool m_startOption;

    /// <summary>
    /// Extra pages added to the back step: cmdBack_Click writes -1 + this value, so 0 goes back one
    /// page and -2 goes back three.
    /// </summary>
    private int m_backJumpPage;

    /// <summary>
    /// Extra pages added to the forward step: cmdNext_Click writes 1 + this value, so with 2 the
    /// wizard moves from page 1 to page 4.
    /// </summary>
    private int m_nextJumpPage;

    /// <summary>
    /// Last button pressed: -1 for Back, 1 for Next, 0 for Cancel; left unchanged when the form is
    /// closed another way.
    /// </summary>
    private short m_buttonValue;

    /// <summary>
    /// Becomes "1" or "0" after the check box changes. It stays empty while the box has never been
    /// toggled, because the constructor sets Checked to the box's existing unchecked value and that
    /// raises no change event.
    /// </summary>
    private string m_checkValue = string.Empty;

    private IContainer components;

    private Panel pnlNavigate;

    public Button HelpButton;

    public Button NextButton;

    public Button BackButton;

    private Label lblOrder;

    private Label lblInfo;

    private Label lblHeading;

    private Panel pnlStart;

    private PictureBox picStartpage;

    public Button CancelButton;

    public CheckBox ShowStartpageCheckBox;

    public short ButtonValue
    {
        get
        {
            return m_buttonValue;
        }
        set
        {
            m_buttonValue = value;
        }
    }

    /// <summary>
    /// Reads and writes the static step shared by all pages, so a value set here is what
    /// StartWizard adds to the page number after this form closes.
    /// </summary>
    public int FormReturnValue
    {
        get
        {
            return WizardBase.FormReturnValue;
        }
        set
        {
            WizardBase.FormReturnValue = value;
        }
    }

    public string CheckValue
    {
        get
        {
            return m_checkValue;
        }
        set
        {
            m_checkValue = value;
        }
    }

    public Image StartpageImage
    {
        get
        {
            return picStartpage.Image;
        }
        set
        {
            picStartpage.Image = value;
        }
    }

    public bool StartOption
    {
        get
        {
            return m_startOption;
        }
        set
        {
            m_startOption = value;
        }
    }

    public int BackJumpPage
    {
        get
        {
            return m_backJumpPage;
        }
        set
        {
            m_backJumpPage = value;
        }
    }

    public int NextJumpPage
    {
        get
        {
            return m_nextJumpPage;
        }
        set
        {
            m_nextJumpPage = value;
        }
    }

    public bool ShowHelpButton
    {
        get
        {
            return HelpButton.Visible;
        }
        set
        {
            HelpButton.Visible = value;
        }
    }

    public bool ShowOrderLabel
    {
        get
        {
            return lblOrder.Visible;
        }
        set
        {
            lblOrder.Visible = value;
        }
    }

    public bool EnabledBackButton
    {
        get
        {
            return BackButton.Enabled;
        }
        set
        {
            BackButton.Enabled = value;
        }
    }

    public bool EnabledNextButton
    {
        get
        {
            return NextButton.Enabled;
        }
        set
        {
            NextButton.Enabled = value;
        }
    }

    public string HelpButtonText
    {
        get
        {
            return HelpButton.Text;
        }
        set
        {
            HelpButton.Text = value;
        }
    }

    public string BackButtonText
    {
        get
        {
            return BackButton.Text;
        }
        set
        {
            BackButton.Text = value;
        }
    }

    public string NextButtonText
    {
        get
        {
            return NextButton.Text;
        }
        set
        {
            NextButton.Text = value;
        }
    }

    public string CancelButtonText
    {
        get
        {
            return CancelButton.Text;
        }
        set
        {
            CancelButton.Text = value;
        }
    }

    public string ShowStartpageCheckBoxTag
    {
        get
        {
            return (string)ShowStartpageCheckBox.Tag;
        }
        set
        {
            ShowStartpageCheckBox.Tag = value;
        }
    }

    public string HelpButtonTag
    {
        get
        {
            return (string)HelpButton.Tag;
        }
        set
        {
            HelpButton.Tag = value;
        }
    }

    public string BackButtonTag
    {
        get
        {
            return (string)BackButton.Tag;
        }
        set
        {
            BackButton.Tag = value;
        }
    }

    public string NextButtonTag
    {
        get
        {
            return (string)NextButton.Tag;
        }
        set
        {
            NextButton.Tag = value;
        }
    }

    public string CancelButtonTag
    {
        get
        {
            return (string)CancelButton.Tag;
        }
        set
        {
            CancelButton.Tag = value;
        }
    }

    public string FinishButtonTag
    {
        get
        {
            return m_finishButtonTag;
        }
        set
        {
            m_finishButtonTag = value;
        }
    }

    public string HeadingText
    {
        get
        {
            return lblHeading.Text;
        }
        set
        {
            lblHeading.Text = value;
        }
    }

    public string InfoText
    {
        get
        {
            return lblInfo.Text;
        }
        set
        {
            lblInfo.Text = value;
        }
    }

    public string OrderText
    {
        get
        {
            return lblOrder.Text;
        }
        set
        {
            lblOrder.Text = value;
        }
    }

    public string RepeatTag
    {
        get
        {
            return m_repeatTag;
        }
        set
        {
            m_repeatTag = value;
        }
    }

    public string HeadingTag
    {
        get
        {
            return (string)lblHeading.Tag;
        }
        set
        {
            lblHeading.Tag = value;
        }
    }

    public string InfoTag
    {
        get
        {
            return (string)lblInfo.Tag;
        }
        set
        {
            lblInfo.Tag = value;
        }
    }

    public string OrderTag
    {
        get
        {
            return (string)lblOrder.Tag;
        }
        set
        {
            lblOrder.Tag = value;
        }
    }

    public int WizardNr => WizardBase.WizardNr;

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
            // Labels follow the page type only when it is set through this property; assigning the
            // field alone leaves the previous texts in place.
            SetPageTypeValues();
        }
    }

    public DocItem HelpDocItem
    {
        get
        {
            return m_helpDocItem;
        }
        set
        {
            m_helpDocItem = value;
        }
    }

    public int HelpKey
    {
        get
        {
            return m_helpKey;
        }
        set
        {
            m_helpKey = value;
        }
    }

    /// <summary>
    /// Clears the shared step so that a close without a button goes through FormClosing's checks,
    /// and mirrors StartOption into the check box (false for a fresh control).
    /// </summary>
    public StartpageControl()
    {
        InitializeComponent();
        WizardBase.FormReturnValue = 0;
        ShowStartpageCheckBox.Checked = m_startOption;
    }

    /// <summary>
    /// A null argument becomes an empty tag, because Nullable.ToString returns an empty string when
    /// there is no value; for example (5, null, ...) gives this control the tag "5" and the heading
    /// the tag "".
    /// </summary>
    public void SetControlTags(int? formTag, int? headingTag, int? infoTag, int? orderTag, int? showPageTag)
    {
        SetControlTags(formTag.ToString(), headingTag.ToString(), infoTag.ToString(), orderTag.ToString(), showPageTag.ToString());
    }

    /// <summary>
    /// Stores keys in the Tag of this control and of the heading, info, order and check box
    /// controls; the typed tag properties cast Tag back to string.
    /// </summary>
    public void SetControlTags(string formTag, string headingTag, string infoTag, string orderTag, string showPageTag)
    {
        Tag = formTag;
        lblHeading.Tag = headingTag;
        lblInfo.Tag = infoTag;
        lblOrder.Tag = orderTag;
        ShowStartpageCheckBox.Tag = showPageTag;
    }

    private void SetPageTypeValues()
    {
        // Summary turns the forward button into a finish button and gives the check box a
        // repeat-wizard prompt; any other value restores the start texts.
        if (m_pageTypeValue == PageType.Summary)
        {
            NextButton.Text = "&Fertigstellen";
            ShowStartpageCheckBox.Text = "Wizard erneut ausführen";
        }
        else
        {
            NextButton.Text = "&Weiter >";
            ShowStartpageCheckBox.Text = "Startseite nicht erneut anzeigen";
        }
    }

    /// <summary>
    /// Writes a negative step and closes the host. With m_backJumpPage 0 on page 3 the loop
    /// continues at page 2; on page 1 it reaches 0 and ends. Because the step is nonzero,
    /// FormClosing lets the close through without asking.
    /// </summary>
    private void cmdBack_Click(object sender, EventArgs e)
    {
        WizardBase.FormReturnValue = -1 + m_backJumpPage;
        m_buttonValue = -1;
        m_wizForm.Close();
    }

    /// <summary>
    /// Writes a positive step. If the sum passes the number of registered forms, StartWizard sets
    /// the page to 0 and the wizard ends after this page.
    /// </summary>
    private void cmdNext_Click(object sender, EventArgs e)
    {
        WizardBase.FormReturnValue = 1 + m_nextJumpPage;
        m_buttonValue = 1;
        m_wizForm.Close();
    }

    /// <summary>
    /// A zero step sends the close through FormClosing's CloseMode handling, which in the default
    /// Message mode asks the user and may keep the form open.
    /// </summary>
    private void cmdCancel_Click(object sender, EventArgs e)
    {
        WizardBase.FormReturnValue = 0;
        m_buttonValue = 0;
        m_wizForm.Close();
    }

    /// <summary>
    /// Prepares a close without a step but does not close the form itself. Once the caller closes
    /// it, FormClosing lets it through for cancel false (Close) and vetoes it for cancel true
    /// (Cancel). StartWizard resets either mode to Message before the next page.
    /// </summary>
    public void CloseForm(bool cancel)
    {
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

    private void Startpage_FormClosing(object sender, FormClosingEventArgs e)
    {
        e.Cancel = WizardBase.FormClosing();
    }

    private void cmdHilfe_Click(object sender, EventArgs e)
    {
        // Shows help for the document set in HelpDocItem, using the shared resource object in
        // WizardBase.Res.
        WizardBase.ShowWizardHelp(m_helpDocItem);
    }

    private void chkShowStartpage_CheckedChanged(object sender, EventArgs e)
    {
        // Keeps StartOption and CheckValue in step with the box, so callers can read either form
        // of the choice after the page closes.
        m_startOption = ShowStartpageCheckBox.Checked;
        if (ShowStartpageCheckBox.Checked)
        {
            m_checkValue = "1";
        }
        else
        {
            m_checkValue = "0";
        }
    }

    private void StartpageControl_Load(object sender, EventArgs e)
    {
        // Must run before any button is used, since it binds m_wizForm. It also places the host at
        // the location remembered from the previous page, and disables Back when the current page
        // is at or below the minimum page set by StartWizard.
        m_wizForm = FindForm();
        if (m_formCaption != null)
        {
            m_wizForm.Location = WizardBase.FormLocation;
        }
        if (WizardBase.ValidateWizardPageNr())
        {
            BackButton.Enabled = false;
        }
    }

    protected override void Dispose(bool disposing)
    {
        if (disposing && components != null)
        {
            components.Dispose();
        }
        base.Dispose(disposing);
    }

    /// <summary>
    /// Designer-built layout: the picture docks left, the white panel fills the rest, and the
    /// navigation panel docks at the bottom. Each button's Click and the check box's CheckedChanged
    /// are wired to their handlers here, and the numeric tags are preset defaults that the tag
    /// properties expose.
    /// </summary>
    private void InitializeComponent()
    {
        pnlNavigate = new Panel();
        HelpButton = new Button();
        NextButton = new Button();
        BackButton = new Button();
        CancelButton = new Button();
        lblOrder = new Label();
        lblInfo = new Label();
        lblHeading = new Label();
        pnlStart = new Panel();
        ShowStartpageCheckBox = new CheckBox();
        picStartpage = new PictureBox();
        pnlNavigate.SuspendLayout();
        pnlStart.SuspendLayout();
        ((ISupportInitialize)picStartpage).BeginInit();
        SuspendLayout();
        pnlNavigate.BackColor = System.Drawing.SystemColors.Control;
        pnlNavigate.Controls.Add(HelpButton);
        pnlNavigate.Controls.Add(NextButton);
        pnlNavigate.Controls.Add(BackButton);
        pnlNavigate.Controls.Add(CancelButton);
        pnlNavigate.Dock = DockStyle.Bottom;
        pnlNavigate.Location = new System.Drawing.Point(0, 322);
        pnlNavigate.Name = "pnlNavigate";
        pnlNavigate.Size = new System.Drawing.Size(540, 43);
        pnlNavigate.TabIndex = 15;
        HelpButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
        HelpButton.BackColor = System.Drawing.SystemColors.Control;
        HelpButton.Cursor = Cursors.Default;
        HelpButton.ForeColor = System.Drawing.SystemColors.ControlText;
        HelpButton.Location = new System.Drawing.Point(447, 9);
        HelpButton.Name = "HelpButton";
        HelpButton.RightToLeft = RightToLeft.No;
        HelpButton.Size = new System.Drawing.Size(81, 25);
        HelpButton.TabIndex = 19;
        HelpButton.Tag = "4000";
        HelpButton.Text = "&Hilfe";
        HelpButton.UseVisualStyleBackColor = false;
        HelpButton.Click += new System.EventHandler(cmdHilfe_Click);
        NextButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
        NextButton.BackColor = System.Drawing.SystemColors.Control;
        NextButton.Cursor = Cursors.Default;
        NextButton.ForeColor = System.Drawing.SystemColors.ControlText;
        NextButton.Location = new System.Drawing.Point(268, 9);
        NextButton.Name = "NextButton";
        NextButton.RightToLeft = RightToLeft.No;
        NextButton.Size = new System.Drawing.Size(81, 25);
        NextButton.TabIndex = 17;
        NextButton.Tag = "4002";
        NextButton.Text = "&Weiter >";
        NextButton.UseVisualStyleBackColor = false;
        NextButton.Click += new System.EventHandler(cmdNext_Click);
        BackButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
        BackButton.BackColor = System.Drawing.SystemColors.Control;
        BackButton.Cursor = Cursors.Default;
        BackButton.ForeColor = System.Drawing.SystemColors.ControlText;
        BackButton.Location = new System.Drawing.Point(186, 9);
        BackButton.Name = "BackButton";
        BackButton.RightToLeft = RightToLeft.No;
        BackButton.Size = new System.Drawing.Size(81, 25);
        BackButton.TabIndex = 16;
        BackButton.Tag = "4001";
        BackButton.Text = "< &Zurück";
        BackButton.UseVisualStyleBackColor = false;
        BackButton.Click += new System.EventHandler(cmdBack_Click);
        CancelButton.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
        CancelButton.BackColor = System.Drawing.SystemColors.Control;
        CancelButton.Cursor = Cursors.Default;
        CancelButton.ForeColor = System.Drawing.SystemColors.ControlText;
        CancelButton.Location = new System.Drawing.Point(360, 9);
        CancelButton.Name = "CancelButton";
        CancelButton.RightToLeft = RightToLeft.No;
        CancelButton.Size = new System.Drawing.Size(81, 25);
        CancelButton.TabIndex = 18;
        CancelButton.Tag = "4003";
        CancelButton.Text = "&Abbrechen";
        CancelButton.UseVisualStyleBackColor = false;
        CancelButton.Click += new System.EventHandler(cmdCancel_Click);
        lblOrder.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
        lblOrder.Location = new System.Drawing.Point(38, 247);
        lblOrder.Name = "lblOrder";
        lblOrder.Size = new System.Drawing.Size(288, 36);
        lblOrder.TabIndex = 1;
        lblOrder.Text = "Nächste Seite mit weiter ...";
        lblInfo.Location = new System.Drawing.Point(38, 106);
        lblInfo.Name = "lblInfo";
        lblInfo.Size = new System.Drawing.Size(317, 84);
        lblInfo.TabIndex = 1;
        lblInfo.Text = "Allgemeine Informationen";
        lblHeading.Font = new System.Drawing.Font("Microsoft Sans Serif", 15.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, 0);
        lblHeading.Location = new System.Drawing.Point(14, 20);
        lblHeading.Name = "lblHeading";
        lblHeading.Size = new System.Drawing.Size(360, 73);
        lblHeading.TabIndex = 1;
        lblHeading.Text = "Willkommen ...";
        lblHeading.TextAlign = System.Drawing.ContentAlignment.TopCenter;
        pnlStart.BackColor = System.Drawing.Color.White;
        pnlStart.BorderStyle = BorderStyle.FixedSingle;
        pnlStart.Controls.Add(lblHeading);
        pnlStart.Controls.Add(lblOrder);
        pnlStart.Controls.Add(lblInfo);
        pnlStart.Controls.Add(ShowStartpageCheckBox);
        pnlStart.Dock = DockStyle.Fill;
        pnlStart.Location = new System.Drawing.Point(147, 0);
        pnlStart.Name = "pnlStart";
        pnlStart.Size = new System.Drawing.Size(393, 322);
        pnlStart.TabIndex = 17;
        ShowStartpageCheckBox.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
        ShowStartpageCheckBox.AutoSize = true;
        ShowStartpageCheckBox.Location = new System.Drawing.Point(38, 286);
        ShowStartpageCheckBox.Name = "ShowStartpageCheckBox";
        ShowStartpageCheckBox.Size = new System.Drawing.Size(175, 17);
        ShowStartpageCheckBox.TabIndex = 0;
        ShowStartpageCheckBox.Tag = "4007";
        ShowStartpageCheckBox.Text = "Startseite nicht erneut anzeigen";
        ShowStartpageCheckBox.UseVisualStyleBackColor = true;
        ShowStartpageCheckBox.CheckedChanged += new System.EventHandler(chkShowStartpage_CheckedChanged);
        picStartpage.BorderStyle = BorderStyle.FixedSingle;
        picStartpage.Dock = DockStyle.Left;
        picStartpage.Image = Resources.PMplusAssi1;
        picStartpage.Location = new System.Drawing.Point(0, 0);
        picStartpage.Name = "picStartpage";
        picStartpage.Size = new System.Drawing.Size(147, 322);
        picStartpage.SizeMode = PictureBoxSizeMode.StretchImage;
        picStartpage.TabIndex = 18;
        picStartpage.TabStop = false;
        AutoScaleDimensions = new System.Drawing.SizeF(6f, 13f);
        AutoScaleMode = AutoScaleMode.Font;
        base.Controls.Add(pnlStart);
        base.Controls.Add(picStartpage);
        base.Controls.Add(pnlNavigate);
        base.Name = "StartpageControl";
        base.Size = new System.Drawing.Size(540, 365);
        base.Load += new System.EventHandler(StartpageControl_Load);
        pnlNavigate.ResumeLayout(false);
        pnlStart.ResumeLayout(false);
        pnlStart.PerformLayout();
        ((ISupportInitialize)picStartpage).EndInit();
        ResumeLayout(false);
    }
}
/// <summary>
/// Drives the page sequence. Forms are registered with numbers, optional shared controls are moved
/// onto each page as it opens, and StartWizard shows pages one at a time until the step or the page
/// number ends the wizard.
/// </summary>
public class WizardBase
{
    /// <summary>
    /// Tells FormClosing how to treat a close with step 0. Message asks yes/no, Save asks
    /// yes/no/cancel, Close allows the close, Cancel vetoes it, and Action allows it and keeps
    /// Action. Reject and Command have no case there, so the close is allowed and CloseResult keeps
    /// its earlier value.
    /// </summary>
    public enum PageCloseMode
    {
        Message,
        Close,
        Cancel,
        Save,
        Reject,
        Action,
        Command
    }

    /// <summary>
    /// Page forms keyed by page number; numbers assigned by AddWizardForm start at 1 and follow the
    /// registration order.
    /// </summary>
    private Dictionary<int, Form> m_wizardForms;

    /// <summary>
    /// Placement of a shared control for each page number, keyed like m_wizardForms.
    /// </summary>
    private Dictionary<int, WizardControlDef> m_wizardControlDefs = new Dictionary<int, WizardControlDef>();

    /// <summary>
    /// Form that holds the shared controls before they are first moved onto a page; nothing is
    /// moved while it is null.
    /// </summary>
    private Form m_wizardControlsForm;

    private Form m_activePage;

    /// <summary>
    /// Static, so StartpageControl and NavigatorClick can read and change the page the loop will
    /// show next.
    /// </summary>
    private static int m_currentPageNr = 1;

    /// <summary>
    /// Page number whose form was shown last, recorded before the step is applied.
    /// </summary>
    private int m_exitPageNr;

    private bool m_showModal = true;

    private bool m_formBackColor = true;

    private string m_formWizardTitleTag = string.Empty;

    public static int WizardNr = 0;

    public static int FormReturnValue = 0;

    /// <summary>
    /// Pages at or below this number get a disabled Back button; with the default -1, Back stays
    /// enabled on every page shown.
    /// </summary>
    private static int m_minPageNr = -1;

    public static bool NavigatorEvent = false;

    public static PageCloseMode CloseMode = PageCloseMode.Message;

    public static string FormWizardTitle = "Assistent";

    public static System.Drawing.Point FormLocation = new System.Drawing.Point(0, 0);

    public static ExtendedDialog WizardDialog = null;

    public static ExtendedMessageBox WizardMsg = null;

    public static string CloseQuestionTextTag = "1500";

    /// <summary>
    /// Static cache of shared controls by name; a control is taken from WizardControlsForm once and
    /// then moved from page to page.
    /// </summary>
    private static Dictionary<string, Control> m_wizardControls = null;

    private static string m_closeQuestionText = "Assistent wirklich vorzeitig beenden?";

    public static string UnknownName = "Unbekannt";

    /// <summary>
    /// Outcome of the last FormClosing decision, for callers to read after a page closes.
    /// </summary>
    public static PageCloseMode CloseResult = PageCloseMode.Cancel;

    public static Resource Res = null;

    public bool ShowModal
    {
        get
        {
            return m_showModal;
        }
        set
        {
            m_showModal = value;
        }
    }

    public string WizardTitle
    {
        set
        {
            FormWizardTitle = value;
        }
    }

    public string WizardTitleTag
    {
        get
        {
            return m_formWizardTitleTag;
        }
        set
        {
            m_formWizardTitleTag = value;
        }
    }

    public bool FormBackColor
    {
        get
        {
            return m_formBackColor;
        }
        set
        {
            m_formBackColor = value;
        }
    }

    public Form WizardControlsForm
    {
        get
        {
            return m_wizardControlsForm;
        }
        set
        {
            m_wizardControlsForm = value;
        }
    }

    /// <summary>
    /// Resets the static state as well as the instance collections, so creating a wizard discards
    /// shared values left by an earlier one. Res must not be null, since its string manager is read
    /// here.
    /// </summary>
    public WizardBase(int wizardNr, Resource res)
    {
        WizardNr = wizardNr;
        FormReturnValue = 0;
        m_minPageNr = -1;
        CloseMode = PageCloseMode.Message;
        m_wizardForms = new Dictionary<int, Form>();
        m_wizardControlDefs = new Dictionary<int, WizardControlDef>();
        m_wizardControlsForm = null;
        m_wizardControls = new Dictionary<string, Control>();
        m_activePage = null;
        m_currentPageNr = 1;
        m_showModal = true;
        m_formBackColor = true;
        m_formWizardTitleTag = string.Empty;
        m_closeQuestionText = "Assistent wirklich vorzeitig beenden?";
        Res = res;
        WizardMsg = new ExtendedMessageBox(Res.StrResManager);
    }

    public void StartWizard(int currentPageNr)
    {
        m_currentPageNr = currentPageNr;
        StartWizard();
    }

    public void StartWizard(int currentPageNr, int minPageNr)
    {
        m_currentPageNr = currentPageNr;
        // minPageNr sets the page at or below which StartpageControl disables Back; for example
        // StartWizard(3, 3) opens on page 3 with Back off.
        m_minPageNr = minPageNr;
        StartWizard();
    }

    public void StartWizard(int currentPageNr, int minPageNr, string formWizardTitle)
    {
        m_currentPageNr = currentPageNr;
        m_minPageNr = minPageNr;
        StartWizard(formWizardTitle);
    }

    /// <summary>
    /// True when the current page is at or below the minimum page; with the default -1 it is false
    /// for every page from 1 up.
    /// </summary>
    public static bool ValidateWizardPageNr()
    {
        bool result = false;
        if (m_currentPageNr <= m_minPageNr)
        {
            result = true;
        }

        return result;
    }

    public void StartWizard()
    {
        StartWizard(string.Empty);
    }

    /// <summary>
    /// Returns true when a lookup throws and false otherwise. Each title is looked up by tag, with
    /// the current text as the fallback. Every registered form's caption becomes the wizard title,
    /// " - ", and the page title.
    /// </summary>
    public bool SetResValues()
    {
        bool result = false;
        try
        {
            FormWizardTitle = Res.GetResStringValue(m_formWizardTitleTag, FormWizardTitle);
            m_closeQuestionText = Res.GetResStringValue("4012", m_closeQuestionText);
            UnknownName = Res.GetResStringValue("4102", UnknownName);
            foreach (Form value in m_wizardForms.Values)
            {
                string resStringValue = Res.GetResStringValue((string)value.Tag, value.Text);
                value.Text = FormWizardTitle + " - " + resStringValue;
            }
        }
        catch
        {
            result = true;
        }

        return result;
    }

    /// <summary>
    /// The starting page number must be a key in m_wizardForms, or reading its location throws. The
    /// title argument is applied after SetResValues, so captions already built keep the title from
    /// the resources.
    /// </summary>
    public void StartWizard(string formWizardTitle)
    {
        bool flag = true;
        SetResValues();
        if (formWizardTitle != string.Empty)
        {
            FormWizardTitle = formWizardTitle;
        }

        if (m_wizardForms.Count != 0)
        {
            FormLocation = m_wizardForms[m_currentPageNr].Location;
            // Each pass shows one page and turns its step into the next page number; a page number
            // of 0 or less ends the loop.
            while (m_currentPageNr > 0)
            {
                m_activePage = m_wizardForms[m_currentPageNr];
                // Only the first page is centered; later pages use Manual placement, so
                // StartpageControl_Load can put them where the previous page was.
                if (flag)
                {
                    m_activePage.StartPosition = FormStartPosition.CenterScreen;
                    flag = false;
                }
                else
                {
                    m_activePage.StartPosition = FormStartPosition.Manual;
                }

                // Clears the step, so a page closed without one ends the wizard, and drops the
                // close modes an earlier page set, so this page starts with the question again.
                FormReturnValue = 0;
                if (CloseMode == PageCloseMode.Close || CloseMode == PageCloseMode.Cancel || CloseMode == PageCloseMode.Action)
                {
                    CloseMode = PageCloseMode.Message;
                }

                // Shared controls move onto this page: Controls.Add takes a control from its
                // previous parent, so a single instance travels through the wizard and keeps its
                // state.
                if (m_wizardControlDefs.ContainsKey(m_currentPageNr) && m_wizardControlsForm != null)
                {
                    WizardControlDef wizardControlDef = m_wizardControlDefs[m_currentPageNr];
                    Control control = null;
                    // On the first use of a name, the control is cached and NavigatorClick is
                    // hooked to each child of a navigator; this runs once per name, so handlers
                    // are not added twice.
                    if (!m_wizardControls.ContainsKey(wizardControlDef.WizardControlName))
                    {
                        m_wizardControls.Add(wizardControlDef.WizardControlName, m_wizardControlsForm.Controls[wizardControlDef.WizardControlName]);
                        control = m_wizardControls[wizardControlDef.WizardControlName];
                        if (control is ExtendedNavigatorControl)
                        {
                            foreach (Control control2 in (control as ExtendedNavigatorControl).Controls)
                            {
                                control2.Click += NavigatorClick;
                            }
                        }
                    }

                    control = m_wizardControls[wizardControlDef.WizardControlName];
                    m_activePage.Controls.Add(control);
                    control.Location = new System.Drawing.Point(wizardControlDef.XPosition, wizardControlDef.YPosition);
                    control.BringToFront();
                    if (m_formBackColor)
                    {
                        control.BackColor = m_activePage.BackColor;
                    }

                    if (control is ExtendedNavigatorControl)
                    {
                        (control as ExtendedNavigatorControl).ActivateLinkLabelItems(active: true, m_currentPageNr);
                    }
                }

                // ShowDialog blocks until the page closes; with ShowModal false, Show returns at
                // once and the loop goes on with the step still 0.
                ShowWizardForm();
                m_exitPageNr = m_currentPageNr;
                FormLocation = m_activePage.Location;
                // For example, step 3 on page 2 leads to page 5, step -1 on page 1 leads to 0 and
                // ends the wizard, and step 0 ends it at once.
                if (FormReturnValue == 0)
                {
                    m_currentPageNr = 0;
                }
                else
                {
                    m_currentPageNr += FormReturnValue;
                }

                // A number past the last registered page ends the wizard, so Next on the last page
                // finishes it.
                if (m_currentPageNr > m_wizardForms.Count)
                {
                    m_currentPageNr = 0;
                }
            }
        }
    }

    /// <summary>
    /// Registers a page and, under the same number, where the named shared control goes on it. The
    /// number is the form count plus 1, so call order sets page order.
    /// </summary>
    public void AddWizardForm(Form wizForm, string controlName, int xPosition, int yPosition)
    {
        int num = m_wizardForms.Count + 1;
        WizardControlDef wizardControlDef = new WizardControlDef(controlName, xPosition, yPosition);
        m_wizardControlDefs.Add(num, wizardControlDef);
        AddWizardForm(wizForm, num);
    }

    public void AddWizardForm(Form wizForm)
    {
        int formNr = m_wizardForms.Count + 1;
        AddWizardForm(wizForm, formNr);
    }

    public void AddWizardForm(Form wizForm, int formNr)
    {
        // The closing check is attached before Add, so it stays attached even when a number
        // already in use makes Dictionary.Add throw.
        wizForm.FormClosing += WizardFormClosing;
        m_wizardForms.Add(formNr, wizForm);
    }

    private void ShowWizardForm()
    {
        if (m_activePage != null)
        {
            if (m_showModal)
            {
                m_activePage.ShowDialog();
            }
            else
            {
                m_activePage.Show();
            }
        }
    }

    /// <summary>
    /// Lets code outside the loop change the page StartWizard shows next; the loop adds the step to
    /// whatever value this holds when the page closes.
    /// </summary>
    public static int CurrentPage
    {
        get
        {
            return m_currentPageNr;
        }
        set
        {
            m_currentPageNr = value;
        }
    }

    public int ExitPage => m_exitPageNr;

    /// <summary>
    /// Returns true to veto a close. A nonzero step always lets the form close; only a step of 0
    /// consults CloseMode. When WizardDialog is set, its ButtonAValue answers yes; otherwise a
    /// message box built from CloseQuestionTextTag asks, and No keeps the page open.
    /// </summary>
    public static bool FormClosing()
    {
        bool result = false;
        switch (FormReturnValue)
        {
            case 0:
                switch (CloseMode)
                {
                    case PageCloseMode.Message:
                        if (WizardDialog != null)
                        {
                            WizardDialog.ButtonAValue = false;
                            WizardDialog.ShowDialogForm(ExtendedDialog.DialogType.Question, ExtendedDialog.ButtonsType.YesNo, showHelpButton: true, Res.StrResManager);
                            if (WizardDialog.ButtonAValue)
                            {
                                CloseResult = PageCloseMode.Close;
                            }
                            else
                            {
                                result = true;
                                CloseResult = PageCloseMode.Cancel;
                            }
                        }
                        else if (WizardMsg.MsgBox(ExtendedMessageBox.MessageType.Question, CloseQuestionTextTag) == DialogResult.No)
                        {
                            result = true;
                            CloseResult = PageCloseMode.Cancel;
                        }
                        else
                        {
                            CloseResult = PageCloseMode.Close;
                        }

                        break;
                    case PageCloseMode.Save:
                        // Yes gives CloseResult Save and No gives Reject, both letting the form
                        // close; Cancel vetoes the close.
                        switch (WizardMsg.MsgBox(ExtendedMessageBox.MessageType.Question, CloseQuestionTextTag, MessageBoxButtons.YesNoCancel))
                        {
                            case DialogResult.Cancel:
                                result = true;
                                CloseResult = PageCloseMode.Cancel;
                                break;
                            case DialogResult.Yes:
                                CloseResult = PageCloseMode.Save;
                                break;
                            case DialogResult.No:
                                CloseResult = PageCloseMode.Reject;
                                break;
                        }

                        break;
                    // Close and Cancel apply once and fall back to Message, so the next close of
                    // the same page asks again.
                    case PageCloseMode.Close:
                        result = false;
                        CloseResult = PageCloseMode.Close;
                        CloseMode = PageCloseMode.Message;
                        break;
                    case PageCloseMode.Cancel:
                        result = true;
                        CloseResult = PageCloseMode.Cancel;
                        CloseMode = PageCloseMode.Message;
                        break;
                    // Action stays set here; StartWizard clears it before the next page.
                    case PageCloseMode.Action:
                        result = false;
                        CloseResult = PageCloseMode.Close;
                        CloseMode = PageCloseMode.Action;
                        break;
                }

                break;
        }

        return result;
    }

    /// <summary>
    /// Attached to every registered form, so pages without a StartpageControl get the same check.
    /// </summary>
    private void WizardFormClosing(object sender, FormClosingEventArgs e)
    {
        e.Cancel = FormClosing();
    }

    /// <summary>
    /// A positive key opens help at that key; zero or a negative key opens the general help for the
    /// form.
    /// </summary>
    public static void ShowWizardHelp(Form frm, int key)
    {
        if (key > 0)
        {
            Common.Helper.ShowAppHelp(frm, key);
        }
        else
        {
            Common.Helper.ShowAppHelp(frm);
        }
    }

    public static void ShowWizardHelp(DocItem helpDocItem)
    {
        Common.Helper.ShowAppHelp(helpDocItem, Res);
    }

    /// <summary>
    /// Handles a jump from a navigator link. It finds the navigator by the name of the page's
    /// active control, then sets step 1 so the close is not questioned. It closes the page and sets
    /// the page number to the target minus 1, and StartWizard then adds the 1, so target 4 gives 3,
    /// then 4. Clicking the current page, or any failure in the lookup, does nothing.
    /// </summary>
    private void NavigatorClick(object sender, EventArgs e)
    {
        try
        {
            ExtendedNavigatorControl extendedNavigatorControl = (ExtendedNavigatorControl)m_wizardControls[m_activePage.ActiveControl.Name];
            if (extendedNavigatorControl.ActivePage != m_currentPageNr)
            {
                FormReturnValue = 1;
                m_activePage.Close();
                m_currentPageNr = extendedNavigatorControl.ActivePage - 1;
            }
        }
        catch
        {
        }
    }

    /// <summary>
    /// Scans only the form's direct child controls and returns the last navigator found, or null
    /// when there is none or the scan throws.
    /// </summary>
    public static ExtendedNavigatorControl GetNavigatorControlByForm(Form frmObj)
    {
        ExtendedNavigatorControl result = null;
        try
        {
            foreach (Control control in frmObj.Controls)
            {
                if (control is ExtendedNavigatorControl)
                {
                    result = (ExtendedNavigatorControl)control;
                }
            }
        }
        catch
        {
            result = null;
        }

        return result;
    }
}
