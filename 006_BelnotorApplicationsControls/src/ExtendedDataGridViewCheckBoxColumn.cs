/*
 * A checkbox grid column with two extra settings: a flag for whether null is allowed and a
 * resource key. Clone copies both, so copies made by the grid keep them.
 */
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedDataGridViewCheckBoxColumn : DataGridViewCheckBoxColumn, IDataGridViewCommonColumn
    {
        private bool m_allowedNull = true;
        private string m_ressoureTag = string.Empty;

        public bool AllowedNull
        {
            get { return m_allowedNull; }
            set { m_allowedNull = value; }
        }

        /// <summary>Gibt den Schlüssel für die Ressource im Feld an</summary>
        public string RessoureTag
        {
            get { return m_ressoureTag; }
            set { m_ressoureTag = value; }
        }

        public override object Clone()
        {
            // base.Clone copies only the standard column settings, so the two fields added by this
            // class are copied explicitly below.
            ExtendedDataGridViewCheckBoxColumn ret = (ExtendedDataGridViewCheckBoxColumn)base.Clone();

            if (ret != null)
            {
                ret.m_allowedNull = m_allowedNull;
                ret.m_ressoureTag = m_ressoureTag;
            }

            return ret;
        }
    }
}
