using System;
using System.Collections.Generic;
using System.Collections;
using System.Windows.Forms;
using System.Drawing;
using System.Resources;

namespace Belnotor.Applications.Controls
{
/// <summary>
/// Extended list view.
/// </summary>
public class ExtendedListView : ListView, IExtendedControl
{
	/// <summary>
	/// Enumerations for the position type.
	/// </summary>
	public enum PositionType
	{
		None,
		Left,
		Right
	}

	/// <summary>
	/// Group tables are built only when visual styles are available. Otherwise SetGroups finds no
	/// tables.
	/// </summary>
	private bool isRunningXPOrLater = OSFeature.Feature.IsPresent(OSFeature.Themes);

	/// <summary>
	/// Sorts ListView groups alphabetically by header.
	/// </summary>
	private class ListViewGroupSorter : IComparer
	{
		private SortOrder order;
		public ListViewGroupSorter(SortOrder theOrder)
		{
			order = theOrder;
		}

		public int Compare(object x, object y)
		{
			int result = String.Compare(((ListViewGroup)x).Header, ((ListViewGroup)y).Header);

			if (order == SortOrder.Ascending)
			{
				return result;
			}
			else
			{
				return -result;
			}
		}
	}

	/// <summary>
	/// Holds one table per column, mapping a cell value to its ListViewGroup. The tables are built
	/// on the first SetGroups call and are not rebuilt while groupTables is set.
	/// </summary>
	Hashtable[] groupTables;
	private ListViewColumnSorter m_lvwColumnSorter;
	private Color m_colorLight = SystemColors.Window;
	private Color m_colorDark = SystemColors.GradientActiveCaption;

	/// <summary>
	/// Initializes a new instance of the ExtendedListView class.
	/// </summary>
	public ExtendedListView() : base()
	{
		// The same sorter instance is used by Sort, the column-click handler and the SortColumn
		// properties.
		m_lvwColumnSorter = new ListViewColumnSorter();
		// Create an instance of a ListView column sorter and assign it
		// to the ListView.
		this.ListViewItemSorter = m_lvwColumnSorter;
		this.HideSelection = false;
		this.LabelEdit = true;
		this.AllowColumnReorder = true;
		this.FullRowSelect = true;
	}

	public void GetControlLocation()
	{
		Common.GetControlLocation(this, ref this.LocationX, ref this.LocationY);
	}
	
	#region properties for extended filter

	private Dictionary<int, ExtendedFilterControl.FilterLine> m_sqlLines = new Dictionary<int, ExtendedFilterControl.FilterLine>();
	/// <summary>
	/// extended filter conditions
	/// </summary>
	public Dictionary<int, ExtendedFilterControl.FilterLine> SqlLines
	{
		get { return this.m_sqlLines; }
		set { this.m_sqlLines = value; }
	}
	/// <summary>
	/// use extended filter
	/// </summary>
	public bool ExtendedFilter
	{
		get 
		{
			bool useExtendedFilter = false;

			// The extended filter counts as active only when there is more than one filter line.
			if (this.m_sqlLines != null && this.m_sqlLines.Count > 1)
			{
				useExtendedFilter = true;
			}

			return useExtendedFilter;
		}
	}

	#endregion

	private PositionType m_itemToolTipNamePosition = PositionType.None;
	/// <summary>
	/// ToolTip name position
	/// </summary>
	public PositionType ItemToolTipNamePosition
	{
		get { return this.m_itemToolTipNamePosition; }
		set { this.m_itemToolTipNamePosition = value; }
	}

	/// <summary>
	/// LocationX
	/// </summary>
	public int LocationX = 0;
	/// <summary>
	/// LocationY
	/// </summary>
	public int LocationY = 0;

	/// <summary>
	/// Light color
	/// </summary>
	public Color ColorLight
	{
	  get { return this.m_colorLight;  }
	  set { this.m_colorLight = value; }
	}

	/// <summary>
	/// Dark color
	/// </summary>
	public Color ColorDark
	{
		get { return this.m_colorDark; }
		set { this.m_colorDark = value; }
	}


