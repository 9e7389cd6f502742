/*
 * Builds a filter-and-column context menu for a DataGridView. The menu turns the current cell and
 * the chosen entry into a textual filter expression kept in m_queryTxt. Each time the menu opens,
 * OnOpening calls VisibleMenuItems, which reads the current cell's column, stores its data field
 * and QueryDataType, and shows only the filter entries that fit that type. A click goes to
 * tsmItem_Click, which builds a condition through GetQueryText (or GetQueryTextByInput after an
 * input dialog), may join it to the existing filter, and passes the result to SetQueryText, which
 * copies it into the attached check box and tool strip buttons. AddColumnMenuItems fills the
 * column submenu, whose entries toggle column visibility and report the touched indexes through
 * ClickedColumns. SetResValues replaces the built-in German captions with resource texts looked up
 * by tag.
 */
#region [USINGS]

using System;
using System.ComponentModel;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Windows.Forms;
using System.Drawing;
using System.Resources;

#endregion

#region [NAMESPACES]

namespace Belnotor.Applications.Controls
{
    #region [CLASS]
    
    /// <summary>
    /// A ContextMenuStrip that the host configures through properties. ParentDataGridView must be
    /// set for the cell-based filter entries and for column toggling. AddColumnMenuItems must be
    /// called to fill the column submenu, because the constructor leaves only a placeholder item
    /// there. The finished filter is only stored and displayed; reading QueryText and applying it
    /// is left to the host.
    /// </summary>
    public class ExtendedDataGridContextMenu : ContextMenuStrip, IExtendedControl
    {
        #region [ENUMS]
        
        /// <summary>
        /// VisibleMenuItems picks this value from the full type name of the current column's
        /// ValueType. None remains for unbound columns and for types not listed there. The value
        /// decides which typed submenu is shown and how GetQueryValueStringByType formats the
        /// value.
        /// </summary>
        public enum QueryDataType { None, Txt, Num, Dat, Bln }
        /// <summary>
        /// Controls how tsmItem_Click joins a new condition to an existing filter. None replaces
        /// the filter. The other values join with " AND ", " AND NOT ", " OR " or " OR NOT ".
        /// </summary>
        public enum QueryExtend { None, And, NotAnd, Or, NotOr }
        /// <summary>
        /// Where GetQueryValueStringByType places '*' around a quoted text value. With the value
        /// abc: Start gives '*abc' (ends with), End gives 'abc*' (starts with), Both gives '*abc*'
        /// (contains).
        /// </summary>
        public enum WildcardPosition { None, Start, End, Both }
        /// <summary>
        /// Each operator is turned into a comparison in GetQueryText. NullValue and NotNullValue
        /// produce IS NULL and IS NOT NULL and use no cell value.
        /// </summary>
        public enum QueryOperator
        {
            Equal, NotEqual, Smaller, SmallerIs, Bigger, BiggerIs,
            Starting, NotStarting, Ending, NotEnding, Contains, NotContains,
            Between, NotBetween, NullValue, NotNullValue
        }
        #endregion

        #region [VARIABLES]
        
        #region [PRIVATE VARIABLES]
        
        /// <summary>
        /// The six show flags of the edit section are read only in VisibleMenuItems, so a change
        /// takes effect the next time the menu opens.
        /// </summary>
        private bool m_showNew = false;
        private bool m_showEdit = false;
        private bool m_showDelete = false;
        private bool m_showRename = false;
        private bool m_showCopy = false;
        private bool m_showInsert = false;
        /// <summary>
        /// Filter section and column section are switched on by default. VisibleMenuItems shows the
        /// separator tssSep only when both are on.
        /// </summary>
        private bool m_showFilter = true;
        private bool m_showColumns = true;
        /// <summary>
        /// When true, AddColumnMenuItems lists columns alphabetically by header text; otherwise it
        /// keeps the grid's column order.
        /// </summary>
        private bool m_orderColItems = true;
        /// <summary>
        /// Set on every opening by VisibleMenuItems and read later by the click handlers. A click
        /// therefore uses the type of the cell that was current when the menu opened.
        /// </summary>
        private QueryDataType m_queryDataType = QueryDataType.None;
        /// <summary>
        /// With the default And, new conditions are ANDed to an existing filter until the user
        /// picks another join. InitializeMenuItems ends with SetQueryExtend, so the And entry
        /// appears checked even though tsmConnectNone is checked earlier during setup.
        /// </summary>
        private QueryExtend m_queryExtend = QueryExtend.And;
        /// <summary>
        /// DataPropertyName of the current column. An empty value means an unbound column, and then
        /// no filter is built.
        /// </summary>
        private string m_dataField = string.Empty;
        /// <summary>
        /// The active filter expression. An empty string means no filter. SetQueryText is the only
        /// place that changes it, so the attached controls stay in step.
        /// </summary>
        private string m_queryTxt = string.Empty;
        /// <summary>
        /// Shared between GetQueryText and GetQueryValueStringByType. The latter falls back to this
        /// value when no explicit value is passed.
        /// </summary>
        private object m_queryValue = null;
        private bool m_filterOn = true;
        /// <summary>
        /// Column indexes whose visibility changed on the last click, or null. Each click first
        /// resets it to null.
        /// </summary>
        private List<int> m_clickedCols = null;
        /// <summary>
        /// Not used by this class itself; ExtendedFilter only passes it on to the extended filter
        /// form.
        /// </summary>
        private DataTable m_examDataTable = null;
        private DataGridView m_parentDGV = null;
        /// <summary>
        /// Columns whose DefaultCellStyle.BackColor equals this color are left out of the column
        /// submenu and are not shown again by VisibleAllColumns.
        /// </summary>
        private Color m_hideColor = Color.Navy;
        /// <summary>
        /// The check box and the two tool strip buttons only display the filter. SetQueryText
        /// writes the prefix m_labelFilter plus m_queryTxt into them.
        /// </summary>
        private CheckBox m_queryCheckBox = null;
        private PictureBox m_queryPicBox = null;
        private ToolStripButton m_queryCheckButton = null;
        private ToolStripButton m_queryFilterBox = null;
        /// <summary>
        /// Prefix of the displayed filter text. GetQueryTextByControlText cuts exactly this many
        /// characters off the front to get the expression back.
        /// </summary>
        private string m_labelFilter = "Filter:";
        /// <summary>
        /// Default German captions. SetResValues replaces them with resource texts when those are
        /// found.
        /// </summary>
        private string m_isValueCaption = "Ist gleich";
        private string m_isNotValueCaption = "Ist ungleich";
        private string m_boolCaption = "Ja";
        private string m_msgSqlNotOk = "SQL nicht OK!";
        private string m_containsCaption = "Enthält";
        private string m_containsNotCaption = "Enthält nicht";
        private string m_smallerIsCaption = "Kleiner gleich als";
        private string m_biggerIsCaption = "Größer gleich als";
        private string m_untilCaption = "Bis zum";
        private string m_fromValueCaption = "Ab dem";
        private string m_labelNumValue = "Zahlenwert";
        private string m_labelDatValue = "Datumswert";
        private string m_labelTxtValue = "Textwert";
        private string m_labelFrom = "von:";
        private string m_labelUntil = "bis:";

        // Menüeinträge
        private ToolStripMenuItem tsmNew;
        private ToolStripMenuItem tsmEdit;
        private ToolStripMenuItem tsmDelete;
        private ToolStripMenuItem tsmRename;
        private ToolStripMenuItem tsmCopy;
        private ToolStripMenuItem tsmInsert;
        private ToolStripSeparator tssSepEdit;
        private ToolStripSeparator tssSepNew;
        private ToolStripMenuItem tsmFilterTxt;
        private ToolStripMenuItem tsmFilterNum;
        private ToolStripMenuItem tsmFilterDat;
        private ToolStripMenuItem tsmEmpty;
        private ToolStripMenuItem tsmNotEmpty;
        private ToolStripMenuItem tsmIsValue;
        private ToolStripMenuItem tsmIsNotValue;
        private ToolStripSeparator tssSep;
        private ToolStripSeparator tssSepCol;
        private ToolStripMenuItem tsmColumns;
        private ToolStripMenuItem tsmColumnsAll;
        private ToolStripMenuItem tsmDeleteFilter;
        private ToolStripMenuItem tsmExtendedFilter;
        private ToolStripMenuItem tsmSubFilter;
        private ToolStripMenuItem tsmColumn;
        private ToolStripMenuItem tsmConnectFilter;
        private ToolStripMenuItem tsmConnectNone;
        private ToolStripMenuItem tsmConnectAnd;
        private ToolStripMenuItem tsmConnectNotAnd;
        private ToolStripMenuItem tsmConnectOr;
        private ToolStripMenuItem tsmConnectNotOr;
        private ToolStripMenuItem tsmFilterTxtIs;
        private ToolStripMenuItem tsmFilterTxtNotIs;
        private ToolStripMenuItem tsmFilterTxtStart;
        private ToolStripMenuItem tsmFilterTxtNotStart;
        private ToolStripMenuItem tsmFilterTxtContains;
        private ToolStripMenuItem tsmFilterTxtNotContains;
        private ToolStripMenuItem tsmFilterTxtEnd;
        private ToolStripMenuItem tsmFilterTxtNotEnd;
        private ToolStripMenuItem tsmFilterNumIs;
        private ToolStripMenuItem tsmFilterNumNotIs;
        private ToolStripMenuItem tsmFilterNumSmaller;
        private ToolStripMenuItem tsmFilterNumSmallerIs;
        private ToolStripMenuItem tsmFilterNumBigger;
        private ToolStripMenuItem tsmFilterNumBiggerIs;
        private ToolStripMenuItem tsmFilterNumBetween;
        private ToolStripMenuItem tsmFilterDatIs;
        private ToolStripMenuItem tsmFilterDatNotIs;
        private ToolStripMenuItem tsmFilterDatSmaller;
        private ToolStripMenuItem tsmFilterDatSmallerIs;
        private ToolStripMenuItem tsmFilterDatBigger;
        private ToolStripMenuItem tsmFilterDatBiggerIs;
        private ToolStripMenuItem tsmFilterDatBetween;
        /// <summary>
        /// These two entries change meaning with the data type: for text they filter on contains
        /// and not contains, for numbers and dates on less-or-equal and greater-or-equal than the
        /// cell value.
        /// </summary>
        private ToolStripMenuItem tsmContainsUntil;
        private ToolStripMenuItem tsmNotContainsFrom;

