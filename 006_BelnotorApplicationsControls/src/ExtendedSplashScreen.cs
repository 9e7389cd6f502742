using System;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Startbild des Programms: Bild aus den Ressourcen, Titel, Lizenznehmer und Versionstext; schließt sich nach
    /// closeTime Millisekunden oder bei einem Klick, frühestens nach minTicks (100-ns-Schritte).
    /// Die Bedeutung der Argumente ist aus dem einzigen Aufruf gelesen: (10000, 500 * 10000, "500", Bildname, "",
    /// "Beispiel Ingenieurbüro", Benutzer und Firma, "501").
    /// </summary>
    public class ExtendedSplashScreen : Form, IExtendedControl
    {
        private readonly string m_imageName;
        private readonly long m_minTicks;
        private readonly DateTime m_start = DateTime.Now;
        private Timer tmrClose = new Timer();
        private Label lblTitle = new Label();
        private Label lblInfo = new Label();
        private Label lblLicenceTitle = new Label();
        private Label lblLicence = new Label();
        private Label lblVersion = new Label();

        public ExtendedSplashScreen(int closeTime, int minTicks, string titleTag, string imageName, string infoText,
                                    string licenceTitle, string licenceText, string licenceTag)
        {
            m_imageName = imageName;
            m_minTicks = minTicks;
            FormBorderStyle = FormBorderStyle.None;
            StartPosition = FormStartPosition.CenterScreen;
            ShowInTaskbar = false;
            BackColor = Color.SteelBlue;
            ClientSize = new Size(500, 300);
            lblTitle.Tag = titleTag;
            lblTitle.Text = "PM+";
            lblTitle.Font = new Font("Arial", 20, FontStyle.Bold);
            lblTitle.SetBounds(20, 20, 460, 40);
            lblInfo.Text = infoText;
            lblInfo.SetBounds(20, 70, 460, 40);
            lblLicenceTitle.Tag = licenceTag;
            lblLicenceTitle.Text = licenceTitle;
            lblLicenceTitle.SetBounds(20, 230, 460, 20);
            lblLicence.Text = licenceText;
            lblLicence.SetBounds(20, 250, 460, 20);
            lblVersion.AutoSize = true;
            foreach (Label l in new[] { lblTitle, lblInfo, lblLicenceTitle, lblLicence, lblVersion })
            {
                l.BackColor = Color.Transparent;
                l.ForeColor = Color.White;
                l.Click += (s, e) => CloseByUser();
                Controls.Add(l);
            }
            Click += (s, e) => CloseByUser();
            tmrClose.Interval = Math.Max(1, closeTime);
            tmrClose.Tick += (s, e) => { tmrClose.Stop(); Close(); };
            Shown += (s, e) => tmrClose.Start();
        }

        /// <summary>Der angezeigte Versionstext</summary>
        public string VersionText
        {
            get { return lblVersion.Text; }
        }

        public void SetVersionInfo(string versionText, int x, int y, Color color, int fontSize)
        {
            lblVersion.Text = versionText;
            lblVersion.Location = new Point(x, y);
            lblVersion.ForeColor = color;
            lblVersion.Font = new Font("Arial", fontSize);
        }

        /// <summary>Titel und Lizenztext über ihre Tags, das Bild über seinen Namen; true bei Fehler.</summary>
        public bool SetResValues(ResourceManager resManager)
        {
            try
            {
                Common.ResManager = resManager;
                Common.SetControlResStringsbyControl(lblTitle);
                Common.SetControlResStringsbyControl(lblLicenceTitle);
                Image image = string.IsNullOrEmpty(m_imageName) ? null : resManager.GetObject(m_imageName) as Image;
                if (image != null)
                {
                    BackgroundImage = image;
                    BackgroundImageLayout = ImageLayout.Stretch;
                }
                return false;
            }
            catch
            {
                return true;
            }
        }

        private void CloseByUser()
        {
            if ((DateTime.Now - m_start).Ticks >= m_minTicks)
            {
                Close();
            }
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                tmrClose.Dispose();
            }
            base.Dispose(disposing);
        }
    }
}
