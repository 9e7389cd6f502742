using System;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.DataQuery
{
    /// <summary>
    /// The program's texts by number (StringRes&lt;language&gt;.resx; DE when the language has no table):
    /// a label, button or form gets the text of its Tag, a combo or text box gets it as tool tip.
    /// </summary>
    class Resource
    {
        ResourceManager m_rm;
        ToolTip m_toolTip;

        public Resource(string languageKey, ToolTip toolTip)
        {
            string name = "Belnotor.Applications.PMplus.DataQuery.StringRes" + languageKey;
            if (typeof(Resource).Assembly.GetManifestResourceInfo(name + ".resources") == null)
                name = "Belnotor.Applications.PMplus.DataQuery.StringResDE";
            m_rm = new ResourceManager(name, typeof(Resource).Assembly);
            m_toolTip = toolTip;
        }

        public void ResValues(Control ctl)
        {
            string text = m_rm.GetString(Convert.ToString(ctl.Tag));
            if (text == null)
                return;
            if (ctl is ComboBox || ctl is TextBox)
                m_toolTip.SetToolTip(ctl, text);
            else
                ctl.Text = text;
        }

        public string GetResString(int id)
        {
            return m_rm.GetString(id.ToString());
        }
    }
}
