/*
 * Builds a fixed-size about dialog entirely in its constructor: three labels and an OK button,
 * with the version label filled from the running assembly's version.
 */
using System;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.PMplusIntro
{
  /// <summary>
  /// The "Info" window of the start page: product, version and maker.
  /// </summary>
  public class frmAbout : Form
  {
    private Label lblProduct;
    private Label lblVersion;
    private Label lblCompany;
    private Button cmdOK;

    public frmAbout()
    {
      this.lblProduct = new Label();
      this.lblVersion = new Label();
      this.lblCompany = new Label();
      this.cmdOK = new Button();

      this.lblProduct.Font = new Font("Arial", 12F, FontStyle.Bold);
      this.lblProduct.Location = new Point(12, 12);
      this.lblProduct.Size = new Size(270, 25);
      this.lblProduct.Text = "PM+ Start";

      this.lblVersion.Location = new Point(12, 42);
      this.lblVersion.Size = new Size(270, 20);
      this.lblVersion.Text = "Version " + Assembly.GetExecutingAssembly().GetName().Version.ToString();

      this.lblCompany.Location = new Point(12, 64);
      this.lblCompany.Size = new Size(270, 20);
      this.lblCompany.Text = "Ing.-Büro Muster";

      // With DialogResult set, clicking OK closes the dialog when it is shown modally, and
      // AcceptButton lets Enter press it.
      this.cmdOK.DialogResult = DialogResult.OK;
      this.cmdOK.Location = new Point(207, 92);
      this.cmdOK.Name = "cmdOK";
      this.cmdOK.Text = "OK";

      this.AcceptButton = this.cmdOK;
      this.ClientSize = new Size(294, 127);
      this.Controls.AddRange(new Control[] { this.lblProduct, this.lblVersion, this.lblCompany, this.cmdOK });
      this.FormBorderStyle = FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "frmAbout";
      // CenterParent takes effect when the form is shown with ShowDialog.
      this.StartPosition = FormStartPosition.CenterParent;
      this.Text = "Info über PM+";
    }
  }
}
