/*
 * Provides a user control with OK, Cancel and Help buttons anchored to its bottom-right corner.
 * The buttons are public fields, so outside code can attach their handlers.
 */
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
	/// <summary>
	/// Summary description for DataUpdateControl.
	/// </summary>
	public class ExtendedDataUpdateControl : UserControl
	{
		/// <summary> 
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components;
		public Button cmdHelp;
		public Button cmdCancel;
		public Button cmdOK;
		
		public ExtendedDataUpdateControl()
		{
			//This call is required by the Windows.Forms Designer.
			InitializeComponent();
		}
		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// components is null unless designer code assigns it.
			if (disposing && components != null)
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}
		
		private void InitializeComponent()
		{
			this.cmdHelp = new System.Windows.Forms.Button();
			this.cmdCancel = new System.Windows.Forms.Button();
			this.cmdOK = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// cmdHelp
			// 
			this.cmdHelp.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.cmdHelp.BackColor = SystemColors.Control;
			this.cmdHelp.Cursor = Cursors.Default;
			this.cmdHelp.ForeColor = SystemColors.ControlText;
			this.cmdHelp.Location = new System.Drawing.Point(269, 249);
			this.cmdHelp.Name = "cmdHelp";
			this.cmdHelp.RightToLeft = RightToLeft.No;
			this.cmdHelp.Size = new System.Drawing.Size(81, 25);
			this.cmdHelp.TabIndex = 165;
			this.cmdHelp.Tag = "";
			this.cmdHelp.Text = "&Hilfe";
			this.cmdHelp.UseVisualStyleBackColor = false;
			// 
			// cmdCancel
			// 
			this.cmdCancel.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.cmdCancel.BackColor = SystemColors.Control;
			this.cmdCancel.Cursor = Cursors.Default;
			this.cmdCancel.ForeColor = SystemColors.ControlText;
			this.cmdCancel.Location = new System.Drawing.Point(182, 249);
			this.cmdCancel.Name = "cmdCancel";
			this.cmdCancel.RightToLeft = RightToLeft.No;
			this.cmdCancel.Size = new System.Drawing.Size(81, 25);
			this.cmdCancel.TabIndex = 164;
			this.cmdCancel.Tag = "";
			this.cmdCancel.Text = "&Abbrechen";
			this.cmdCancel.UseVisualStyleBackColor = false;
			// 
			// cmdOK
			// 
			this.cmdOK.Anchor = (AnchorStyles)(AnchorStyles.Bottom | AnchorStyles.Right);
			this.cmdOK.BackColor = SystemColors.Control;
			this.cmdOK.Cursor = Cursors.Default;
			this.cmdOK.ForeColor = SystemColors.ControlText;
			this.cmdOK.Location = new System.Drawing.Point(95, 249);
			this.cmdOK.Name = "cmdOK";
			this.cmdOK.RightToLeft = RightToLeft.No;
			this.cmdOK.Size = new System.Drawing.Size(81, 25);
			this.cmdOK.TabIndex = 163;
			this.cmdOK.Tag = "";
			this.cmdOK.Text = "OK";
			this.cmdOK.UseVisualStyleBackColor = false;
			// 
			// ExtendedDataUpdateControl
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.Controls.Add(this.cmdHelp);
			this.Controls.Add(this.cmdCancel);
			this.Controls.Add(this.cmdOK);
			this.Name = "ExtendedDataUpdateControl";
			this.Size = new System.Drawing.Size(355, 280);
			this.ResumeLayout(false);
		}
	}
}
