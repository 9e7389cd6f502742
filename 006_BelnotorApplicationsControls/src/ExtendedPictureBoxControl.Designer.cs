namespace Belnotor.Applications.Controls
{
    partial class ExtendedPictureBoxControl
    {
        /// <summary> 
        /// Erforderliche Designervariable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary> 
        /// Verwendete Ressourcen bereinigen.
        /// </summary>
        /// <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Vom Komponenten-Designer generierter Code

        /// <summary> 
        /// Erforderliche Methode für die Designerunterstützung.
        /// Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
        /// </summary>
        private void InitializeComponent()
        {
            this.pnlPictureBox = new System.Windows.Forms.Panel();
            this.cboPicBoxItems = new System.Windows.Forms.ComboBox();
            this.lblTextbox = new System.Windows.Forms.Label();
            this.lblListbox = new System.Windows.Forms.Label();
            this.lblDiscription = new System.Windows.Forms.Label();
            this.pbxPreview = new System.Windows.Forms.PictureBox();
            this.txtControl = new System.Windows.Forms.TextBox();
            this.txtImage = new System.Windows.Forms.TextBox();
            this.pnlPictureBox.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbxPreview)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlPictureBox
            // 
            this.pnlPictureBox.AutoSize = true;
            this.pnlPictureBox.Controls.Add(this.cboPicBoxItems);
            this.pnlPictureBox.Controls.Add(this.lblTextbox);
            this.pnlPictureBox.Controls.Add(this.lblListbox);
            this.pnlPictureBox.Controls.Add(this.lblDiscription);
            this.pnlPictureBox.Controls.Add(this.pbxPreview);
            this.pnlPictureBox.Controls.Add(this.txtControl);
            this.pnlPictureBox.Controls.Add(this.txtImage);
            this.pnlPictureBox.Dock = System.Windows.Forms.DockStyle.Fill;
            this.pnlPictureBox.Location = new System.Drawing.Point(0, 0);
            this.pnlPictureBox.Name = "pnlPictureBox";
            this.pnlPictureBox.Size = new System.Drawing.Size(282, 431);
            this.pnlPictureBox.TabIndex = 2;
            // 
            // cboPicBoxItems
            // 
            this.cboPicBoxItems.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.cboPicBoxItems.FormattingEnabled = true;
            this.cboPicBoxItems.Location = new System.Drawing.Point(3, 180);
            this.cboPicBoxItems.Name = "cboPicBoxItems";
            this.cboPicBoxItems.Size = new System.Drawing.Size(276, 21);
            this.cboPicBoxItems.TabIndex = 7;
            this.cboPicBoxItems.SelectionChangeCommitted += new System.EventHandler(this.cboPicBoxItems_SelectionChangeCommitted);
            // 
            // lblTextbox
            // 
            this.lblTextbox.AutoSize = true;
            this.lblTextbox.Location = new System.Drawing.Point(3, 211);
            this.lblTextbox.Name = "lblTextbox";
            this.lblTextbox.Size = new System.Drawing.Size(75, 13);
            this.lblTextbox.TabIndex = 4;
            this.lblTextbox.Text = "Beschreibung:";
            // 
            // lblListbox
            // 
            this.lblListbox.AutoSize = true;
            this.lblListbox.Location = new System.Drawing.Point(3, 164);
            this.lblListbox.Name = "lblListbox";
            this.lblListbox.Size = new System.Drawing.Size(50, 13);
            this.lblListbox.TabIndex = 4;
            this.lblListbox.Text = "Auswahl:";
            // 
            // lblDiscription
            // 
            this.lblDiscription.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom)
            | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.lblDiscription.AutoSize = true;
            this.lblDiscription.Location = new System.Drawing.Point(3, 229);
            this.lblDiscription.Name = "lblDiscription";
            this.lblDiscription.Size = new System.Drawing.Size(10, 13);
            this.lblDiscription.TabIndex = 3;
            this.lblDiscription.Text = "-";
            // 
            // pbxPreview
            // 
            this.pbxPreview.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Left)
            | System.Windows.Forms.AnchorStyles.Right)));
            this.pbxPreview.Location = new System.Drawing.Point(3, 0);
            this.pbxPreview.Name = "pbxPreview";
            this.pbxPreview.Size = new System.Drawing.Size(276, 152);
            this.pbxPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage;
            this.pbxPreview.TabIndex = 1;
            this.pbxPreview.TabStop = false;
            // 
            // txtControl
            // 
            this.txtControl.Font = new System.Drawing.Font("Microsoft Sans Serif", 3.75F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
            this.txtControl.Location = new System.Drawing.Point(6, 184);
            this.txtControl.Name = "txtControl";
            this.txtControl.Size = new System.Drawing.Size(6, 13);
            this.txtControl.TabIndex = 5;
            // 
            // txtImage
            // 
            this.txtImage.Location = new System.Drawing.Point(57, 53);
            this.txtImage.Name = "txtImage";
            this.txtImage.Size = new System.Drawing.Size(10, 20);
            this.txtImage.TabIndex = 6;
            this.txtImage.TextChanged += new System.EventHandler(this.txtImage_TextChanged);
            // 
            // ExtendedPictureBoxControl
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlPictureBox);
            this.Name = "ExtendedPictureBoxControl";
            this.Size = new System.Drawing.Size(282, 431);
            this.pnlPictureBox.ResumeLayout(false);
            this.pnlPictureBox.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pbxPreview)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion

        private System.Windows.Forms.Panel pnlPictureBox;
        private System.Windows.Forms.PictureBox pbxPreview;
        private System.Windows.Forms.Label lblDiscription;
        private System.Windows.Forms.Label lblListbox;
        private System.Windows.Forms.Label lblTextbox;
        private System.Windows.Forms.TextBox txtControl;
        private System.Windows.Forms.TextBox txtImage;
        private System.Windows.Forms.ComboBox cboPicBoxItems;
    }
}
