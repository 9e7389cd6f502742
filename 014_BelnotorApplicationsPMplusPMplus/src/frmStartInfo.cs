/*
 * Builds the start-information dialog in its constructor from a video path and an information
 * link. It enables or hides the matching controls and replaces the label and video-button texts
 * with resource texts when they are found. The video button and the link both hand their stored
 * value to ExtendedLabelMenuItem.StartDocument.
 */
using System;
using System.Drawing;
using System.IO;
using System.Resources;
using System.Windows.Forms;
using Belnotor.Applications.Controls;

namespace Belnotor.Applications.PMplus.PMplusIntro
{
  /// <summary>
  /// The start information that frmIntro opens on autostart: it offers the introduction video and
  /// the information link. Texts come from the intro's resources ("str" + language + Tag).
  /// </summary>
  public class frmStartInfo : Form
  {
    /// <summary>
    /// Set once by the constructor and read by the click handlers.
    /// </summary>
    private String m_videoFile = String.Empty;
    private String m_infoLink = String.Empty;
    private Label lblVideoQuest;
    private Button cmdVideo;
    private LinkLabel lnkInfo;
    private Button cmdClose;

    public frmStartInfo(String lang, String videoFile, String infoLink, ResourceManager rm)
    {
      m_videoFile = videoFile;
      m_infoLink = infoLink;

      this.lblVideoQuest = new Label();
      this.cmdVideo = new Button();
      this.lnkInfo = new LinkLabel();
      this.cmdClose = new Button();

      this.lblVideoQuest.Location = new Point(12, 12);
      this.lblVideoQuest.Size = new Size(330, 40);
      this.lblVideoQuest.Tag = "10205";
      this.lblVideoQuest.Text = "Zu PM+ gibt es ein Einführungsvideo.";

      this.cmdVideo.Location = new Point(12, 58);
      this.cmdVideo.Name = "cmdVideo";
      this.cmdVideo.Size = new Size(160, 25);
      this.cmdVideo.Tag = "10206";
      this.cmdVideo.Text = "Video ansehen";
      // A video path that is no file (none configured gives the program folder) disables it.
      this.cmdVideo.Enabled = File.Exists(m_videoFile);
      this.cmdVideo.Click += new EventHandler(this.cmdVideo_Click);

      this.lnkInfo.Location = new Point(12, 92);
      this.lnkInfo.Name = "lnkInfo";
      this.lnkInfo.Size = new Size(330, 20);
      this.lnkInfo.Text = m_infoLink;
      // An empty link hides the link label; the text shown is the link itself.
      this.lnkInfo.Visible = (m_infoLink != String.Empty);
      this.lnkInfo.LinkClicked += new LinkLabelLinkClickedEventHandler(this.lnkInfo_LinkClicked);

      // Clicking it ends a modal showing with OK, and AcceptButton maps Enter to it.
      this.cmdClose.DialogResult = DialogResult.OK;
      this.cmdClose.Location = new Point(267, 120);
      this.cmdClose.Name = "cmdClose";
      this.cmdClose.Text = "Schließen";

      this.AcceptButton = this.cmdClose;
      this.ClientSize = new Size(354, 155);
      this.Controls.AddRange(new Control[] { this.lblVideoQuest, this.cmdVideo, this.lnkInfo, this.cmdClose });
      this.FormBorderStyle = FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "frmStartInfo";
      this.StartPosition = FormStartPosition.CenterParent;
      this.Text = "PM+ Start";

      // Only these two controls are translated; the link text and the close button keep the texts
      // set above.
      foreach (Control ctl in new Control[] { this.lblVideoQuest, this.cmdVideo })
      {
        // A missing text keeps the designer text.
        String xText = rm.GetString("str" + lang + ctl.Tag.ToString());
        if (!String.IsNullOrEmpty(xText))
        {
          // ResValue cuts at the first '|', so "Watch|Opens the video" sets "Watch"; the part
          // after it is not used here.
          ctl.Text = new ResValue(xText).TesValueText;
        }
      }
    }

    private void cmdVideo_Click(object sender, EventArgs e)
    {
      // The button is clickable only if the file existed when the form was built.
      ExtendedLabelMenuItem.StartDocument(m_videoFile);
    }

    private void lnkInfo_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
    {
      ExtendedLabelMenuItem.StartDocument(m_infoLink);
    }
  }
}
