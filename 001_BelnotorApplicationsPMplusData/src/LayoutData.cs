/*
 * Builds a DataTable of layouts with six string columns and fills it with one row per LayoutItem.
 * Either GenerateLayoutDt or the string constructor must run before FillLayoutDt, which otherwise
 * does nothing and returns false. Both methods show an error message box and return true when an
 * exception is caught.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Common;

namespace Belnotor.Applications.PMplus.Data
{
    public class LayoutData
    {
        private DataTable m_layoutDt;

        /// <summary>
        /// The table stays null with this constructor until GenerateLayoutDt is called or LayoutDt
        /// is assigned.
        /// </summary>
        public LayoutData()
        {
        }

        public LayoutData(string dtName)
        {
            GenerateLayoutDt(dtName);
        }

        public DataTable LayoutDt
        {
            get { return m_layoutDt; }
            set { m_layoutDt = value; }
        }

        public bool GenerateLayoutDt(string dtName)
        {
            bool retVal = false;
            try
            {
                // A new table replaces the old one, so any rows already held are dropped.
                m_layoutDt = new DataTable(dtName);
                m_layoutDt.Columns.Add("handle", typeof(System.String));
                m_layoutDt.Columns.Add("designation", typeof(System.String));
                m_layoutDt.Columns.Add("format", typeof(System.String));
                m_layoutDt.Columns.Add("alignment", typeof(System.String));
                m_layoutDt.Columns.Add("printer", typeof(System.String));
                m_layoutDt.Columns.Add("plotstyle", typeof(System.String));
            }
            catch 
            {
                retVal = true;
                MessageBox.Show("Fehler bei der Erstellung der Layout-Tabelle!", "PM+ Layout-daten",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return retVal;
        }


        /// <summary>
        /// Rows are appended in the dictionary's value order and the keys are ignored, so calling
        /// this twice duplicates every layout. Size goes into "format" and Plotter into "printer".
        /// A null dictionary or a failure partway shows the message box, and rows added before the
        /// failure remain in the table.
        /// </summary>
        public bool FillLayoutDt(Dictionary<string, LayoutItem> layItems)
        {
            bool retVal = false;
            try
            {
                if (m_layoutDt != null)
                {
                    foreach (LayoutItem lay in layItems.Values)
                    {
                        DataRow dr = m_layoutDt.NewRow();
                        dr["handle"] = lay.Handle;
                        dr["designation"] = lay.Designation;
                        dr["format"] = lay.Size;
                        dr["alignment"] = lay.Alignment;
                        dr["printer"] = lay.Plotter;
                        dr["plotstyle"] = lay.Plotstyle;
                        m_layoutDt.Rows.Add(dr);
                    }
                    // AcceptChanges runs only after every row was added, so on failure the added
                    // rows stay in the Added state.
                    m_layoutDt.AcceptChanges();
                }
            }
            catch
            {
                retVal = true;
                MessageBox.Show("Fehler bei der Erstellung der Layout-Tabelle!", "PM+ Layout-daten",
                                                MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            return retVal;
        }
    }
}