	private bool m_uniqueItemText = false;
	/// <summary>
	/// Unique text value
	/// </summary>
	public bool UniqueItemText
	{
		get { return this.m_uniqueItemText; }
		set { this.m_uniqueItemText = value; }
	}

	/// <summary>
	/// Data source visualization.
	/// </summary>
	/// <param name="dataSource">Data source</param>
	public bool DataSourceVisualization(Dictionary<int, List<string>> dataSource)
	{
		return this.DataSourceVisualization(dataSource, -1);
	}

	/// <summary>
	/// Data source visualization.
	/// </summary>
	/// <param name="dataSource">Data source</param>
	/// <param name="imageIndex">Image index</param>
	public bool DataSourceVisualization(Dictionary<int, List<string>> dataSource, int imageIndex)
	{
		return this.DataSourceVisualization(dataSource, imageIndex, false);
	}

	/// <summary>
	/// Data source visualization.
	/// </summary>
	/// <param name="dataSource">Data source</param>
	/// <param name="imageIndex">Image index</param>
	/// <param name="update">Update</param>
	public bool DataSourceVisualization(Dictionary<int, List<string>> dataSource, int imageIndex, bool update)
	{
		bool error = false;

		try
		{
			m_imageIndex = imageIndex;

			// When update is true, the new rows are appended to the existing items. An id that is
			// loaded twice then gives two items, and GetItemById returns the later one.
			if (!update)
			{
				this.Items.Clear();
			}
			
			// Every item and subitem is named "<id>#<column>". For example, id 42 gives "42#0" for
			// the item and "42#2" for column 2. All the id and column lookups below parse this
			// name.
			foreach (int Id in dataSource.Keys)
			{
				ListViewItem Item = null;
				
				int Col = 0;
				foreach (string Value in dataSource[Id])
				{
					// Values beyond the number of columns are dropped, but Col still advances, so
					// the column numbers in the names stay aligned.
					if (Col < this.Columns.Count)
					{
						if (Col == 0)
						{
							Item = this.Items.Add(Value);
							Item.Name = Id.ToString() + "#" + Col.ToString();
							SetImageIndex(Item, imageIndex);
						}
						else
						{
							if (Item != null)
							{
								Item.SubItems.Add(Value);
								Item.SubItems[Col].Name = Id.ToString() + "#" + Col.ToString();
								SetImageIndex(Item, imageIndex);
							}
							else
							{
								error = true;	
							}
						}
					}
					Col += 1;
				}
			}
		}
		catch
		{
			error = true;
		}

		// Rows are restriped even when loading failed part way, so the items that were added still
		// alternate.
		AddStripColor(); 
		
		return error;
	}

	/// <summary>
	/// AddItemToolTip
	/// </summary>
	public bool AddItemToolTip(ListViewItem lvItem)
	{
		bool error = false;
		
		if (lvItem == null)
		{
			return true;
		}

		try
		{
			if (ShowItemToolTips)
			{
				// The list view's own tooltip: the part after the pipe of its Tag's resource text.
				string ttText = string.Empty;
				string ttCaption = string.Empty;
				if (this.Tag != null)
				{
					Common.GetRestValueByTag(this.Tag.ToString(), ref ttCaption, ref ttText);
				}

				// set tool tip text
				lvItem.ToolTipText = ttText;

				// if name is known for item
				if (m_itemToolTipNamePosition == PositionType.Left)
				{
					// Adds the item's text on the chosen side of the tooltip text. With
					// None the tooltip text is used unchanged.
					lvItem.ToolTipText = lvItem.Text + " " + ttText;

				}
				else if(m_itemToolTipNamePosition == PositionType.Right)
				{
					lvItem.ToolTipText = ttText + " " + lvItem.Text;
				}
			}
		}
		catch
		{
			error = true;
		}

		return error;
	}

	/// <summary>
	/// DeleteItemsById
	/// </summary>
	public bool DeleteItemsById(int id)
	{
		List<int> Idlist = new List<int>() { };
		
		Idlist.Add(id);

		return this.DeleteItemsById(Idlist);
	}

