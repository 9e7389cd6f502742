/*
 * A modal message dialog that shows a caption, a one-line info label, a read-only rich-text
 * description, an optional checkbox, up to two state icons and up to three buttons. Callers set
 * texts or resource tags and then call ShowDialogForm, which picks the button set and icon,
 * optionally localizes through ResourceManager and Common, and blocks in ShowDialog. After it
 * returns, ButtonAValue and ButtonBValue show which button was clicked. ControlPosition and
 * ResizeRichTextBox share the icon-visibility flags to lay out the text controls.
 */
using System.ComponentModel;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
	public class ExtendedDialog : Form
	{
		public ExtendedDialog()
		{
			// ControlPosition reads the controls created here, so it must run after
			// InitializeComponent.
			InitializeComponent();
			ControlPosition();
		}

		public enum DialogType
		{
			Error,
			Info,
			Warning,
			Question,
			Stop
		}

		public enum ButtonsType
		{
			Default,
			OK,
			OKCancel,
			YesNo
		}

		public enum AddTextType
		{
			None,
			NewLine,
			BlankLine
		}

		private bool m_buttonACloseEvent = true;
		private bool m_buttonBCloseEvent = true;

		/// <summary>
		/// Backs VisibleIcon and starts true, so the first icon is shown and text is indented
		/// unless a caller turns it off; m_visibleIcon2 starts false.
		/// </summary>
		private bool m_visibleIcon = true;

		private bool m_visibleIcon2;

		public Label LabelInfo
		{
			get { return lblInfo; }
			set { lblInfo = value; }
		}

		public RichTextBox RichtextBoxDescription
		{
			get { return rtbDescription; }
			set { rtbDescription = value; }
		}

		public CheckBox CheckBoxOption
		{
			get { return chkOption; }
			set { chkOption = value; }
		}

		public PictureBox PictureBoxIcon
		{
			get { return picIcon; }
			set { picIcon = value; }
		}

		public PictureBox PictureBoxIcon2
		{
			get { return picIcon2; }
			set { picIcon2 = value; }
		}

		public ExtendedButton ButtonA
		{
			get { return cmdButtonA; }
			set { cmdButtonA = value; }
		}

		public ExtendedButton ButtonB
		{
			get { return cmdButtonB; }
			set { cmdButtonB = value; }
		}

		public ExtendedButton ButtonHelp
		{
			get { return cmdHelp; }
			set { cmdHelp = value; }
		}

		private bool m_buttonAValue = false;

		public bool ButtonAValue
		{
			get { return m_buttonAValue; }
			set { m_buttonAValue = value; }
		}

		private bool m_buttonBValue = false;

		public bool ButtonBValue
		{
			get { return m_buttonBValue; }
			set { m_buttonBValue = value; }
		}

		public bool ButtonACloseEvent
		{
			get { return m_buttonACloseEvent; }
			set { m_buttonACloseEvent = value; }
		}

		public bool ButtonBCloseEvent
		{
			get { return m_buttonBCloseEvent; }
			set { m_buttonBCloseEvent = value; }
		}

		public bool VisibleIcon
		{
			get { return m_visibleIcon; }
			set
			{
				// The flag is stored before ControlPosition runs because ControlPosition reads
				// VisibleIcon and VisibleIcon2 to choose the indent.
				m_visibleIcon = value;
				picIcon.Visible = m_visibleIcon;
				ControlPosition();
			}
		}

		public bool VisibleIcon2
		{
			get { return m_visibleIcon2; }
			set
			{
				m_visibleIcon2 = value;
				picIcon2.Visible = m_visibleIcon2;
				ControlPosition();
			}
		}

		/// <summary>
		/// The designer gives the navigation panel's buttons TabIndex 19 to 21, so 1 puts the given
		/// button first in that panel's tab order.
		/// </summary>
		public void SetFocusedButton(Button btn)
		{
			btn.TabIndex = 1;
		}

		public void ShowDialogForm(DialogType dlgType, bool showHelpButton)
		{
			ShowDialogForm(dlgType, showHelpButton, null);
		}
		public void ShowDialogForm(DialogType dlgType, bool showHelpButton, ResourceManager resManager)
		{
			ShowDialogForm(dlgType, ButtonsType.Default, showHelpButton, resManager);
		}

		/// <summary>
		/// Runs the setup steps in order: help button, button set, icon, optional localization,
		/// then the blocking ShowDialog. The ShowDialog result is not returned; read ButtonAValue
		/// or ButtonBValue afterwards.
		/// </summary>
		public void ShowDialogForm(DialogType dlgType, ButtonsType btnType, bool showHelpButton, ResourceManager resManager)
		{
			if (showHelpButton == true)
			{
				cmdHelp.Visible = true;
			}
			else
			{
				cmdHelp.Visible = false;
			}

			SetButtonsType(btnType);

			switch (dlgType)
			{
				case DialogType.Error:
					picIcon.Image = iglIcons.Images["error"];
					break;

				case DialogType.Info:
					picIcon.Image = iglIcons.Images["info"];
					break;

				case DialogType.Warning:
					picIcon.Image = iglIcons.Images["warning"];
					break;

				case DialogType.Question:
					picIcon.Image = iglIcons.Images["question"];
					break;

				// The image list has only the keys error, info, question and warning, so Stop
				// reuses the error image.
				case DialogType.Stop:
					picIcon.Image = iglIcons.Images["error"];
					break;
			}

			if (resManager != null)
			{
				SetResValues(resManager);
			}
			ShowDialog();
		}

		public void SetButtonsType(ButtonsType btnType)
		{
			switch (btnType)
			{
				// With OK only, ButtonA is hidden and ButtonB acts as OK, so a click shows up in
				// ButtonBValue, not ButtonAValue.
				case ButtonsType.OK:
					ButtonA.Visible = false;
					ButtonB.Visible = true;
					ButtonB.ValueType = ExtendedButton.ButtonType.OK;
					ButtonBCloseEvent = true;
					break;
				// Default falls through to OKCancel, giving OK on ButtonA and Cancel on ButtonB.
				case ButtonsType.Default:
				case ButtonsType.OKCancel:
					ButtonA.Visible = true;
					ButtonA.ValueType = ExtendedButton.ButtonType.OK;
					ButtonACloseEvent = true;
					ButtonB.Visible = true;
					ButtonB.ValueType = ExtendedButton.ButtonType.Cancel;
					ButtonBCloseEvent = true;
					break;
				case ButtonsType.YesNo:
					ButtonA.Visible = true;
					ButtonA.ValueType = ExtendedButton.ButtonType.Yes;
					ButtonACloseEvent = true;
					ButtonB.Visible = true;
					ButtonB.ValueType = ExtendedButton.ButtonType.No;
					ButtonBCloseEvent = true;
					break;
			}
		}

		public void SetSecondPicIcon(DialogType dlgType)
		{
			switch (dlgType)
			{
				case DialogType.Error:
					picIcon2.Image = iglIcons.Images["error"];
					break;

				case DialogType.Info:
					picIcon2.Image = iglIcons.Images["info"];
					break;

				case DialogType.Warning:
					picIcon2.Image = iglIcons.Images["warning"];
					break;

				case DialogType.Question:
					picIcon2.Image = iglIcons.Images["question"];
					break;

				case DialogType.Stop:
					picIcon2.Image = iglIcons.Images["error"];
					break;
			}
		}

		/// <summary>
		/// Returns true on failure and false on success, like the other Set methods here.
		/// </summary>
		public bool SetDialogText(string infoTxt, string descriptionTxt, string captionTxt, string optionTxt)
		{
			var error = false;
			try
			{
				lblInfo.Text = infoTxt;
				rtbDescription.Text = descriptionTxt;
				Text = captionTxt;
				chkOption.Text = optionTxt;
			}
			catch
			{
				error = true;
			}
			return error;
		}

		public bool SetDialogTags(int infoTag, int descriptionTag, int captionTag, int optionTag)
		{
			return SetDialogTags(infoTag.ToString(), descriptionTag.ToString(), captionTag.ToString(), optionTag.ToString());
		}

		/// <summary>
		/// The description tag is set to an empty string in this overload.
		/// </summary>
		public bool SetDialogTags(int infoTag, int captionTag, int optionTag)
		{
			return SetDialogTags(infoTag.ToString(), string.Empty, captionTag.ToString(), optionTag.ToString());
		}

		public bool SetDialogTags(string infoTag, string descriptionTag, string captionTag, string optionTag)
		{
			var error = false;
			try
			{
				lblInfo.Tag = infoTag;
				rtbDescription.Tag = descriptionTag;
				Tag = captionTag;
				chkOption.Tag = optionTag;
			}
			catch
			{
				error = true;
			}
			return error;
		}

		/// <summary>
		/// chkOption.Tag is also written by SetDialogTags, so whichever of the two runs last sets
		/// it.
		/// </summary>
		public bool SetControlTags(string buttonATag, string buttonBTag, string buttonHelpTag, string optionTag, string ttMenuTag)
		{
			var error = false;
			try
			{
				ButtonA.Tag = buttonATag;
				ButtonB.Tag = buttonBTag;
				ButtonHelp.Tag = buttonHelpTag;
				chkOption.Tag = optionTag;
				copyToolStripMenuItem.Tag = ttMenuTag;
			}
			catch
			{
				error = true;
			}
			return error;
		}

		#region Handles
		/// <summary>
		/// The flag is only ever set to true in this class, so it stays true for this instance once
		/// clicked. If the form is closed another way, both value flags stay as they were.
		/// </summary>
		private void cmdButtonA_Click(object sender, EventArgs e)
		{
			m_buttonAValue = true;
			if (m_buttonACloseEvent == true)
			{
				Close();
			}
		}

		private void cmdButtonB_Click(object sender, EventArgs e)
		{
			m_buttonBValue = true;
			if (m_buttonBCloseEvent == true)
			{
				Close();
			}
		}

		private void ExtendedDialog_ResizeEnd(object sender, EventArgs e)
		{
		}

		private void ExtendedDialog_Shown(object sender, EventArgs e)
		{
			ResizeRichTextBox();
		}

		private void ExtendedDialog_FormClosing(object sender, FormClosingEventArgs e)
		{
		}

		private void ExtendedDialog_Resize(object sender, EventArgs e)
		{
			ResizeRichTextBox();
		}

		/// <summary>
		/// Copies the selection if there is one, otherwise the whole description. Passing true to
		/// SetDataObject keeps the data on the clipboard after the application exits.
		/// </summary>
		private void copyToolStripMenuItem_Click(object sender, EventArgs e)
		{
			if (rtbDescription.SelectedText != string.Empty)
			{
				Clipboard.SetDataObject(rtbDescription.SelectedText, true);
			}
			else
			{
				Clipboard.SetDataObject(rtbDescription.Text, true);
			}
		}

		/// <summary>
		/// Hides the only menu item when there is nothing to copy.
		/// </summary>
		private void contextMenuStrip_Opening(object sender, System.ComponentModel.CancelEventArgs e)
		{
			if (rtbDescription.Text == string.Empty)
			{
				copyToolStripMenuItem.Visible = false;
			}
			else
			{
				copyToolStripMenuItem.Visible = true;
			}
		}
		#endregion Handles

		#region Localization
		/// <summary>
		/// Write-only; it only assigns Common.ResManager, which the localization methods below also
		/// set themselves.
		/// </summary>
		public ResourceManager ResManager
		{
			set { Common.ResManager = value; }
		}

		public bool SetRichTextBoxResValues(ResourceManager resManager, int tagValue, List<string> replaceValues, AddTextType addText)
		{
			var error = false;
			try
			{
				Common.ResManager = resManager;
				var tagValues = new List<string>();
				// A single tag is wrapped in a one-item list so the string-list overload does the
				// work.
				tagValues.Add(tagValue.ToString());
				SetRichTextBoxResValues(resManager, tagValues, replaceValues, addText);
			}
			catch
			{
				error = true;
			}
			return error;
		}

		public bool SetRichTextBoxResValues(ResourceManager resManager, List<int> tagValues, List<string> replaceValues, AddTextType addText)
		{
			var error = false;
			try
			{
				Common.ResManager = resManager;
				var _tagValues = new List<string>();
				// A null tagValues list throws here and is reported as true.
				foreach (var tagValue in tagValues)
				{
					_tagValues.Add(tagValue.ToString());
				}
				SetRichTextBoxResValues(resManager, _tagValues, replaceValues, addText);
			}
			catch
			{
				error = true;
			}
			return error;
		}

		public bool SetRichTextBoxResValues(ResourceManager resManager, List<string> tagValues, List<string> replaceValues, AddTextType addText)
		{
			var error = false;
			try
			{
				Common.ResManager = resManager;
				// For this int-based enum, GetHashCode yields the underlying value, so None gives
				// 0, NewLine 1 and BlankLine 2.
				var _addText = (short)addText.GetHashCode();
				Common.SetTextResStringsbyList(rtbDescription, tagValues, replaceValues, _addText);
			}
			catch
			{
				error = true;
			}
			return error;
		}

		public bool SetResValues(ResourceManager resManager)
		{
			var error = false;

			try
			{
				// The Common methods below take no manager argument, so the manager is stored on
				// Common before they are called.
				Common.ResManager = resManager;

				// BASE CONTROLS
				ButtonA.SetResValues(resManager);
				ButtonB.SetResValues(resManager);
				ButtonHelp.SetResValues(resManager);

				// TOOL CONTROLS
				Common.SetControlResStringsbyControl(lblInfo);
				Common.SetControlResStringsbyControl(rtbDescription);
				Common.SetControlResStringsbyControl(this);
				Common.SetControlResStringsbyControl(chkOption);
				Common.SetControlResStringsbyControl(ButtonA);
				Common.SetControlResStringsbyControl(ButtonB);
				Common.SetControlResStringsbyControl(ButtonHelp);

				// TOOLSTRIP CONTROLS
				Common.SetToolStripResStringsbyControl(copyToolStripMenuItem);
			}
			catch
			{
				error = true;
			}

			return error;
		}

		#endregion Localization

		#region Draw

		private void ControlPosition()
		{
			// The content is indented to 42 when either icon is shown, past the 32-pixel icons
			// placed at x=5. Widths of 383 and 413 keep the right edge at 425 in both cases.
			if ((VisibleIcon) || (VisibleIcon2))
			{
				lblInfo.Left = 42;
				rtbDescription.Left = 42;
				chkOption.Left = 43;
				lblInfo.Width = 383;
				rtbDescription.Width = 383;
			}
			else
			{
				lblInfo.Left = 12;
				rtbDescription.Left = 12;
				chkOption.Left = 13;
				lblInfo.Width = 413;
				rtbDescription.Width = 413;
			}
			picIcon.Visible = VisibleIcon;
			picIcon2.Visible = VisibleIcon2;
		}

		/// <summary>
		/// Unlike ControlPosition, this sizes the description from the current form size and
		/// overrides its fixed widths on Shown and on every Resize. The 30-pixel gap between the
		/// two width offsets matches the 42 versus 12 indent. For example, with Width 500 and an
		/// icon shown, the width becomes 429.
		/// </summary>
		private void ResizeRichTextBox()
		{
			if ((VisibleIcon) || (VisibleIcon2))
			{
				rtbDescription.Width = Width - 71;
			}
			else
			{
				rtbDescription.Width = Width - 41;
			}
			// A visible checkbox takes 20 more pixels of height from the description, so the
			// offset is 140 instead of 120.
			if (chkOption.Visible)
			{
				rtbDescription.Height = Height - 140;
			}
			else
			{
				rtbDescription.Height = Height - 120;
			}
		}
		#endregion Draw

		#region Designer

		/// <summary>
		/// These are designer-created controls. The public properties above expose them and can
		/// replace them, so the handlers and layout methods act on whatever instance is assigned.
		/// </summary>
		private ContextMenuStrip contextMenuStrip;
		private IContainer components;
		private ToolStripMenuItem copyToolStripMenuItem;
		private Panel pnlNavigate;
		private ExtendedButton cmdHelp;
		private ExtendedButton cmdButtonA;
		private ExtendedButton cmdButtonB;
		private Panel pnlInfo;
		private CheckBox chkOption;
		private Label lblInfo;
		private RichTextBox rtbDescription;
		private ImageList iglIcons;
		private PictureBox picIcon;
		private PictureBox picIcon2;

		/// <summary>
		/// Builds the controls, wires the event handlers and loads the icon images from the form's
		/// resources. The ImageList key names set here are the strings ShowDialogForm and
		/// SetSecondPicIcon look up, so renaming one breaks the icon lookup.
		/// </summary>
		private void InitializeComponent()
		{
			this.components = new Container();
			var resources = new ComponentResourceManager(typeof(ExtendedDialog));
			this.contextMenuStrip = new ContextMenuStrip(this.components);
			this.copyToolStripMenuItem = new ToolStripMenuItem();
			this.pnlNavigate = new Panel();
			this.cmdHelp = new ExtendedButton();
			this.cmdButtonA = new ExtendedButton();
			this.cmdButtonB = new ExtendedButton();
			this.pnlInfo = new Panel();
			this.picIcon2 = new PictureBox();
			this.picIcon = new PictureBox();
			this.chkOption = new CheckBox();
			this.lblInfo = new Label();
			this.rtbDescription = new RichTextBox();
			this.iglIcons = new ImageList(this.components);
			this.contextMenuStrip.SuspendLayout();
			this.pnlNavigate.SuspendLayout();
			this.pnlInfo.SuspendLayout();
			((ISupportInitialize)this.picIcon2).BeginInit();
			((ISupportInitialize)this.picIcon).BeginInit();
			this.SuspendLayout();
			//
			// contextMenuStrip
			//
			this.contextMenuStrip.Items.AddRange(new ToolStripItem[] { this.copyToolStripMenuItem });
			this.contextMenuStrip.Name = "contextMenuStrip";
			this.contextMenuStrip.Size = new Size(122, 26);
			this.contextMenuStrip.Opening += new CancelEventHandler(this.contextMenuStrip_Opening);
			//
			// copyToolStripMenuItem
			//
			this.copyToolStripMenuItem.Name = "copyToolStripMenuItem";
			this.copyToolStripMenuItem.Size = new Size(121, 22);
			this.copyToolStripMenuItem.Text = "Kopieren";
			this.copyToolStripMenuItem.Click += new EventHandler(this.copyToolStripMenuItem_Click);
			//
			// pnlNavigate
			//
			this.pnlNavigate.BackColor = SystemColors.Control;
			this.pnlNavigate.BorderStyle = BorderStyle.FixedSingle;
			this.pnlNavigate.Controls.Add(this.cmdHelp);
			this.pnlNavigate.Controls.Add(this.cmdButtonA);
			this.pnlNavigate.Controls.Add(this.cmdButtonB);
			this.pnlNavigate.Dock = DockStyle.Bottom;
			this.pnlNavigate.Location = new Point(0, 238);
			this.pnlNavigate.Name = "pnlNavigate";
			this.pnlNavigate.Size = new Size(440, 43);
			this.pnlNavigate.TabIndex = 22;
			//
			// cmdHelp
			//
			this.cmdHelp.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			this.cmdHelp.BackColor = SystemColors.Control;
			this.cmdHelp.Cursor = Cursors.Default;
			this.cmdHelp.ForeColor = SystemColors.ControlText;
			this.cmdHelp.Location = new Point(12, 9);
			this.cmdHelp.Name = "cmdHelp";
			this.cmdHelp.RightToLeft = RightToLeft.No;
			this.cmdHelp.Size = new Size(81, 25);
			this.cmdHelp.TabIndex = 21;
			this.cmdHelp.Tag = "403";
			this.cmdHelp.Text = "Help";
			this.cmdHelp.UseVisualStyleBackColor = false;
			this.cmdHelp.ValueType = ExtendedButton.ButtonType.Help;
			//
			// cmdButtonA
			//
			this.cmdButtonA.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.cmdButtonA.BackColor = SystemColors.Control;
			this.cmdButtonA.Cursor = Cursors.Default;
			this.cmdButtonA.ForeColor = SystemColors.ControlText;
			this.cmdButtonA.Location = new Point(258, 9);
			this.cmdButtonA.Name = "cmdButtonA";
			this.cmdButtonA.RightToLeft = RightToLeft.No;
			this.cmdButtonA.Size = new Size(81, 25);
			this.cmdButtonA.TabIndex = 19;
			this.cmdButtonA.Tag = "401";
			this.cmdButtonA.Text = "&OK";
			this.cmdButtonA.UseVisualStyleBackColor = false;
			this.cmdButtonA.ValueType = ExtendedButton.ButtonType.None;
			this.cmdButtonA.Click += new EventHandler(this.cmdButtonA_Click);
			//
			// cmdButtonB
			//
			this.cmdButtonB.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
			this.cmdButtonB.BackColor = SystemColors.Control;
			this.cmdButtonB.Cursor = Cursors.Default;
			this.cmdButtonB.ForeColor = SystemColors.ControlText;
			this.cmdButtonB.Location = new Point(345, 9);
			this.cmdButtonB.Name = "cmdButtonB";
			this.cmdButtonB.RightToLeft = RightToLeft.No;
			this.cmdButtonB.Size = new Size(81, 25);
			this.cmdButtonB.TabIndex = 20;
			this.cmdButtonB.Tag = "404";
			this.cmdButtonB.Text = "&Abbrechen";
			this.cmdButtonB.UseVisualStyleBackColor = false;
			this.cmdButtonB.ValueType = ExtendedButton.ButtonType.None;
			this.cmdButtonB.Click += new EventHandler(this.cmdButtonB_Click);
			//
			// pnlInfo
			//
			this.pnlInfo.BorderStyle = BorderStyle.FixedSingle;
			this.pnlInfo.Controls.Add(this.picIcon2);
			this.pnlInfo.Controls.Add(this.picIcon);
			this.pnlInfo.Controls.Add(this.chkOption);
			this.pnlInfo.Controls.Add(this.lblInfo);
			this.pnlInfo.Controls.Add(this.rtbDescription);
			this.pnlInfo.Dock = DockStyle.Fill;
			this.pnlInfo.Location = new Point(0, 0);
			this.pnlInfo.Name = "pnlInfo";
			this.pnlInfo.Size = new Size(440, 238);
			this.pnlInfo.TabIndex = 23;
			//
			// picIcon2
			//
			this.picIcon2.BackColor = Color.Transparent;
			this.picIcon2.Location = new Point(5, 104);
			this.picIcon2.Name = "picIcon2";
			this.picIcon2.Size = new Size(32, 32);
			this.picIcon2.TabIndex = 25;
			this.picIcon2.TabStop = false;
			//
			// picIcon
			//
			this.picIcon.BackColor = Color.Transparent;
			this.picIcon.Location = new Point(5, 29);
			this.picIcon.Name = "picIcon";
			this.picIcon.Size = new Size(32, 32);
			this.picIcon.TabIndex = 24;
			this.picIcon.TabStop = false;
			//
			// chkOption
			//
			this.chkOption.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
			this.chkOption.AutoSize = true;
			this.chkOption.Location = new Point(13, 212);
			this.chkOption.Name = "chkOption";
			this.chkOption.Size = new Size(64, 17);
			this.chkOption.TabIndex = 23;
			this.chkOption.Text = "Anzeige";
			this.chkOption.UseVisualStyleBackColor = true;
			this.chkOption.Visible = false;
			//
			// lblInfo
			//
			this.lblInfo.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
			this.lblInfo.AutoEllipsis = true;
			this.lblInfo.CausesValidation = false;
			this.lblInfo.Location = new Point(12, 7);
			this.lblInfo.Name = "lblInfo";
			this.lblInfo.Size = new Size(413, 18);
			this.lblInfo.TabIndex = 22;
			this.lblInfo.Text = "Information";
			//
			// rtbDescription
			//
			this.rtbDescription.BackColor = SystemColors.Control;
			this.rtbDescription.ContextMenuStrip = this.contextMenuStrip;
			this.rtbDescription.EnableAutoDragDrop = true;
			this.rtbDescription.Location = new Point(12, 28);
			this.rtbDescription.Name = "rtbDescription";
			this.rtbDescription.ReadOnly = true;
			this.rtbDescription.Size = new Size(413, 176);
			this.rtbDescription.TabIndex = 21;
			this.rtbDescription.Text = "";
			//
			// iglIcons
			//
			this.iglIcons.ImageStream = (ImageListStreamer)resources.GetObject("iglIcons.ImageStream");
			this.iglIcons.TransparentColor = Color.Transparent;
			this.iglIcons.Images.SetKeyName(0, "error");
			this.iglIcons.Images.SetKeyName(1, "info");
			this.iglIcons.Images.SetKeyName(2, "question");
			this.iglIcons.Images.SetKeyName(3, "warning");
			//
			// ExtendedDialog
			//
			this.ClientSize = new Size(440, 281);
			this.Controls.Add(this.pnlInfo);
			this.Controls.Add(this.pnlNavigate);
			this.Icon = (Icon)resources.GetObject("$this.Icon");
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.MinimumSize = new Size(350, 250);
			this.Name = "ExtendedDialog";
			this.StartPosition = FormStartPosition.CenterScreen;
			this.Shown += new EventHandler(this.ExtendedDialog_Shown);
			this.FormClosing += new FormClosingEventHandler(this.ExtendedDialog_FormClosing);
			this.Resize += new EventHandler(this.ExtendedDialog_Resize);
			this.ResizeEnd += new EventHandler(this.ExtendedDialog_ResizeEnd);
			this.contextMenuStrip.ResumeLayout(false);
			this.pnlNavigate.ResumeLayout(false);
			this.pnlInfo.ResumeLayout(false);
			this.pnlInfo.PerformLayout();
			((ISupportInitialize)this.picIcon2).EndInit();
			((ISupportInitialize)this.picIcon).EndInit();
			this.ResumeLayout(false);
		}

		#endregion Designer
	}
}