        #endregion

        #region [PUBLIC VARIABLES]
        
        public bool ShowFilter
        {
            get { return m_showFilter; }
            set { m_showFilter = value; }
        }

        public bool ShowNewItem
        {
            get { return m_showNew; }
            set { m_showNew = value; }
        }

        public bool ShowDeleteItem
        {
            get { return m_showDelete; }
            set { m_showDelete = value; }
        }

        public bool ShowRenameItem
        {
            get { return m_showRename; }
            set { m_showRename = value; }
        }
        public bool ShowCopyItem
        {
            get { return m_showCopy; }
            set { m_showCopy = value; }
        }

        public bool ShowEditItem
        {
            get { return m_showEdit; }
            set { m_showEdit = value; }
        }

        public bool ShowInsertItem
        {
            get { return m_showInsert; }
            set { m_showInsert = value; }
        }

        public bool ShowColumns
        {
            get { return m_showColumns; }
            set { m_showColumns = value; }
        }

        public bool OrderColumnItems
        {
            get { return m_orderColItems; }
            set { m_orderColItems = value; }
        }

        /// <summary>
        /// These items are exposed so the host can attach its own Click handlers. They also pass
        /// through tsmItem_Click, but its switch has no case for their names, so it does nothing
        /// with them.
        /// </summary>
        public ToolStripMenuItem MenuItemNew
        {
            get { return tsmNew; }
        }

        public ToolStripMenuItem MenuItemDelete
        {
            get { return tsmDelete; }
        }

        public ToolStripMenuItem MenuItemEdit
        {
            get { return tsmEdit; }
        }

        public ToolStripMenuItem MenuItemRename
        {
            get { return tsmRename; }
        }
        public ToolStripMenuItem MenuItemCopy
        {
            get { return tsmCopy; }
        }
        public ToolStripMenuItem MenuItemInsert
        {
            get { return tsmInsert; }
        }

        /// <summary>
        /// Maps to the strip's Name for IExtendedControl.
        /// </summary>
        public string ControlName
        {
            get {return this.Name;}
            set { this.Name = value; }
        }

        public string QueryText
        {
            get
            {
                // Returns the stored expression as set, without the display prefix.
                return m_queryTxt;
            }
            set
            {
                // Goes through SetQueryText, so the attached controls update too. Assigning an
                // empty string clears the filter display.
                SetQueryText(value);
            }
        }

        public string LabelFilter
        {
            get { return m_labelFilter; }
            set { m_labelFilter = value; }
        }

        public bool FilterOn
        {
            get { return m_filterOn; }
            set { m_filterOn = value; }
        }

        /// <summary>
        /// Filled by tsmItem_Click for a single column toggle and by VisibleAllColumns. It is null
        /// when nothing changed, so callers must check for null.
        /// </summary>
        public List<int> ClickedColumns
        {
            get { return m_clickedCols; }
            set { m_clickedCols = value; }
        }

        public QueryExtend QueryExtension
        {
            get
            {
                return m_queryExtend;
            }
            set
            {
                // The field is set first, then the check marks of the join submenu are
                // synchronised from it.
                m_queryExtend = value;
                SetQueryExtend();
            }
        }

        public Color HideColor
        {
            get { return m_hideColor; }
            set { m_hideColor = value; }
        }
        
        /// <summary>
        /// Needed by almost every step. Without it, VisibleMenuItems shows no cell-based entries
        /// and GetQueryText builds nothing.
        /// </summary>
        public DataGridView ParentDataGridView
        {
            get { return m_parentDGV; }
            set { m_parentDGV = value; }
        }

        public DataTable ExamDataTable
        {
            get { return m_examDataTable; }
            set { m_examDataTable = value; }
        }

        public CheckBox QueryCheckBox
        {
            get
            {
                return m_queryCheckBox;
            }
            set
            {
                // Only stores the control. The text and check state are refreshed on the next
                // SetQueryText call.
                m_queryCheckBox = value;
            }
        }

        public PictureBox QueryPicBox
        {
            get
            {
                return m_queryPicBox;
            }
            set
            {
                // A non-null picture box gets pictureBox_Click as Click handler, so clicking it
                // opens the extended filter dialog.
                m_queryPicBox = value;
                if (m_queryPicBox != null)
                {
                    m_queryPicBox.Click += new System.EventHandler(pictureBox_Click);
                }
            }
        }
        
        public ToolStripButton QueryFilterBox
        {
            get
            {
                return m_queryFilterBox;
            }
            set
            {
                // SetQueryText writes the filter text to this button only inside its
                // QueryCheckButton branch, so the text is updated only when QueryCheckButton is
                // also assigned.
                m_queryFilterBox = value;
                if ( m_queryFilterBox != null)
                {
                    m_queryFilterBox.Click += new System.EventHandler(pictureBox_Click);
                }
            }
        }

        public ToolStripButton QueryCheckButton
        {
            get
            {
                return m_queryCheckButton;
            }
            set
            {
                // Only stores the button. SetQueryText later sets its Enabled and Checked from
                // whether a filter exists.
                m_queryCheckButton = value;
            }
        }

        #endregion  

        #endregion  

        #region [CONSTRUCTORS]
        
        public ExtendedDataGridContextMenu()
        {
            // All menu items are created and wired here. Column entries are added later by
            // AddColumnMenuItems.
            InitializeMenuItems();
        }
        
        #endregion  

        #region [METHODS]
        
        #region [PUBLIC METHODS]
        
