/*
 * A context menu for a ListView that builds up to four groups of entries: view mode, sorting and
 * grouping, item editing, and selection. It keeps their check marks and enabled states in step
 * with the list. Configuration flags and tag strings are set first. InitializeMenuItems then
 * creates the chosen groups once ParentListView is assigned, with separators only between groups
 * that exist. Click handlers act directly on the parent list, and sorting, grouping and
 * AddStripColor go through casts to ExtendedListView whose failures are caught silently. OnOpening
 * refreshes check marks and enablement each time the menu opens, and SetResValues hands tagged
 * items with a ResourceManager to Common.SetToolStripResStringsbyControl.
 */
using System;
using System.Collections.Generic;
using System.Resources;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
	//----------8<----------------------------------------------------------------
	// This is a custom ContextMenuStrip, which is extended with Edit, Select-,
	// View-, and Sort menu items. This menu is designed for ExtendedListView
	// and available user interactions like: 
	//	-	Add, Delete, Insert/Copy,and Rename (Edit)
	//	-	Large, Small, List, Details, and Tile Icon (View)
	//	-	Sorting and Grouping
	//	-	Single or Multi select: All, Reverse (Select)
	// Note: This extended Contextmenu can be customized to use only the interaction
	//		 which really needed for the special functional user interface.
	//		 So for example you can select only the Select- and Edit items.
	// This Control including all functions uses UI Menu Items
	// Language by ResorceManager and language resource files (.resx)
	//---------->8----------------------------------------------------------------
	
	//---------8<-----------------------------------------------------------------
	// Extended ContextMenu for ListView
	// ****************************************************************************
	public class ExtendedContextMenuStrip : ContextMenuStrip, IExtendedControl
	{
		#region Attributes

		/// <summary>
		/// The list view all handlers act on; while it is null InitializeMenuItems builds no
		/// entries.
		/// </summary>
		private ListView m_parentListView;
		/// <summary>
		/// Top-level View entry; it stays null unless the view group was built, which OnOpening
		/// tests before syncing check marks.
		/// </summary>
		public ToolStripMenuItem
			ToolStripMenuItemView;
		/// <summary>
		/// Submenu entries for the five View modes; ViewItemsCheckedState keeps at most one of them
		/// checked.
		/// </summary>
		private ToolStripMenuItem
			m_toolStripMenuItemDetails,
			m_toolStripMenuItemLarge,
			m_toolStripMenuItemSmall,
			m_toolStripMenuItemList,
			m_toolStripMenuItemTile;
		/// <summary>
		/// Sort entry whose dropdown holds one item per column, then the group and order items; it
		/// is null unless the sort group was built.
		/// </summary>
		public ToolStripMenuItem
			ToolStripMenuItemSort;
		/// <summary>
		/// Order and group items; the ascending or descending check decides the order used when a
		/// column item or grouping is clicked.
		/// </summary>
		private ToolStripMenuItem
			m_toolStripMenuItemAscending,
			m_toolStripMenuItemDescending,
			m_toolStripMenuItemGroup;
		/// <summary>
		/// Edit entries. OnOpening tests only ToolStripMenuItemRename for null and then sets
		/// rename, copy, delete and insert, since AddEditMenuItems creates them together.
		/// </summary>
		public ToolStripMenuItem
			ToolStripMenuItemDelete,
			ToolStripMenuItemAdd,
			ToolStripMenuItemRename,
			ToolStripMenuItemCopy,
			ToolStripMenuItemInsert;
		/// <summary>
		/// Single separator placed after Add in the edit group; VisibleEditMenuItems hides it when
		/// Add, or every entry after it, is hidden.
		/// </summary>
		public ToolStripSeparator
			ToolStripSeperatorsEdit = new ToolStripSeparator();
		private bool
			m_checkBoxSelection,
			m_viewMenu = true,
			m_sortMenu = true,
			m_editMenu = true,
			m_selectMenu = true,
			m_deleteItem = true,
			m_addItem = true,
			m_renameItem = true,
			m_copyItem = true,
			m_insertItem = true,
			m_enabledDeleteItem = true,
			m_enabledAddItem = true,
			m_enabledRenameItem = true,
			m_enabledCopyItem = true,
			m_enabledInsertItem = true,
			m_visibleDeleteItem = true,
			m_visibleAddItem = true,
			m_visibleRenameItem = true,
			m_visibleCopyItem = true,
			m_visibleInsertItem = true;

		/// <summary>
		/// Select-all and reverse entries, created only when the select group is built on a
		/// MultiSelect list.
		/// </summary>
		public ToolStripMenuItem ToolStripMenuItemAll, ToolStripMenuItemReverse;
		/// <summary>
		/// Tag strings copied into each item's Tag when its group is built, so they must be set
		/// before InitializeMenuItems. SetResValues passes every item whose Tag is non-null,
		/// including these empty defaults.
		/// </summary>
		string
			m_deleteItemTag = string.Empty,
			m_addItemTag = string.Empty,
			m_renameItemTag = string.Empty,
			m_copyItemTag = string.Empty,
			m_insertItemTag = string.Empty,
			m_viewItemTag = string.Empty,
			m_detailsItemTag = string.Empty,
			m_largeItemTag = string.Empty,
			m_smallItemTag = string.Empty,
			m_listItemTag = string.Empty,
			m_tileItemTag = string.Empty,
			m_sortItemTag = string.Empty,
			m_colItemTag = string.Empty,
			m_groupItemTag = string.Empty,
			m_ascendingItemTag = string.Empty,
			m_descendingItemTag = string.Empty,
			m_allItemTag = string.Empty,
			m_reverseItemTag = string.Empty;

		/// <summary>
		/// EditListViewitem is the item last put into label editing; CopyListViewitem is the source
		/// that Insert clones again.
		/// </summary>
		public ListViewItem
			EditListViewitem,
			CopyListViewitem;
		/// <summary>
		/// Items removed by the last delete, keyed by Name, or by running position for unnamed
		/// items; a new dictionary is created on every delete that gets past the selection check.
		/// </summary>
		public Dictionary<string, ListViewItem>
			DelListViewitems;

		/// <summary>
		/// Separators added between menu groups, kept so callers can reach them after building.
		/// </summary>
		public List<ToolStripSeparator>
			ToolStripSeperators = new List<ToolStripSeparator>();

		/// <summary>
		/// When true, Delete first asks for confirmation in a message box.
		/// </summary>
		private bool m_showEventInfo = true;

		#endregion

		#region Constructor

		/// <summary>
		/// No parent list view is set yet, so InitializeMenuItems returns at once and
		/// VisibleEditMenuItems finds no edit items. The menu gets its entries only when
		/// InitializeMenuItems runs after ParentListView is assigned.
		/// </summary>
		public ExtendedContextMenuStrip()
		{
			InitializeMenuItems();
			VisibleEditMenuItems();
		}

		#endregion

		#region Properties

		public bool ShowEventInfo
		{
			get { return m_showEventInfo; }
			set { m_showEventInfo = value; }
		}
		/// <summary>
		/// Group flags like this one are read only when InitializeMenuItems builds the menu.
		/// </summary>
		public bool ViewMenu
		{
			get { return m_viewMenu; }
			set { m_viewMenu = value; }
		}
		public bool SortMenu
		{
			get { return m_sortMenu; }
			set { m_sortMenu = value; }
		}
		public bool EditMenu
		{
			get { return m_editMenu; }
			set { m_editMenu = value; }
		}
		public bool SelectMenu
		{
			get { return m_selectMenu; }
			set { m_selectMenu = value; }
		}
		public bool DeleteItem
		{
			get { return m_deleteItem; }
			set { m_deleteItem = value; }
		}
		public bool AddItem
		{
			get { return m_addItem; }
			set { m_addItem = value; }
		}
		public bool RenameItem
		{
			get { return m_renameItem; }
			set { m_renameItem = value; }
		}
		public bool CopyItem
		{
			get { return m_copyItem; }
			set { m_copyItem = value; }
		}
		public bool InsertItem
		{
			get { return m_insertItem; }
			set { m_insertItem = value; }
		}
		/// <summary>
		/// Tested by the matching click handler, which does nothing when its flag is false; the
		/// menu item itself stays enabled.
		/// </summary>
		public bool EnabledDeleteItem
		{
			get { return m_enabledDeleteItem; }
			set { m_enabledDeleteItem = value; }
		}
		public bool EnabledAddItem
		{
			get { return m_enabledAddItem; }
			set { m_enabledAddItem = value; }
		}
		public bool EnabledRenameItem
		{
			get { return m_enabledRenameItem; }
			set { m_enabledRenameItem = value; }
		}
		public bool EnabledCopyItem
		{
			get { return m_enabledCopyItem; }
			set { m_enabledCopyItem = value; }
		}
		public bool EnabledInsertItem
		{
			get { return m_enabledInsertItem; }
			set { m_enabledInsertItem = value; }
		}
		/// <summary>
		/// Applied to the edit items only when VisibleEditMenuItems runs.
		/// </summary>
		public bool VisibleDeleteItem
		{
			get { return m_visibleDeleteItem; }
			set { m_visibleDeleteItem = value; }
		}
		public bool VisibleAddItem
		{
			get { return m_visibleAddItem; }
			set { m_visibleAddItem = value; }
		}
		public bool VisibleRenameItem
		{
			get { return m_visibleRenameItem; }
			set { m_visibleRenameItem = value; }
		}
		public bool VisibleCopyItem
		{
			get { return m_visibleCopyItem; }
			set { m_visibleCopyItem = value; }
		}
		public bool VisibleInsertItem
		{
			get { return m_visibleInsertItem; }
			set { m_visibleInsertItem = value; }
		}
		public string DeleteItemTag
		{
			get { return m_deleteItemTag; }
			set { m_deleteItemTag = value; }
		}
		public string AddItemTag
		{
			get { return m_addItemTag; }
			set { m_addItemTag = value; }
		}
		public string RenameItemTag
		{
			get { return m_renameItemTag; }
			set { m_renameItemTag = value; }
		}
		public string CopyItemTag
		{
			get { return m_copyItemTag; }
			set { m_copyItemTag = value; }
		}
		public string InsertItemTag
		{
			get { return m_insertItemTag; }
			set { m_insertItemTag = value; }
		}
		public string ViewItemTag
		{
			get { return m_viewItemTag; }
			set { m_viewItemTag = value; }
		}
		public string DetailsItemTag
		{
			get { return m_detailsItemTag; }
			set { m_detailsItemTag = value; }
		}
		public string LargeItemTag
		{
			get { return m_largeItemTag; }
			set { m_largeItemTag = value; }
		}
		public string SmallItemTag
		{
			get { return m_smallItemTag; }
			set { m_smallItemTag = value; }
		}
		public string ListItemTag
		{
			get { return m_listItemTag; }
			set { m_listItemTag = value; }
		}
		public string TileItemTag
		{
			get { return m_tileItemTag; }
			set { m_tileItemTag = value; }
		}
		public string SortItemTag
		{
			get { return m_sortItemTag; }
			set { m_sortItemTag = value; }
		}
		public string ColItemTag
		{
			get { return m_colItemTag; }
			set { m_colItemTag = value; }
		}
		public string GroupItemTag
		{
			get { return m_groupItemTag; }
			set { m_groupItemTag = value; }
		}
		public string AscendingItemTag
		{
			get { return m_ascendingItemTag; }
			set { m_ascendingItemTag = value; }
		}
		public string DescendingItemTag
		{
			get { return m_descendingItemTag; }
			set { m_descendingItemTag = value; }
		}
		public string AllItemTag
		{
			get { return m_allItemTag; }
			set { m_allItemTag = value; }
		}
		public string ReverseItemTag
		{
			get { return m_reverseItemTag; }
			set { m_reverseItemTag = value; }
		}
		/// <summary>
		/// When true, select-all and reverse work on check boxes instead of selection, and the
		/// four-flag InitializeMenuItems turns on CheckBoxes of the list.
		/// </summary>
		public bool CheckBoxSelection
		{
			get { return m_checkBoxSelection; }
			set { m_checkBoxSelection = value; }
		}
		/// <summary>
		/// Builds the enabled groups in the fixed order view, sort, edit, select. needSep records
		/// that a group was just added, so a separator goes only between two built groups. With
		/// view off and sort and edit on, the items are sort, separator, edit. The select group is
		/// also skipped when the list does not allow MultiSelect. Each call appends new entries to
		/// Items.
		/// </summary>
		public void InitializeMenuItems()
		{
			if (m_parentListView == null) return;

			bool needSep = false;
			if (m_viewMenu)
			{
				AddViewMenuItems();
				needSep = true;
			}
			if (m_sortMenu)
			{
				if (needSep)
				{
					AddSeperatorItem();
					needSep = false;
				}
				AddSortMenuItems();
				needSep = true;
			}
			if (m_editMenu)
			{
				if (needSep)
				{
					AddSeperatorItem();
					needSep = false;
				}
				AddEditMenuItems();
				needSep = true;
			}
			if (m_selectMenu && m_parentListView.MultiSelect)
			{
				if (needSep)
				{
					AddSeperatorItem();
					needSep = false;
				}
				AddSelectionMenuItems();
			}
		}
		/// <summary>
		/// Sets all four group flags, turns on list check boxes when CheckBoxSelection is already
		/// true, then builds; CheckBoxSelection must therefore be set before this call.
		/// </summary>
		public void InitializeMenuItems(bool viewmenu, bool sortmenu, bool editmenu, bool selectmenu)
		{
			m_viewMenu = viewmenu;
			m_sortMenu = sortmenu;
			m_editMenu = editmenu;
			m_selectMenu = selectmenu;
			if (m_checkBoxSelection && m_parentListView != null) m_parentListView.CheckBoxes = true;
			InitializeMenuItems();
		}
		private void AddSeperatorItem()
		{
			ToolStripSeparator toolStripSep = new ToolStripSeparator();
			ToolStripSeperators.Add(toolStripSep);
			Items.Add(toolStripSep);
		}
		public ListView ParentListView
		{
			get{ return m_parentListView;}
			set{ m_parentListView = value;}
		}
		/// <summary>
		/// Builds the View entry with five mode items in the order large, small, list, details,
		/// tile and wires their clicks. The closing call with -1 matches no case, so it clears all
		/// check marks until OnOpening sets the one for the current view.
		/// </summary>
		public void AddViewMenuItems()
		{
			ToolStripMenuItemView = new ToolStripMenuItem();
			ToolStripMenuItemView.Name = "tmiView";
			ToolStripMenuItemView.Text = "An&sicht";
			ToolStripMenuItemView.Tag = m_viewItemTag;
			Items.AddRange(new ToolStripItem[] { ToolStripMenuItemView });
			m_toolStripMenuItemDetails = new ToolStripMenuItem();
			m_toolStripMenuItemDetails.Name = "tmiDetails";
			m_toolStripMenuItemDetails.Text = "&Details";
			m_toolStripMenuItemDetails.Tag = m_detailsItemTag;
			m_toolStripMenuItemLarge = new ToolStripMenuItem();
			m_toolStripMenuItemLarge.Name = "tmiLarge";
			m_toolStripMenuItemLarge.Text = "&Große Symbole";
			m_toolStripMenuItemLarge.Tag = m_largeItemTag;
			m_toolStripMenuItemSmall = new ToolStripMenuItem();
			m_toolStripMenuItemSmall.Name = "tmiSmall";
			m_toolStripMenuItemSmall.Text = "&Kleine Symbole";
			m_toolStripMenuItemSmall.Tag = m_smallItemTag;
			m_toolStripMenuItemList = new ToolStripMenuItem();
			m_toolStripMenuItemList.Name = "tmiList";
			m_toolStripMenuItemList.Text = "&Liste";
			m_toolStripMenuItemList.Tag = m_listItemTag;
			m_toolStripMenuItemTile = new ToolStripMenuItem();
			m_toolStripMenuItemTile.Name = "tmiTile";
			m_toolStripMenuItemTile.Text = "Kac&heln";
			m_toolStripMenuItemTile.Tag = m_tileItemTag;
			ToolStripMenuItemView.DropDownItems.AddRange(new ToolStripItem[]
				{m_toolStripMenuItemLarge,m_toolStripMenuItemSmall,m_toolStripMenuItemList,m_toolStripMenuItemDetails,
				 m_toolStripMenuItemTile});
			m_toolStripMenuItemDetails.Click += new System.EventHandler(this.ToolStripMenuItemDetails_Click);
			m_toolStripMenuItemLarge.Click += new System.EventHandler(this.ToolStripMenuItemLarge_Click);
			m_toolStripMenuItemSmall.Click += new System.EventHandler(this.ToolStripMenuItemSmall_Click);
			m_toolStripMenuItemList.Click += new System.EventHandler(this.ToolStripMenuItemList_Click);
			m_toolStripMenuItemTile.Click += new System.EventHandler(this.ToolStripMenuItemTile_Click);
			ViewItemsCheckedState(-1);
		}
		/// <summary>
		/// Each mode handler sets View on the list and passes its mode's index to
		/// ViewItemsCheckedState: 0 large, 1 details, 2 small, 3 list, 4 tile. These indices do not
		/// follow the dropdown order.
		/// </summary>
		public void ToolStripMenuItemDetails_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null)
			{
				m_parentListView.View = View.Details;
				ViewItemsCheckedState(1);
			}
		}
		public void ToolStripMenuItemLarge_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null)
			{
				m_parentListView.View = View.LargeIcon;
				ViewItemsCheckedState(0);
			}
		}
		public void ToolStripMenuItemSmall_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null)
			{
				m_parentListView.View = View.SmallIcon;
				ViewItemsCheckedState(2);
			}
		}
		public void ToolStripMenuItemList_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null)
			{
				m_parentListView.View = View.List;
				ViewItemsCheckedState(3);
			}
		}
		public void ToolStripMenuItemTile_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null)
			{
				m_parentListView.View = View.Tile;
				ViewItemsCheckedState(4);
			}
		}
		/// <summary>
		/// Clears all five check marks and checks only the one for activeItem; any other value
		/// leaves none checked. It then calls AddStripColor on an ExtendedListView parent. For a
		/// plain ListView the cast throws and the catch skips that step.
		/// </summary>
		private void ViewItemsCheckedState(int activeItem)
		{
			m_toolStripMenuItemDetails.Checked = false;
			m_toolStripMenuItemLarge.Checked = false;
			m_toolStripMenuItemSmall.Checked = false;
			m_toolStripMenuItemList.Checked = false;
			m_toolStripMenuItemTile.Checked = false;

			switch (activeItem)
			{
				case 0:
					m_toolStripMenuItemLarge.Checked = true;
					break;
				case 1:
					m_toolStripMenuItemDetails.Checked = true;
					break;
				case 2:
					m_toolStripMenuItemSmall.Checked = true;
					break;
				case 3:
					m_toolStripMenuItemList.Checked = true;
					break;
				case 4:
					m_toolStripMenuItemTile.Checked = true;
					break;
			}
			try
			{
				((ExtendedListView)m_parentListView).AddStripColor();
			}
			catch{}
		}
		/// <summary>
		/// Creates the Sort entry, then one item per column named tmiCol plus the column index, so
		/// tmiCol0 is the first column. Those names are parsed back in ToolStripMenuItemCol_Click
		/// and looked up in SortItemsCheckedState. The group and order items follow after two named
		/// separators. Columns added to the list later get no item.
		/// </summary>
		public void AddSortMenuItems()
		{
			ToolStripMenuItemSort = new ToolStripMenuItem();
			ToolStripMenuItemSort.Name = "tmiSort";
			ToolStripMenuItemSort.Text = "S&ortierung nach";
			ToolStripMenuItemSort.Tag = m_sortItemTag;
			Items.AddRange(new ToolStripItem[] { ToolStripMenuItemSort });

			// Without columns, the dropdown holds only the separators, the group item and the
			// order items.
			if (m_parentListView != null && m_parentListView.Columns.Count > 0)
			{
				int j = 0;
				foreach (ColumnHeader ch in m_parentListView.Columns)
				{
					ToolStripMenuItem tmi;
					tmi = new ToolStripMenuItem();
					tmi.Name = "tmiCol" + j.ToString();
					tmi.Text = ch.Text;
					tmi.Tag = m_colItemTag;
					ToolStripMenuItemSort.DropDownItems.Add(tmi);
					tmi.Click += new System.EventHandler(ToolStripMenuItemCol_Click);
					j++;
				}
			}
			ToolStripSeparator toolStripSeparator1;
			toolStripSeparator1 = new ToolStripSeparator();
			toolStripSeparator1.Name = "tmiSortSepGroup";
			m_toolStripMenuItemGroup = new ToolStripMenuItem();
			m_toolStripMenuItemGroup.Name = "tmiGroup";
			m_toolStripMenuItemGroup.Text = "Gruppierung";
			m_toolStripMenuItemGroup.Tag = m_groupItemTag;
			ToolStripSeparator toolStripSeparator2;
			toolStripSeparator2 = new ToolStripSeparator();
			toolStripSeparator2.Name = "tmiSortSepOrd";
			m_toolStripMenuItemAscending = new ToolStripMenuItem();
			m_toolStripMenuItemAscending.Name = "tmiAscending";
			m_toolStripMenuItemAscending.Text = "Aufsteigend";
			m_toolStripMenuItemAscending.Tag = m_ascendingItemTag;
			m_toolStripMenuItemDescending = new ToolStripMenuItem();
			m_toolStripMenuItemDescending.Name = "tmiDescending";
			m_toolStripMenuItemDescending.Text = "Absteigend";
			m_toolStripMenuItemDescending.Tag = m_descendingItemTag;
			ToolStripMenuItemSort.DropDownItems.AddRange(
				new ToolStripItem[]{toolStripSeparator1,
										m_toolStripMenuItemGroup,
										 toolStripSeparator2,
											m_toolStripMenuItemAscending,
											m_toolStripMenuItemDescending});
			m_toolStripMenuItemGroup.Click += new System.EventHandler(this.ToolStripMenuItemGroup_Click);
			m_toolStripMenuItemAscending.Click += new System.EventHandler(this.ToolStripMenuItemAscending_Click);
			m_toolStripMenuItemDescending.Click += new System.EventHandler(this.ToolStripMenuItemDescending_Click);
		}
		/// <summary>
		/// Unchecks every column and order item. It skips by name the two separators, which are not
		/// menu items and would fail the cast, and the group item, whose check belongs to grouping.
		/// It then checks items from the ExtendedListView state, where SortOrder None is 0,
		/// Ascending 1 and Descending 2. Order 2 with column 3 checks Descending and tmiCol3; order
		/// None checks Ascending and no column. Any exception ends the update silently.
		/// </summary>
		private void SortItemsCheckedState()
		{
			try
			{
				foreach (ToolStripItem tmic in ToolStripMenuItemSort.DropDownItems)
				{
					if(tmic.Name != "tmiSortSepGroup" && tmic.Name != "tmiSortSepOrd" && tmic.Name != "tmiGroup")
						((ToolStripMenuItem)tmic).Checked = false;
				}
				int colIndex, sortOrd;
				ExtendedListView elv = (ExtendedListView)m_parentListView;
				colIndex = elv.SortColumnIndex;
				sortOrd = elv.SortColumnOrder;
				if (sortOrd == (int)SortOrder.None || sortOrd == (int)SortOrder.Ascending)
					m_toolStripMenuItemAscending.Checked = true;
				if (sortOrd == (int)SortOrder.Descending)
					m_toolStripMenuItemDescending.Checked = true;
				if (colIndex >= 0 && sortOrd > (int)SortOrder.None)
					((ToolStripMenuItem)ToolStripMenuItemSort.DropDownItems["tmiCol" + colIndex.ToString()]).Checked = true;
			}
			catch{}
		}
		/// <summary>
		/// "tmiCol" has six characters, so Substring(6) of "tmiCol3" gives 3, the column index. The
		/// column is sorted in the order currently checked, the check marks are refreshed, and
		/// existing groups are rebuilt for the new column in ascending order.
		/// </summary>
		public void ToolStripMenuItemCol_Click(object sender, EventArgs e)
		{
			try
			{
				int Idx = Convert.ToInt32(((ToolStripMenuItem)sender).Name.Substring(6));
				ExtendedListView elv = (ExtendedListView)m_parentListView;
				if (m_toolStripMenuItemDescending.Checked)
					elv.SortByColumnIndex(Idx, SortOrder.Descending);
				else
					elv.SortByColumnIndex(Idx, SortOrder.Ascending);
				SortItemsCheckedState();
				if (elv.Groups.Count > 0)
					elv.SetGroups(Idx, SortOrder.Ascending);
			}
			catch { }
		}
		/// <summary>
		/// Re-sorts the current sort column in the new order and rebuilds groups if any exist.
		/// Check marks are refreshed outside the try, so they follow the list's state even when
		/// sorting failed.
		/// </summary>
		private void ColumnSortOrder(SortOrder sortOrd)
		{
			try
			{
				ExtendedListView elv = (ExtendedListView)m_parentListView;
				int colIndex = elv.SortColumnIndex;
				elv.SortByColumnIndex(colIndex, sortOrd);
				if (elv.Groups.Count > 0) elv.SetGroups(colIndex, sortOrd);
			}
			catch { }
			SortItemsCheckedState();
		}
		/// <summary>
		/// Toggles grouping. Existing groups are cleared and the check is removed. Otherwise groups
		/// are built by the sort column, or by column 0 when the index is negative, in the order
		/// the Ascending check shows.
		/// </summary>
		public void ToolStripMenuItemGroup_Click(object sender, EventArgs e)
		{
			try
			{
				ExtendedListView elv = (ExtendedListView)m_parentListView;
				if (elv.Groups.Count > 0)
				{
					elv.SetGroupsClear();
					m_toolStripMenuItemGroup.Checked = false;
					return;
				}
				int colIndex = elv.SortColumnIndex;
				if (colIndex < 0) colIndex = 0;
				if (m_toolStripMenuItemAscending.Checked)
					elv.SetGroups(colIndex, SortOrder.Ascending);
				else
					elv.SetGroups(colIndex, SortOrder.Descending);
				m_toolStripMenuItemGroup.Checked = true;
			}
			catch { }
		}
		public void ToolStripMenuItemAscending_Click(object sender, EventArgs e)
		{
			ColumnSortOrder(SortOrder.Ascending);
		}
		public void ToolStripMenuItemDescending_Click(object sender, EventArgs e)
		{
			ColumnSortOrder(SortOrder.Descending);
		}
		/// <summary>
		/// Creates the edit entries and adds them in the order add, separator, copy, insert,
		/// delete, rename. The visible flags take effect on them only when VisibleEditMenuItems
		/// runs after this.
		/// </summary>
		public void AddEditMenuItems()
		{
			ToolStripMenuItemRename = new ToolStripMenuItem();
			ToolStripMenuItemRename.Name = "tmiRename";
			ToolStripMenuItemRename.Text = "&Umbenennen";
			ToolStripMenuItemRename.Tag = m_renameItemTag;
			ToolStripMenuItemAdd = new ToolStripMenuItem();
			ToolStripMenuItemAdd.Name = "tmiAdd";
			ToolStripMenuItemAdd.Text = "Hinzufügen";
			ToolStripMenuItemAdd.Tag = m_addItemTag;
			ToolStripMenuItemDelete = new ToolStripMenuItem();
			ToolStripMenuItemDelete.Name = "tmiDelete";
			ToolStripMenuItemDelete.Text = "Löschen";
			ToolStripMenuItemDelete.Tag = m_deleteItemTag;
			ToolStripMenuItemCopy = new ToolStripMenuItem();
			ToolStripMenuItemCopy.Name = "tmiCopy";
			ToolStripMenuItemCopy.Text = "Kopieren";
			ToolStripMenuItemCopy.Tag = m_copyItemTag;
			ToolStripMenuItemInsert = new ToolStripMenuItem();
			ToolStripMenuItemInsert.Name = "tmiInsert";
			ToolStripMenuItemInsert.Text = "Einfügen";
			ToolStripMenuItemInsert.Tag = m_insertItemTag;
			Items.AddRange(new ToolStripItem[] 
				{
					ToolStripMenuItemAdd,
					ToolStripSeperatorsEdit,
					ToolStripMenuItemCopy,
					ToolStripMenuItemInsert,
					ToolStripMenuItemDelete,
					ToolStripMenuItemRename
				});
			ToolStripMenuItemRename.Click += new System.EventHandler(this.ToolStripMenuItemRename_Click);
			ToolStripMenuItemAdd.Click += new System.EventHandler(this.ToolStripMenuItemAdd_Click);
			ToolStripMenuItemDelete.Click += new System.EventHandler(this.ToolStripMenuItemDelete_Click);
			ToolStripMenuItemCopy.Click += new System.EventHandler(this.ToolStripMenuItemCopy_Click);
			ToolStripMenuItemInsert.Click += new System.EventHandler(this.ToolStripMenuItemInsert_Click);
		}
		/// <summary>
		/// Replaces the edit items' tags with the numbers as text, so 12 becomes "12". It needs
		/// AddEditMenuItems to have run, since the items are null before.
		/// </summary>
		public void AddEditMenuItemTags(short addTag,short copyTag,short insertTag,short delTag,short renTag)
		{
			ToolStripMenuItemRename.Tag = renTag.ToString();
			ToolStripMenuItemAdd.Tag = addTag.ToString();
			ToolStripMenuItemDelete.Tag = delTag.ToString();
			ToolStripMenuItemCopy.Tag = copyTag.ToString();
			ToolStripMenuItemInsert.Tag = insertTag.ToString();
		}
		/// <summary>
		/// Stores the five flags and applies them at once.
		/// </summary>
		public void VisibleEditMenuItems(bool add, bool ren, bool copy, bool insert, bool delete)
		{
			m_visibleAddItem = add;
			m_visibleRenameItem = ren;
			m_visibleCopyItem = copy;
			m_visibleInsertItem = insert;
			m_visibleDeleteItem = delete;
			VisibleEditMenuItems();
		}
		/// <summary>
		/// Does nothing until the edit items exist. The separator follows Add but is hidden when
		/// rename, copy, insert and delete are all hidden. It therefore shows only between a
		/// visible Add and at least one visible entry after it.
		/// </summary>
		public void VisibleEditMenuItems()
		{
			if (ToolStripMenuItemAdd != null)
			{
				ToolStripMenuItemAdd.Visible = m_visibleAddItem;
				ToolStripSeperatorsEdit.Visible = m_visibleAddItem;
				ToolStripMenuItemRename.Visible = m_visibleRenameItem;
				ToolStripMenuItemCopy.Visible = m_visibleCopyItem;
				ToolStripMenuItemInsert.Visible = m_visibleInsertItem;
				ToolStripMenuItemDelete.Visible = m_visibleDeleteItem;
				if (!m_visibleRenameItem && !m_visibleCopyItem && !m_visibleInsertItem && !m_visibleDeleteItem)
					ToolStripSeperatorsEdit.Visible = false;
			}
		}
		/// <summary>
		/// Only stores the flags the click handlers test; the items' Enabled state is set
		/// separately in OnOpening from the selection.
		/// </summary>
		public void EnabledEditMenuItemEvents(bool add,bool ren,bool copy,bool insert,bool delete)
		{
			m_enabledDeleteItem = delete;
			m_enabledAddItem = add;
			m_enabledRenameItem = ren;
			m_enabledCopyItem = copy;
			m_enabledInsertItem = insert;
		}
		/// <summary>
		/// Appends an empty item and starts editing its label; BeginEdit needs LabelEdit set to
		/// true on the list view.
		/// </summary>
		public void ToolStripMenuItemAdd_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_enabledAddItem)
			{
				EditListViewitem = new ListViewItem();
				m_parentListView.Items.Add(EditListViewitem);
				EditListViewitem.BeginEdit();
			}
		}
		/// <summary>
		/// Nothing happens without a selection. When ShowEventInfo is on and the user answers No,
		/// only an empty DelListViewitems is left. Otherwise each selected item is stored and
		/// removed. j counts every item, so unnamed items are keyed by position: selected "a",
		/// unnamed, "b" give keys "a", "1", "b". A key that already exists makes Add throw, and the
		/// catch ends the loop. AddStripColor is then called through the ExtendedListView cast.
		/// </summary>
		public void ToolStripMenuItemDelete_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_enabledDeleteItem)
			{
				try
				{
					if (m_parentListView.SelectedItems.Count == 0)return;
					bool quest = true;
					if (m_showEventInfo)
					{
						if (MessageBox.Show("Selektierte Einträge wirklich löschen?",
											Application.ProductName,
											MessageBoxButtons.YesNo, MessageBoxIcon.Question)
							== DialogResult.No)
						{
							quest = false;
						}
					}
					int j = 0;
					DelListViewitems = new Dictionary<string, ListViewItem>();
					if (quest)
					{
						foreach (ListViewItem lvi in m_parentListView.SelectedItems)
						{
							if (lvi.Name == "" || lvi.Name == string.Empty)
								DelListViewitems.Add(j.ToString(), lvi);
							else
								DelListViewitems.Add(lvi.Name, lvi);
							m_parentListView.Items.Remove(lvi);
							j++;
						}
						((ExtendedListView)m_parentListView).AddStripColor();
					}
				}
				catch { }
			}
		}
		/// <summary>
		/// Edits the label of the first selected item only.
		/// </summary>
		public void ToolStripMenuItemRename_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_enabledRenameItem)
			{
				if (m_parentListView.SelectedItems.Count > 0)
				{
					EditListViewitem = m_parentListView.SelectedItems[0];
					EditListViewitem.BeginEdit();
				}
			}
		}
		/// <summary>
		/// Remembers the first selected item as the source for Insert, appends a clone of it and
		/// starts editing the clone's label; EditListViewitem then refers to that clone.
		/// </summary>
		public void ToolStripMenuItemCopy_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_enabledCopyItem)
			{
				if (m_parentListView.SelectedItems.Count > 0)
				{
					try
					{
						EditListViewitem = m_parentListView.SelectedItems[0];
						CopyListViewitem = m_parentListView.SelectedItems[0];
						ListViewItem lv = (ListViewItem)EditListViewitem.Clone();
						EditListViewitem = m_parentListView.Items.Add(lv);
						EditListViewitem.BeginEdit();
					}
					catch { }
				}
			}
		}
		/// <summary>
		/// Appends another clone of the remembered copy source and starts editing it. OnOpening
		/// enables this entry only once CopyListViewitem is set, and the catch absorbs failures
		/// from Clone or BeginEdit.
		/// </summary>
		public void ToolStripMenuItemInsert_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_enabledInsertItem)
			{
				if (EditListViewitem != null)
				{
					try
					{
						ListViewItem lv = (ListViewItem)CopyListViewitem.Clone();
						EditListViewitem = m_parentListView.Items.Add(lv);
						EditListViewitem.BeginEdit();
					}
					catch { }
				}
			}
		}
		/// <summary>
		/// Creates the select-all and reverse entries; InitializeMenuItems adds them only for
		/// MultiSelect lists.
		/// </summary>
		public void AddSelectionMenuItems()
		{
			ToolStripMenuItemAll = new ToolStripMenuItem();
			ToolStripMenuItemAll.Name = "tmiAll";
			ToolStripMenuItemAll.Text = "&Alle auswählen";
			ToolStripMenuItemAll.Tag = m_allItemTag;
			ToolStripMenuItemReverse = new ToolStripMenuItem();
			ToolStripMenuItemReverse.Name = "tmiReverse";
			ToolStripMenuItemReverse.Text = "Auswahl &umkehren";
			ToolStripMenuItemReverse.Tag = m_reverseItemTag;
			Items.AddRange(new ToolStripItem[] { ToolStripMenuItemAll, ToolStripMenuItemReverse });
			ToolStripMenuItemAll.Click += new System.EventHandler(this.ToolStripMenuItemAll_Click);
			ToolStripMenuItemReverse.Click += new System.EventHandler(this.ToolStripMenuItemReverse_Click);
		}
		/// <summary>
		/// Works like AddEditMenuItemTags for the selection entries and needs AddSelectionMenuItems
		/// to have run.
		/// </summary>
		public void AddSelectionMenuItemTags(short allTag, short reverseTag)
		{
			ToolStripMenuItemAll.Tag = allTag.ToString();
			ToolStripMenuItemReverse.Tag = reverseTag.ToString();
		}
		/// <summary>
		/// Selects every item, or checks it when CheckBoxSelection is on; an empty list is skipped.
		/// </summary>
		public void ToolStripMenuItemAll_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_parentListView.Items.Count > 0)
			{
				foreach (ListViewItem lvi in m_parentListView.Items)
				{
					if (!m_checkBoxSelection)
						lvi.Selected = true;
					else
						lvi.Checked = true;
				}
			}
		}
		/// <summary>
		/// Flips each item's selection, or its check state when CheckBoxSelection is on, so
		/// selected items become unselected and the rest become selected.
		/// </summary>
		public void ToolStripMenuItemReverse_Click(object sender, EventArgs e)
		{
			if (m_parentListView != null && m_parentListView.Items.Count > 0)
			{
				foreach (ListViewItem lvi in m_parentListView.Items)
				{
					if (!m_checkBoxSelection)
					{
						if (lvi.Selected)
							lvi.Selected = false;
						else
							lvi.Selected = true;
					}
					else
					{
						if (lvi.Checked)
							lvi.Checked = false;
						else
							lvi.Checked = true;
					}
				}
			}
		}
		/// <summary>
		/// Runs on each opening so the menu reflects the list's current state. The view check
		/// follows View, and sort checks follow the ExtendedListView sort state. Select entries are
		/// enabled only when the list has items; rename, copy and delete only with a selection; and
		/// insert only after a copy. Each group is tested for null because it exists only when it
		/// was built.
		/// </summary>
		protected override void OnOpening(System.ComponentModel.CancelEventArgs e)
		{
			base.OnOpening(e);
			if (m_parentListView != null)
			{
				if (ToolStripMenuItemView != null)
				{
					switch (m_parentListView.View)
					{
						case View.LargeIcon:
							ViewItemsCheckedState(0);
							break;
						case View.Details:
							ViewItemsCheckedState(1);
							break;
						case View.SmallIcon:
							ViewItemsCheckedState(2);
							break;
						case View.List:
							ViewItemsCheckedState(3);
							break;
						case View.Tile:
							ViewItemsCheckedState(4);
							break;
					}
				}
				if (ToolStripMenuItemSort != null) SortItemsCheckedState();
				bool enab = false;
				if (m_parentListView.Items.Count > 0) enab = true;
				if (ToolStripMenuItemAll != null)
				{
					ToolStripMenuItemAll.Enabled = enab;
					ToolStripMenuItemReverse.Enabled = enab;
				}
				if (ToolStripMenuItemRename != null)
				{
					enab = false;
					if (m_parentListView.SelectedItems.Count > 0) enab = true;
					ToolStripMenuItemRename.Enabled = enab;
					ToolStripMenuItemCopy.Enabled = enab;
					ToolStripMenuItemDelete.Enabled = enab;
					enab = false;
					if (CopyListViewitem != null) enab = true;
					ToolStripMenuItemInsert.Enabled = enab;
				}
			}
		}
		/// <summary>
		/// Write-only; stores the manager in Common.ResManager.
		/// </summary>
		public ResourceManager ResManager
		{
			set
			{
				Common.ResManager = value;
			}
		}
		/// <summary>
		/// Assigns the manager, then walks the top items, their dropdowns and one level deeper.
		/// Each menu item with a non-null Tag is passed to Common.SetToolStripResStringsbyControl.
		/// done keeps only the last call's result, stays false when no item qualifies, and becomes
		/// true when an exception ends the walk.
		/// </summary>
		public bool SetResValues(ResourceManager resManager)
		{
			bool done = false;
			try
			{
				Common.ResManager = resManager;
				foreach (ToolStripItem item in this.Items)
				{
					if (item is ToolStripMenuItem)
					{ 
						ToolStripMenuItem tsm = (ToolStripMenuItem)item;
						if (tsm.Tag != null)
							done = Common.SetToolStripResStringsbyControl(tsm);
						foreach (ToolStripItem item1 in tsm.DropDownItems)
						{
							if (item1 is ToolStripMenuItem)
							{
								ToolStripMenuItem tsm1 = (ToolStripMenuItem)item1;
								if (tsm1.Tag != null)
									done = Common.SetToolStripResStringsbyControl(tsm1);
								foreach (ToolStripItem item2 in tsm1.DropDownItems)
								{
									if (item2 is ToolStripMenuItem)
									{
										ToolStripMenuItem tsm2 = (ToolStripMenuItem)item2;
										if (tsm2.Tag != null)
											done = Common.SetToolStripResStringsbyControl(tsm2);
									}
								}
							}
						}
					}
				}
			}
			catch
			{
				done = true;
			}
			return done;
		}
		#endregion
	}
}
