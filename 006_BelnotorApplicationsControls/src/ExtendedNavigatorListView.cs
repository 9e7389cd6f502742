using System;
using System.Collections.Generic;
using System.Resources;
using System.Windows.Forms;
using System.Drawing;

namespace Belnotor.Applications.Controls
{
    #region ExtendedNavigatorListView
    /// <summary>
    /// Column 0 shows the item text. A hidden column 1 holds the page number as text, which is read
    /// back on activation and by SetActiveListViewItemByPageNr.
    /// </summary>
    public class ExtendedNavigatorListView : ListView, IExtendedControl
    {
        bool m_autoClose;
        /// <summary>
        /// Automatic page counter. It starts at 0, so the first automatic page is 1, and it
        /// advances only in the single-argument AddListViewItem.
        /// </summary>
        int m_pageLfdNr;
        int m_activeItemIndex = -1;
        int m_activePageNr = -1;
        Dictionary<int, string[]> m_lvItemTags = new Dictionary<int, string[]>();
        double m_rowHeight = 17.5;
        bool m_autoBold = true;
        public ExtendedNavigatorListView()
        {
            this.BorderStyle = BorderStyle.None;
            // With HoverSelection, hovering selects an item and one click activates it.
            this.Activation = ItemActivation.OneClick;
            this.BorderStyle = BorderStyle.None;
            this.HeaderStyle = ColumnHeaderStyle.None;
            this.HotTracking = true;
            this.HoverSelection = true;
            this.MultiSelect = false;
            this.Name = "ExtendedNavigatorListView";
            // Details view is needed for the column holding the page number.
            this.View = View.Details;
        }

        #region Public Properties

        public int ActiveItemIndex
        {
            get { return m_activeItemIndex; }
            set { m_activeItemIndex = value; }
        }

        public int ActivePageNr
        {
            get { return m_activePageNr; }
            set { m_activePageNr = value; }
        }

        public bool AutoClose
        {
            get { return m_autoClose; }
            set { m_autoClose = value; }
        }

        public bool AutoBold
        {
            get { return m_autoBold; }
            set { m_autoBold = value; }
        }

        public double RowHeight
        {
            get { return m_rowHeight; }
            set
            {
                // A negative value becomes 0 without resizing, and 0 turns automatic height off.
                if (value < 0)
                {
                    m_rowHeight = 0;
                    return;
                }
                m_rowHeight = value;
                SetAutoHeight();
            }
        }
        #endregion


        /// <summary>
        /// Changes all items formats to 'Normal'.  If the page number is found, this item will be bolded.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        public void SetActiveListViewItemByPageNr(int pageNr)
        {
            try
            {
                foreach (ListViewItem lvItem in this.Items)
                {
                    // Items without a page-number column throw here. The catch then stops the
                    // loop, leaving later items unchanged.
                    if (lvItem.SubItems[1].Text != pageNr.ToString())
                    {
                        lvItem.Font = new Font(this.Font, FontStyle.Regular);
                    }
                    else
                    {
                        lvItem.Font = new Font(this.Font, FontStyle.Bold);
                    }
                }
            }
            catch
            {
                // do nothing
            }

        }

        /// <summary>
        /// Changes all items formats to 'Normal'. The items with the indicated Index will be bolded
        /// </summary>
        /// <param name="lvItemIndex">The index of the list view item.</param>
        public void SetActiveListViewItem(int lvItemIndex)
        {
            foreach (ListViewItem lvItem in this.Items)
            {
                if (lvItem.Index != lvItemIndex)
                {
                    lvItem.Font = new Font(this.Font, FontStyle.Regular);
                }
                else
                {
                    lvItem.Font = new Font(this.Font, FontStyle.Bold);
                }
            }
        }

        /// <summary>
        /// Changes the preset image index of a list view item.
        /// </summary>
        /// <param name="pictureIndex">The image index.</param>
        public void SetListViewItemPicture(int pictureIndex)
        {
            // With nothing selected, nothing changes.
            if (this.SelectedItems.Count > 0)
            {
                SetListViewItemPicture(this.SelectedItems[0].Index, pictureIndex);
            }
        }