        /// <summary>
        /// Creates every item, sets its Name, Text and Tag, builds the submenus and attaches
        /// tsmItem_Click. tsmItem_Click and VisibleMenuItems dispatch by the Name values given
        /// here, so renaming an item breaks its action.
        /// </summary>
        public void InitializeMenuItems()
        {
            // Submenu definitions
            tsmFilterTxt = new ToolStripMenuItem();
            tsmFilterNum = new ToolStripMenuItem();
            tsmFilterDat = new ToolStripMenuItem();
            tsmSubFilter = new ToolStripMenuItem();
            tsmConnectFilter = new ToolStripMenuItem();
            tsmConnectNone = new ToolStripMenuItem();
            tsmConnectAnd = new ToolStripMenuItem();
            tsmConnectNotAnd = new ToolStripMenuItem();
            tsmConnectOr = new ToolStripMenuItem();
            tsmConnectNotOr = new ToolStripMenuItem();

            // Menu definitions
            tsmDeleteFilter = new ToolStripMenuItem();
            tsmExtendedFilter = new ToolStripMenuItem();
            tsmEmpty = new ToolStripMenuItem();
            tsmNotEmpty = new ToolStripMenuItem();
            tsmIsValue = new ToolStripMenuItem();
            tsmIsNotValue = new ToolStripMenuItem();
            tssSep = new ToolStripSeparator();
            tssSepCol = new ToolStripSeparator();
            tsmColumns = new ToolStripMenuItem();
            tsmColumn = new ToolStripMenuItem();
            tsmColumnsAll = new ToolStripMenuItem();
            tsmFilterTxtIs = new ToolStripMenuItem();
            tsmFilterTxtNotIs = new ToolStripMenuItem();
            tsmFilterTxtStart = new ToolStripMenuItem();
            tsmFilterTxtNotStart = new ToolStripMenuItem();
            tsmFilterTxtContains = new ToolStripMenuItem();
            tsmFilterTxtNotContains = new ToolStripMenuItem();
            tsmFilterTxtEnd = new ToolStripMenuItem();
            tsmFilterTxtNotEnd = new ToolStripMenuItem();
            tsmFilterNumIs = new ToolStripMenuItem();
            tsmFilterNumNotIs = new ToolStripMenuItem();
            tsmFilterNumSmaller = new ToolStripMenuItem();
            tsmFilterNumSmallerIs = new ToolStripMenuItem();
            tsmFilterNumBigger = new ToolStripMenuItem();
            tsmFilterNumBiggerIs = new ToolStripMenuItem();
            tsmFilterNumBetween = new ToolStripMenuItem();
            tsmFilterDatIs = new ToolStripMenuItem();
            tsmFilterDatNotIs = new ToolStripMenuItem();
            tsmFilterDatSmaller = new ToolStripMenuItem();
            tsmFilterDatSmallerIs = new ToolStripMenuItem();
            tsmFilterDatBigger = new ToolStripMenuItem();
            tsmFilterDatBiggerIs = new ToolStripMenuItem();
            tsmFilterDatBetween = new ToolStripMenuItem();
            tsmContainsUntil = new ToolStripMenuItem();
            tsmNotContainsFrom = new ToolStripMenuItem();
            tssSepEdit = new ToolStripSeparator();
            tssSepNew = new ToolStripSeparator();
            tsmNew = new ToolStripMenuItem();
            tsmEdit = new ToolStripMenuItem();
            tsmDelete = new ToolStripMenuItem();
            tsmRename = new ToolStripMenuItem();
            tsmCopy = new ToolStripMenuItem();
            tsmInsert = new ToolStripMenuItem();

            // Contextmenu Items Deklarieren
            this.Items.AddRange(new ToolStripItem[] { tsmNew, tssSepNew, tsmEdit ,tsmRename, tsmCopy, tsmInsert, tsmDelete, tssSepEdit,
                tsmFilterTxt, tsmFilterNum, tsmFilterDat, tsmExtendedFilter, tsmConnectFilter, tsmDeleteFilter,  
                tsmEmpty, tsmNotEmpty, tsmIsValue, tsmIsNotValue, tsmContainsUntil, tsmNotContainsFrom, tssSep, tsmColumns});
            // The AddRange order above fixes the layout: new/edit section, tssSepEdit, filter
            // section, tssSep, then the column submenu. tsmColumnsAll is not in this list;
            // AddColumnMenuItems places it in the column submenu.
            this.ShowImageMargin = true;
            this.Size = new System.Drawing.Size(157, 252);
            
            // tsmFilterTxt
            tsmFilterTxt.DropDownItems.AddRange(new ToolStripItem[] {tsmFilterTxtIs, tsmFilterTxtNotIs, 
                tsmFilterTxtStart, tsmFilterTxtNotStart, tsmFilterTxtContains, tsmFilterTxtNotContains,
                tsmFilterTxtEnd, tsmFilterTxtNotEnd});
            tsmFilterTxt.Name = "tsmFilterTxt";
            tsmFilterTxt.Size = new System.Drawing.Size(156, 22);
            tsmFilterTxt.Text = "Textfilter";
            tsmFilterTxt.TextAlign = ContentAlignment.MiddleLeft;
            // Tags are the keys SetMenuItemResValues passes to the resource lookup to replace
            // Text. Items without a Tag keep their text.
            tsmFilterTxt.Tag = "2702";
            // tsmFilterNum
            tsmFilterNum.DropDownItems.AddRange(new ToolStripItem[] {tsmFilterNumIs, tsmFilterNumNotIs, 
                tsmFilterNumSmaller, tsmFilterNumSmallerIs, tsmFilterNumBigger, tsmFilterNumBiggerIs, 
                tsmFilterNumBetween});
            tsmFilterNum.Name = "tsmFilterNum";
            tsmFilterNum.Size = new System.Drawing.Size(156, 22);
            tsmFilterNum.Text = "Zahlenfilter";
            tsmFilterNum.TextAlign = ContentAlignment.MiddleLeft;
            tsmFilterNum.Tag = "2703";
            // tsmFilterDat
            tsmFilterDat.DropDownItems.AddRange(new ToolStripItem[] {tsmFilterDatIs, tsmFilterDatNotIs, 
                tsmFilterDatSmaller, tsmFilterDatSmallerIs, tsmFilterDatBigger, tsmFilterDatBiggerIs, 
                tsmFilterDatBetween});
            tsmFilterDat.Name = "tsmFilterDat";
            tsmFilterDat.Size = new System.Drawing.Size(156, 22);
            tsmFilterDat.Text = "Datumsfilter";
            tsmFilterDat.TextAlign = ContentAlignment.MiddleLeft;
            tsmFilterDat.Tag = "2704";
            
            // tsmNEW
            tsmNew.Name = "tsmNew";
            tsmNew.Size = new System.Drawing.Size(121, 22);
            tsmNew.Tag = "2790";
            tsmNew.Text = "Hinzufügen";

            // tsmDelete
            tsmDelete.Name = "tsmDelete";
            tsmDelete.Size = new System.Drawing.Size(121, 22);
            tsmDelete.Tag = "2791";
            tsmDelete.Text = "Löschen";

            // tsmRename
            tsmRename.Name = "tsmRename";
            tsmRename.Size = new System.Drawing.Size(121, 22);
            tsmRename.Tag = "2792";
            tsmRename.Text = "Umbenennen";

            // tsmEdit
            tsmEdit.Name = "tsmEdit";
            tsmEdit.Size = new System.Drawing.Size(121, 22);
            tsmEdit.Tag = "2795";
            tsmEdit.Text = "Bearbeiten";

            // tsmCopy
            tsmCopy.Name = "tsmCopy";
            tsmCopy.Size = new System.Drawing.Size(121, 22);
            tsmCopy.Tag = "2793";
            tsmCopy.Text = "Kopieren";

            // tsmInsert
            tsmInsert.Name = "tsmInsert";
            tsmInsert.Size = new System.Drawing.Size(121, 22);
            tsmInsert.Tag = "2794";
            tsmInsert.Text = "Einfügen";

            // tsmSubFilter
            tsmSubFilter.Name = "tsmSubFilter";
            tsmSubFilter.Size = new System.Drawing.Size(180, 22);
            tsmSubFilter.Text = "Filtereingabe";
            tsmSubFilter.Tag = "2705";

            // tsmConnectFilter
            tsmConnectFilter.DropDownItems.AddRange(new ToolStripItem[] {tsmConnectNone, tsmConnectAnd, tsmConnectNotAnd, 
                tsmConnectOr, tsmConnectNotOr});
            tsmConnectFilter.Name = "tsmConnectFilter";
            tsmConnectFilter.Size = new System.Drawing.Size(156, 22);
            tsmConnectFilter.Text = "Filter erweitern";
            tsmConnectFilter.Tag = "2706";

            // tsmConnectNone
            tsmConnectNone.Checked = true;
            tsmConnectNone.CheckState = CheckState.Checked;
            tsmConnectNone.Name = "tsmConnectNone";
            tsmConnectNone.Size = new System.Drawing.Size(130, 22);
            tsmConnectNone.Text = "Filter ersetzen";
            tsmConnectNone.Tag = "2707";

            // tsmConnectAnd
            tsmConnectAnd.Name = "tsmConnectAnd";
            tsmConnectAnd.Size = new System.Drawing.Size(130, 22);
            tsmConnectAnd.Text = "Und";
            tsmConnectAnd.Tag = "2708";

            // tsmConnectNotAnd
            tsmConnectNotAnd.Name = "tsmConnectNotAnd";
            tsmConnectNotAnd.Size = new System.Drawing.Size(130, 22);
            tsmConnectNotAnd.Text = "Und nicht";
            tsmConnectNotAnd.Tag = "2709";

            // tsmConnectOr
            tsmConnectOr.Name = "tsmConnectOr";
            tsmConnectOr.Size = new System.Drawing.Size(130, 22);
            tsmConnectOr.Text = "Oder";
            tsmConnectOr.Tag = "2710";

            // tsmConnectNotOr
            tsmConnectNotOr.Name = "tsmConnectNotOr";
            tsmConnectNotOr.Size = new System.Drawing.Size(130, 22);
            tsmConnectNotOr.Text = "Oder nicht";
            tsmConnectNotOr.Tag = "2711";

            // tsmDeleteFilter
            tsmDeleteFilter.Name = "tsmDeleteFilter";
            tsmDeleteFilter.Size = new System.Drawing.Size(156, 22);
            tsmDeleteFilter.Text = "Filter löschen";
            tsmDeleteFilter.Tag = "2712";

            // tsmExtendedFilter
            tsmExtendedFilter.Name = "tsmExtendedFilter";
            tsmExtendedFilter.Size = new System.Drawing.Size(156, 22);
            tsmExtendedFilter.Text = "Erweiteter Filter";
            tsmExtendedFilter.Tag = "2713";

            // tsmEmpty
            tsmEmpty.Name = "tsmEmpty";
            tsmEmpty.Size = new System.Drawing.Size(156, 22);
            tsmEmpty.Text = "Ist gleich Leer";
            tsmEmpty.Tag = "2714";

            // tsmNotEmpty
            tsmNotEmpty.Name = "tsmNotEmpty";
            tsmNotEmpty.Size = new System.Drawing.Size(156, 22);
            tsmNotEmpty.Text = "Ist ungleich Leer";
            tsmNotEmpty.Tag = "2715";

            // tsmIsValue
            tsmIsValue.Name = "tsmIsValue";
            tsmIsValue.Size = new System.Drawing.Size(156, 22);
            tsmIsValue.Text = "Ist gleich";
            tsmIsValue.Tag = "2716";
            
            // tsmIsNotValue
            tsmIsNotValue.Name = "tsmIsNotValue";
            tsmIsNotValue.Size = new System.Drawing.Size(156, 22);
            tsmIsNotValue.Text = "Ist ungleich";
            tsmIsNotValue.Tag = "2717";

            // tssSepEdit
            tssSepEdit.Name = "tssSepEdit";
            tssSepEdit.Size = new System.Drawing.Size(153, 6);

            // tssSepNew
            tssSepNew.Name = "tssSepNew";
            tssSepNew.Size = new System.Drawing.Size(153, 6);

            // tssSep
            tssSep.Name = "tssSep";
            tssSep.Size = new System.Drawing.Size(153, 6);

            // tssSepCol
            tssSepCol.Name = "tssSepColumn";
            tssSepCol.Size = new System.Drawing.Size(153, 6);

            // tsmColumns
            tsmColumns.DropDownItems.AddRange(new ToolStripItem[] { tsmColumn });
            tsmColumns.Name = "tsmColumns";
            tsmColumns.Size = new System.Drawing.Size(156, 22);
            tsmColumns.Text = "Spalten anzeigen";
            tsmColumns.Tag = "2700";

            // tsmColumn
            tsmColumn.Checked = true;
            tsmColumn.CheckState = CheckState.Checked;
            tsmColumn.DisplayStyle = ToolStripItemDisplayStyle.Text;
            tsmColumn.Name = "tsmColumn";
            tsmColumn.Size = new System.Drawing.Size(106, 22);
            tsmColumn.Text = "Spalte";
            tsmColumn.Tag = "2718";

            // tsmColumnsAll
            tsmColumnsAll.Name = "tsmColumnsAll";
            tsmColumnsAll.Size = new System.Drawing.Size(156, 22);
            tsmColumnsAll.Text = "Alle Spalten sichtbar";
            tsmColumnsAll.Tag = "2701";

            // tsmFilterTxtIs - Submenü Text
            tsmFilterTxtIs.Name = "tsmFilterTxtIs";
            tsmFilterTxtIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtIs.Text = "Gleich...";
            tsmFilterTxtIs.Tag = "2719";

            // tsmFilterTxtNotIs - Submenü Text
            tsmFilterTxtNotIs.Name = "tsmFilterTxtNotIs";
            tsmFilterTxtNotIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtNotIs.Text = "Nicht gleich...";
            tsmFilterTxtNotIs.Tag = "2720";

            // tsmFilterTxtStart - Submenü Text
            tsmFilterTxtStart.Name = "tsmFilterTxtStart";
            tsmFilterTxtStart.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtStart.Text = "Beginnt mit...";
            tsmFilterTxtStart.Tag = "2721";

            // tsmFilterTxtNotStart - Submenü Text
            tsmFilterTxtNotStart.Name = "tsmFilterTxtNotStart";
            tsmFilterTxtNotStart.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtNotStart.Text = "Beginnt nicht mit...";
            tsmFilterTxtNotStart.Tag = "2722";

            // tsmFilterTxtContains - Submenü Text
            tsmFilterTxtContains.Name = "tsmFilterTxtContains";
            tsmFilterTxtContains.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtContains.Text = "Enthält...";
            tsmFilterTxtContains.Tag = "2723";

            // tsmFilterTxtNotContains - Submenü Text
            tsmFilterTxtNotContains.Name = "tsmFilterTxtNotContains";
            tsmFilterTxtNotContains.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtNotContains.Text = "Enthält nicht...";
            tsmFilterTxtNotContains.Tag = "2724";

            // tsmFilterTxtEnd - Submenü Text
            tsmFilterTxtEnd.Name = "tsmFilterTxtEnd";
            tsmFilterTxtEnd.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtEnd.Text = "Endet mit...";
            tsmFilterTxtEnd.Tag = "2725";

            // tsmFilterTxtNotEnd - Submenü Text
            tsmFilterTxtNotEnd.Name = "tsmFilterTxtNotEnd";
            tsmFilterTxtNotEnd.Size = new System.Drawing.Size(180, 22);
            tsmFilterTxtNotEnd.Text = "Endet nicht mit...";
            tsmFilterTxtNotEnd.Tag = "2726";

            // tsmFilterNumIs - Submenü Zahl
            tsmFilterNumIs.Name = "tsmFilterNumIs";
            tsmFilterNumIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumIs.Text = "Gleich...";
            tsmFilterNumIs.Tag = "2727";

            // tsmFilterNumNotIs - Submenü Zahl
            tsmFilterNumNotIs.Name = "tsmFilterNumNotIs";
            tsmFilterNumNotIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumNotIs.Text = "Nicht gleich...";
            tsmFilterNumNotIs.Tag = "2728";

            // tsmFilterNumSmaller - Submenü Zahl
            tsmFilterNumSmaller.Name = "tsmFilterNumSmaller";
            tsmFilterNumSmaller.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumSmaller.Text = "Kleiner als...";
            tsmFilterNumSmaller.Tag = "2729";

            // tsmFilterNumSmallerIs - Submenü Zahl
            tsmFilterNumSmallerIs.Name = "tsmFilterNumSmallerIs";
            tsmFilterNumSmallerIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumSmallerIs.Text = "Kleiner gleich als...";
            tsmFilterNumSmallerIs.Tag = "2730";

            // tsmFilterNumBigger - Submenü Zahl
            tsmFilterNumBigger.Name = "tsmFilterNumBigger";
            tsmFilterNumBigger.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumBigger.Text = "Größer als...";
            tsmFilterNumBigger.Tag = "2731";

            // tsmFilterNumBiggerIs - Submenü Zahl
            tsmFilterNumBiggerIs.Name = "tsmFilterNumBiggerIs";
            tsmFilterNumBiggerIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumBiggerIs.Text = "Größer gleich als...";
            tsmFilterNumBiggerIs.Tag = "2732";

            // tsmFilterNumBetween
            tsmFilterNumBetween.Name = "tsmFilterNumBetween";
            tsmFilterNumBetween.Size = new System.Drawing.Size(180, 22);
            tsmFilterNumBetween.Text = "Zwischen...";
            tsmFilterNumBetween.Tag = "2733";

            // tsmFilterDatIs - Submenü Datum
            tsmFilterDatIs.Name = "tsmFilterDatIs";
            tsmFilterDatIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatIs.Text = "Gleich...";
            tsmFilterDatIs.Tag = "2734";
            
            // tsmFilterDatNotIs - Submenü Datum
            tsmFilterDatNotIs.Name = "tsmFilterDatNotIs";
            tsmFilterDatNotIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatNotIs.Text = "Nicht gleich...";
            tsmFilterDatNotIs.Tag = "2735";

            // tsmFilterDatSmaller - Submenü Datum
            tsmFilterDatSmaller.Name = "tsmFilterDatSmaller";
            tsmFilterDatSmaller.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatSmaller.Text = "Vor dem...";
            tsmFilterDatSmaller.Tag = "2736";
            
            // tsmFilterDatSmallerIs - Submenü Datum
            tsmFilterDatSmallerIs.Name = "tsmFilterDatSmallerIs";
            tsmFilterDatSmallerIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatSmallerIs.Text = "Bis zum...";
            tsmFilterDatSmallerIs.Tag = "2737";

            // tsmFilterDatBigger - Submenü Datum
            tsmFilterDatBigger.Name = "tsmFilterDatBigger";
            tsmFilterDatBigger.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatBigger.Text = "Nach dem...";
            tsmFilterDatBigger.Tag = "2738";

            // tsmFilterDatBiggerIs - Submenü Datum
            tsmFilterDatBiggerIs.Name = "tsmFilterDatBiggerIs";
            tsmFilterDatBiggerIs.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatBiggerIs.Text = "Ab dem...";
            tsmFilterDatBiggerIs.Tag = "2739";

            // tsmFilterDatBetween - Submenü Datum
            tsmFilterDatBetween.Name = "tsmFilterDatBetween";
            tsmFilterDatBetween.Size = new System.Drawing.Size(180, 22);
            tsmFilterDatBetween.Text = "Zwischen dem...";
            tsmFilterDatBetween.Tag = "2740";

            // tsmContainsUntil
            tsmContainsUntil.Name = "tsmContainsUntil";
            tsmContainsUntil.Size = new System.Drawing.Size(181, 22);
            tsmContainsUntil.Text = "Enthält";
            tsmContainsUntil.Tag = "2741";

            // tsmNotContainsFrom
            tsmNotContainsFrom.Name = "tsmNotContainsFrom";
            tsmNotContainsFrom.Size = new System.Drawing.Size(181, 22);
            tsmNotContainsFrom.Text = "Enthält nicht";
            tsmNotContainsFrom.Tag = "2742";
           
            // Click-Eventhandler zuweisen:
            // Alle MenuItem mit den allgemeinen Click-Eventhandler versehen.
            foreach (ToolStripItem tsmItm in this.Items)
            {
                if (tsmItm.GetType() == typeof(ToolStripMenuItem))
                {
                    tsmItm.Click += tsmItem_Click;
                }                
            }
            // Nested items are not reached by the top-level loop, so each submenu that holds
            // actions is wired separately.
            foreach (ToolStripItem tsmItm in tsmConnectFilter.DropDownItems)
            {
                if (tsmItm.GetType() == typeof(ToolStripMenuItem))
                {
                    tsmItm.Click += tsmItem_Click;
                }
            }
            foreach (ToolStripItem tsmItm in tsmFilterTxt.DropDownItems)
            {
                if (tsmItm.GetType() == typeof(ToolStripMenuItem))
                {
                    tsmItm.Click += tsmItem_Click;
                }
            }
            foreach (ToolStripItem tsmItm in tsmFilterNum.DropDownItems)
            {
                if (tsmItm.GetType() == typeof(ToolStripMenuItem))
                {
                    tsmItm.Click += tsmItem_Click;
                }
            }
            foreach (ToolStripItem tsmItm in tsmFilterDat.DropDownItems)
            {
                if (tsmItm.GetType() == typeof(ToolStripMenuItem))
                {
                    tsmItm.Click += tsmItem_Click;
                }
            }          
            // Dem Menu-Item 'Alle Spalten Visible' den Click-Eventhandler zuweisen.
            tsmColumnsAll.Click += tsmItem_Click;
            // Syncs the join check marks with m_queryExtend, which defaults to And.
            SetQueryExtend();
        }

