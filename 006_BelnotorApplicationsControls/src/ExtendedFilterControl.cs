/*
 * Lets a user build a row-filter expression as a list of filter lines and applies it with
 * DataTable.Select to a table, a view or a ListView's items. Column metadata in m_dataColumns must
 * be filled first (from a DataGridView, a ListView, a DataTable or AddDataColInfo), because both
 * the field combo and the parser match against it. SqlText parses an expression into m_sqlLines;
 * the button handlers edit m_sqlLines, FillSqlListView renders them, and GenerateSqlText joins the
 * rendered lines back into m_sqlString. OK and Cancel set QueryButtonResult, raise their events
 * and close the parent form. Apart from ExtendedSqlLines, the bool-returning methods return true
 * on failure, swallowing exceptions.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;

namespace Belnotor.Applications.Controls
{
  public partial class ExtendedFilterControl : UserControl, IExtendedControl
  {
    // Delegate für Ereignisbehandlung Click-Event: 
    public delegate void ButtonClickedEventHandler(object sender, EventArgs e);
    // Ereignis, das nach Click auf Schalfläche ausgelöst wird:
    public event ButtonClickedEventHandler OnOkButtonClicked;
    /// <summary>
    /// Raised by cmdCancel_Click after QueryButtonResult is set to Cancel and before the parent
    /// form closes.
    /// </summary>
    public event ButtonClickedEventHandler OnCancelButtonClicked;
    /// <summary>
    /// Raised by cmdHelp_Click; no other state changes with it.
    /// </summary>
    public event ButtonClickedEventHandler OnHelpButtonClicked;
    /// <summary>
    /// Raised by both toggle buttons before any automatic switch of QueryListType, so subscribers
    /// still see the old list type.
    /// </summary>
    public event ButtonClickedEventHandler OnExtendedButtonClicked;

    /// <summary>
    /// Records where the filtered data came from; GenerateDataColInfoByDataGridView sets Table or
    /// View, and it stays None otherwise unless the property is set.
    /// </summary>
    public enum DataSorceType
    {
      Table = 0,
      View = 1,
      List = 2,
      None = 3
    }

    /// <summary>
    /// Only OK and Cancel are assigned by the handlers in this class.
    /// </summary>
    public enum ButtonResult
    {
      OK = 0,
      Cancel = 1,
      Delete = 2
    }

    /// <summary>
    /// Describes one filterable column: designation is the name written into expressions, title is
    /// the text shown in cboField, and valuetrue/valuefalse are the display texts for a Boolean
    /// column, left null unless AddDataColInfo gets both.
    /// </summary>
    public struct DataColInfo
    {
      public System.Type type;
      public string title;
      public string designation;
      public string valuetrue;
      public string valuefalse;
    }

    /// <summary>
    /// One line of the filter as shown in lstSqlString: connection is "AND", "OR" or empty for the
    /// first line, groupstart and groupend count the parentheses before the field and after the
    /// value, and value is kept unformatted (a string without quotes, a Boolean as "true" or
    /// "false").
    /// </summary>
    public struct FilterLine
    {
      public string connection;
      public bool negation;
      public int groupstart;
      public string field;
      public string comparison;
      public string value;
      public int groupend;
    }

    public enum ListType
    {
      Single = 0,
      Extended = 1
    }

    /// <summary>
    /// One calendar dialog is created with the control and reused for every click on cmdCalendar.
    /// </summary>
    ExtendedCalendar m_calendarForm = new ExtendedCalendar();   
    private DataTable m_queryDataTable = null;
    private DataView m_queryDataView = null;
    /// <summary>
    /// Snapshot of m_sqlLines taken in the Load handler; CancelAction restores it when the list was
    /// edited.
    /// </summary>
    private Dictionary<int, FilterLine> m_sqlLinesSave = new Dictionary<int, FilterLine>();
    /// <summary>
    /// Keyed by column position. GenerateDataTableByItems and FillFieldComboByDictionary walk keys
    /// 0 to Count-1 and use them as DataTable column indexes, so keys should run without gaps.
    /// </summary>
    private Dictionary<int, DataColInfo> m_dataColumns = new Dictionary<int, DataColInfo>();
    /// <summary>
    /// The live item collection of the caller's ListView; FilteredListviewItems clears and refills
    /// that same ListView.
    /// </summary>
    private System.Windows.Forms.ListView.ListViewItemCollection m_queryListViewItems = null;
    private ListType m_qryListType = ListType.Extended;
    /// <summary>
    /// Set by every list-editing handler and cleared by OK; CancelAction restores the snapshot only
    /// while it is true.
    /// </summary>
    private bool m_editList = false;
    /// <summary>
    /// Rows found by the last DataTable.Select in FilteredListviewItems; GetSelectedListviewItems
    /// reads their lvitmkey values.
    /// </summary>
    private System.Data.DataRow[] m_qryFoundRows;
    private ButtonResult m_buttonResult = ButtonResult.Cancel;
    private DataSorceType m_qryDataSorceType = DataSorceType.None;
    private bool m_visibleToggleExtended = true;
    private bool m_autoToggleListType = false;
    private bool m_autoDisableOkButton = false;

    /// <summary>
    /// A fixed condition joined with the user's filter by GetCompleteSqlText; FilteredListviewItems
    /// applies it alone when filterState is false.
    /// </summary>
    private string m_existingSqlString = string.Empty;    
    private string m_sqlString = string.Empty;
    /// <summary>
    /// Condition added to the filter only while cboObjectSelection has a selected value other than
    /// empty or "0".
    /// </summary>
    private string m_objectSelectionSqlString = string.Empty;
    /// <summary>
    /// Keyed by list position 0..n-1, matching the item index in lstSqlString; the handlers look
    /// lines up by the selected item's Index, so both must stay in step.
    /// </summary>
    private Dictionary<int, FilterLine> m_sqlLines = new Dictionary<int, FilterLine>();
    
    public ExtendedFilterControl()
    {
      InitializeComponent();
      
      // Index 0 selects "And" and "=", the first items the designer put into these combos.
      this.cboConnect.SelectedIndex = 0;
      this.cboCompare.SelectedIndex = 0;
      // Shows the toggle button for the other mode and sizes the query list for the
      // object-selection combo's visibility.
      this.VisibleToggleButtons();
      this.VisibleObjectSelectionControl();
    }

    public ButtonResult QueryButtonResult
    {
      get
      {
        return m_buttonResult;
      }
      set
      {
        m_buttonResult = value;
      }
    }

    /// <summary>
    /// Setting the table does not rebuild m_dataColumns; call GenerateDataColInfoByDataTable
    /// afterwards if the columns changed.
    /// </summary>
    public System.Data.DataTable QueryDataTable
    {
      get
      {        
        return m_queryDataTable;
      }
      set
      {
        m_queryDataTable = value;
      }
    }

    public System.Data.DataView QueryDataView
    {
      get
      {
        return m_queryDataView;
      }
      set
      {
        m_queryDataView = value;
      }
    }


    /// <summary>
    /// When null at the first FilteredListviewItems call, the passed ListView's items are taken
    /// instead.
    /// </summary>
    public System.Windows.Forms.ListView.ListViewItemCollection QueryListViewItems
    {
      get
      {        
        return m_queryListViewItems;
      }
      set
      {
        m_queryListViewItems = value;
      }
    }

    public DataSorceType QueryDataSorceType
    {
      get
      {
        return m_qryDataSorceType;
      }
      set
      {
        m_qryDataSorceType = value;
      }
    }

    /// <summary>
    /// Setting the type relays out the control at once and switches which toggle button is visible.
    /// </summary>
    public ListType QueryListType
    {
      get
      {
        return m_qryListType;
      }
      set
      {
        m_qryListType = value;
        SetFormByListType();
        this.VisibleToggleButtons();
      }
    }

    /// <summary>
    /// Setting the text parses it into m_sqlLines right away, so the columns must already be known;
    /// a part whose field matches no column designation is dropped.
    /// </summary>
    public string SqlText
    {
      get
      {
        return m_sqlString;
      }      
      set
      {
        m_sqlString = value;
        GenerateSqlLinesBySqlText();
      }
    }

    public string ExistingSqlString
    {
      get
      {
        return m_existingSqlString;
      }
      set
      {
        m_existingSqlString = value;
      }
    }

    public string ObjectSelectionSqlString
    {
      get
      {
        return m_objectSelectionSqlString;
      }
      set
      {
        m_objectSelectionSqlString = value;
      }
    }

    /// <summary>
    /// Recomputed on every read, since it depends on the current object-selection value.
    /// </summary>
    public string CompleteSqlText
    {
      get
      {
        return GetCompleteSqlText();
      }
    }

    /// <summary>
    /// True when the user's filter has text, or when an object-selection condition is set and its
    /// combo holds a value that is neither empty nor "0".
    /// </summary>
    public bool FilterConditionsAvailable
    {
      get
      {
        bool ret = false;
        string objectSelectionStringValue = this.GetObjectSelectionSelectedStringValue();
        if (m_sqlString != string.Empty || (m_objectSelectionSqlString != string.Empty && objectSelectionStringValue != string.Empty && objectSelectionStringValue != "0"))
        {
          ret = true;
        }
        return ret;
      }
    }

    /// <summary>
    /// Each Tag property exposes a child control's Tag as a string; the cast throws if something
    /// other than a string was stored in that Tag.
    /// </summary>
    public string TagGroupFilter
    {
      get { return (string)(grpFilter.Tag); }
      set { grpFilter.Tag = value; }
    }

    public string TagGroupConnect
    {
      get { return (string)(grpConnect.Tag); }
      set { grpConnect.Tag = value; }
    }

    public string TagGroupQuery
    {
      get { return (string)(grpQuery.Tag); }
      set { grpQuery.Tag = value; }
    }

    public string TagLabelField
    {
      get { return (string)(lblField.Tag); }
      set { lblField.Tag = value; }
    }

    public string TagLabelValue
    {
      get { return (string)(lblValue.Tag); }
      set { lblValue.Tag = value; }
    }

    public string TagButtonAddGroup
    {
      get { return (string)(cmdAddGroup.Tag); }
      set { cmdAddGroup.Tag = value; }
    }

    public string TagButtonCancel
    {
      get { return (string)(cmdCancel.Tag); }
      set { cmdCancel.Tag = value; }
    }

    public string TagButtonDelete
    {
      get { return (string)(cmdDelete.Tag); }
      set { cmdDelete.Tag = value; }
    }

    public string TagButtonHelp
    {
      get { return (string)(cmdHelp.Tag); }
      set { cmdHelp.Tag = value; }
    }

    public string TagButtonNew
    {
      get { return (string)(cmdNew.Tag); }
      set { cmdNew.Tag = value; }
    }

    public string TagButtonOk
    {
      get { return (string)(cmdOK.Tag); }
      set { cmdOK.Tag = value; }
    }

    public string TagButtonUpdate
    {
      get { return (string)(cmdUpdate.Tag); }
      set { cmdUpdate.Tag = value; }
    }

    public string TagButtonCalendar
    {
      get { return (string)(cmdCalendar.Tag); }
      set { cmdCalendar.Tag = value; }
    }

    public string TagButtonExtended
    {
      get { return (string)(cmdExtended.Tag); }
      set { cmdExtended.Tag = value; }
    }

    public string TagButtonSingle
    {
      get { return (string)(cmdSingle.Tag); }
      set { cmdSingle.Tag = value; }
    }

    public string TagObjectSelection
    {
      get { return (string)(cboObjectSelection.Tag); }
      set { cboObjectSelection.Tag = value; }
    }

    /// <summary>
    /// Passed through to the object-selection combo's own DataSourceTag and GenerateKeys settings.
    /// </summary>
    public string TagObjectSelectionDataSource
    {
      get { return cboObjectSelection.DataSourceTag; }
      set { cboObjectSelection.DataSourceTag = value; }
    }

    public bool TagObjectSelectionGenerateKeys
    {
      get { return cboObjectSelection.GenerateKeys; }
      set { cboObjectSelection.GenerateKeys = value; }
    }

    public object ObjectSelectionSelectedValue
    {
      get { return cboObjectSelection.SelectedValue; }
      set { cboObjectSelection.SelectedValue = value; }
    }

    public string ObjectSelectionSelectedStringValue
    {
      get { return GetObjectSelectionSelectedStringValue(); }
    }

    /// <summary>
    /// DeleteSqlLines and cmdNew_Click overwrite this after each edit, enabling it only while at
    /// most one filter line exists.
    /// </summary>
    public bool EnabledSingleButton
    {
      get { return cmdSingle.Enabled; }
      set { cmdSingle.Enabled = value; }
    }

    /// <summary>
    /// When false, VisibleToggleButtons hides both toggle buttons whatever the list type.
    /// </summary>
    public bool VisibleToggleExtended
    {
      get
      {
        return m_visibleToggleExtended;
      }
      set
      {
        m_visibleToggleExtended = value;
        this.VisibleToggleButtons();
      }
    }

    /// <summary>
    /// Changing visibility also resizes the query list to make or free room for the combo.
    /// </summary>
    public bool VisibleObjectSelection
    {
      get
      {
        return cboObjectSelection.Visible;
      }
      set
      {
        cboObjectSelection.Visible = value;
        this.VisibleObjectSelectionControl();
      }
    }

    /// <summary>
    /// Same value test as FilterConditionsAvailable, but ignoring whether an object-selection
    /// condition string is set.
    /// </summary>
    public bool SelectObjectSelection
    {
      get
      {
        bool ret = false;
        string objectSelectionStringValue = this.GetObjectSelectionSelectedStringValue();
        if (objectSelectionStringValue != string.Empty && objectSelectionStringValue != "0")
        {
          ret = true;          
        }
        return ret;
      }
    }

    /// <summary>
    /// Read by tglExtended_Click; when false the toggle buttons only raise OnExtendedButtonClicked.
    /// </summary>
    public bool AutoToggleListType
    {
      get
      {
        return this.m_autoToggleListType;
      }
      set
      {
        this.m_autoToggleListType = value;
      }
    }

    /// <summary>
    /// Read by EnabledFilterButtons only in Extended mode when no lines exist and the object
    /// selection is hidden.
    /// </summary>
    public bool AutoDisableOkButton
    {
      get
      {
        return this.m_autoDisableOkButton;
      }
      set
      {
        this.m_autoDisableOkButton = value;
      }
    }

    #region UserControl Properties

    public string TagCheckboxNot
    {
      get { return (string)(chkNot.Tag); }
      set { chkNot.Tag = value; }
    }

    public string TagListviewSqlString
    {
      get { return (string)(lstSqlString.Tag); }
      set { lstSqlString.Tag = value; }
    }

    public string TagComboboxCompare
    {
      get { return (string)(cboCompare.Tag); }
      set { cboCompare.Tag = value; }
    }

    public string TagComboboxConnect
    {
      get { return (string)(cboConnect.Tag); }
      set { cboConnect.Tag = value; }
    }

    public string TagComboboxField
    {
      get { return (string)(cboField.Tag); }
      set { cboField.Tag = value; }
    }

    public string TagComboboxValue
    {
      get { return (string)(cboValue.Tag); }
      set { cboValue.Tag = value; }
    }

    public string TagLabelTrue
    {
      get { return (string)(lblTrue.Tag); }
      set { lblTrue.Tag = value; }
    }

    public string TagLabelFalse
    {
      get { return (string)(lblFalse.Tag); }
      set { lblFalse.Tag = value; }
    }
    #endregion

    /// <summary>
    /// More than one line cannot be shown in Single mode, so callers use this to enable cmdSingle.
    /// </summary>
    public bool ExtendedSqlLines()
    {
      bool ret = false;
      if (m_sqlLines != null)
      {
        if (m_sqlLines.Count > 1)
        {
          ret = true;
        }
      }
      return ret;
    }

    private string GetObjectSelectionSelectedStringValue()
    {
      string ret = string.Empty;
      if (this.cboObjectSelection.SelectedValue != null)
      {
        ret = this.cboObjectSelection.SelectedValue.ToString();
      }
      return ret;
    }

    /// <summary>
    /// Joins the user's filter, the fixed condition and the object-selection condition. With two or
    /// more parts each is wrapped in parentheses, e.g. "(A = 1) AND (B = 2) AND (C = 3)"; with a
    /// single part it is returned bare, e.g. "A = 1".
    /// </summary>
    private string GetCompleteSqlText()
    {
      bool objectSelectionNeedParentheses = false;
      string existingSqlString = string.Empty;
      string objectSelectionSqlString = string.Empty;
      string objectSelectionStringValue = this.GetObjectSelectionSelectedStringValue();
      // The object-selection condition counts only when the combo value is neither empty nor "0"
      // and a condition string is set.
      if (objectSelectionStringValue != string.Empty && objectSelectionStringValue != "0" && m_objectSelectionSqlString != string.Empty)
      {
        objectSelectionSqlString = m_objectSelectionSqlString;
      }
      if (m_sqlString != string.Empty)
      {
        existingSqlString = "(" + m_sqlString + ")";
      }
      if (m_existingSqlString != string.Empty)
      {
        if (existingSqlString == string.Empty)
        {
          existingSqlString = "(" + m_existingSqlString + ")";
        }
        else
        {
          // The fixed condition is always joined with AND.
          existingSqlString = existingSqlString + " AND (" + m_existingSqlString + ")";
          objectSelectionNeedParentheses = true;
        }       
      }
      if (objectSelectionSqlString != string.Empty)
      {
        if (existingSqlString == string.Empty)
        {
          existingSqlString = "(" + objectSelectionSqlString + ")";
        }
        else
        {
          // Object-selection value "2" joins its condition with OR; any other accepted value uses
          // AND. With "2" the result reads "(A = 1) AND (B = 2) OR (C = 3)".
          string connectionAndOr = "AND";
          if (objectSelectionStringValue == "2")
          {
            connectionAndOr = "OR";
          }
          existingSqlString = existingSqlString + " " + connectionAndOr + " (" + objectSelectionSqlString + ")";
          objectSelectionNeedParentheses = true;
        }
      }
      // Here at most one part is non-empty, so plain concatenation yields that part without
      // parentheses.
      if (!objectSelectionNeedParentheses)
      {
        existingSqlString = m_sqlString + m_existingSqlString + objectSelectionSqlString;
      }      
      return existingSqlString;
    }

    /// <summary>
    /// Gibt einen Array mit den selektierten lvItemName der Items zurueck.
    /// </summary>
    /// <returns>Array mit lvItemNames</returns>
    public List<string> GetSelectedListviewItems()
    {
      // Returns the lvitmkey of each row found by the last FilteredListviewItems call, in row
      // order; the list is empty before any call, and null if reading the rows throws, e.g. when
      // the table has no lvitmkey column.
      List<string> lvitmkeys = new List<string>();
      try
      {
        if (m_qryFoundRows != null)
        {
          if (m_qryFoundRows != null)
          {
            for (int rowInx = 0; rowInx < m_qryFoundRows.Length; rowInx++)
            {
              string lvitmkey = m_qryFoundRows[rowInx]["lvitmkey"].ToString();
              lvitmkeys.Add(lvitmkey);
            }
          }
        }
      }
      catch
      {
        lvitmkeys = null;
      }
      return lvitmkeys;
    }

    /// <summary>
    /// Selectiert fuer sql-Values mit true gefunden Items von einem Listview
    /// </summary>
    public bool FilteredListviewItems(System.Windows.Forms.ListView lvObj)
    {
      // Applies the full expression from GetCompleteSqlText.
      return FilteredListviewItems(lvObj, true);
    }

    /// <summary>
    /// Selectiert fuer sql-Values mit true gefunden Items von einem Listview
    /// </summary>
    public bool FilteredListviewItems(System.Windows.Forms.ListView lvObj, bool filterState)
    {
      // Rebuilds the given ListView from the rows matching the filter, keeping selection and check
      // state by item Name.
      bool ret = false;
      try
      {
        // Only the first call stores the item collection; later calls keep the first one.
        if (lvObj != null && m_queryListViewItems == null)
        {
          m_queryListViewItems = lvObj.Items;
        }
        // The table is built only once from the items, so it keeps every original row even after
        // later calls have cleared and refilled the ListView with a subset.
        if (m_queryDataTable == null)
        {
          ret = GenerateDataTableByItems();
        }
        // Continues when the table already existed or was built without error.
        if (ret == false)
        {
          if (lvObj != null)
          {
            if (filterState)
            {
              // filterState false applies only m_existingSqlString and ignores the user's lines
              // and object selection.
              m_qryFoundRows = m_queryDataTable.Select(GetCompleteSqlText());
            }
            else
            {
              m_qryFoundRows = m_queryDataTable.Select(m_existingSqlString);
            }            
            // Selektionsstatus sichern    
            List<string> selectedItems = new List<string>();
            // Names are recorded because the items are about to be replaced by new ListViewItem
            // objects.
            List<string> checkedItems = new List<string>();
            foreach (System.Windows.Forms.ListViewItem item in lvObj.Items)
            {
              if (item.Selected)
              {
                selectedItems.Add(item.Name);
              }
              if (item.Checked)
              {
                checkedItems.Add(item.Name);
              }
            }
            lvObj.Items.Clear();
            if (m_qryFoundRows != null)
            {
              for (int rowInx = 0; rowInx < m_qryFoundRows.Length; rowInx++)
              {
                DataRow dr = m_qryFoundRows[rowInx];
                int dcInx = 0;
                System.Windows.Forms.ListViewItem lvItem = null;
                // Table column 0 becomes the item text, the other columns become subitems in
                // order, and the lvitmkey column, which GenerateDataTableByItems adds last, sets
                // the Name and restores selection and check marks.
                foreach (System.Data.DataColumn dc in m_queryDataTable.Columns)
                {
                  if (dcInx == 0)
                  {
                    lvItem = lvObj.Items.Add(dr[0].ToString());
                  }
                  else if (dc.ColumnName != "lvitmkey")
                  {
                    lvItem.SubItems.Add(dr[dcInx].ToString());
                  }
                  else
                  {
                    lvItem.Name = dr[dcInx].ToString();
                    if (selectedItems.Contains(lvItem.Name))
                    {
                      lvItem.Selected = true;
                    }
                    if (checkedItems.Contains(lvItem.Name))
                    {
                      lvItem.Checked = true;
                    }
                  }
                  dcInx++;
                }
              }
            }
          }
        }
      }
      catch
      {
        // Any failure, including a Select expression DataTable cannot parse, yields true and may
        // leave the ListView cleared.
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Erzeugt Instanzen von m_sqlLines nach Basis von m_sqlString
    /// </summary>
    /// <returns>Erfolg true oder false</returns>
    public bool GenerateSqlLinesBySqlText()
    {
      bool ret = false;
      try
      {
        // Ausgangsklausel und  -vergleich festlegen  
        m_sqlLines = new Dictionary<int, FilterLine>();
        // The comparison loop below keeps its last match, so ">=" and "<=" and "<>" are added
        // after their one-character prefixes to win over them.
        Dictionary<int, string> comparisonCollection = new Dictionary<int, string>();
        comparisonCollection.Add(0, "=");
        comparisonCollection.Add(1, ">");
        comparisonCollection.Add(2, ">=");
        comparisonCollection.Add(3, "<");
        comparisonCollection.Add(4, "<=");
        comparisonCollection.Add(5, "<>");
        comparisonCollection.Add(6, "LIKE");
        // An empty expression takes the else branch and clears the list, leaving m_sqlLines empty.
        if (m_sqlString != string.Empty && m_dataColumns != null)
        {
          bool RowReady = false;
          // The upper-case copy is only searched for separators; the pieces are cut from the
          // original text at the same positions.
          string sqlString = m_sqlString.ToUpper();
          List<string> SqlRows = new List<string>();
          int sqlPos1 = 0;
          int sqlPos2 = 0;

          // Splits at the earliest " AND " or " OR ". sqlPos2 is set one past the separator's
          // leading space, so each later piece starts with its keyword: "A = 1 AND B = 2" becomes
          // "A = 1" and "AND B = 2".
          while (sqlPos1 > -1)
          {
            int compPos1 = sqlString.IndexOf(" AND ", sqlPos2);
            int compPos2 = sqlString.IndexOf(" OR ", sqlPos2);
            sqlPos1 = -1;
            if (compPos1 > -1)
            {
              sqlPos1 = compPos1;
            }
            if (compPos2 > -1)
            {
              if (sqlPos1 == -1)
              {
                sqlPos1 = compPos2;
              }
              else if (compPos2 < compPos1)
              {
                sqlPos1 = compPos2;
              }
            }
            if (sqlPos1 > -1)
            {
              string sqlRow = m_sqlString.Substring(sqlPos2, sqlPos1 - sqlPos2);
              SqlRows.Add(sqlRow.Trim());
              sqlPos2 = sqlPos1 + 1;
            }
            else
            {
              string sqlRow = m_sqlString.Substring(sqlPos2);
              SqlRows.Add(sqlRow.Trim());
            }
          }

          int bracketBalance = 0;
          if (SqlRows.Count > 0)
          {
            int rowCount = 0;
            foreach (string sqlLine in SqlRows)
            {
              RowReady = true;
              string sqlRow = sqlLine;
              //  AND NOT Connect bestimmen
              FilterLine filterLine = new FilterLine();
              filterLine.connection = string.Empty;
              // The keyword removed here becomes the line's connection; the first piece has none
              // and keeps an empty connection.
              if (sqlRow.ToUpper().IndexOf("AND ") == 0)  // AND von OR unterscheiden
              {
                filterLine.connection = "AND";
                sqlRow = sqlRow.Substring(4);
              }
              else if (sqlRow.ToUpper().IndexOf("OR ") == 0)
              {
                filterLine.connection = "OR";
                sqlRow = sqlRow.Substring(3);
              }
              filterLine.negation = false;
              if (sqlRow.ToUpper().IndexOf("NOT ") == 0)    // NOT bestimmen
              {
                filterLine.negation = true;
                sqlRow = sqlRow.Substring(4);
              }
              // Alle Klammern zählen
              int inx = 0;
              filterLine.groupstart = 0;
              // Each leading "(" raises groupstart by one and is cut off, so "((A = 1" gives
              // groupstart 2.
              while (inx == 0)
              {
                inx = sqlRow.IndexOf("(");
                if (inx == 0)
                {
                  filterLine.groupstart++;
                  sqlRow = sqlRow.Substring(1);
                }
              }
              // Field bestimmen    
              sqlRow = sqlRow.Trim();
              // Picks the column whose designation is a case-insensitive prefix of the rest
              // followed by a space or an operator. With columns NAME and NAMEX, "NAMEX = 'a'"
              // rejects NAME because "X = 'a'" follows it.
              DataColInfo column = new DataColInfo();
              column.designation = string.Empty;
              foreach (DataColInfo dc in m_dataColumns.Values)
              {
                string colDesignation = dc.designation.ToUpper();
                if (sqlRow.ToUpper().IndexOf(colDesignation) == 0)
                {
                  string fieldRest = sqlRow.Substring(colDesignation.Length);
                  bool compareCorrect = false;
                  if (fieldRest.IndexOf(" ") == 0)
                  {
                    compareCorrect = true;
                  }
                  else
                  {
                    foreach (string comp in comparisonCollection.Values)
                    {
                      if (fieldRest.IndexOf(comp) == 0)
                      {
                        compareCorrect = true;
                      }
                    }
                  }
                  if (compareCorrect == true)
                  {
                    column = dc;
                  }
                }
              }
              // A row with no matching column is marked not ready and is left out of m_sqlLines.
              if (column.designation != string.Empty)
              {
                filterLine.field = column.designation;
                sqlRow = sqlRow.Substring(filterLine.field.Length);
                sqlRow = sqlRow.Trim();
              }
              else
              {
                RowReady = false;
              }
              // Comparison bestimmen      
              if (RowReady == true)
              {
                foreach (string comp in comparisonCollection.Values)
                {
                  // Matching is case-insensitive, while Substring keeps the operator's original
                  // spelling, e.g. "Like".
                  if (sqlRow.ToUpperInvariant().IndexOf(comp) == 0)
                  {
                    filterLine.comparison = sqlRow.Substring(0, comp.Length);
                  }
                }
                sqlRow = sqlRow.Substring(filterLine.comparison.Length);
                sqlRow = sqlRow.Trim();
                // Value bestimmen
                string formatedValue = sqlRow;
                {
                  // The value runs up to the first ")" and is unformatted by the column type;
                  // every ")" then adds one to groupend, so "'x'))" gives value x and groupend 2.
                  int inx4 = sqlRow.IndexOf(")");
                  if (inx4 > -1)
                  {
                    formatedValue = sqlRow.Substring(0, inx4);
                  }
                  if (formatedValue != string.Empty)
                  {
                    filterLine.value = UnformatedValueByType(formatedValue, column.type);
                  }
                  filterLine.groupend = 0;
                  if (inx4 > -1)
                  {
                    inx4 = 0;
                    while (inx4 > -1)
                    {
                      inx4 = sqlRow.IndexOf(")");
                      if (inx4 > -1)
                      {
                        filterLine.groupend++;
                        sqlRow = sqlRow.Substring(inx4 + 1);
                      }
                    }
                  }
                }
              }
              if (RowReady == true)
              {
                // Positive balance means unclosed groups, negative means extra closings.
                bracketBalance = bracketBalance + filterLine.groupstart - filterLine.groupend;
                m_sqlLines.Add(rowCount, filterLine);
                rowCount++;
              }
            }
            // Den Ueberlaufausgleich vornehmen (Klammern)
            if (bracketBalance < 0)
            {
              // Extra closings are offset against the first line's opening count.
              FilterLine filterLine = m_sqlLines[0];
              filterLine.groupstart = filterLine.groupstart + bracketBalance;
              m_sqlLines[0] = filterLine;
            }
            if (bracketBalance > 0)
            {
              // Unclosed groups are closed on the last line: "(A = 1 AND B = 2" ends as "(A = 1"
              // and "AND B = 2)".
              FilterLine filterLine = m_sqlLines[m_sqlLines.Count - 1];
              filterLine.groupend = filterLine.groupend + bracketBalance;
              m_sqlLines[m_sqlLines.Count - 1] = filterLine;
            }
          }
          // Re-rendering shows each value formatted again by its column type, not the raw input
          // text.
          FillSqlListView(true);
        }
        else if (m_sqlString == string.Empty)
        {
          this.lstSqlString.Items.Clear();
        }
      }
      catch 
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Erzeugt Instanzen von m_dataColumns nach Basis von m_queryDataTable
    /// </summary>
    /// <returns>Erfolg true oder false</returns>
    public bool GenerateDataColInfoByDataTable()
    {
      // Existing entries keep their title and Boolean texts and only get the table's column name
      // and type; new positions get the column name as title. A lvitmkey column present in the
      // table is included like any other.
      bool ret = false;
      try
      {
        if (m_queryDataTable != null)
        {       
          if (m_dataColumns == null)
          {
            m_dataColumns = new Dictionary<int, DataColInfo>();
          }
          int colInx = 0;
          foreach (System.Data.DataColumn dc in m_queryDataTable.Columns)
          {
            if (m_dataColumns.ContainsKey(colInx))
            {
              DataColInfo DataColInfo = m_dataColumns[colInx];
              DataColInfo.designation = dc.ColumnName;
              DataColInfo.type = dc.DataType;
              m_dataColumns[colInx] = DataColInfo;
            }
            else
            {
              DataColInfo DataColInfo = new DataColInfo();
              DataColInfo.designation = dc.ColumnName;
              DataColInfo.type = dc.DataType;
              DataColInfo.title = dc.ColumnName;
              m_dataColumns.Add(colInx, DataColInfo);
            }
            colInx++;
          }
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Erzeugt und besetzt m_queryDataTable und die Instanzen von m_dataColumns nach Basis von einem Datagridview-Control
    /// </summary>
    /// <returns>Erfolg true oder false</returns>
    public bool GenerateDataColInfoByDataGridView(DataGridView dgvCtl, DataSorceType dataSourceType)
    {
      // For List or None only the grid columns are read and the current table is kept. A
      // DataSource that is not of the stated type throws and yields true.
      bool ret = false;
      try
      {
        if (dataSourceType == DataSorceType.Table)
        {
          m_queryDataTable = (DataTable)dgvCtl.DataSource;
          m_qryDataSorceType = DataSorceType.Table;
        }
        if (dataSourceType == DataSorceType.View)
        {
          m_queryDataView = (DataView)dgvCtl.DataSource;
          m_queryDataTable = m_queryDataView.Table;
          m_qryDataSorceType = DataSorceType.View;
        }
        m_dataColumns = new Dictionary<int, DataColInfo>();
        int colCount = 0;
        foreach (System.Windows.Forms.DataGridViewColumn col in dgvCtl.Columns)
        {
          DataColInfo DataColInfo = new DataColInfo();
          // Bound columns are matched by DataPropertyName, unbound ones fall back to the column
          // Name.
          DataColInfo.designation = string.IsNullOrEmpty(col.DataPropertyName) ? col.Name : col.DataPropertyName;
          DataColInfo.title = col.HeaderText;
          DataColInfo.type = GetTypeByDataTabelColumn(col);
          m_dataColumns.Add(colCount, DataColInfo);
          colCount++;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Falls back to string when the property name matches no table column or when the lookup
    /// throws, e.g. with no table set.
    /// </summary>
    private System.Type GetTypeByDataTabelColumn(System.Windows.Forms.DataGridViewColumn col)
    {
      System.Type ret = typeof(string);
      try
      {
        if (col.DataPropertyName != null)
        {
          if (m_queryDataTable.Columns[col.DataPropertyName] != null)
          {
            ret = m_queryDataTable.Columns[col.DataPropertyName].DataType;
          }
        }        
      }
      catch
      {
        ret = typeof(string);
      }
      return ret;
    }

    /// <summary>
    /// Erzeugt die Instanzen von m_dataColumns nach Basis von einem Listview-Control
    /// </summary>
    /// <returns>Erfolg true oder false</returns>
    public bool GenerateDataColInfoByListview(System.Windows.Forms.ListView lvCtl, bool getItems)
    {
      // Designations become col_0, col_1 and so on, all typed as string; these names then become
      // the table columns in GenerateDataTableByItems. With getItems false the earlier item
      // collection is kept.
      bool ret = false;
      try
      {
        if (getItems)
        {
          m_queryListViewItems = lvCtl.Items;
        }
        m_dataColumns = new Dictionary<int, DataColInfo>();
        int colCount = 0;
        foreach (System.Windows.Forms.ColumnHeader ch in lvCtl.Columns)
        {
          DataColInfo DataColInfo = new DataColInfo();
          DataColInfo.designation = "col_" + colCount.ToString();
          DataColInfo.title = ch.Text;
          DataColInfo.type = typeof(string);
          m_dataColumns.Add(colCount, DataColInfo);
          colCount++;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Filter für ein Feld ausführen
    /// </summary>
    public bool SetDefaultFilterItem(int columnNr, string filterValue, string filterCompare)
    {
      // Sets the field before value and comparison, because a field change runs
      // cboField_SelectedIndexChanged, which empties cboValue and resets cboCompare to "=". Empty
      // value or comparison arguments leave those combos as that reset left them. Returns true
      // when no column has that position.
      bool ret = false;
      if (m_dataColumns.ContainsKey(columnNr))
      {
        DataColInfo dci = m_dataColumns[columnNr];
        this.cboField.Text = dci.title;
        if (filterValue != string.Empty)
        {
          this.cboValue.Text = filterValue;
        }
        if (filterCompare != string.Empty)
        {
          this.cboCompare.Text = filterCompare;
        }
      }
      else
      {
        ret = true;
      }
      this.EnabledButtons();
      return ret;
    }

    /// <summary>
    /// Filter für ein Feld ausführen
    /// </summary>
    public bool SetDefaultFilterItem(string fieldName, string filterValue, string filterCompare)
    {
      // Matches designations case-insensitively and counts positions in enumeration order; the
      // last match wins, and true is returned when none matches.
      bool ret = false;
      int fieldColumn = -1;
      int inx = 0;
      foreach (DataColInfo col in m_dataColumns.Values)
      {
        if (col.designation.ToUpper() == fieldName.ToUpper())
        {
          fieldColumn = inx;
        }
        inx++;
      }
      if (fieldColumn > -1)
      {
        ret = SetDefaultFilterItem(fieldColumn, filterValue, filterCompare);
      }
      else
      {
        ret = true;
      }
      return ret;
    }

    public void AddDataColInfo(int colNr, string colDesignation, System.Type colType, string colTitle)
    {
      AddDataColInfo(colNr, colDesignation, colType, colTitle, string.Empty, string.Empty);
    }

    /// <summary>
    /// The Boolean texts are stored only when both are non-empty; otherwise they stay null and the
    /// lblTrue/lblFalse texts are shown instead. An existing entry at colNr is replaced as a whole.
    /// </summary>
    public void AddDataColInfo(int colNr, string colDesignation, System.Type colType, string colTitle, string colTrue, string colFalse)
    {
      if (m_dataColumns == null)
      {
        m_dataColumns = new Dictionary<int, DataColInfo>();
      }
      DataColInfo dataColInfo = new DataColInfo();
      dataColInfo.designation = colDesignation;
      dataColInfo.title = colTitle;
      dataColInfo.type = colType;
      if (colTrue != string.Empty && colFalse != string.Empty)
      {
        dataColInfo.valuetrue = colTrue;
        dataColInfo.valuefalse = colFalse;
      }
      if (m_dataColumns.ContainsKey(colNr))
      {
        m_dataColumns[colNr] = dataColInfo;
      }
      else
      {
        m_dataColumns.Add(colNr, dataColInfo);
      }
    }

    /// <summary>
    /// Callers get the same dictionary instance, so changes they make affect this control.
    /// </summary>
    public Dictionary<int, DataColInfo> GetDataColInfos()
    {
      return m_dataColumns;
    }

    /// <summary>
    /// Renders one list item per line as connection, NOT, "(" times groupstart, field, comparison,
    /// value and ")" times groupend. Connection AND, NOT, one open group, field Name, Like, value
    /// Ab renders "AND NOT (Name Like 'Ab*'".
    /// </summary>
    private void FillSqlListView(bool formvalue)
    {
      lstSqlString.Items.Clear();
      if (m_sqlLines != null)
      {
        foreach (FilterLine fl in m_sqlLines.Values)
        {
          string sqlLine = string.Empty;
          if (fl.connection == string.Empty)
          {
            sqlLine = string.Empty;
          }
          else
          {
            sqlLine = fl.connection + " ";
          }
          if (fl.negation)
          {
            sqlLine = sqlLine + "NOT ";
          }
          DataColInfo dataColInfo;
          if (fl.groupstart > 0)
          {
            for (int gsI = 1; gsI <= fl.groupstart; gsI++)
            {
              sqlLine = sqlLine + "(";
            }
          }
          // A field not in m_dataColumns yields a DataColInfo without a type, and
          // FormatValueByType then returns the value unchanged.
          dataColInfo = GetDataColInfoByField(fl.field);
          if (formvalue)
          {
            string formatedValue = fl.value;
            if (fl.comparison.ToUpper() == "LIKE")
            {
              formatedValue = FormatValueByType(fl.value, dataColInfo.type, true);
            }
            else
            {
              formatedValue = FormatValueByType(fl.value, dataColInfo.type);
            }
            sqlLine = sqlLine + fl.field + " " + fl.comparison + " " + formatedValue;
          }
          else
          {
            sqlLine = sqlLine + fl.field + " " + fl.comparison + " " + fl.value;
          }          
          if (fl.groupend > 0)
          {
            for (int geI = 1; geI <= fl.groupend; geI++)
            {
              sqlLine = sqlLine + ")";
            }
          }
          lstSqlString.Items.Add(sqlLine);
        }
      }
      lstSqlString.AddStripColor();
    }

    /// <summary>
    /// m_sqlString becomes the rendered lines joined by single spaces, e.g. "Name = 'a'" and "OR
    /// Age &gt; 3" give "Name = 'a' OR Age &gt; 3", which GenerateSqlLinesBySqlText can split
    /// again.
    /// </summary>
    private bool GenerateSqlText()
    {
      bool ret = false;
      try
      {
        if (m_sqlLines != null)
        {
          m_sqlString = string.Empty;
          FillSqlListView(true);
          foreach (System.Windows.Forms.ListViewItem slItem in this.lstSqlString.Items)
          {
            string sqlLine = slItem.Text;
            if (m_sqlString == string.Empty)
            {
              m_sqlString = sqlLine.Trim();
            }
            else
            {
              m_sqlString = m_sqlString + " " + sqlLine.Trim();
            }
          }
        }
        else
        {
          m_sqlString = string.Empty;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    private string GetFieldnameByIndex(int fInx)
    {
      string fieldName = string.Empty;
      if (m_dataColumns.ContainsKey(fInx))
      {
        fieldName = m_dataColumns[fInx].designation;
      }
      return fieldName;
    }

    /// <summary>
    /// Returns the position of the last case-insensitive match, 0 when none matches and -1 when the
    /// comparison throws, e.g. for a null name.
    /// </summary>
    private int GetIndexByFieldname(string fieldname)
    {
      int fInx = 0;
      try
      {
        int inx = 0;
        foreach (DataColInfo dataColInfo in m_dataColumns.Values)
        {
          if (fieldname.ToLower() == dataColInfo.designation.ToLower())
          {
            fInx = inx;
          }
          inx++;
        }
      }
      catch
      {
        fInx = -1;
      }
      return fInx;
    }

    /// <summary>
    /// Binds cboField to title-to-designation pairs. Position i is read from both m_dataColumns and
    /// the table, so the table needs at least as many columns; the lvitmkey column is skipped. Two
    /// columns with the same title make Dictionary.Add throw, which is not caught here.
    /// </summary>
    public void FillFieldComboByDictionary()
    {
      if (m_queryDataTable == null)
      {
        GenerateDataTableByItems();
      }
      if (m_queryDataTable != null && m_dataColumns != null)
      {
        Dictionary<string, string> dictCol = new Dictionary<string, string>();
        for (int i = 0; i < m_dataColumns.Count; i++)
        {
          DataColInfo colTemp;
          if (m_queryDataTable.Columns[i].ColumnName != "lvitmkey")
          {
            if (m_dataColumns.ContainsKey(i) == false)
            {              
              colTemp = new DataColInfo();
              colTemp.designation = m_queryDataTable.Columns[i].ColumnName;
              colTemp.title = m_queryDataTable.Columns[i].ColumnName;
              colTemp.type = m_queryDataTable.Columns[i].DataType;
              m_dataColumns.Add(i, colTemp);
            }
            DataColInfo col = m_dataColumns[i];
            dictCol.Add(col.title, col.designation);
          }
        }
        cboField.DataSource = new BindingSource(dictCol, null);
        cboField.DisplayMember = "Key";
        cboField.ValueMember = "Value";
        // Clearing the selection leaves no field chosen, so the value editor starts disabled.
        cboField.SelectedItem = null;
      }
    }

    /// <summary>
    /// "=" is always offered; Boolean adds only "&lt;&gt;", String adds "&lt;&gt;" and "Like", the
    /// listed numeric types and DateTime add every operator but Like, and any other type gets all
    /// of them. The choice is reset to "=".
    /// </summary>
    private void FillCompareComboboxByType(string typeName)
    {
      this.cboCompare.Items.Clear();
      this.cboCompare.Items.Add("=");

      switch (typeName)
      {
        case "DateTime":
        case "Double":
        case "Int16":
        case "Int32":
        case "Int64":
          this.cboCompare.Items.Add(">");
          this.cboCompare.Items.Add(">=");
          this.cboCompare.Items.Add("<");
          this.cboCompare.Items.Add("<=");
          this.cboCompare.Items.Add("<>");
          break;
        case "Boolean":
          this.cboCompare.Items.Add("<>");
          break;
        case "String":
          this.cboCompare.Items.Add("<>");
          this.cboCompare.Items.Add("Like");
          break;
        default:
          this.cboCompare.Items.Add(">");
          this.cboCompare.Items.Add(">=");
          this.cboCompare.Items.Add("<");
          this.cboCompare.Items.Add("<=");
          this.cboCompare.Items.Add("<>");
          this.cboCompare.Items.Add("Like");
          break;
      }
      this.cboCompare.Text = "=";
    }

    /// <summary>
    /// Resets the value editor to plain text, visible and enabled at the field combo's width plus
    /// 65, then adapts it to the column type. With the designer's 182-pixel field combo at x 66
    /// that is 247 pixels; DateTime narrows it to 182 so it ends at 248, before the calendar button
    /// at 254.
    /// </summary>
    private bool SetInputFieldByType(DataColInfo colInfo)
    {
      bool ret = false;
      try
      {
        cboValue.Width = (cboField.Width + 65);
        cboValue.Visible = true;
        cboValue.Enabled = true;
        cboValue.InputType = ExtendedComboBox.ValueType.Text;
        cmdCalendar.Visible = false;
        this.cboValue.DropDownStyle = ComboBoxStyle.DropDown;
        // The enable decision rests on the field combo's selection, not on colInfo; with nothing
        // selected the value editor is disabled.
        if (cboField.SelectedValue != null)
        {
          string _DataType = "String";
          _DataType = colInfo.type.Name;
          FillCompareComboboxByType(_DataType);
          switch (_DataType)
          {
            case "String":
            {
              cboValue.InputType = ExtendedComboBox.ValueType.Text;
              break;
            }
            case "DateTime":
            {
              cboValue.InputType = ExtendedComboBox.ValueType.Date;
              cboValue.Width = cboField.Width;
              cmdCalendar.Visible = true;
              break;
            }
            case "Double":
            case "Int16":
            case "Int32":
            case "Int64":
            {
              cboValue.InputType = ExtendedComboBox.ValueType.Float;
              break;
            }
            case "Boolean":
            {
              // A drop-down list allows only the two Boolean texts; AddFilterItemToList and the
              // double-click handler check this style to map those texts to and from
              // "true"/"false".
              cboValue.DropDownStyle = ComboBoxStyle.DropDownList;
              break;
            }
          }
        }
        else
        {
          cboValue.Visible = true;
          cboValue.Enabled = false;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Boolean columns get the two display texts; other columns get each distinct non-null cell
    /// text once, in row order. Nothing is added while no table is set, and a designation missing
    /// from the table throws and yields true.
    /// </summary>
    private bool FillValuesFieldByColInfo(DataColInfo colInfo)
    {
      bool ret = false;
      try
      {
        cboValue.Items.Clear();
        if (m_queryDataTable != null)
        {
          if (colInfo.type.Name == "Boolean")
          {
            if (colInfo.valuetrue != null && colInfo.valuefalse != null)
            {
              cboValue.Items.Add(colInfo.valuetrue);
              cboValue.Items.Add(colInfo.valuefalse);
            }
            else
            {
              cboValue.Items.Add(lblTrue.Text);
              cboValue.Items.Add(lblFalse.Text);
            }
            
          }
          else
          {
            List<string> values = new List<string>();
            foreach (DataRow dr in m_queryDataTable.Rows)
            {
              object objCon = dr[colInfo.designation];
              if (objCon != System.DBNull.Value)
              {
                string strCon = objCon.ToString();
                if (values.Contains(strCon) == false)
                {
                  values.Add(strCon);
                  cboValue.Items.Add(strCon);
                }
              }
            }
          }
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    private string FormatValueByType(string fValue, System.Type fType)
    {
      return FormatValueByType(fValue, fType, false);
    }

    /// <summary>
    /// Strings are quoted with inner quotes doubled, so O'Neil becomes 'O''Neil'; with likeCompare
    /// a '*' is appended unless the text already holds '*' or '%'. Types other than String,
    /// DateTime and Double are written as given, and any conversion failure returns the input
    /// unchanged.
    /// </summary>
    private string FormatValueByType(string fValue, System.Type fType, bool likeCompare)
    {
      string valueText = fValue;
      try
      {
        switch (fType.Name)
        {
          case "String":
          {
            if (likeCompare && fValue.IndexOf("*") == -1 && fValue.IndexOf("%") == -1)
            {
              fValue = fValue + "*";
            }
            valueText = "'" + fValue.Replace("'", "''") + "'";
            break;
          }
          case "DateTime":
          {
            // The text is read in the current culture; the quoted '/' in the output format keeps
            // the separator fixed whatever the culture.
            DateTime fvd = Convert.ToDateTime(fValue);
            // The time part is written only when hour, minute or second is non-zero.
            if (fvd.Hour > 0 || fvd.Minute > 0 || fvd.Second > 0)
            {
              valueText = "#" + fvd.ToString("MM'/'dd'/'yyyy") + " " + fvd.ToString("HH:mm:ss") + "#";
            }
            else
            {
              valueText = "#" + fvd.ToString("MM'/'dd'/'yyyy") + "#";
            }
            break;
          }
          case "Double":
          {
            // cboValue keeps Float input in invariant form; other text is read in the current
            // culture. The filter always gets the invariant form, so 1,5 (de-DE) becomes 1.5.
            double dValue;
            if (!double.TryParse(fValue, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, out dValue))
            {
              // The current-culture fallback throws on non-numeric text, which the catch turns
              // into the raw input.
              dValue = Convert.ToDouble(fValue);
            }
            valueText = dValue.ToString("R", System.Globalization.CultureInfo.InvariantCulture);
            break;
          }
        }
      }
      catch
      {
        valueText = fValue;
      }
      return valueText;
    }

    /// <summary>
    /// Reads the #MM/dd/yyyy# form, with an optional " HH:mm:ss" before the closing '#', that
    /// FormatValueByType writes. sPos starts at 1 to skip the opening '#'; month and day end at
    /// each '/', the year at the space or the closing '#'. The result is DateTime.ToString in the
    /// current culture, or an empty string when parsing fails.
    /// </summary>
    private string UnformatedDateTimeVale(string sDatm)
    {
      string valueText = string.Empty;
      try
      {
        int intM = 0;
        int intD = 0;
        int intY = 2000;
        int intH = 0;
        int intMI = 0;
        int intS = 0;
        int sPos = 1;
        int dPos = sDatm.IndexOf("/");
        if (dPos > -1)
        {
          intM = Convert.ToInt32(sDatm.Substring(sPos, dPos - sPos));
          sPos = dPos + 1;
          dPos = sDatm.IndexOf("/", sPos);
          if (dPos > -1)
          {
            intD = Convert.ToInt32(sDatm.Substring(sPos, dPos - sPos));
            sPos = dPos + 1;
            dPos = sDatm.IndexOf(" ", sPos);
            if (dPos > -1)
            {
              intY = Convert.ToInt32(sDatm.Substring(sPos, dPos - sPos));
              sPos = dPos + 1;
              // The time text excludes the trailing '#'; only its hour, minute and second are
              // kept.
              DateTime dateTemp = Convert.ToDateTime(sDatm.Substring(sPos, sDatm.Length - sPos - 1));
              intH = dateTemp.Hour;
              intMI = dateTemp.Minute;
              intS = dateTemp.Second;
            }
            else
            {
              dPos = sDatm.IndexOf("#", sPos);
              if (dPos > -1)
              {
                intY = Convert.ToInt32(sDatm.Substring(sPos, dPos - sPos));
              }
            }
          }
        }
        DateTime dateOut = new DateTime(intY, intM, intD, intH, intMI, intS);
        valueText = dateOut.ToString();
      }
      catch
      {
      }
      return valueText;
    }

    /// <summary>
    /// String values lose their first and last character and get doubled quotes undone, so
    /// 'O''Neil' becomes O'Neil; a '*' added for LIKE stays, and FormatValueByType then adds no
    /// second one. Text shorter than two characters throws and is returned unchanged.
    /// </summary>
    private string UnformatedValueByType(string fValue, System.Type fType)
    {
      string valueText = fValue;
      try
      {
        switch (fType.Name)
        {
          case "String":
          {
            valueText = fValue.Substring(1, fValue.Length - 2).Replace("''", "'");
            break;
          }
          case "DateTime":
          {
            valueText = UnformatedDateTimeVale(fValue);
            break;
          }
        }
      }
      catch
      {
        valueText = fValue;
      }
      return valueText;
    }

    /// <summary>
    /// First makes every direct child visible, including lblTrue, lblFalse and both toggle buttons,
    /// then hides the list-editing controls in Single mode and resizes. The QueryListType setter
    /// follows this with VisibleToggleButtons, which hides one toggle button again.
    /// </summary>
    public bool SetFormByListType()
    {
      bool ret = false;
      try
      {
        foreach (System.Windows.Forms.Control c in this.Controls)
        {
          c.Visible = true;
        }
        switch (m_qryListType)
        {
          case ListType.Single:
          {
            cmdUpdate.Visible = false;
            cmdNew.Visible = false;
            cmdDelete.Visible = false;
            cmdAddGroup.Visible = false;
            cmdDeleteGroup.Visible = false;
            grpConnect.Visible = false;
            grpQuery.Visible = false;
            this.Size = new System.Drawing.Size(400, 160);
            // In Single mode the filter group stretches to the right edge of the help button.
            grpFilter.Width = cmdHelp.Left + cmdHelp.Width - grpFilter.Left;
            break;
          }
          case ListType.Extended:
          {
            this.Size = new System.Drawing.Size(450, 360);
            // In Extended mode the filter group ends 17 pixels before the add button's left edge.
            grpFilter.Width = cmdNew.Left - 17;
            break;
          }
        }
        EnabledButtons();
      }
      catch (Exception ex)
      {
        MessageBox.Show(ex.Message);
        ret = true;
      }

      return ret;
    }

    /// <summary>
    /// Anzeige und Filterung wird auf frühren Stand zurückgesetzt. 
    /// </summary>
    public void CancelAction()
    {
      // Restores the lines from the Load snapshot only after an edit, and GenerateSqlText rebuilds
      // both the list and m_sqlString from them.
      if (m_editList == true)
      {
        this.m_sqlLines = m_sqlLinesSave;
        GenerateSqlText();
      }
    }
    #region Buttonclicks
    private void cmdCancel_Click(object sender, EventArgs e)
    {
      // The control does not restore the lines itself here; the host can call CancelAction.
      m_buttonResult = ButtonResult.Cancel;
      // Ereignis auslösen, wenn es Abonnenten hat:
      if (OnCancelButtonClicked != null)
        OnCancelButtonClicked(this, e);
      // Requires the control to sit on a form; ParentForm is null otherwise.
      this.ParentForm.Close();
    }
    private void cmdHelp_Click(object sender, EventArgs e)
    {
      // Ereignis auslösen, wenn es Abonnenten hat:
      if (OnHelpButtonClicked != null)
        OnHelpButtonClicked(this, e);
    }
    private void cmdOK_Click(object sender, EventArgs e)
    {
      // After OK the edits count as accepted, so a later CancelAction restores nothing.
      m_editList = false;
      m_buttonResult = ButtonResult.OK;
      switch (m_qryListType)
      {
        case ListType.Single:
        {
          // Single mode discards all lines and keeps only the condition currently in the editors.
          AddSingleFilterItem();
          break;
        }
      }
      // m_sqlString is up to date before the event, so subscribers can read SqlText or
      // CompleteSqlText.
      GenerateSqlText();
      // Ereignis auslösen, wenn es Abonnenten hat:
      if (OnOkButtonClicked != null)
        OnOkButtonClicked(this, e);
      this.ParentForm.Close();
    }
    #endregion

    private void ExtendedFilterControl_ParentChanged(object sender, EventArgs e)
    {
    }

    /// <summary>
    /// Generiert die DataTable m_queryDataTable nach den Informationen von m_queryListViewItems und m_dataColumns
    /// </summary>
    public bool GenerateDataTableByItems()
    {
      // Builds a table named querydata with one column per m_dataColumns position, missing
      // positions filled with string columns named col_i, plus a last lvitmkey column. A ListView
      // item with text a and subitem b becomes a row col_0 = a, col_1 = b, lvitmkey = its Name.
      // Returns true when items or columns are missing or any cell failed.
      bool ret = false;
      try
      {
        if (m_queryListViewItems != null && m_dataColumns != null)
        {
          m_queryDataTable = new DataTable("querydata");
          // soviele Spalten anlegen wie die ListView hat
          for (int i = 0; i < m_dataColumns.Count; i++)
          {
            DataColInfo dci = new DataColInfo();
            dci.designation = "col_" + i.ToString(); 
            dci.title = "col_" + i.ToString();
            dci.type = typeof(string);

            if (m_dataColumns.ContainsKey(i))
            {
              dci = m_dataColumns[i];
            }
            else
            {              
              m_dataColumns.Add(i, dci);
            }
            m_queryDataTable.Columns.Add(dci.designation, dci.type);
          }
          // ... und einen zusätzliche für den ItemKey
          m_queryDataTable.Columns.Add("lvitmkey", typeof(string));
          // Den ListView-Items beim Namen geben
          foreach (System.Windows.Forms.ListViewItem lvItem in m_queryListViewItems)
          {
            if (lvItem.Name == string.Empty)
            {
              // Unnamed items get a GUID Name in the caller's ListView, so each row can later be
              // tied back to its item.
              lvItem.Name = Guid.NewGuid().ToString();
            }
          }
          // Den Inhalt der ListView-Items jeder Zeile eintragen
          foreach (System.Windows.Forms.ListViewItem lvItem in m_queryListViewItems)
          {
            DataRow row = m_queryDataTable.NewRow();
            // The bound stops before the lvitmkey column; items with fewer subitems than columns
            // leave the remaining cells empty.
            for (int i = 0; i < m_queryDataTable.Columns.Count - 1; i++)
            {
              if (i < lvItem.SubItems.Count && lvItem.SubItems[i] != null)
              {
                if (SetDbValueByString(lvItem.SubItems[i].Text, i, row) == true)
                {
                  ret = true;
                }
              }
            }
            // Die Itemkey bestimmen
            if (SetDbValueByString(lvItem.Name, m_queryDataTable.Columns.Count - 1, row) == true)
            {
              ret = true;
            }
            // A row is added even when some cells failed to convert; those cells stay unset.
            m_queryDataTable.Rows.Add(row);
          }
        }
        else
        {
          ret = true;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }    

    /// <summary>
    /// Empty text is not written, leaving the cell DBNull. The DataRow setter converts the string
    /// to the column type; a failed conversion returns true.
    /// </summary>
    private bool SetDbValueByString(string sValue, int colInx, DataRow dr)
    {
      bool ret = false;
      try
      {
        if (sValue != string.Empty)
        {
          dr[colInx] = sValue;
        }
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    /// <summary>
    /// Leaves 54 pixels below the list for the object-selection combo, or 28 without it. With the
    /// designer's 170-pixel query group that gives 116 or 142; the height never drops below 1.
    /// </summary>
    public void VisibleObjectSelectionControl()
    {
      if (cboObjectSelection.Visible)
      {
        if (grpQuery.Height - 54 > 0)
        {
          lstSqlString.Height = grpQuery.Height - 54;
        }
        else
        {
          lstSqlString.Height = 1;
        }        
      }
      else
      {
        if (grpQuery.Height - 28 > 0)
        {
          lstSqlString.Height = grpQuery.Height - 28;
        }
        else
        {
          lstSqlString.Height = 1;
        }
      }
    }

    /// <summary>
    /// Both toggle buttons share one position and one handler; only the button leading to the other
    /// mode is shown.
    /// </summary>
    private void VisibleToggleButtons()
    {
      this.cmdExtended.Visible = false;
      this.cmdSingle.Visible = false;
      if (m_visibleToggleExtended == true)
      {
        if (m_qryListType == ListType.Extended)
        {
          this.cmdSingle.Visible = true;
        }
        if (m_qryListType == ListType.Single)
        {
          this.cmdExtended.Visible = true;
        }
        
      }
    }

    private void EnabledButtons()
    {
      EnabledFilterButtons();
      EnabledListviewButtons();
    }

    /// <summary>
    /// Adding needs field and value text; updating also needs exactly one selected line.
    /// </summary>
    private void EnabledFilterButtons()
    {
      cmdUpdate.Enabled = false;
      if (cboField.Text != string.Empty && cboValue.Text != string.Empty)
      {
        cmdNew.Enabled = true;
        if (lstSqlString.SelectedItems.Count == 1)
        {
          cmdUpdate.Enabled = true;
        }
      }
      else
      {
        cmdNew.Enabled = false;
      }
      // OK is enabled whenever lines exist or the object selection is visible. Otherwise Single
      // mode follows the add button, and Extended mode stays enabled unless AutoDisableOkButton is
      // set.
      if (m_sqlLines.Count > 0 || cboObjectSelection.Visible == true)
      {
        cmdOK.Enabled = true;
      }
      else
      {
        cmdOK.Enabled = false;
        if (m_qryListType == ListType.Single)
        {
          cmdOK.Enabled = cmdNew.Enabled;
        }
        else
        {
          if (m_autoDisableOkButton == false)
          {
            cmdOK.Enabled = true;
          }
        }
      }
    }

    /// <summary>
    /// The connection group is enabled once a line exists, since only later lines carry a
    /// connection. Removing a group needs the first selected line to open one and the last selected
    /// line to close one.
    /// </summary>
    private void EnabledListviewButtons()
    {
      grpConnect.Enabled = false;
      cmdDeleteGroup.Enabled = false;
      if (lstSqlString.Items.Count > 0)
      {
        grpConnect.Enabled = true;
      }
      if (lstSqlString.SelectedItems.Count > 0)
      {
        cmdDelete.Enabled = true;
        cmdAddGroup.Enabled = true;
        int selOne = -1;
        int selLast = -1;
        for (int lineIndex = 0; lineIndex < lstSqlString.Items.Count; lineIndex++)
        {
          if (selOne == -1 && lstSqlString.Items[lineIndex].Selected == true)
          {
            selOne = lineIndex;
          }
          if (lstSqlString.Items[lineIndex].Selected == true)
          {
            selLast = lineIndex;
          }
        }
        // Looks up m_sqlLines by list index, so a list and dictionary out of step would throw
        // here.
        if (m_sqlLines[selOne].groupstart > 0 && m_sqlLines[selLast].groupend > 0)
        {
          cmdDeleteGroup.Enabled = true;
        }
      }
      else
      {
        cmdDelete.Enabled = false;
        cmdAddGroup.Enabled = false;
      }

    }
    private void lstSqlString_SelectedIndexChanged(object sender, EventArgs e)
    {
      EnabledButtons();
    }

    /// <summary>
    /// Loads the one selected line into the editors. The field is set first because its change
    /// handler clears the value and resets the comparison; SetInputFieldByType then sets the editor
    /// style the Boolean mapping below depends on.
    /// </summary>
    private void lstSqlString_DoubleClick(object sender, EventArgs e)
    {
      if (lstSqlString.SelectedItems.Count == 1)
      {
        if (m_sqlLines.ContainsKey(lstSqlString.SelectedItems[0].Index))
        {
          FilterLine filterLine = m_sqlLines[lstSqlString.SelectedItems[0].Index];
          DataColInfo dataColInfo = GetDataColInfoByField(filterLine.field);
          cboField.Text = dataColInfo.title;
          SetInputFieldByType(dataColInfo);
          if (cboValue.DropDownStyle == ComboBoxStyle.DropDownList)
          {
            // Any stored value other than "true" shows the false text.
            if (filterLine.value.ToLower() == "true")
            {
              if (dataColInfo.valuetrue != null)
              {
                cboValue.Text = dataColInfo.valuetrue;
              }
              else
              {
                cboValue.Text = lblTrue.Text;
              }              
            }
            else
            {
              if (dataColInfo.valuefalse != null)
              {
                cboValue.Text = dataColInfo.valuefalse;
              }
              else
              {
                cboValue.Text = lblFalse.Text;
              }
            }
          }
          else
          {
            cboValue.Text = filterLine.value;
          }
          cboCompare.Text = filterLine.comparison;
          // The first line keeps whatever connection the combo already shows.
          if (filterLine.connection != string.Empty)
          {
            cboConnect.Text = filterLine.connection.Substring(0, 1) + filterLine.connection.Substring(1);
          }
          chkNot.Checked = filterLine.negation;
        }
      }
    }

    private void cmdDelete_Click(object sender, EventArgs e)
    {
      DeleteSqlLines();
    }

    /// <summary>
    /// Keeps the unselected lines in order while summing their open minus closed parentheses.
    /// GroupFirst and GroupLast are the positions in the kept list where the first and last removed
    /// lines stood; the imbalance is repaired there.
    /// </summary>
    private void DeleteSqlLines()
    {
      m_editList = true;
      bool FirstLine = false;
      int GroupFirst = -1;
      int GroupLast = -1;
      int GroupBalance = 0;
      List<FilterLine> deletedResult = new List<FilterLine>();
      for (int lineIndex = 0; lineIndex < lstSqlString.Items.Count; lineIndex++)
      {
        if (lstSqlString.Items[lineIndex].Selected == false)
        {
          FilterLine filterLine = m_sqlLines[lineIndex];
          deletedResult.Add(filterLine);
          GroupBalance = GroupBalance + filterLine.groupstart;
          GroupBalance = GroupBalance - filterLine.groupend;
        }
        else
        {
          if (lineIndex == 0)
          {
            FirstLine = true;
          }
          if (GroupFirst == -1)
          {
            GroupFirst = deletedResult.Count;
          }
          GroupLast = deletedResult.Count;
        }
      }
      // When the removed lines were at the end, GroupLast points past the kept list and moves back
      // to its last line.
      if (GroupLast >= deletedResult.Count)
      {
        GroupLast--;
      }
      int deleteCount = 0;
      m_sqlLines = new Dictionary<int, FilterLine>();
      foreach (FilterLine fl in deletedResult)
      {
        FilterLine filterLine = fl;
        // If the old first line was removed, the new first line loses its connection.
        if (FirstLine == true)
        {
          filterLine.connection = string.Empty;
          FirstLine = false;
        }
        // Extra closings get matching openings on the line at GroupFirst.
        if (deleteCount == GroupFirst && GroupBalance < 0)
        {
          filterLine.groupstart = filterLine.groupstart + Math.Abs(GroupBalance);
        }
        // Unclosed groups are closed on the line at GroupLast: with "(A = 1", "AND B = 2)", "OR C
        // = 3", removing the middle line gives "(A = 1" and "OR C = 3)".
        if (deleteCount == GroupLast && GroupBalance > 0)
        {
          filterLine.groupend = filterLine.groupend + GroupBalance;
        }
        m_sqlLines.Add(deleteCount, filterLine);
        deleteCount++;
      }
      FillSqlListView(true);
      lstSqlString.AddStripColor();
      EnabledButtons();
      // Single mode can show at most one line, so cmdSingle is enabled only then.
      if (this.ExtendedSqlLines() == false)
      {
        cmdSingle.Enabled = true;
      }
      else
      {
        cmdSingle.Enabled = false;
      }
    }

    /// <summary>
    /// Exact, case-sensitive title match, last one winning; with no match the returned DataColInfo
    /// has null designation and type.
    /// </summary>
    private DataColInfo GetDataColInfoByTitle(string title)
    {
      DataColInfo dataColInfoOut = new DataColInfo();
      foreach (DataColInfo dataColInfo in m_dataColumns.Values)
      {
        if (dataColInfo.title == title)
        {
          dataColInfoOut = dataColInfo;
        }
      }
      return dataColInfoOut;
    }

    /// <summary>
    /// Case-insensitive designation match, last one winning; a null field throws.
    /// </summary>
    private DataColInfo GetDataColInfoByField(string field)
    {
      DataColInfo dataColInfoOut = new DataColInfo();
      field = field.ToUpper();
      foreach (DataColInfo dataColInfo in m_dataColumns.Values)
      {
        if (dataColInfo.designation.ToUpper() == field)
        {
          dataColInfoOut = dataColInfo;
        }
      }
      return dataColInfoOut;
    }

    private void AddFilterItemToList(int listId)
    {
      FilterLine filterLine = new FilterLine();
      if (m_sqlLines == null)
      {
        m_sqlLines = new Dictionary<int, FilterLine>();
      }
      if (listId == 0)
      {
        filterLine.connection = string.Empty;
      }
      else
      {
        // The combo's "And"/"Or" is stored upper-cased, the same form the parser produces.
        filterLine.connection = cboConnect.Text.ToUpper();
        filterLine.negation = chkNot.Checked;
      }
      DataColInfo dataColInfo = GetDataColInfoByTitle(cboField.Text);
      filterLine.field = dataColInfo.designation;
      filterLine.comparison = cboCompare.Text;
      if (cboValue.DropDownStyle == ComboBoxStyle.DropDownList)
      {
        string trueValue = lblTrue.Text;
        if (dataColInfo.valuetrue != null)
        {
          trueValue = dataColInfo.valuetrue;
        }
        // Only text equal to the true display text counts as true; anything else is stored as
        // "false".
        if (cboValue.Text == trueValue)
        {
          filterLine.value = "true";
        }
        else
        {
          filterLine.value = "false";
        }
      }
      else
      {
        filterLine.value = cboValue.Text;
      }
      if (m_sqlLines.ContainsKey(listId))
      {
        m_sqlLines[listId] = filterLine;
      }
      else
      {
        m_sqlLines.Add(listId, filterLine);
      }
      FillSqlListView(true);
      EnabledButtons();
    }

    private void cmdNew_Click(object sender, EventArgs e)
    {
      m_editList = true;
      int listId = 0;
      if (m_sqlLines == null)
      {
        m_sqlLines = new Dictionary<int, FilterLine>();
      }
      // Appending at Count keeps the keys 0..n-1 without gaps.
      listId = m_sqlLines.Count;
      AddFilterItemToList(listId);
      if (this.ExtendedSqlLines() == false)
      {
        cmdSingle.Enabled = true;
      }
      else
      {
        cmdSingle.Enabled = false;
      }
    }

    private void AddSingleFilterItem()
    {
      // A fresh dictionary replaces all lines before the single condition is written at position
      // 0.
      m_sqlLines = new Dictionary<int, FilterLine>();
      AddFilterItemToList(0);
    }

    private void cmdUpdate_Click(object sender, EventArgs e)
    {
      m_editList = true;
      if (lstSqlString.SelectedItems.Count == 1)
      {
        int listId = lstSqlString.SelectedItems[0].Index;
        AddFilterItemToList(listId);
      }
    }

    private void ExtendedFilterControl_Load(object sender, EventArgs e)
    {
      // The copy gets its own entries, and FilterLine is a struct, so in-place edits of m_sqlLines
      // leave the snapshot alone. Load runs when the control is first shown, so SqlText must be
      // set before that to be part of the snapshot.
      m_sqlLinesSave = new Dictionary<int, FilterLine>(m_sqlLines);
      EnabledButtons();
    }

    private void cboField_SelectedIndexChanged(object sender, EventArgs e)
    {
      if (cboField.Text != null)
      {
        // Reconfigures the value editor and its suggestions for the new column, then empties the
        // value.
        DataColInfo dcInfo = this.GetDataColInfoByTitle(cboField.Text);
        SetInputFieldByType(dcInfo);
        FillValuesFieldByColInfo(dcInfo);      
      }
      else
      {
        cboValue.Visible = true;
        cboValue.Enabled = false;
      }
      cboValue.Text = string.Empty;
      EnabledButtons();
    }

    private void cboValue_SelectedIndexChanged(object sender, EventArgs e)
    {
      EnabledButtons();
    }
    private void cboValue_TextChanged(object sender, EventArgs e)
    {      
      EnabledButtons();
    }

    /// <summary>
    /// Keeps the single column 5 pixels narrower than the list.
    /// </summary>
    private void lstSqlString_Resize(object sender, EventArgs e)
    {
      if (lstSqlString.Width > 5)
      {
        this.lstSqlString.Columns[0].Width = lstSqlString.Width - 5;
      }
    }

    private void lstSqlString_ItemSelectionChanged(object sender, System.Windows.Forms.ListViewItemSelectionChangedEventArgs e)
    {
      EnabledButtons();
    }

    /// <summary>
    /// Adds one parenthesis pair around the span from the first to the last selected line. The
    /// selection need not be contiguous; lines between them are enclosed too.
    /// </summary>
    private void cmdAddGroup_Click(object sender, EventArgs e)
    {
      m_editList = true;
      if (lstSqlString.SelectedItems.Count > 0)
      {
        if (m_sqlLines != null)
        {
          int groupStart = -1;
          int groupEnd = -1;
          for (int lineIndex = 0; lineIndex < lstSqlString.Items.Count; lineIndex++)
          {
            if (groupStart == -1 && lstSqlString.Items[lineIndex].Selected == true)
            {
              groupStart = lineIndex;
            }
            if (lstSqlString.Items[lineIndex].Selected == true)
            {
              groupEnd = lineIndex;
            }
          }
          if (groupStart > -1 && groupEnd > -1)
          {
            if (m_sqlLines.ContainsKey(groupStart) && m_sqlLines.ContainsKey(groupEnd))
            {
              FilterLine filterLine = m_sqlLines[groupStart];
              filterLine.groupstart = filterLine.groupstart + 1;
              m_sqlLines[groupStart] = filterLine;
              filterLine = m_sqlLines[groupEnd];
              filterLine.groupend = filterLine.groupend + 1;
              m_sqlLines[groupEnd] = filterLine;
              FillSqlListView(true);
              EnabledButtons();
            }
          }
        }
      }
    }

    /// <summary>
    /// Removes one pair only when the first selected line has an opening and the last selected line
    /// has a closing; the two counts are not checked to belong to the same group.
    /// </summary>
    private void cmdDeleteGroup_Click(object sender, EventArgs e)
    {
      m_editList = true;
      if (lstSqlString.SelectedItems.Count > 0)
      {
        if (m_sqlLines != null)
        {
          int groupStart = -1;
          int groupEnd = -1;
          for (int lineIndex = 0; lineIndex < lstSqlString.Items.Count; lineIndex++)
          {
            if (groupStart == -1 && lstSqlString.Items[lineIndex].Selected == true)
            {
              groupStart = lineIndex;
            }
            if (lstSqlString.Items[lineIndex].Selected == true)
            {
              groupEnd = lineIndex;
            }
          }
          if (groupStart > -1 && groupEnd > -1)
          {
            if (m_sqlLines.ContainsKey(groupStart) && m_sqlLines.ContainsKey(groupEnd))
            {
              int startGroup = m_sqlLines[groupStart].groupstart;
              int endGroup = m_sqlLines[groupEnd].groupend;
              if (startGroup > 0 && endGroup > 0)
              {
                startGroup--;
                endGroup--;
                FilterLine filterLine = m_sqlLines[groupStart];
                filterLine.groupstart = startGroup;
                m_sqlLines[groupStart] = filterLine;
                filterLine = m_sqlLines[groupEnd];
                filterLine.groupend = endGroup;
                m_sqlLines[groupEnd] = filterLine;
                FillSqlListView(true);
                EnabledButtons();
              }
            }
          }
        }
      }
    }

    /// <summary>
    /// Starts the calendar on the date in cboValue when it parses in the current culture; otherwise
    /// the calendar keeps its own default.
    /// </summary>
    private void SetDefaultDate()
    {
      try
      {        
        DateTime valueDateTime = Convert.ToDateTime(cboValue.Text);
        m_calendarForm.SetDefaultDate(valueDateTime);
      }
      catch
      {      
      }
    }
    
    private void cmdCalendar_Click(object sender, EventArgs e)
    {
      // Clearing the result first means an empty SelectedDate after the dialog says nothing was
      // picked, and only then is cboValue left as it was.
      m_calendarForm.SelectedDate = string.Empty;
      SetDefaultDate();
      m_calendarForm.ShowDialog();
      if (m_calendarForm.SelectedDate != string.Empty)
      {        
        cboValue.Text = m_calendarForm.SelectedDate;        
      }
    }

    private void tglExtended_Click(object sender, EventArgs e)
    {
      // Ereignis auslösen, wenn es Abonnenten hat:
      if (OnExtendedButtonClicked != null)
        OnExtendedButtonClicked(this, e);

      // Without AutoToggleListType the click only raises the event and the host must switch modes
      // itself.
      if (m_autoToggleListType == true)
      {
        if (m_qryListType == ListType.Extended)
        {
          this.QueryListType = ListType.Single;
        }
        else
        {
          this.QueryListType = ListType.Extended;
        }
      }
      // The layout change resizes the query group, so the list height is recomputed.
      this.VisibleObjectSelectionControl();
    }

    private void lstSqlString_KeyDown(object sender, KeyEventArgs e)
    {
      // Delete removes the selected lines just as the delete button does.
      if (e.KeyCode == Keys.Delete)
      {
        this.DeleteSqlLines();
      }
    }

    public ResourceManager ResManager
    {
      set
      {
        Common.ResManager = value;
      }
    }

    /// <summary>
    /// Applies resource strings to direct children and to the children of group boxes one level
    /// down, then to the calendar dialog. A failing control does not stop the loop; true is
    /// returned when any control reports failure or an exception occurs.
    /// </summary>
    public bool SetResValues(ResourceManager resManager)
    {
      bool ret = false;
      try
      {
        Common.ResManager = resManager;        
        foreach (Control c in this.Controls)
        {
          if (Common.SetControlResStringsbyControl(c) == true)
          {
            ret = true;
          }
          if (c is GroupBox)
          {
            foreach (Control grpC in c.Controls)
            {
              if (Common.SetControlResStringsbyControl(grpC) == true)
              {
                ret = true;
              }
            }
          }
        }
        m_calendarForm.SetResValues(resManager);
      }
      catch
      {
        ret = true;
      }
      return ret;
    }

    private void ExtendedFilterControl_Leave(object sender, EventArgs e)
    {
    }

    private void chkObjectSelection_VisibleChanged(object sender, EventArgs e)
    {
            
    }
  }
}
