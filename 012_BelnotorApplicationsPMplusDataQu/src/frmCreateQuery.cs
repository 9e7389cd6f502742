/*
 * Builds a modal dialog in code with two checked lists that hold the same field names, one for
 * view fields and one for filter fields. Texts come from Resource by each control's Tag. After OK
 * the checked names are collected in list order and passed to ConfigData together with the config
 * id.
 */
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.DataQuery
{
    /// <summary>
    /// Creates a saved query for a config: the user ticks the view fields and the filter fields of
    /// the table; OK adds them to PMplusQueryData.xml (ConfigData.AddQueryData).
    /// </summary>
    class frmCreateQuery : Form
    {
        CheckedListBox lstView = new CheckedListBox();
        CheckedListBox lstFilter = new CheckedListBox();

        public void StartQueryForm(string languageKey, string configPath, Dictionary<string, string> fieldList, int configId)
        {
            Resource res = new Resource(languageKey, new ToolTip());
            Label lblView = new Label { Tag = "2393", Location = new Point(10, 10), AutoSize = true };
            Label lblFilter = new Label { Tag = "2394", Location = new Point(220, 10), AutoSize = true };
            Button cmdOK = new Button { Tag = "2301", Location = new Point(220, 240), DialogResult = DialogResult.OK };
            Button cmdCancel = new Button { Tag = "2302", Location = new Point(320, 240), DialogResult = DialogResult.Cancel };
            lstView.SetBounds(10, 30, 200, 200);
            lstFilter.SetBounds(220, 30, 200, 200);
            // Only the keys of fieldList are shown; its values are not used here.
            foreach (string fld in fieldList.Keys)
            {
                lstView.Items.Add(fld);
                lstFilter.Items.Add(fld);
            }
            Tag = "2392";
            ClientSize = new Size(430, 275);
            Controls.AddRange(new Control[] { lblView, lblFilter, lstView, lstFilter, cmdOK, cmdCancel });
            // The two lists have no Tag and are left out, so they get neither text nor tool tip.
            foreach (Control ctl in new Control[] { this, lblView, lblFilter, cmdOK, cmdCancel })
                res.ResValues(ctl);

            // Cancel or closing the window leaves the query file untouched.
            if (ShowDialog() == DialogResult.OK)
            {
                List<string> viewFlds = new List<string>();
                List<string> filterFlds = new List<string>();
                foreach (object itm in lstView.CheckedItems)
                    viewFlds.Add(itm.ToString());
                foreach (object itm in lstFilter.CheckedItems)
                    filterFlds.Add(itm.ToString());

                ConfigData cfData = new ConfigData(configPath);
                // Because of short-circuiting, AddQueryData runs only when ReadQueryData returns
                // false, and WriteQueryData runs only when both return false.
                if (!cfData.ReadQueryData() && !cfData.AddQueryData(configId, viewFlds, filterFlds))
                    cfData.WriteQueryData();
            }
        }
    }
}