        /// <summary>
        /// Rebuilds the column submenu: first the "all columns" item and a separator, then one item
        /// per column whose back color is not m_hideColor. Call it again whenever the grid's
        /// columns change, because items carry column indexes.
        /// </summary>
        public void AddColumnMenuItems()
        {
            tsmColumns.DropDownItems.Clear();
            tsmColumns.DropDownItems.Add(tsmColumnsAll);
            tsmColumns.DropDownItems.Add(tssSepCol);
            List<DataGridViewColumn> allCols = null;

            // Spalten im Menü alphabetisch sortieren.
            if (m_orderColItems)
            {
                // Example: two columns headed "Name" get the keys "Name" and "Name ", so both are
                // kept and listed one after the other.
                SortedDictionary<string, DataGridViewColumn> allColsSorted = 
                    new SortedDictionary<string,DataGridViewColumn>();                
                foreach (DataGridViewColumn col in m_parentDGV.Columns)
                {
                    // The sort key is the header text. Repeated headers get trailing spaces so
                    // that each key stays unique.
                    string sortKey = col.HeaderText;
                    while (allColsSorted.ContainsKey(sortKey)) sortKey += " ";
                    allColsSorted.Add(sortKey, col);
                }
                // SortedDictionary keeps its keys ordered by the default string comparer, so
                // Values come out in header order.
                allCols = allColsSorted.Values.ToList<DataGridViewColumn>();
            }
            else
            {
                allCols = new List<DataGridViewColumn>();
                foreach (DataGridViewColumn col in m_parentDGV.Columns)
                {
                    allCols.Add(col);
                }
            }
            // Alle Spalten durchgehen und evtl. für die Spaltenauswahl berücksichtigen.
            if (m_parentDGV != null)
            {
                foreach (DataGridViewColumn col in allCols)
                {
                    // Spalten mit der Hintergrundfarbe m_hideColor werden nicht berücksichtigt.
                    if (col.DefaultCellStyle.BackColor != m_hideColor)
                    {
                        ToolStripMenuItem tsmCol = new ToolStripMenuItem();
                        // The name encodes the column index after the ten-character prefix
                        // "tsmColumn_". For example "tsmColumn_12" is parsed back to 12 by
                        // Substring(10).
                        tsmCol.Name = "tsmColumn_" + col.Index.ToString();
                        tsmCol.Text = col.HeaderText;
                        // Each rebuild creates new items, and each one is wired to the shared
                        // click handler.
                        tsmCol.Click += tsmItem_Click;
                        tsmColumns.DropDownItems.Add(tsmCol);
                    }
                }
            }
        }