	/// <summary>
	/// DeleteItemsById
	/// </summary>
	public bool DeleteItemsById(List<int> idList)
	{
		bool error = false;
			
		try
		{
			foreach (int id in idList)
			{
				ListViewItem Item = this.GetItemById(id);

				if (Item != null)
				{
					this.Items.Remove(Item);
				}
			}

			error = false;
		}
		catch
		{
			error = true;
		}

		AddStripColor();

		return error;
	}

	/// <summary>
	/// Dictionary with selected items.
	/// </summary>
	public Dictionary<int, ListViewItem> SelectedItemList;

	/// <summary>
	/// SelectItemsById.
	/// </summary>
	public bool SelectItemsById(int id)
	{
		List<int> Idlist = new List<int>() { };

		Idlist.Add(id);

		return this.SelectItemsById(Idlist);
	}

	/// <summary>
	/// SelectItemsById
	/// </summary>
	public bool SelectItemsById(List<int> idList)
	{
		bool error = false;


		try
		{
			// The list is rebuilt on every call. Listed ids are selected and every other item is
			// deselected. If two items share an id, Add throws and the method returns true.
			SelectedItemList = new Dictionary<int, ListViewItem>();

			foreach (ListViewItem Item in this.Items)
			{
				int Id = this.GetIdByItemName(Item.Name);

				if (idList.Contains(Id))
				{
					Item.Selected = true;
					SelectedItemList.Add(Id, Item);
				}
				else
				{
					Item.Selected = false;
				}
			}

			error = false;
		}
		catch
		{
			error = true;
		}

		return error;
	}


	/// <summary>
	/// SetImageIndex
	/// </summary>
	private void SetImageIndex(ListViewItem itmX, int imageIndex)
	{
		if (imageIndex > -1)
		{
			itmX.ImageIndex = imageIndex;
		}
	}

	/// <summary>
	/// GetItemById
	/// </summary>
	/// <returns></returns>
	public ListViewItem GetItemById(string id)
	{
		ListViewItem Item = null;

		if (id != string.Empty)
		{
			try
			{
				int Id = Convert.ToInt32(id);
				Item = this.GetItemById(Id);
			}
			catch
			{
			}
		}

		return Item;
	}

	/// <summary>
	/// GetItemById
	/// </summary>
	/// <returns></returns>
	public ListViewItem GetItemById(int id)
	{
		ListViewItem Item = null;

		// The trailing "#" makes id 4 match "4#0" but not "42#0". The loop does not stop at the
		// first hit, so the last matching item is returned.
		string IdStart = id.ToString() + "#";

		foreach (ListViewItem Element in this.Items)
		{
			if (Element.Name.IndexOf(IdStart) == 0)
			{
				Item = Element;
			}
		}

		return Item;
	}

	/// <summary>
	/// SetActiveImageIndex
	/// </summary>
	/// <param name="id"></param>
	/// <param name="activeImageIndex"></param>
	public void SetActiveImageIndex(int id, int activeImageIndex)
	{
		this.SetActiveImageIndex(id.ToString() + "#", activeImageIndex);
	}


	/// <summary>
	/// SetActiveImageIndex
	/// </summary>
	/// <param name="idValue"></param>
	/// <param name="activeImageIndex"></param>
	public void SetActiveImageIndex(string idValue, int activeImageIndex)
	{
		try
		{
			m_activeImageIndex = activeImageIndex;

			foreach (ListViewItem Item in this.Items)
			{
				// Matching items get the active image. All other items go back to the base image
				// from the last DataSourceVisualization call. An index of -1 leaves the image
				// unchanged.
				if (Item.Name.IndexOf(idValue) == 0)
				{
					if (activeImageIndex > -1)
					{
						Item.ImageIndex = activeImageIndex;
					}
				}
				else
				{
					if (m_imageIndex > -1)
					{
						Item.ImageIndex = m_imageIndex;
					}
				}
			}
		}
		catch
		{
		}
	}

