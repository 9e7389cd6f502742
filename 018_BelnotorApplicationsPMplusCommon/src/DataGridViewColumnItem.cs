/*
 * Holds the display settings of one grid column: a hidden flag, a visible flag, position, width,
 * caption and sort order. Each setting is a plain get/set property with no checks and no link
 * between the settings.
 */
namespace Belnotor.Applications.PMplus.Common
{
    public class DataGridViewColumnItem
    {
        /// <summary>
        /// Position, width and sort order start at -1, and the caption starts empty, unless a
        /// constructor sets them.
        /// </summary>
        private bool m_colHidden = false;
        /// <summary>
        /// Hidden and visible are separate fields and nothing keeps them in step. For example, new
        /// DataGridViewColumnItem(false, 100, 2) gives visible false, width 100 and position 2, but
        /// leaves hidden false, the caption empty and the sort order -1.
        /// </summary>
        private bool m_colVisible = true;
        private int m_colPosition = -1;
        private int m_colWidth = -1;
        private string m_colCaption = string.Empty;
        private int m_colSortorder = -1;

        public DataGridViewColumnItem()
        {
        }
        /// <summary>
        /// Each constructor sets only its own arguments, and every other field keeps its initial
        /// value.
        /// </summary>
        public DataGridViewColumnItem(bool colHidden)
        {
            m_colHidden = colHidden;
        }
        public DataGridViewColumnItem(bool colVisible, string colCaption)
        {
            m_colVisible = colVisible;
            m_colCaption = colCaption;
        }
        public DataGridViewColumnItem(bool colVisible, int colWidth, int colPosition)
        {
            m_colVisible = colVisible;
            m_colWidth = colWidth;
            m_colPosition = colPosition;
        }

        public bool ColumnHidden
        {
            set
            {
                m_colHidden = value;
            }
            get
            {
                return m_colHidden;
            }
        }
        public bool ColumnVisible
        {
            set
            {
                m_colVisible = value;
            }
            get
            {
                return m_colVisible;
            }
        }
        public int ColumnPosition
        {
            set
            {
                m_colPosition = value;
            }
            get
            {
                return m_colPosition;
            }
        }
        public int ColumnWidth
        {
            set
            {
                m_colWidth = value;
            }
            get
            {
                return m_colWidth;
            }
        }
        public string ColumnCaption
        {
            set
            {
                m_colCaption = value;
            }
            get
            {
                return m_colCaption;
            }
        }
        public int ColumnSortorder
        {
            set
            {
                m_colSortorder = value;
            }
            get
            {
                return m_colSortorder;
            }
        }
    }
}