        /// <summary>
        /// Runs on every opening through OnOpening. It sets the visibility of every section from
        /// the show flags, the current selection and the current cell, and as a side effect resets
        /// and reloads m_dataField and m_queryDataType, which the click handlers then rely on.
        /// </summary>
        public void VisibleMenuItems()
        {
            // MenuSection1
            tsmNew.Visible = m_showNew;
            tsmEdit.Visible = m_showEdit;
            tsmDelete.Visible = m_showDelete;
            tsmRename.Visible = m_showRename;
            tsmCopy.Visible = m_showCopy;
            tsmInsert.Visible = m_showInsert;
            // Trennlinien unsichtbar machen:
            tssSepNew.Visible = false;
            // Both separators start hidden and are switched on below only when entries on both
            // sides are visible.
            tssSepEdit.Visible = false;

            // Trennlinie EDIT sichtbar machen:
            // In Abhängigkeit von den sichtbaren MenuSection1-Items wird die Sichtbarkeit der Trennlinie EDIT gesteuert.
            bool sepEdit = false;
            // sepEdit is true when any entry of the edit group besides New is shown.
            if (m_showEdit || m_showDelete || m_showRename ||  m_showCopy || m_showInsert)
            {
                sepEdit = true;
            }
            // Example: only ShowNewItem set gives tssSepEdit visible and tssSepNew hidden; New
            // plus Delete shows both separators.
            if (m_showNew || sepEdit)
            {
                tssSepEdit.Visible = true;
                if (m_showNew)
                {
                    if (sepEdit)
                    {
                        tssSepNew.Visible = true;
                    }
                }
                if (m_parentDGV != null)
                {
                    // Die SubSection der Edititems ist abhängig von der Anzahl der selektierten Zeilen.
                    bool itemsEnabled = false;
                    // Edit, Delete, Rename and Copy need a selected row. New and Insert keep their
                    // Enabled state, since they do not act on a row.
                    if (m_parentDGV.SelectedRows.Count > 0)
                    {
                        itemsEnabled = true;
                    }
                    tsmEdit.Enabled = itemsEnabled;
                    tsmDelete.Enabled = itemsEnabled;
                    tsmRename.Enabled = itemsEnabled;
                    tsmCopy.Enabled = itemsEnabled;
                }
            }

            // MenuSection2 und MenuSection3 - Trennlinie
            if (m_showFilter == false || m_showColumns == false)
            {
                // tssSep divides the filter section from the column section, so it shows only when
                // both sections are on.
                tssSep.Visible = false;
            }
            else
            {
                tssSep.Visible = true;
            }
            // MenuSection2 - FilterItems unsichtbar machen:
            // Filtereinträge in Abhängigkeit der selektierten Spalte anzeigen.
            tsmFilterTxt.Visible = false;
            tsmFilterNum.Visible = false;
            tsmFilterDat.Visible = false;
            tsmEmpty.Visible = false;
            tsmNotEmpty.Visible = false;
            tsmIsValue.Visible = false;
            tsmIsNotValue.Visible = false;
            tsmDeleteFilter.Visible = false;
            tsmConnectFilter.Visible = false;
            tsmContainsUntil.Visible = false;
            tsmNotContainsFrom.Visible = false;

            // MenuSection2 - FilterItems sichtbar machen:
            if (m_showFilter)
            {
                tsmExtendedFilter.Visible = true;
                tsmSubFilter.Visible = true;
                // Cleared on every opening. If no current cell or data field is found below, the
                // clicks build no filter.
                m_dataField = string.Empty;
                m_queryDataType = QueryDataType.None;

                // Nur wenn ein Filter aktiv ist wird das Menü TsmDeleteFilter angezeigt.
                if (m_queryTxt != string.Empty)
                {
                    // Deleting or extending a filter only makes sense when one exists.
                    tsmDeleteFilter.Visible = true;
                    tsmConnectFilter.Visible = true;
                }
                // Filteritems in Abhängigkeit von aktueller Spalte und Datentyp anzeigen.
                if (m_parentDGV != null)
                {
                    if (m_parentDGV.CurrentCell != null)
                    {
                        // The filter always targets the column of the current cell, not the cell
                        // under the mouse.
                        DataGridViewColumn dgvCol = m_parentDGV.Columns[m_parentDGV.CurrentCell.ColumnIndex];
                        m_dataField = dgvCol.DataPropertyName;
                        if (m_dataField != string.Empty)
                        {
                            // Any bound column offers the empty and not-empty entries, whatever
                            // its type.
                            tsmEmpty.Visible = true;
                            tsmNotEmpty.Visible = true;

                            if (dgvCol.ValueType != null)
                            {
                                // Matching is by the full type name, so types not listed keep None
                                // and get only the empty and not-empty entries. Example: an Int32
                                // column becomes Num and later shows the number submenu.
                                switch (dgvCol.ValueType.ToString())
                                {
                                    case "System.String":
                                    case "System.Char":
                                    case "System.Guid":
                                        m_queryDataType = QueryDataType.Txt;
                                        break;
                                    case "System.Double":
                                    case "System.Single":
                                    case "System.UInt16":
                                    case "System.UInt32":
                                    case "System.UInt64":
                                    case "System.Byte":
                                    case "System.Int16":
                                    case "System.Int32":
                                    case "System.Int64":
                                    case "System.SByte":
                                    case "System.Decimal":
                                        m_queryDataType = QueryDataType.Num;
                                        break;
                                    case "System.DateTime":
                                    case "System.TimeSpan":
                                    case "System.DateTimeOffset":
                                        m_queryDataType = QueryDataType.Dat;
                                        break;
                                    case "System.Boolean":
                                        m_queryDataType = QueryDataType.Bln;
                                        break;
                                }
                                // Bei allen Datentypen außer Boolean:
                                // Menüeinträge TERM() IsTERM(), enthält bis ..., enthält nicht ab ... einblenden
                                if (m_parentDGV.CurrentCell.FormattedValue != null &&
                                    m_parentDGV.CurrentCell.FormattedValue.ToString() != string.Empty)
                                {
                                    // The quick entries need a non-empty formatted cell value. For
                                    // Bln the switch sets no text, so qryValue stays empty until
                                    // the boolean captions are written below.
                                    string qryValue = string.Empty;
                                    switch (m_queryDataType)
                                    {
                                        case QueryDataType.Txt:
                                            // Example: cell value abc gives the caption Enthält
                                            // "abc". The quotes are for display only; the filter
                                            // itself is built later in GetQueryValueStringByType.
                                            qryValue = "\"" + m_parentDGV.CurrentCell.Value.ToString() + "\"";
                                            tsmContainsUntil.Visible = true;
                                            tsmNotContainsFrom.Visible = true;
                                            tsmContainsUntil.Text = m_containsCaption + " " + qryValue;
                                            tsmNotContainsFrom.Text = m_containsNotCaption + " " + qryValue;
                                            break;
                                        case QueryDataType.Num:
                                            // For numbers, the quick entries stand for
                                            // less-or-equal and greater-or-equal than the raw cell
                                            // value.
                                            qryValue = m_parentDGV.CurrentCell.Value.ToString();
                                            tsmContainsUntil.Visible = true;
                                            tsmNotContainsFrom.Visible = true;
                                            tsmContainsUntil.Text = m_smallerIsCaption + " " + qryValue;
                                            tsmNotContainsFrom.Text = m_biggerIsCaption + " " + qryValue;
                                            break;
                                        case QueryDataType.Dat:
                                            // Dates use the display form of GetDateTimeString,
                                            // which drops a midnight time part.
                                            qryValue = GetDateTimeString(m_parentDGV.CurrentCell.Value, false);
                                            tsmContainsUntil.Visible = true;
                                            tsmNotContainsFrom.Visible = true;
                                            tsmContainsUntil.Text = m_untilCaption + " " + qryValue;
                                            tsmNotContainsFrom.Text = m_fromValueCaption + " " + qryValue;
                                            break;
                                    }
                                    tsmIsValue.Text = m_isValueCaption + " " + qryValue;
                                    tsmIsNotValue.Text = m_isNotValueCaption + " " + qryValue;
                                    tsmIsValue.Visible = true;
                                    tsmIsNotValue.Visible = true;
                                }
                            }
                        }
                    }
                    // Bei Datentyp Boolean: Menüeinträge Ist TERM Ist ungleich TERM einblenden
                    if (m_queryDataType == QueryDataType.Bln)
                    {
                        // Boolean columns always read "Ist gleich Ja" and "Ist ungleich Ja".
                        // GetQueryText turns these into field = TRUE and field = FALSE, whatever
                        // the cell holds.
                        tsmIsValue.Text = m_isValueCaption + " " + m_boolCaption;
                        tsmIsNotValue.Text = m_isNotValueCaption + " " + m_boolCaption;
                        tsmIsValue.Enabled = true;
                        tsmIsNotValue.Enabled = true;
                    }
                }
                // Only the submenu that matches the column type is shown. Bln and None show no
                // typed submenu.
                switch (m_queryDataType)
                {
                    case QueryDataType.Txt:
                        tsmFilterTxt.Visible = true;
                        break;
                    case QueryDataType.Num:
                        tsmFilterNum.Visible = true;
                        break;
                    case QueryDataType.Dat:
                        tsmFilterDat.Visible = true;
                        break;
                }
            }
            else
            {
                tsmExtendedFilter.Visible = false;
                tsmSubFilter.Visible = false;
            }

            // MenuSection3 - ColumnItems Visible:
            // Spalten im Menü anzeigen und Sichtbarkeit der Spalten im Menu setzen.
            if (m_showColumns)
            {
                // Check marks are refreshed on every opening, so changes made outside the menu
                // show up here.
                tsmColumns.Visible = true;
                if (m_parentDGV != null)
                {
                    // Alle Menüs durchgehen welche Spalten darstellen.
                    foreach (ToolStripItem tsmItm in tsmColumns.DropDownItems)
                    {
                        // Only entries created by AddColumnMenuItems carry the "tsmColumn_"
                        // prefix. tsmColumnsAll and the separator are skipped.
                        if (tsmItm.Name.Length > 10 && tsmItm.Name.Substring(0, 10) == "tsmColumn_")
                        {
                            ToolStripMenuItem tsmCol = (ToolStripMenuItem)tsmItm;
                            int colNr = Convert.ToInt32(tsmItm.Name.Substring(10));
                            // The check mark mirrors the column's current Visible state.
                            tsmCol.Checked = m_parentDGV.Columns[colNr].Visible;
                        }
                    }
                }
            }
            else
            {
                tsmColumns.Visible = false;
            }
        }

        /// <summary>
        /// Opens the extended filter form modally with the current filter, grid, table, hide color
        /// and error caption. The filter is replaced only when ReturnValue is 1. Unlike the quick
        /// entries, the result is not joined with m_queryExtend. Any exception is swallowed and
        /// leaves the filter unchanged.
        /// </summary>
        public void ExtendedFilter()
        {
            try
            {
                ExtendedDataGridContextMenuEdit extFilterFrm = new ExtendedDataGridContextMenuEdit();
                extFilterFrm.InitForm(m_queryTxt, m_parentDGV, m_examDataTable, m_hideColor, m_msgSqlNotOk);
                extFilterFrm.ShowDialog();
                if (extFilterFrm.ReturnValue == 1)
                {
                    SetQueryText(extFilterFrm.SqlText);
                }
            }
            catch { }
        }