	/// <summary>
	/// Generate group tables.
	/// </summary>
	private void GenerateGroupTables()
	{
		try
		{
			if (this.isRunningXPOrLater)
			{
				this.groupTables = new Hashtable[this.Columns.Count];

				for (int i = 0; i < this.Columns.Count; ++i)
				{
					this.groupTables[i] = this.CreateGroupsTable(i);
				}
			}
		}
		catch (Exception ex)
		{
			MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
	}

	/// <summary>
	/// GetIdBySelectedItem
	/// </summary>
	/// <returns>Id</returns>
	public int GetIdBySelectedItem()
	{
		int Id = 0;
		string Name = string.Empty;

		// Returns 0 when nothing is selected or the name has no "#" after its first character.
		// Returns -1 when the part before "#" is not a number.
		if (SelectedItems.Count == 0)
		{
			return 0;
		}

		try
		{
			Name = SelectedItems[0].Name;
			int Pos = Name.IndexOf("#");

			if (Pos > 0)
			{
				Id = Convert.ToInt32(Name.Substring(0, Pos));
			}
		}
		catch
		{
			Id = -1;
		}

		return Id;
	}

	/// <summary>
	/// GetIdByItemName
	/// </summary>
	/// <returns>Id</returns>
	public int GetIdByItemName(string itemName)
	{
		int Id = 0;

		try
		{
			int Pos = itemName.IndexOf("#");

			if (Pos > 0)
			{
				Id = Convert.ToInt32(itemName.Substring(0, Pos));
			}
		}
		catch
		{
			Id = -1;
		}

		return Id;
	}

	/// <summary>
	/// GetIdByItemName
	/// </summary>
	/// <returns>Id</returns>
	public int GetIdByItemName()
	{
		int Id = 0;

		try
		{
			// m_selectedName is the name of the cell hit by the last mouse click.
			int Pos = m_selectedName.IndexOf("#");

			if (Pos > 0)
			{
				Id = Convert.ToInt32(m_selectedName.Substring(0, Pos));
			}
		}
		catch
		{
			Id = -1;
		}

		return Id;
	}

	/// <summary>
	/// GetColIndexByItemName
	/// </summary>
	/// <returns>Column index</returns>
	public int GetColIndexByItemName()
	{
		int Index = 0;

		try
		{
			int Pos = m_selectedName.IndexOf("#");

			// Returns the column part after "#", so "42#3" gives 3. Without a "#", Pos is -1 and
			// the whole name is parsed instead.
			Index = Convert.ToInt32(m_selectedName.Substring(Pos + 1));
		}
		catch
		{
			Index = -1;
		}

		return Index;
	}
	 
	/// <summary>
	/// Add strip color.
	/// </summary>
	public bool AddStripColor()
	{
		bool IsLightColor;
		bool error = false;

		IsLightColor = false;

		try
		{
			foreach (ListViewItem Item in this.Items)
			{
				// Rows alternate only in Details or List view without groups, starting with the
				// light colour. In all other layouts every item gets the light colour.
				if (IsLightColor && this.View != View.SmallIcon && this.View != View.Tile && this.View != View.LargeIcon && this.Groups.Count == 0)
				{
					IsLightColor = false;
					Item.BackColor = this.m_colorDark;
				}
				else
				{
					IsLightColor = true;
					Item.BackColor = this.m_colorLight;
				}
			}
		}
		catch
		{
			error = false;
		}

		return error;
	}

	/// <summary>
	/// Unique Text value.
	/// </summary>
	/// <param name="text">Text</param>
	/// <param name="index">Index</param>
	/// <returns></returns>
	public bool IsUniqueTextValue(string text, int index)
	{
		bool isUnique = true;

		try
		{
			foreach (ListViewItem Item in this.Items)
			{
				// The comparison ignores case by upper-casing both sides. The item at index is
				// skipped, so an item does not count as a duplicate of itself.
				if (Item.Text.ToUpper() == text.ToUpper())
				{
					if (Item.Index != index)
					{
						isUnique = false;
					}
				}
			}
		}
		catch
		{
			isUnique = true;
		}

		return isUnique;
	}

	/// <summary>
	/// Triggers the ListView.AfterLabelEdit event.
	/// This method also allows classes that inherit from ListView to handle the event without attaching 
	/// a delegate. This is the preferred technique for handling the event in a derived class.
	/// </summary>
	/// <param name="e">A LabelEditEventArgs that contains the event data.</param>
	protected override void OnAfterLabelEdit(LabelEditEventArgs e)
	{
		base.OnAfterLabelEdit(e);

		// e.Label is null when an edit ends without a change, so no check is made then.
		if (m_uniqueItemText && e.Label != null)
		{
			bool UniqueValue = true;

			foreach (ListViewItem Item in this.Items)
			{
				if (Item.Text.ToUpper() == e.Label.ToUpper())
				{
					if (Item.Index != this.SelectedItems[0].Index)
					{
						UniqueValue = false;
					}
				}
			}

			if (!UniqueValue)
			{
				MessageBox.Show("Eintrag bereits vorhanden!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				e.CancelEdit = true;
			}
			else
			{
				e.CancelEdit = false;
			}
		}
	}

	/// <summary>
	/// Validate after label edit.
	/// </summary>
	/// <param name="e">e</param>
	public bool ValidateAfterLabelEdit(LabelEditEventArgs e)
	{
		try
		{
			bool UniqueValue = true;

			foreach (ListViewItem Item in this.Items)
			{
				if (Item.Text.ToUpper() == e.Label.ToUpper())
				{
					if (Item.Index != this.SelectedItems[0].Index)
					{
						UniqueValue = false;
					}
				}
			}

			if (!UniqueValue)
			{
				MessageBox.Show("Eintrag bereits vorhanden!", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning);
				e.CancelEdit = true;
			}
			else
			{
				e.CancelEdit = false;
			}
		}
		catch
		{
			e.CancelEdit = true;
		}

		return e.CancelEdit;
	}

	/// <summary>
	/// EditItemMode
	/// </summary>
	public bool EditItemMode = false;

	/// <summary>
	/// Triggers the Control.MouseClick event.
	/// This method also allows classes that inherit from Control to handle the event without attaching a delegate. 
	/// This is the preferred technique for handling the event in a derived class.
	/// </summary>
	/// <param name="e">A MouseEventArgs that contains the event data.</param>
	protected override void OnMouseClick(MouseEventArgs e)
	{
		base.OnMouseClick(e);

		// get position coordinates
		try
		{
			this.EditItemMode = false;
			ListViewItem.ListViewSubItem subItem = null;

			if (this.SelectedItems.Count > 0 && this.Columns.Count > 1)
			{
				// GetSubItemAt returns the cell under the click. A miss makes the next line throw,
				// and that exception is swallowed below.
				subItem = this.SelectedItems[0].GetSubItemAt(e.X, e.Y);

				// Clicking the same cell twice in a row switches EditItemMode on. Any other click
				// switches it off.
				if (m_selectedName == subItem.Name)
				{
						this.EditItemMode = true;
				}

				m_selectedName = subItem.Name;
			}
			else 
			{
				m_selectedName = string.Empty;
			}
			// Places the editor control of the clicked column, if that column has one.
			this.VisibleSubitemControl(e.X);
		}
		catch { }
	}

	protected override void OnClick(EventArgs e)
	{
		base.OnClick(e);
	}

	
	/// <summary>
	/// Triggers the Control.ColumnWidthChanging event.
	/// This method also allows classes that inherit from Control to handle the event without attaching a delegate. 
	/// This is the preferred technique for handling the event in a derived class.
	/// </summary>
	/// <param name="e">A ColumnWidthChangingEventArgs that contains the event data.</param>
	protected override void OnColumnWidthChanging(ColumnWidthChangingEventArgs e)
	{
		base.OnColumnWidthChanging(e);

		try
		{
			// Editors are hidden while columns change, so they are not left over a cell they no
			// longer match.
			if (m_subitemControls.Count > 0)
			{
				this.UnvisibleSubitemControls();
			}

		}
		catch
		{
		}
	}

	/// <summary>
	/// Triggers the Control.ColumnReordered event.
	/// This method also allows classes that inherit from Control to handle the event without attaching a delegate. 
	/// This is the preferred technique for handling the event in a derived class.
	/// </summary>
	/// <param name="e">A ColumnReorderedEventArgs that contains the event data.</param>
	protected override void OnColumnReordered(ColumnReorderedEventArgs e)
	{
		base.OnColumnReordered(e);

		try
		{
			if (m_subitemControls.Count > 0)
			{
				this.UnvisibleSubitemControls();
			}

		}
		catch
		{
		}
	}

	/// <summary>
	/// Sort table by the current values in the specified column using the sort order.
	/// </summary>
	/// <param name="columnIndex">Column index</param>
	public bool SortByColumnIndex(int columnIndex)
	{
		bool error = false;

		try
		{
			// Clicking the current sort column again reverses the order. A different column starts
			// in ascending order.
			if (columnIndex == m_lvwColumnSorter.SortColumn)
			{
				// Reverse the current sort direction for this column.
				if (m_lvwColumnSorter.Order == SortOrder.Ascending)
				{
					m_lvwColumnSorter.Order = SortOrder.Descending;
				}
				else
				{
					m_lvwColumnSorter.Order = SortOrder.Ascending;
				}
			}
			else
			{
				// Set the column number that is to be sorted; default to ascending.
				m_lvwColumnSorter.SortColumn = columnIndex;
				m_lvwColumnSorter.Order = SortOrder.Ascending;
			}

			// Perform the sort with these new sort options.
			this.Sort();
		}
		catch
		{
			error = true;
		}

		this.AddStripColor();

		return error;
	}
	
	/// <summary>
	/// Sort table by the current values in the specified column using the sort order.
	/// </summary>
	/// <param name="columnIndex">Column index</param>
	public bool SortByColumnIndex(int columnIndex, SortOrder sortOrder)
	{
		bool error = false;

		try
		{
			m_lvwColumnSorter.SortColumn = columnIndex;
			m_lvwColumnSorter.Order = sortOrder;

			// Perform the sort with these new sort options.
			this.Sort();
		}
		catch
		{
			error = true;
		}

		AddStripColor();

		return error;
	}

	/// <summary>
	/// Sort column index
	/// </summary>
	public int SortColumnIndex
	{
		get { return m_lvwColumnSorter.SortColumn; }
	}

	/// <summary>
	/// Sort column order: Ascending, Descending, None
	/// </summary>
	public int SortColumnOrder
	{
		get { return this.GetSortOrderValue(); }
	}

	/// <summary>
	/// Get sort order value: 0:none, 1:ascending, 2:descending
	/// </summary>
	/// <returns>Sort order value</returns>
	private short GetSortOrderValue()
	{
		// Maps the order to 0 for none, 1 for ascending and 2 for descending.
		short value = 0;

		if (m_lvwColumnSorter.Order == SortOrder.Ascending)
		{
			value = 1;
		}

		if (m_lvwColumnSorter.Order == SortOrder.Descending)
		{
			value = 2;
		}

		return value;
	}

	/// <summary>
	/// Triggers the ListView.BeforeLabelEdit event.
	/// This method also allows classes that inherit from Control to handle the event without attaching a delegate.
	/// </summary>
	/// <param name="e">A LabelEditEventArgs that contains the event data.</param>
	protected override void OnBeforeLabelEdit(LabelEditEventArgs e)
	{
		base.OnBeforeLabelEdit(e);

		AddStripColor();
	}

	/// <summary>
	/// Triggered the event ColumnClick.
	/// </summary>
	/// <param name="e">The event arguments of type ColumnClickEventArgs.</param>
	protected override void OnColumnClick(ColumnClickEventArgs e)
	{
		base.OnColumnClick(e);

		// Determine if clicked column is already the column that is being sorted.
		if (e.Column == m_lvwColumnSorter.SortColumn)
		{
			// Reverse the current sort direction for this column.
			if (m_lvwColumnSorter.Order == SortOrder.Ascending)
			{
				m_lvwColumnSorter.Order = SortOrder.Descending;
			}
			else
			{
				m_lvwColumnSorter.Order = SortOrder.Ascending;
			}
		}
		else
		{
			// Set the column number that is to be sorted; default to ascending.
			m_lvwColumnSorter.SortColumn = e.Column;
			m_lvwColumnSorter.Order = SortOrder.Ascending;
		}

		// set groups 
		if (this.Groups.Count > 0)
		{
			// Groups are rebuilt before Sort so that the group order follows the new direction.
			SetGroups(e.Column, m_lvwColumnSorter.Order);
		}

		// Perform the sort with these new sort options.
		this.Sort();

		AddStripColor();

		if (m_subitemControls.Count > 0)
		{
			this.UnvisibleSubitemControls();
		}
	}

	/// <summary>
	/// Unset group.
	/// </summary>
	public void SetGroupsClear()
	{
		this.Groups.Clear();

		AddStripColor();
	}

	/// <summary>
	/// Delete sorting.
	/// </summary>
	public void DeleteSorting()
	{
		this.Groups.Clear();

		AddStripColor();

		// A new sorter goes back to its default column and order.
		m_lvwColumnSorter = new ListViewColumnSorter();
		this.ListViewItemSorter = m_lvwColumnSorter;
	}


	/// <summary>
	/// Set groups.
	/// </summary>
	/// <param name="column">Column</param>
	/// <param name="sorting">Sorting</param>
	public void SetGroups(int column, SortOrder sorting)
	{
		try
		{
			if (this.groupTables == null)
			{
				this.GenerateGroupTables();
			}

			m_lvwColumnSorter.SortColumn = column;
			m_lvwColumnSorter.Order = sorting;

			this.Groups.Clear();
			// The table reflects the items that existed when the tables were built. An item whose
			// value has no entry gets a null Group.
			Hashtable groups = groupTables[column];

			ListViewGroup[] groupArray = new ListViewGroup[groups.Count];
			groups.Values.CopyTo(groupArray, 0);

			Array.Sort(groupArray, new ListViewGroupSorter(sorting));

			this.Groups.AddRange(groupArray);

			foreach (ListViewItem item in this.Items)
			{
				string value = item.SubItems[column].Text;

				if (column == 0)
				{
					// Column 0 is grouped by its first character, so "Berlin" goes into group "B".
					// An empty text throws, and the error is shown in a message box.
					value = value.Substring(0, 1);
				}

				// Groups are assigned by looking up the cell text as the key in the table.
				item.Group = (ListViewGroup)groups[value];
			}
			AddStripColor();
		}
		catch (Exception ex)
		{
			MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}
	}

	/// <summary>
	/// Create group table.
	/// </summary>
	/// <param name="column">Column</param>
	private Hashtable CreateGroupsTable(int column)
	{
		Hashtable groups = new Hashtable();
		try
		{
			foreach (ListViewItem item in this.Items)
			{
				string value = item.SubItems[column].Text;

				if (column == 0)
				{
					value = value.Substring(0, 1);
				}

				if (!groups.Contains(value))
				{
					groups.Add(value, new ListViewGroup(value, HorizontalAlignment.Left));
				}
			}
		}
		catch (Exception ex)
		{
			MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error);
		}

		return groups;
	}

	/// <summary>
	/// Gets or sets the ResourceManager.
	/// </summary>
	public System.Resources.ResourceManager ResManager
	{
		set { Common.ResManager = value; }
	}

	public bool SetResValues(System.Resources.ResourceManager resManager)
	{
		bool error = false;

		try
		{
			Common.ResManager = resManager; 

			// set label text
			if (this.Tag != null)
			{
				error = Common.SetToolTipByTag(this, this.Tag.ToString());
			}

			// set column values
			foreach (ColumnHeader Column in this.Columns)
			{
				if (Column.Tag != null)
				{
					string Value = string.Empty;
					string ToolTip = string.Empty;

					// A column header is changed only when the resource lookup returns a non-empty
					// text.
					Common.GetRestValueByTag(Column.Tag.ToString(), ref Value, ref ToolTip);

					if (Value != string.Empty)
					{
						Column.Text = Value;
					}
				}
			}


			foreach (ListViewItem Item in this.Items)
			{
				if (Item.Tag != null && Item.Tag.ToString() != string.Empty)
				{
					
					// A non-empty resource text replaces the item tooltip. Otherwise the default
					// tooltip rule is applied.
					string ResText = Common.GetRestValueByTag(Item.Tag.ToString());

					if (ResText != string.Empty)
					{
						ToolTip tt = new ToolTip();
						string ttText = tt.GetToolTip(this);

						// set tool tip text
						Item.ToolTipText = ResText;
					}
					else
					{
						this.AddItemToolTip(Item);
					}
				}
				else
				{
					this.AddItemToolTip(Item);
				}
			}
		}
		catch
		{
			error = true;
		}

		return error;
	}


	/// <summary>
	/// From the correction x value.
	/// </summary>
	public int CorrectionX
	{
		get { return m_correctionX; }
		set { m_correctionX = value; }
	}

	/// <summary>
	/// From the correction y value.
	/// </summary>
	public int CorrectionY
	{
		get { return m_correctionY; }
		set { m_correctionY = value; }
	}

	/// <summary>
	/// From the correction length.
	/// </summary>
	public int CorrectionLength
	{
		get { return m_correctionLength;}
		set { m_correctionLength = value; }
	}

	/// <summary>
	/// Add subitem control.
	/// </summary>
	/// <param name="columnIndex"></param>
	/// <param name="subitemControl"></param>
	public bool AddSubitemControl(int columnIndex, Control subitemControl)
	{
		bool error = false;

		try
		{
			// Only one editor is kept per column. A later call replaces the earlier control.
			if (m_subitemControls.ContainsKey(columnIndex) == true)
			{
				m_subitemControls[columnIndex] = subitemControl;
			}
			else
			{
				m_subitemControls.Add(columnIndex, subitemControl);
			}
		}
		catch
		{
			error = true;
		}

		return error;
	}

	/// <summary>
	/// UnvisibleSubitemControls
	/// </summary>
	private void UnvisibleSubitemControls()
	{
		foreach (Control element in m_subitemControls.Values)
		{
			if (element.Visible)
			{
				element.Visible = false;
			}
		}
	}


	/// <summary>
	/// Show the subitem control at the given position.
	/// </summary>
	private bool VisibleSubitemControl(int positionX)
	{
		bool error = false;

		try
		{
			if (m_subitemControls.Count > 0)
			{
				this.UnvisibleSubitemControls();

				if (this.SelectedItems != null)
				{
					// Maps display position to column index, because columns can be reordered on
					// screen.
					Dictionary<int, int> colIndex = new Dictionary<int, int>();
					for (int i = 0; i < this.Columns.Count; i++)
					{
						colIndex.Add(this.Columns[i].DisplayIndex, i);
					}

					int sum = 0;
					int leftPos = 0;
					int selectedIndex = -1;

					for (int i = 0; i < this.Columns.Count; i++)
					{
						int actIndex = colIndex[i];

						// The last visible column whose left edge is left of the click wins.
						// Example: with widths 100 and 80, a click at x=130 selects the second
						// column with leftPos 100.
						if (this.Columns[actIndex].Width > 0 && positionX > sum)
						{
							selectedIndex = actIndex;
							leftPos = sum;
						}
						sum += this.Columns[actIndex].Width; 
					}

					if (m_subitemControls.ContainsKey(selectedIndex) == true)
					{
						Control ctrlX = m_subitemControls[selectedIndex];

						// The editor gets the column width plus CorrectionLength.
						ctrlX.Width = this.Columns[selectedIndex].Width + m_correctionLength;

						// The location adds this control's Left and Top, so the editor is expected
						// to share this control's parent.
						ctrlX.Location = new Point(leftPos + this.Left + m_correctionX, this.SelectedItems[0].Position.Y + this.Top + m_correctionY);
						
						ctrlX.Visible = true;
						ctrlX.Text = this.SelectedItems[0].SubItems[selectedIndex].Text;

						// Gives the caller the cell that the editor's text was taken from, so the
						// edited value can be written back to it.
						this.CurrentSubitem = this.SelectedItems[0].SubItems[selectedIndex];
					}
				}
			}
		}
		catch
		{
			error = true;
		}

		return error;
	}

	private Dictionary<int, Control> m_subitemControls = new Dictionary<int, Control>();
	private int m_correctionX;
	private int m_correctionY;
	private int m_correctionLength;

	public ListViewItem.ListViewSubItem CurrentSubitem;

	private string m_selectedName = string.Empty;

	/// <summary>
	/// -1 means no image index is set.
	/// </summary>
	private int m_imageIndex = -1;
	private int m_activeImageIndex = -1;
}
}
