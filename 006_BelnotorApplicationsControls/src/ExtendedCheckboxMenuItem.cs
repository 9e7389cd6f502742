using System;
using System.Drawing;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Menüpunkt zum Ankreuzen: fetter Titel mit Kontrollkästchen und darunter ein Infotext; Texte über TagMenuItem/TagMenuInfo aus den Ressourcen.</summary>
    public class ExtendedCheckboxMenuItem : UserControl, IExtendedControl
    {
        private CheckBox chkItem = new CheckBox();
        private Label lblInfo = new Label();

        public event EventHandler CheckedChanged;

        public ExtendedCheckboxMenuItem()
        {
            chkItem.Dock = DockStyle.Top;
            chkItem.Font = new Font(Font, FontStyle.Bold);
            chkItem.CheckedChanged += (s, e) => CheckedChanged?.Invoke(this, e);
            lblInfo.Dock = DockStyle.Fill;
            lblInfo.Padding = new Padding(16, 0, 0, 0);
            lblInfo.Click += (s, e) => chkItem.Checked = !chkItem.Checked;
            Controls.Add(lblInfo);
            Controls.Add(chkItem);
            Size = new Size(300, 60);
        }

        public bool Checked
        {
            get { return chkItem.Checked; }
            set { chkItem.Checked = value; }
        }

        public string MenuItemText
        {
            get { return chkItem.Text; }
            set { chkItem.Text = value; }
        }

        public string MenuInfoText
        {
            get { return lblInfo.Text; }
            set { lblInfo.Text = value; }
        }

        public string TagMenuItem { get; set; } = "";
        public string TagMenuInfo { get; set; } = "";

        public bool SetResValues(ResourceManager resManager)
        {
            try
            {
                Common.ResManager = resManager;
                if (TagMenuItem != string.Empty)
                {
                    MenuItemText = Common.GetRestValueByTag(TagMenuItem, MenuItemText);
                }
                if (TagMenuInfo != string.Empty)
                {
                    MenuInfoText = Common.GetRestValueByTag(TagMenuInfo, MenuInfoText);
                }
                return false;
            }
            catch
            {
                return true;
            }
        }
    }
}