        #endregion

        #region [PRIVATE METHODS]

        #region [EVENTS]

        #region [Einzelne Ereignisse]

        // Der Filtertext wird ausgewertet und als Filterbedingung des Grids hinterlegt.
        private void pictureBox_Click(object sender, EventArgs e)
        {
            // Used as Click handler for both QueryPicBox and QueryFilterBox.
            ExtendedFilter();

        }

        // Klick auf ein Menü im Kontextmenü.
        void tsmItem_Click(object sender, EventArgs e)
        {
            // Reset first, so ClickedColumns describes only this click.
            m_clickedCols = null;

            // Auf welches Menüitem wurde geklickt?
            ToolStripMenuItem tsmItm = (ToolStripMenuItem)sender;
            // The item's Name, not its translated Text, selects the action, so resource
            // replacement cannot change behaviour.
            string tsmItmString = tsmItm.Name;
            string outFilter = string.Empty;

            switch (tsmItmString)
            {
                case "tsmExtendedFilter":
                    ExtendedFilter();
                    break;

                case "tsmDeleteFilter":
                    // Clears the filter and the display at once.
                    SetQueryText(string.Empty);
                    break;
            
                // Alle anderen Filter werden erzeugt.
                // Filter erzeugen für +/- Leer.
                case "tsmEmpty":
                    // Filters built here use the cell that was current when the menu opened,
                    // without a dialog.
                    outFilter = GetQueryText(QueryOperator.NullValue);
                    break;
                case "tsmNotEmpty":
                    outFilter = GetQueryText(QueryOperator.NotNullValue);
                    break;
                // Filter erzeugen für +/- Is(Not)Value aus Zelle.
                case "tsmIsValue":
                    outFilter = GetQueryText(QueryOperator.Equal);
                    break;
                case "tsmIsNotValue":
                    outFilter = GetQueryText(QueryOperator.NotEqual);
                    break;
                // Uses the type stored when the menu opened: Txt becomes LIKE '*value*', any other
                // type becomes <= value.
                case "tsmContainsUntil":
                    // enthält/enthält nicht (Text)
                    if (m_queryDataType == QueryDataType.Txt)
                    {
                        outFilter = GetQueryText(QueryOperator.Contains);
                    }
                    // Kleiner als/Größer als
                    else
                    {
                        outFilter = GetQueryText(QueryOperator.SmallerIs);
                    }
                    break;
                case "tsmNotContainsFrom":
                    // enthält/enthält nicht (Text)
                    if (m_queryDataType == QueryDataType.Txt)
                    {
                        outFilter = GetQueryText(QueryOperator.NotContains);
                    }
                    // Kleiner als/Größer als
                    else
                    {
                        outFilter = GetQueryText(QueryOperator.BiggerIs);
                    }
                    break;

                // Text-, Zahlen- und Datumsfilter erzeugen
                case "tsmFilterTxtIs":
                // The three typed submenus share operators. The item's visible Text is passed as
                // the dialog caption.
                case "tsmFilterNumIs":
                case "tsmFilterDatIs":
                    outFilter = GetQueryTextByInput(QueryOperator.Equal, tsmItm.Text);
                    break;
                case "tsmFilterTxtNotIs":
                case "tsmFilterNumNotIs":
                case "tsmFilterDatNotIs":
                    outFilter = GetQueryTextByInput(QueryOperator.NotEqual, tsmItm.Text);
                    break;
                case "tsmFilterNumSmaller":
                case "tsmFilterDatSmaller":
                    outFilter = GetQueryTextByInput(QueryOperator.Smaller, tsmItm.Text);
                    break;
                case "tsmFilterNumSmallerIs":
                case "tsmFilterDatSmallerIs":
                    outFilter = GetQueryTextByInput(QueryOperator.SmallerIs, tsmItm.Text);
                    break;
                case "tsmFilterNumBigger":
                case "tsmFilterDatBigger":
                    outFilter = GetQueryTextByInput(QueryOperator.Bigger, tsmItm.Text);
                    break;
                case "tsmFilterNumBiggerIs":
                case "tsmFilterDatBiggerIs":
                    outFilter = GetQueryTextByInput(QueryOperator.BiggerIs, tsmItm.Text);
                    break;
                case "tsmFilterTxtStart":
                    outFilter = GetQueryTextByInput(QueryOperator.Starting, tsmItm.Text);
                    break;
                case "tsmFilterTxtNotStart":
                    outFilter = GetQueryTextByInput(QueryOperator.NotStarting, tsmItm.Text);
                    break;
                case "tsmFilterTxtEnd":
                    outFilter = GetQueryTextByInput(QueryOperator.Ending, tsmItm.Text);
                    break;
                case "tsmFilterTxtNotEnd":
                    outFilter = GetQueryTextByInput(QueryOperator.NotEnding, tsmItm.Text);
                    break;
                case "tsmFilterTxtContains":
                    outFilter = GetQueryTextByInput(QueryOperator.Contains, tsmItm.Text);
                    break;
                case "tsmFilterNumBetween":
                case "tsmFilterDatBetween":
                    outFilter = GetQueryTextByInput(QueryOperator.Between, tsmItm.Text);
                    break;

                // Filter einbinden
                case "tsmConnectNotOr":
                // These only change how the next condition is joined; the current filter is not
                // touched.
                case "tsmConnectAnd":
                case "tsmConnectNotAnd":
                case "tsmConnectNone":
                case "tsmConnectOr":
                    SetQueryExtend(tsmItmString);
                    break;
                
                // Spalten-Ausgabe-Eigenschaften erzeugen.
                case "tsmColumnsAll":
                    // Shows every hidden column that is not marked with m_hideColor.
                    VisibleAllColumns();
                    break;
                default:
                    // Individuelle Spalten einblenden:
                    if (tsmItmString.Length > 10 && tsmItmString.Substring(0, 10) == "tsmColumn_" &&
                        m_parentDGV != null)
                    {
                        // Recovers the column index from the name. Example: "tsmColumn_3" toggles
                        // column 3's visibility and reports [3] in ClickedColumns.
                        int secSpalte = Convert.ToInt32(tsmItmString.Substring(10));
                        if (m_parentDGV.Columns[secSpalte].Visible)
                        {
                            m_parentDGV.Columns[secSpalte].Visible = false;
                        }
                        else
                        {
                            m_parentDGV.Columns[secSpalte].Visible = true;
                        }
                        m_clickedCols = new List<int>();
                        m_clickedCols.Add(secSpalte);
                    }
                    break;
            }

            // An empty outFilter means no filter was built: a non-filter item, a cancelled dialog,
            // an unbound column or a swallowed exception. The stored filter then stays as it is.
            if (outFilter != string.Empty)
            {
                // With no existing filter, or with None chosen, the new condition replaces the
                // filter. Example: existing "A = 1", NotOr and "B = 2" give "(A = 1) OR NOT B =
                // 2".
                if (m_queryTxt != string.Empty && m_queryExtend != QueryExtend.None)
                {
                    // Starts as " AND ", which covers QueryExtend.And, since the switch has no
                    // case for it.
                    string extSep = " AND ";
                    switch (m_queryExtend)
                    {
                        case QueryExtend.NotAnd:
                            extSep = " AND NOT ";
                            break;
                        case QueryExtend.Or:
                            extSep = " OR ";
                            break;
                        case QueryExtend.NotOr:
                            extSep = " OR NOT ";
                            break;
                    }
                    // The existing filter is put in brackets. Example: the existing filter
                    // "A = 1 OR B = 2" extended with AND and "C = 3" becomes "(A = 1 OR B = 2) AND C
                    // = 3".
                    outFilter = "(" + m_queryTxt + ")" + extSep + outFilter;
                }
                // All quick and typed filters end here, so the stored text and the displays change
                // together.
                SetQueryText(outFilter);
            }
        }

        #endregion

        #region [Allgemeine Ereignisse]

        // Das Menü ContextFilter anzeigen.
        protected override void OnOpening(CancelEventArgs e)
        {
            // The base call raises the Opening event first, so host handlers that change show
            // flags or the current cell take effect in the VisibleMenuItems call that follows.
            base.OnOpening(e);
            VisibleMenuItems();
        }

        #endregion

        #endregion
      
        // Die QueryText wird aus Kontextmenu-Anweisung, Benutzer-Eingabe und angeklickter Zelle ermittelt.
        private string GetQueryTextByInput(QueryOperator qryOp, string caption)
        {
            // Asks the user for the value, or for two values with Between, then builds the
            // condition through GetQueryText. It returns an empty string when the dialog does not
            // report 1 or an exception occurs.
            string outString = string.Empty;
            try
            {
                // Beim DGV einen Eingaben und bei InputRows einen Vorgabewert.
                object inputA = null;
                // The current cell's value is offered as the dialog's starting value when its
                // formatted text is not empty.
                if (m_parentDGV != null &&
                    m_parentDGV.CurrentCell != null &&
                    m_parentDGV.CurrentCell.FormattedValue.ToString() != string.Empty)
                {
                    inputA = m_parentDGV.CurrentCell.Value;
                }
                // Eigabeformular für den Filtervalues öffnen.
                ExtendedDataGridContextMenuInput filterForm = new ExtendedDataGridContextMenuInput();
                // Example for a number column: a single-value operator gives first label
                // "Zahlenwert:"; Between gives "Zahlenwert von:" and "Zahlenwert bis:".
                string filterLabelA = "Wert:";
                string filterLabelB = "Wert:";
                switch (m_queryDataType)
                {
                    case QueryDataType.Num:
                        filterLabelB = m_labelNumValue;
                        break;
                    case QueryDataType.Txt:
                        filterLabelB = m_labelTxtValue;
                        break;
                    case QueryDataType.Dat:
                        filterLabelB = m_labelDatValue;
                        break;
                }
                bool filterBetween = false;
                // Only the range operators ask for a second value.
                if (qryOp == QueryOperator.Between || qryOp == QueryOperator.NotBetween)
                {
                    filterBetween = true;
                    filterLabelA = filterLabelB + " " + m_labelFrom;
                    filterLabelB = filterLabelB + " " + m_labelUntil;
                }
                else
                {
                    filterLabelA = filterLabelB + ":";
                }
                filterForm.InitForm(m_queryDataType, filterBetween, caption, filterLabelA, filterLabelB, inputA);
                filterForm.ShowDialog();
                // Filterwert mit Operator auswerten.
                if (filterForm.ReturnValue == 1)
                {
                    // The entered values take precedence over the current cell inside
                    // GetQueryText.
                    outString = GetQueryText(qryOp, filterForm.FirstValue, filterForm.SecondValue);
                }
            }
            catch { }
            return outString;
        }

