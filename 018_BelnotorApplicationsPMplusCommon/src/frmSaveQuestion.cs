/*
 * A fixed-size question dialog that asks whether to save changes and reports the answer through
 * ReturnValue. The constructor fills the three button texts from fixed resource ids, and the title
 * and question from ids the caller passes. Each button stores its SaveAction and closes the form,
 * so callers read ReturnValue after the dialog has closed. HideCancelButton and DisabledButton
 * adjust the dialog after construction.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.Common
{
    /// -----------------------------------------------------------
    /// <summary>
    /// Frage "vor dem Speichern" beim öffnen
    /// </summary>
    /// -----------------------------------------------------------
    public class frmSaveQuestion : System.Windows.Forms.Form
    {
        /// <summary>
        /// The aliases share values, so Ja, yes and SaveChanges all equal save. Two aliases of one
        /// value can't both be case labels in the same switch.
        /// </summary>
        public enum SaveAction
        {
            cancel = 0,
            save = 1,
            nosave = 2,
            // Names used by the add-in's callers
            Abbruch = cancel,
            Ja = save,
            yes = save,
            SaveChanges = save,
            Nein = nosave,
            SaveNoChange = nosave
        }
        /// <summary>
        /// Starts as 0, which is cancel. Closing the window without a button therefore reports
        /// cancel unless ReturnValue was set beforehand.
        /// </summary>
        private SaveAction m_returnValue;

        /// <summary>
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;
        public System.Windows.Forms.Button cmdSave;
        public System.Windows.Forms.Button cmdNoSave;
        private System.Windows.Forms.Label lblQuestion;
        private System.Windows.Forms.PictureBox picQuestion;
        public System.Windows.Forms.Button cmdCancel;

        public frmSaveQuestion(Resource resMan, int resTitle, int resCaption)
		{
			//
			// Erforderlich für die Windows Form-Designerunterstützung
			//
			InitializeComponent();

            cmdCancel.Text = resMan.GetResStringValue(700);
            cmdSave.Text = resMan.GetResStringValue(701);
            cmdNoSave.Text = resMan.GetResStringValue(702);
            this.Text = resMan.GetResStringValue(resTitle);
            lblQuestion.Text = resMan.GetResStringValue(resCaption);

            // The constructor always shows the cancel button at the three-button width.
            // HideCancelButton must be called after construction to get the narrower layout.
            cmdCancel.Visible = true;
            this.Width = 350;
            lblQuestion.Width = 253;
		}

        public SaveAction ReturnValue
        {
            get { return this.m_returnValue; }
            set { this.m_returnValue = value; }
        }

        public void HideCancelButton()
        {
            cmdCancel.Visible = false;
            // The form shrinks from 350 to 263 and the label from 253 to 168, which drops the 87
            // pixels freed by the hidden button.
            this.Width = 263;
            lblQuestion.Width = 168;
        }

        /// <summary>
        /// Aliases resolve to the same three cases. Any other value changes nothing, and a disabled
        /// button stays disabled for the life of the form.
        /// </summary>
        public void DisabledButton(SaveAction savAct)
        {
            switch(savAct)
            {
                case SaveAction.save:
                    cmdSave.Enabled = false;
                    break;
                case SaveAction.nosave:
                    cmdNoSave.Enabled = false;
                    break;
                case SaveAction.cancel:
                    cmdCancel.Enabled = false;
                    break;
            }
        }
        private void cmdSave_Click(object sender, EventArgs e)
        {
            // The value is set before Close, so it is already in place when the caller reads it
            // after the dialog ends.
            this.m_returnValue = SaveAction.save;
            this.Close();
        }

		private void cmdNoSave_Click(object sender, EventArgs e)
		{
			this.m_returnValue = SaveAction.nosave;
			this.Close();
		}

		private void cmdCancel_Click(object sender, EventArgs e)
		{
			this.m_returnValue = SaveAction.cancel;
			this.Close();
		}

		/// <summary>
		/// Verwendete Ressourcen bereinigen.
		/// </summary>
		/// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
		protected override void Dispose(bool disposing)
		{
			if(disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Vom Windows Form-Designer generierter Code

		/// <summary>
		/// Erforderliche Methode für die Designerunterstützung.
		/// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmSaveQuestion));
			this.cmdSave = new System.Windows.Forms.Button();
			this.cmdNoSave = new System.Windows.Forms.Button();
			this.lblQuestion = new System.Windows.Forms.Label();
			this.picQuestion = new System.Windows.Forms.PictureBox();
			this.cmdCancel = new System.Windows.Forms.Button();
			((System.ComponentModel.ISupportInitialize)(this.picQuestion)).BeginInit();
			this.SuspendLayout();
			//
			// cmdSave
			//
			this.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.cmdSave.BackColor = System.Drawing.SystemColors.Control;
			this.cmdSave.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdSave.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdSave.Location = new System.Drawing.Point(22, 85);
			this.cmdSave.Name = "cmdSave";
			this.cmdSave.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdSave.Size = new System.Drawing.Size(81, 25);
			this.cmdSave.TabIndex = 49;
			this.cmdSave.Tag = "401";
			this.cmdSave.Text = "&Speichern";
			this.cmdSave.UseVisualStyleBackColor = false;
			this.cmdSave.Click += new System.EventHandler(this.cmdSave_Click);
			//
			// cmdNoSave
			//
			this.cmdNoSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.cmdNoSave.BackColor = System.Drawing.SystemColors.Control;
			this.cmdNoSave.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdNoSave.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdNoSave.Location = new System.Drawing.Point(109, 85);
			this.cmdNoSave.Name = "cmdNoSave";
			this.cmdNoSave.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdNoSave.Size = new System.Drawing.Size(115, 25);
			this.cmdNoSave.TabIndex = 50;
			this.cmdNoSave.Tag = "404";
			this.cmdNoSave.Text = "&Nicht speichern";
			this.cmdNoSave.UseVisualStyleBackColor = false;
			this.cmdNoSave.Click += new System.EventHandler(this.cmdNoSave_Click);
			//
			// lblQuestion
			//
			this.lblQuestion.Location = new System.Drawing.Point(69, 9);
			this.lblQuestion.Name = "lblQuestion";
			this.lblQuestion.Size = new System.Drawing.Size(253, 61);
			this.lblQuestion.TabIndex = 51;
			this.lblQuestion.Text = "Änderungen speichern?";
			this.lblQuestion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
			//
			// picQuestion
			//
			this.picQuestion.Image = (System.Drawing.Image)(resources.GetObject("picQuestion.Image"));
			this.picQuestion.Location = new System.Drawing.Point(12, 23);
			this.picQuestion.Name = "picQuestion";
			this.picQuestion.Size = new System.Drawing.Size(42, 35);
			this.picQuestion.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
			this.picQuestion.TabIndex = 52;
			this.picQuestion.TabStop = false;
			//
			// cmdCancel
			//
			this.cmdCancel.Anchor = System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left;
			this.cmdCancel.BackColor = System.Drawing.SystemColors.Control;
			this.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdCancel.Location = new System.Drawing.Point(230, 85);
			this.cmdCancel.Name = "cmdCancel";
			this.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No;
			this.cmdCancel.Size = new System.Drawing.Size(81, 25);
			this.cmdCancel.TabIndex = 50;
			this.cmdCancel.Tag = "404";
			this.cmdCancel.Text = "&Abbrechen";
			this.cmdCancel.UseVisualStyleBackColor = false;
			this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
			//
			// frmSaveQuestion
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(334, 119);
			this.Controls.Add(this.picQuestion);
			this.Controls.Add(this.lblQuestion);
			this.Controls.Add(this.cmdNoSave);
			this.Controls.Add(this.cmdCancel);
			this.Controls.Add(this.cmdSave);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Icon = ((System.Drawing.Icon)(resources.GetObject("$this.Icon")));
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmSaveQuestion";
			this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
			this.Text = "Frage";
			((System.ComponentModel.ISupportInitialize)(this.picQuestion)).EndInit();
			this.ResumeLayout(false);
		}

		#endregion
	}
}
