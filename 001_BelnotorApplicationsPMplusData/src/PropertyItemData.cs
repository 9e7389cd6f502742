/*
 * Wraps one property item row and sorts its connection rows into sub references and figure
 * references by their ReferenceType value. The constructor stores the row and calls
 * ReadConnectionItems straight away, so both lists exist once it returns. TotalReferences builds a
 * new list on each access from the cached main reference and the sub references, and leaves out
 * figure references.
 */
using System;
using System.Collections.Generic;
using System.Data;

namespace Belnotor.Applications.PMplus.Data
{
    public class PropertyItemData
    {
        private PMplusPropertiesDs.PropertyItemsRow m_itemRow;
        private List<string> m_subRefs;
        private List<string> m_figureRefs;
        private string m_mainRef = string.Empty;

        public PropertyItemData(PMplusPropertiesDs.PropertyItemsRow itemRow)
        {
            m_itemRow = itemRow;
            ReadConnectionItems();
        }

        public PMplusPropertiesDs.PropertyItemsRow PropertyItemRow
        {
            get { return m_itemRow; }
            // Setting a new row keeps the old row's lists and cached main reference until
            // ReadConnectionItems is called again.
            set { m_itemRow = value; }
        }

        public string MainReference
        {
            get { return m_itemRow.Reference; }
        }

        public List<string> SubReferences { get { return m_subRefs; } }
        public List<string> FigureReferences { get { return m_figureRefs; } }
        public List<string> TotalReferences { get { return GetTotalReferences(); } }

        /// <summary>
        /// Returns a copy of the sub reference list with a non-empty main reference at index 0.
        /// </summary>
        private List<string> GetTotalReferences()
        {
            List<string> list = new List<string>();
            if (m_subRefs != null)
            {
                list.AddRange(m_subRefs);
            }
            if (m_mainRef != string.Empty)
            {
                // Example: main reference "A" and sub references "B", "C" give "A", "B", "C". A
                // null Reference converts to an empty string, so only "B", "C" are returned.
                list.Insert(0, m_mainRef);
            }
            return list;
        }

        public void ReadConnectionItems()
        {
            // The main reference is read again from the row on every call.
            m_mainRef = Convert.ToString(m_itemRow["Reference"]);
            // New lists replace the old ones, so lists obtained before this call stop receiving
            // updates.
            m_subRefs = new List<string>();
            m_figureRefs = new List<string>();
            DataRow[] rows;

            DataRow[] rows2 = m_itemRow.GetPropertyItemConnectionsRows();
            rows = rows2;
            if (rows.Length > 0)
            {
                DataTable table2 = rows.CopyToDataTable();
                if (rows.Length > 0)
                {
                    foreach (DataRow connRow in rows)
                    {
                        int refType = Convert.ToInt32(connRow["ReferenceType"]);
                        string refStr = connRow["Reference"].ToString();
                        // ReferenceType 0 goes to sub references and 1 goes to figure references,
                        // and any other value is dropped. A null ReferenceType makes
                        // Convert.ToInt32 throw.
                        switch (refType)
                        {
                            case 0:
                                m_subRefs.Add(refStr);
                                break;
                            case 1:
                                m_figureRefs.Add(refStr);
                                break;
                        }
                    }
                }
            }
        }
    }
}