        // Die QueryText wird aus Kontextmenu-Anweisung und angeklickter Zelle ermittelt.
        private string GetQueryText(QueryOperator qryOp)
        {
            // With no explicit values, GetQueryText falls back to the current cell's formatted
            // value.
            return GetQueryText(qryOp, null, null);
        }

        // Die QueryText wird aus Kontextmenu-Anweisung, Eingabewerten und angeklickter Zelle ermittelt.
        private string GetQueryText(QueryOperator qryOp, object firstValue, object secondValue)
        {
            // Builds one condition for the current column from qryOp and the value. Quoting and
            // formatting go through GetQueryValueStringByType, using m_queryDataType from the last
            // opening. It returns an empty string when there is no grid, no current cell, an
            // unbound or typeless column, or a missing value.
            string retQuery = string.Empty;
            try
            {
                if (qryOp == QueryOperator.NullValue || qryOp == QueryOperator.NotNullValue)
                {
                    // A non-null placeholder lets IS NULL and IS NOT NULL through the null check
                    // below even when the cell offers no value.
                    m_queryValue = true;
                }
                if (m_parentDGV != null && m_parentDGV.CurrentCell != null)
                {
                    DataGridViewColumn dgvCol = m_parentDGV.Columns[m_parentDGV.CurrentCell.ColumnIndex];
                    // The data field is reloaded from the current cell, but the data type is not;
                    // it stays as VisibleMenuItems last set it.
                    m_dataField = dgvCol.DataPropertyName;
                    if (m_dataField != string.Empty && dgvCol.ValueType != null)
                    {
                        // An explicit first value wins. Otherwise the cell's formatted value is
                        // used, so numbers and dates arrive as display text.
                        if (firstValue == null)
                        {
                            if (m_parentDGV.CurrentCell.FormattedValue != null)
                            {
                                m_queryValue = m_parentDGV.CurrentCell.FormattedValue;
                            }
                        }
                        else
                        {
                            m_queryValue = firstValue;
                        }
                        // A range with no second value produces no condition.
                        if (qryOp == QueryOperator.Between || qryOp == QueryOperator.NotBetween)
                        {
                            if (secondValue == null)
                            {
                                m_queryValue = null;
                            }
                        }
                        if (m_queryValue != null)
                        {
                            switch (qryOp)
                            {
                                // Example: Equal on field Name with value abc gives "Name =
                                // 'abc'"; for a Bln column the value is ignored and "Name = TRUE"
                                // results.
                                case QueryOperator.Equal:
                                    if (m_queryDataType == QueryDataType.Bln)
                                    {
                                        retQuery = m_dataField + " = TRUE";
                                    }
                                    else
                                    {
                                        retQuery = m_dataField + " = " + GetQueryValueStringByType();
                                    }
                                    break;
                                case QueryOperator.NotEqual:
                                    if (m_queryDataType == QueryDataType.Bln)
                                    {
                                        retQuery = m_dataField + " = FALSE";
                                    }
                                    else
                                    {
                                        retQuery = m_dataField + " <> " + GetQueryValueStringByType();
                                    }
                                    break;
                                case QueryOperator.Smaller:
                                    retQuery = m_dataField + " < " + GetQueryValueStringByType();
                                    break;
                                case QueryOperator.SmallerIs:
                                    retQuery = m_dataField + " <= " + GetQueryValueStringByType();
                                    break;
                                case QueryOperator.Bigger:
                                    retQuery = m_dataField + " > " + GetQueryValueStringByType();
                                    break;
                                case QueryOperator.BiggerIs:
                                    retQuery = m_dataField + " >= " + GetQueryValueStringByType();
                                    break;
                                // Ending puts the wildcard at the start. Example: "Name LIKE
                                // '*abc'".
                                case QueryOperator.Ending:
                                    retQuery = retQuery = m_dataField + " LIKE " + 
                                        GetQueryValueStringByType(WildcardPosition.Start, null);
                                    break;
                                case QueryOperator.NotEnding:
                                    retQuery = retQuery = m_dataField + " NOT LIKE " +
                                        GetQueryValueStringByType(WildcardPosition.Start, null);
                                    break;
                                // Starting puts the wildcard at the end. Example: "Name LIKE
                                // 'abc*'".
                                case QueryOperator.Starting:
                                    retQuery = retQuery = m_dataField + " LIKE " + 
                                        GetQueryValueStringByType(WildcardPosition.End, null);
                                    break;
                                case QueryOperator.NotStarting:
                                    retQuery = retQuery = m_dataField + " NOT LIKE " + 
                                        GetQueryValueStringByType(WildcardPosition.End, null);
                                    break;
                                // Example: Between 10 and 20 on field Price gives "(Price >= 10
                                // AND Price <= 20)".
                                case QueryOperator.Between:
                                    m_queryValue = secondValue;
                                    retQuery = "(" + m_dataField + " >= " + GetQueryValueStringByType(firstValue) + 
                                        " AND " + m_dataField + " <= " + GetQueryValueStringByType(secondValue) + ")";                                    
                                    break;
                                case QueryOperator.NotBetween:
                                    retQuery = "(" + m_dataField + " < " + GetQueryValueStringByType(firstValue) + 
                                        " AND " + m_dataField + " > " + GetQueryValueStringByType(secondValue) + ")";
                                    break;
                                // Example: "Name LIKE '*abc*'". The wildcard form only makes sense
                                // for Txt, since other types ignore wcPos.
                                case QueryOperator.Contains:
                                    retQuery = m_dataField + " LIKE " + GetQueryValueStringByType(WildcardPosition.Both, null);
                                    break;
                                case QueryOperator.NotContains:
                                    retQuery = m_dataField + " NOT LIKE " + 
                                        GetQueryValueStringByType(WildcardPosition.Both, null);
                                    break;
                                case QueryOperator.NullValue:
                                    retQuery = m_dataField + " IS NULL";
                                    break;
                                case QueryOperator.NotNullValue:
                                    retQuery = m_dataField + " IS NOT NULL";
                                    break;
                            }
                        }
                    }
                }
            }
            catch { }
            // Exceptions in building are swallowed, so a failure shows up as an empty string.
            return retQuery;
        }

        // QueryText wird dem angegebenen Control oder dem ToolStripButton entnommen und wieder zurückgegeben.
        public string GetQueryTextByControlText(Control ctlQuery)
        {
            // Reads the displayed filter back. It uses ctlQuery, else the query check box, else
            // the filter button, and strips the label prefix. Example: label "Filter:" (seven
            // characters) and text "Filter: A = 1" give "A = 1"; text no longer than the label
            // gives an empty string.
            string sqlText = string.Empty;
            if (ctlQuery == null && m_queryCheckBox != null)
            {
                ctlQuery = m_queryCheckBox;
            }
            string filterText = string.Empty;
            if (ctlQuery != null)
            {
                filterText = ctlQuery.Text;
            }
            else if (m_queryFilterBox != null)
            {
                filterText = m_queryFilterBox.Text;
            }
            if (filterText.Length > m_labelFilter.Length)
            {
                sqlText = filterText.Substring(m_labelFilter.Length).Trim();
            }
            return sqlText;
        }

        // Setzt den FilterText in CheckBox und ToolStripButton.
        private void SetQueryText(string qryText)
        {
            // The single place where the filter is stored. A non-empty text enables and checks the
            // controls and shows prefix plus filter; an empty text disables and unchecks them and
            // shows only the prefix.
            m_queryTxt = qryText;

            // Filterkontrollkastenanzeige queryCheckbox.
            if (m_queryCheckBox != null)
            {
                if (m_queryTxt != string.Empty)
                {
                    m_queryCheckBox.Enabled = true;
                    m_queryCheckBox.Checked = true;
                    m_queryCheckBox.Text = m_labelFilter + " " + m_queryTxt;
                }
                else
                {
                    m_queryCheckBox.Enabled = false;
                    m_queryCheckBox.Checked = false;
                    m_queryCheckBox.Text = m_labelFilter;
                }
            }

            // ToolStripButton.
            if (m_queryCheckButton != null)
            {
                if (m_queryTxt != string.Empty)
                {
                    m_queryCheckButton.Enabled = true;
                    m_queryCheckButton.Checked = true;
                    // The text goes to the filter button, while Enabled and Checked go to the
                    // check button.
                    m_queryFilterBox.Text = m_labelFilter + " " + m_queryTxt;
                }
                else
                {
                    m_queryCheckButton.Enabled = false;
                    m_queryCheckButton.Checked = false;
                    m_queryFilterBox.Text = m_labelFilter;
                }
            }
        }

        // Setzt den Wert QueryExtend in der GUI.
        private void SetQueryExtend()
        {
            // Clears all five marks, then checks only the one matching m_queryExtend, so exactly
            // one is checked for any defined value.
            tsmConnectNone.Checked = false;
            tsmConnectAnd.Checked = false;
            tsmConnectNotAnd.Checked = false;
            tsmConnectOr.Checked = false;
            tsmConnectNotOr.Checked = false;

            switch (m_queryExtend)
            {
                case QueryExtend.None:
                    tsmConnectNone.Checked = true;
                    break;
                case QueryExtend.And:
                    tsmConnectAnd.Checked = true;
                    break;
                case QueryExtend.NotAnd:
                    tsmConnectNotAnd.Checked = true;
                    break;
                case QueryExtend.Or:
                    tsmConnectOr.Checked = true;
                    break;
                case QueryExtend.NotOr:
                    tsmConnectNotOr.Checked = true;
                    break;
            }
        }