        /// <summary>
        /// Changes the preset image index of a list view item.
        /// </summary>
        /// <param name="lvItemIndex">The index of the list view item.</param>
        /// <param name="pictureIndex">The image index.</param>
        public void SetListViewItemPicture(int lvItemIndex, int pictureIndex)
        {
            this.Items[lvItemIndex].ImageIndex = pictureIndex;
        }


        /// <summary>
        /// Add an item to the listview
        /// </summary>
        /// <param name="lvItem">The item text.</param>
        /// <returns>True if an error occurred.</returns>
        public bool AddListViewItem(string lvItem)
        {
            m_pageLfdNr++;
            return AddListViewItem(lvItem, m_pageLfdNr);
        }

        /// <summary>
        /// Add an item to the listview
        /// </summary>
        /// <param name="lvItem">The item text.</param>
        /// <param name="pageNr">The number of the page.</param>
        /// <returns>True if an error occurred.</returns>
        public bool AddListViewItem(string lvItem, int pageNr)
        {
            return AddListViewItem(lvItem, pageNr, -1);
        }

        /// <summary>
        /// Add an item to the listview
        /// </summary>
        /// <param name="lvItem">The item text.</param>
        /// <param name="pageNr">The number of the page.</param>
        /// <param name="pictureIndex">The image index.</param>
        /// <returns>True if an error occurred.</returns>
        public bool AddListViewItem(string lvItem, int pageNr, int pictureIndex)
        {
            // The result is inverted: true means an exception occurred.
            bool retValue = false;
            try
            {
                string strPageNr = pageNr.ToString();
                ListViewItem tmpListViewItem;

                if (this.Columns.Count == 0)
                {
                    ColumnHeader tmpColumnHeader = new ColumnHeader();
                    this.Columns.Add(tmpColumnHeader);
                    tmpColumnHeader = new ColumnHeader();
                    this.Columns.Add(tmpColumnHeader);
                    // Column 0 takes the control's width at the moment the columns are first
                    // created and is not resized later. The width of 0 keeps column 1 out of view.
                    this.Columns[0].Width = this.Width;
                    this.Columns[1].Width = 0;
                }

                tmpListViewItem = new ListViewItem(lvItem);
                if (pictureIndex > -1)
                {
                    tmpListViewItem.ImageIndex = pictureIndex;
                }
                ListViewItem newListViewItem = this.Items.Add(tmpListViewItem);
                // With AutoBold on, an item added for the current ActivePageNr appears bold right
                // away.
                if (m_autoBold)
                {
                    if (pageNr != m_activePageNr)
                    {
                        newListViewItem.Font = new Font(this.Font, FontStyle.Regular);
                    }
                    else
                    {
                        newListViewItem.Font = new Font(this.Font, FontStyle.Bold);
                    }
                }
                newListViewItem.SubItems.Add(strPageNr);
                SetAutoHeight();
            }
            catch
            {
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Add the items to the listview
        /// </summary>
        /// <param name="lvItems">The item texts by page number.</param>
        /// <returns>True if an error occurred.</returns>
        public bool AddListViewItems(Dictionary<int, string> lvItems)
        {
            bool retValue = false;

            try
            {
                ListViewItem tmpListViewItem;
                if (this.Columns.Count == 0)
                {
                    ColumnHeader tmpColumnHeader = new ColumnHeader();
                    this.Columns.Add(tmpColumnHeader);
                    tmpColumnHeader = new ColumnHeader();
                    this.Columns.Add(tmpColumnHeader);
                    this.Columns[0].Width = this.Width;
                    this.Columns[1].Width = 0;
                }

                tmpListViewItem = null;
                // Items appear in the dictionary's enumeration order and never get the AutoBold
                // styling.
                foreach (int pageNr in lvItems.Keys)
                {
                    tmpListViewItem = new ListViewItem(lvItems[pageNr]);

                    // image index is always 0
                    tmpListViewItem.ImageIndex = 0;

                    this.Items.Add(tmpListViewItem).SubItems.Add(pageNr.ToString());
                }
                SetAutoHeight();
            }
            catch
            {
                retValue = true;
            }

            return retValue;
        }

        /// <summary>
        /// Added a new page tag for the listview item
        /// </summary>
        public void AddListViewItemTag(string lvItemTag, int pageNr)
        {
            AddListViewItemTag(lvItemTag, pageNr, -1);
        }

        /// <summary>
        /// Added a new page tag for the listview item
        /// </summary>
        public void AddListViewItemTag(string lvItemTag, int pageNr, int pictureIndex)
        {
            // A second tag for the same page is ignored. The picture index is kept as text and
            // parsed back in SetResValues, and -1 means no image.
            if (!m_lvItemTags.ContainsKey(pageNr))
            {
                string[] strValues = new string[2];
                strValues[0] = lvItemTag;
                strValues[1] = pictureIndex.ToString();
                m_lvItemTags.Add(pageNr, strValues);
            }
        }

        /// <summary>
        /// Added a new page tag for the listview item
        /// </summary>
        public void AddListViewItemTag(int lvItemTag, int pageNr)
        {
            AddListViewItemTag(lvItemTag, pageNr, -1);
        }

        /// <summary>
        /// Added a new page tag for the listview item
        /// </summary>
        public void AddListViewItemTag(int lvItemTag, int pageNr, int pictureIndex)
        {
            if (!m_lvItemTags.ContainsKey(pageNr))
            {
                string[] strValues = new string[2];
                strValues[0] = lvItemTag.ToString();
                strValues[1] = pictureIndex.ToString();
                m_lvItemTags.Add(pageNr, strValues);
            }
        }


        /// <summary>
        /// Calc the item height and set the window height to it.
        /// </summary>
        private void SetAutoHeight()
        {
            if (m_rowHeight > 0)
            {
                // Example: 4 items at 17.5 give 70. Convert.ToInt32 rounds halves to even, so 3
                // items give 52 (52.5) and 5 items give 88 (87.5).
                this.Height = Convert.ToInt32(this.Items.Count * m_rowHeight);
            }
        }

        /// <summary>
        /// Called when an item is clicked.
        /// </summary>
        /// <param name="e">The event data.</param>
        protected override void OnItemActivate(EventArgs e)
        {
            if (this.SelectedItems.Count > 0)
            {
                // The index and page are stored before base.OnItemActivate so ItemActivate
                // handlers already see the new ActiveItemIndex and ActivePageNr.
                m_activeItemIndex = this.SelectedItems[0].Index;
                m_activePageNr = Convert.ToInt32(this.SelectedItems[0].SubItems[1].Text);
                this.SetActiveListViewItem(this.SelectedItems[0].Index);
                base.OnItemActivate(e);
                if (this.FindForm() != null)
                {
                    // The form closes only after the handlers have run. A list not placed on a
                    // form never closes anything.
                    if (m_autoClose)
                    {
                        this.FindForm().Close();
                    }
                }
            }
            else
            {
                base.OnItemActivate(e);
            }
        }



        #region IExtendedControl Member

        public ResourceManager ResManager
        {
            set { Common.ResManager = value; }
        }

        public bool SetResValues(ResourceManager resManager)
        {
            bool retValue = false;
            try
            {
                Common.ResManager = resManager;
                if (this.Tag != null)
                {
                    retValue = Common.SetToolTipByTag(this, this.Tag.ToString());
                }
                if (m_lvItemTags != null)
                {
                    foreach (int pageNr in m_lvItemTags.Keys)
                    {
                        string[] strValues = (string[])m_lvItemTags[pageNr];
                        string lvItemTag = strValues[0];
                        string lvPicture = strValues[1];
                        // A tag with no resource text (null) adds no item.
                        string lvItem = Common.GetRestValueByTag(lvItemTag);
                        if (lvItem != null)
                        {
                            // Each added item overwrites the result, so only the last add is
                            // reported.
                            retValue = this.AddListViewItem(lvItem, pageNr, Convert.ToInt32(lvPicture));

                        }
                    }

                    // Tags are turned into items only once. Later calls skip tags already turned into items.
                    m_lvItemTags.Clear();
                }
            }
            catch
            {
                retValue = true;

            }

            return retValue;
        }

        #endregion
    }
    #endregion
}