        // Übernimmt den Namen des Menüs, setzt den QueryExtend Wert des Context-Menüs.
        private void SetQueryExtend(string tsmName)
        {
            // Sets both the field and the check mark from an item name. An unknown name leaves all
            // five unchecked and m_queryExtend unchanged.
            tsmConnectNone.Checked = false;
            tsmConnectAnd.Checked = false;
            tsmConnectNotAnd.Checked = false;
            tsmConnectOr.Checked = false;
            tsmConnectNotOr.Checked = false;

            switch (tsmName)
            {
                case "tsmConnectNone":
                    m_queryExtend = QueryExtend.None;
                    tsmConnectNone.Checked = true;
                    break;
                case "tsmConnectAnd":
                    m_queryExtend = QueryExtend.And;
                    tsmConnectAnd.Checked = true;
                    break;
                case "tsmConnectNotAnd":
                    m_queryExtend = QueryExtend.NotAnd;
                    tsmConnectNotAnd.Checked = true;
                    break;
                case "tsmConnectOr":
                    m_queryExtend = QueryExtend.Or;
                    tsmConnectOr.Checked = true;
                    break;
                case "tsmConnectNotOr":
                    m_queryExtend = QueryExtend.NotOr;
                    tsmConnectNotOr.Checked = true;
                    break;
            }
        }

        // Bestimmt anhand des Datentyps wie der queryValue in SQL aufgebaut sein muss.       
        private string GetQueryValueStringByType()
        {
            // Formats m_queryValue without wildcards.
            return GetQueryValueStringByType(WildcardPosition.None, null);
        }
        // Bestimmt anhand des Datentyps wie der queryValue in SQL aufgebaut sein muss.       
        private string GetQueryValueStringByType(object qryValue)
        {
            // Formats the given value without wildcards; a null value falls back to m_queryValue.
            return GetQueryValueStringByType(WildcardPosition.None, qryValue);
        }
        // Bestimmt anhand des Datentyps wie der queryValue in SQL aufgebaut sein muss.       
        private string GetQueryValueStringByType(WildcardPosition wcPos, object qryValue)
        {
            // Turns a value into filter syntax according to m_queryDataType. None yields an empty
            // string, and so does an exception.
            string retvalue = string.Empty;
            try
            {
                if (qryValue == null)
                {
                    qryValue = m_queryValue;
                }
                if (qryValue != null)
                {
                    switch (m_queryDataType)
                    {
                        case QueryDataType.Txt:
                            // Hochkommas im Wert maskieren.
                            string txtValue = qryValue.ToString().Replace("'", "''");
                            // Single quotes are doubled before wrapping. Example: it's becomes
                            // 'it''s', or '*it''s*' with Both.
                            switch (wcPos)
                            {
                                case WildcardPosition.None:
                                    retvalue = "'" + txtValue + "'";
                                    break;
                                case WildcardPosition.Start:
                                    retvalue = "'*" + txtValue + "'";
                                    break;
                                case WildcardPosition.End:
                                    retvalue = "'" + txtValue + "*'";
                                    break;
                                case WildcardPosition.Both:
                                    retvalue = "'*" + txtValue + "*'";
                                    break;
                            }
                            break;
                        case QueryDataType.Bln:
                            // Booleans use the value's ToString.
                            retvalue = qryValue.ToString();
                            break;
                        case QueryDataType.Num:
                            // A decimal comma becomes a point. Example: formatted value "1,5"
                            // becomes 1.5.
                            retvalue = qryValue.ToString().Replace(",", ".");
                            break;
                        case QueryDataType.Dat:
                            // Dates use the filter form of GetDateTimeString.
                            retvalue = GetDateTimeString(qryValue, true);
                            break;
                    }
                }
            }
            catch { }
            return retvalue;
        }

        // Wandelt einen objekttyp DateTime in ein SqlText oder einen Sichttext um.
        string GetDateTimeString(object datValue, bool sqlText)
        {
            // The plain ToString result is the fallback when the value cannot be converted to
            // DateTime.
            string outText = datValue.ToString();
            try
            {
                DateTime datCellValue = Convert.ToDateTime(datValue);
                bool isTime = true;
                // Midnight is detected from hours, minutes and seconds only; milliseconds are
                // ignored.
                if (datCellValue.Hour == 0 && datCellValue.Minute == 0 && datCellValue.Second == 0)
                {
                    isTime = false;
                }
                if (sqlText)
                {
                    // Filter form: month, day and year joined by backslashes, without zero
                    // padding. Example: month 3 and day 5 start with "3\5\", and a time of
                    // 14:07:09 is appended as " 14:7:9".
                    outText = datCellValue.Month.ToString() + "\\" + datCellValue.Day.ToString() + "\\" + datCellValue.Year.ToString();
                    if (isTime)
                    {
                        outText = outText + " " + datCellValue.Hour.ToString() + ":" + datCellValue.Minute.ToString() +
                           ":" + datCellValue.Second.ToString();
                    }
                }
                else
                {
                    // Display form: the current culture's ToString. For a midnight value, the text
                    // from "00:00:00" on is cut off and the rest trimmed.
                    outText = datCellValue.ToString();
                    if (!isTime)
                    {
                        int h = outText.IndexOf("00:00:00");
                        outText = outText.Substring(0, h).Trim();
                    }
                }
            }
            catch{ }
            return outText;
        }

        // Das Menü 'Alle Spalten' wurde angeklickt.
        // Accessbillity - alle Spalten zu sehen.
        private void VisibleAllColumns()
        {
            // Makes every hidden column visible unless it carries m_hideColor, and records their
            // indexes. If none changed, ClickedColumns goes back to null so callers can tell
            // nothing happened.
            m_clickedCols = new List<int>();
            foreach (DataGridViewColumn col in m_parentDGV.Columns)
            {
                if (col.DefaultCellStyle.BackColor != m_hideColor && col.Visible == false)
                {
                    col.Visible = true;
                    m_clickedCols.Add(col.Index);
                }
            }
            if (m_clickedCols.Count == 0)
            {
                m_clickedCols = null;
            }
        }
        
        #region [Label-Resourcen ersetzen]

        public ResourceManager ResManager
        {
            set
            {
                // Write-only. It sets the resource manager that Common.GetRestValueByTag uses for
                // the lookups in this file.
                Common.ResManager = value;
            }
        }

        public bool SetResValues(ResourceManager resManager)
        {
            // Relabels captions and menu items from resources. The return value is true when an
            // exception stopped the work, false otherwise.
            bool retbln = false;
            try
            {
                // Lokalen ResourceManager setzen.
                Common.ResManager = resManager;

                // LabelValues ersetzen.
                m_isValueCaption = GetLabelStringResValues("Ist gleich", "2750");
                m_isNotValueCaption = GetLabelStringResValues("Ist ungleich", "2751");
                m_boolCaption = GetLabelStringResValues("Ja", "2752");
                m_msgSqlNotOk = GetLabelStringResValues("SQL nicht OK!", "2753");
                m_containsCaption = GetLabelStringResValues("Enthält", "2754");
                m_containsNotCaption = GetLabelStringResValues("Enthält nicht", "2755");
                m_smallerIsCaption = GetLabelStringResValues("Kleiner gleich als", "2756");
                m_biggerIsCaption = GetLabelStringResValues("Größer gleich als", "2757");
                m_untilCaption = GetLabelStringResValues("Bis zum", "2758");
                m_fromValueCaption = GetLabelStringResValues("Ab dem", "2759");
                m_labelNumValue = GetLabelStringResValues("Zahlenwert", "2760");
                m_labelDatValue = GetLabelStringResValues("Datumswert", "2761");
                m_labelTxtValue = GetLabelStringResValues("Textwert", "2762");
                m_labelFrom = GetLabelStringResValues("von:", "2763");
                m_labelUntil = GetLabelStringResValues("bis:", "2764");
                m_labelFilter = GetLabelStringResValues("Filter:", "2765");

                // Re-stores the current filter so the attached controls pick up a translated
                // m_labelFilter prefix.
                SetQueryText(m_queryTxt);

                // Controlvalues ersetzen.
                // Die Menüitems der ContextMenuStrip ersetzen.
                foreach (ToolStripItem itmItem in this.Items)
                {
                    // Top-level items and the four submenus of actions are relabelled by their
                    // Tag. Column items built by AddColumnMenuItems carry no Tag.
                    SetMenuItemResValues(itmItem);
                }
                foreach (ToolStripItem itmItem in tsmConnectFilter.DropDownItems)
                {
                    SetMenuItemResValues(itmItem);
                }
                foreach (ToolStripItem itmItem in tsmFilterTxt.DropDownItems)
                {
                    SetMenuItemResValues(itmItem);
                }
                foreach (ToolStripItem itmItem in tsmFilterNum.DropDownItems)
                {
                    SetMenuItemResValues(itmItem);
                }
                foreach (ToolStripItem itmItem in tsmFilterDat.DropDownItems)
                {
                    SetMenuItemResValues(itmItem);
                }
            }
            catch
            {
                retbln = true;
            }
            return retbln;
        }

        public bool SetMenuItemResValues(ToolStripItem tsmItm)
        {
            // Replaces the item's Text with the resource text for its Tag and skips items without
            // a Tag. Unlike GetLabelStringResValues, this method does no empty check: the
            // looked-up text is assigned as returned. True means an exception occurred.
            bool retbln = false;
            try
            {
                // Einzelnes Menu ersetzen.
                if (tsmItm.Tag != null)
                {
                    string tsmItmTag = tsmItm.Tag.ToString();
                    if (tsmItmTag != string.Empty)
                    {
                        string tsmItmText = Common.GetRestValueByTag(tsmItmTag);
                        tsmItm.Text = tsmItmText;
                    }
                }
            }
            catch
            {
                retbln = true;
            }
            return retbln;
        }

        public string GetLabelStringResValues(string lblString, string tagValue)
        {
            // Returns the resource text for tagValue, or lblString when the lookup yields an empty
            // string or throws, so each caption always keeps its German default as fallback.
            string lblStr = lblString;
            try
            {
                // String ersetzen, wenn gefunden.
                string restext = Common.GetRestValueByTag(tagValue);
                if (restext != string.Empty)
                {
                    lblStr = restext;
                }
            }
            catch { }
            return lblStr;
        }
        #endregion

        #endregion         
        
        #endregion
    }
    #endregion
}
#endregion
