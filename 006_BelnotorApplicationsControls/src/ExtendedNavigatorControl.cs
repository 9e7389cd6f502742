using System;
using System.Collections.Generic;
using System.Resources;
using System.Windows.Forms;
using System.Drawing;

namespace Belnotor.Applications.Controls
{
    #region ExtendedNavigatorControl
    public partial class ExtendedNavigatorControl : UserControl, IExtendedControl
    {
        /// <summary>
        /// Maps page number to the Name of its LinkLabel; the control itself is fetched from
        /// this.Controls by that name, so the Name and this entry must stay in step.
        /// </summary>
        Dictionary<int, string> m_linkLabelList = new Dictionary<int, string>();
        /// <summary>
        /// Maps page number to the Name of its icon PictureBox, looked up in this.Controls the same
        /// way as the link labels.
        /// </summary>
        Dictionary<int, string> m_pictureBoxList = new Dictionary<int, string>();
        /// <summary>
        /// Maps page number to a 1-based row slot. Rows skipped by page spaces make slots larger
        /// than the page count.
        /// </summary>
        Dictionary<int, int> m_pageIndex = new Dictionary<int, int>();
        /// <summary>
        /// Page numbers that get an empty row before them; see AddItemIndex.
        /// </summary>
        List<int> m_pageSpaces = new List<int>();
        Color m_itemTextColor = Color.FromName("ControlText");
        Size m_iconSize = new Size(16, 16);
        int m_itemLeft = 5;
        int m_iconLeft;
        int m_itemTop = 5;
        int m_iconTop = 5;
        int m_itemDistance = 17;
        bool m_showIcons;
        Image m_activeIcon;
        Image m_standardIcon;
        Image m_disabledIcon;
        int m_activePage;
        /// <summary>
        /// Running row offset. It starts at 1 so the first row slot is 1, grows by one per space,
        /// and is never reset.
        /// </summary>
        int m_spaceValue = 1;

        public ExtendedNavigatorControl()
        {
            InitializeComponent();

        }
        #region Public Properties

        public Dictionary<int, string> LinkLabelList
        {
            get { return m_linkLabelList; }
            set { m_linkLabelList = value; }
        }

        public int ActivePage
        {
            get { return m_activePage; }
            set { m_activePage = value; }
        }

        public Color ItemTextColor
        {
            get { return m_itemTextColor; }
            set
            {
                m_itemTextColor = value;
                UpdateLinkLabelItems();
            }
        }

        public bool ShowIcons
        {
            get { return m_showIcons; }
            set
            {
                m_showIcons = value;
                UpdateItemIcons();
            }
        }

        public Size IconSize
        {
            get { return m_iconSize; }
            set
            {
                m_iconSize = value;
                UpdateItemIcons();
            }
        }

        public int ItemLeft
        {
            get { return m_itemLeft; }
            set
            {
                m_itemLeft = value;
                UpdateLinkLabelItems();
            }
        }

        public int IconLeft
        {
            get { return m_iconLeft; }
            set
            {
                m_iconLeft = value;
                UpdateItemIcons();
            }
        }


        /// <summary>
        /// Changing this does not repaint; the new image shows on the next ActivateLinkLabelItems
        /// call.
        /// </summary>
        public Image ActiveIcon
        {
            get { return m_activeIcon; }
            set { m_activeIcon = value; }
        }

        public Image StandardIcon
        {
            get { return m_standardIcon; }
            set
            {
                m_standardIcon = value;
                UpdateItemIcons();
            }
        }

        /// <summary>
        /// Changing this does not repaint; the new image shows on the next enable or disable call.
        /// </summary>
        public Image DisabledIcon
        {
            get { return m_disabledIcon; }
            set { m_disabledIcon = value; }
        }

        public int ItemTop
        {
            get { return m_itemTop; }
            set
            {
                m_itemTop = value;
                UpdateLinkLabelItems();
            }
        }

        public int IconTop
        {
            get { return m_iconTop; }
            set
            {
                m_iconTop = value;
                UpdateItemIcons();
            }
        }

        public int ItemDistance
        {
            get { return m_itemDistance; }
            set
            {
                m_itemDistance = value;
                UpdateLinkLabelItems();
                UpdateItemIcons();
            }
        }

        public Dictionary<int, int> PageIndexList
        {
            get { return m_pageIndex; }
            set { m_pageIndex = value; }
        }
        #endregion

        /// <summary>
        /// Sets a page-space before the set page number.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        public void AddPageSpace(int pageNr)
        {
            if (!m_pageSpaces.Contains(pageNr))
            {
                m_pageSpaces.Add(pageNr);
            }
        }

        /// <summary>
        /// Adds an item by panel-item-tag.
        /// </summary>
        /// <param name="panelItemTag">The panel-item-tag.</param>
        public void AddPanelItemTag(int panelItemTag)
        {
            AddPanelItemTag(panelItemTag.ToString());
        }

        /// <summary>
        /// Adds an item by panel-item-tag.
        /// </summary>
        /// <param name="panelItemTag">The panel-item-tag.</param>
        public void AddPanelItemTag(string panelItemTag)
        {
            // Uses the item count plus one. If explicit page numbers were used earlier, this can
            // hit an existing page, and then nothing is added.
            int pageNr = m_linkLabelList.Count + 1;
            AddPanelItemTag(panelItemTag, pageNr);
        }

        /// <summary>
        /// Adds an item with a manual panel-item-text
        /// </summary>
        /// <param name="panelItemText">The panel-item-text.</param>
        public void AddPanelItemText(string panelItemText)
        {
            int pageNr = m_linkLabelList.Count + 1;
            AddPanelItemText(panelItemText, pageNr);
        }

        /// <summary>
        /// Adds an item by panel-item-tag and defines its page number.
        /// </summary>
        /// <param name="panelItemTag">The panel-item-tag.</param>
        /// <param name="pageNr">The number of the page.</param>
        public void AddPanelItemTag(int panelItemTag, int pageNr)
        {
            AddPanelItemTag(panelItemTag.ToString(), pageNr);
        }

        /// <summary>
        /// Adds an item by panel-item-tag and defines its page number.
        /// </summary>
        /// <param name="panelItemTag">The panel-item-tag.</param>
        /// <param name="pageNr">The number of the page.</param>
        public void AddPanelItemTag(string panelItemTag, int pageNr)
        {
            AddPanelItemTag(panelItemTag.ToString(), string.Empty, pageNr);
        }

        /// <summary>
        /// Adds an item by panel-item-text and defines its page number.
        /// </summary>
        /// <param name="panelItemText">The panel-item-text.</param>
        /// <param name="pageNr">The number of the page.</param>
        public void AddPanelItemText(string panelItemText, int pageNr)
        {
            AddPanelItemTag(string.Empty, panelItemText.ToString(), pageNr);
        }

        /// <summary>
        /// Adds an item with Panel-Item-Tag or Manual Item-Text and defines its page number.
        /// </summary>
        /// <param name="panelItemTag">The Panel-Item-Tag. If this value is not an empty string, it is set as the item's tag</param>
        /// <param name="panelItemText">The Panel-Item-Text. If this value is not an empty string, the Panel-Item-Text will be used as specified</param>
        /// <param name="pageNr">The number of the page.</param>
        private void AddPanelItemTag(string panelItemTag, string panelItemText, int pageNr)
        {
            // A page number that already has an item is ignored without notice, along with its tag
            // and text.
            if (!m_linkLabelList.ContainsKey(pageNr))
            {
                LinkLabel llItem = new LinkLabel();
                // The "XLL_" prefix is four characters, the same as "XPB_". GetActivePageByControl
                // relies on that when it parses the page number from Name.Substring(4).
                llItem.Name = "XLL_" + pageNr.ToString();
                m_linkLabelList.Add(pageNr, llItem.Name);

                // Must run before the location is computed. Without a row slot,
                // GetItemLocationByPageNr places the item one row above ItemTop.
                AddItemIndex(pageNr);
                llItem.Location = GetItemLocationByPageNr(pageNr);
                llItem.AutoSize = true;
                llItem.LinkColor = m_itemTextColor;
                llItem.Click += new System.EventHandler(Control_Clicked);
                if (panelItemText != string.Empty)
                {
                    llItem.Text = panelItemText;
                }
                else
                {
                    llItem.Text = "Item" + pageNr.ToString();
                }
                // With an empty tag, Tag stays null. The label keeps its given or default text
                // through SetResValues, which passes every LinkLabel to
                // Common.SetControlResStringsbyControl.
                if (panelItemTag != string.Empty)
                {
                    llItem.Tag = panelItemTag;
                }
                this.Controls.Add(llItem);

                // Runs after the slot is assigned so the icon lines up with its label. It adds
                // nothing while ShowIcons is false.
                AddItemIconByPageNr(pageNr);
            }
        }

        /// <summary>
        /// Adds the index of a page (=item)
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        private void AddItemIndex(int pageNr)
        {
            // A space counts only if AddPageSpace ran before this page was added. Spaces added
            // later do not move existing rows.
            if (m_pageSpaces.Contains(pageNr))
            {
                m_spaceValue++;
            }
            // Example: pages 1 and 2 get slots 1 and 2. After AddPageSpace(3), page 3 gets 2 + 2 =
            // 4, so row 3 stays empty.
            int index = m_pageIndex.Count + m_spaceValue;
            if (!m_pageIndex.ContainsKey(pageNr))
            {
                m_pageIndex.Add(pageNr, index);
            }
        }

        /// <summary>
        /// Updates all LinkLabel-Items by new settings (ItemTextColor, ItemLeft, ItemTop, ItemDistance).
        /// </summary>
        private void UpdateLinkLabelItems()
        {
            foreach (int pageNr in m_linkLabelList.Keys)
            {
                LinkLabel linkLabel = GetLinkLabelByPageNr(pageNr);
                linkLabel.LinkColor = m_itemTextColor;
                linkLabel.Location = GetItemLocationByPageNr(pageNr);
            }
        }

        /// <summary>
        /// Updates all ItemIcon's by new settings (ShowIcons, IconLeft, IconTop, ItemDistance).
        /// </summary>
        private void UpdateItemIcons()
        {
            // Every existing icon is reset to StandardIcon, which replaces active and disabled
            // images until they are set again.
            if (m_showIcons)
            {
                foreach (int pageNr in m_linkLabelList.Keys)
                {
                    if (m_pictureBoxList.ContainsKey(pageNr))
                    {
                        PictureBox picBox = GetPictureBoxByPageNr(pageNr);
                        picBox.Location = GetIconLocationByPageNr(pageNr);
                        picBox.Size = m_iconSize;
                        picBox.Image = m_standardIcon;
                    }
                    else
                    {
                        AddItemIconByPageNr(pageNr);
                    }
                }
            }
            else
            {
                DeleteItemIcons();
            }
        }

        /// <summary>
        /// Adds a new Icon-PictureBox for a LinkLabel Item by specified PageNumber.
        /// </summary>
        /// <param name="pageNr">The item-page-number for the icon.</param>
        private void AddItemIconByPageNr(int pageNr)
        {
            // Does nothing while icons are hidden or the page already has an icon, so repeated
            // calls do not stack PictureBoxes.
            if ((m_showIcons) && (!m_pictureBoxList.ContainsKey(pageNr)))
            {
                PictureBox picBox = new PictureBox();
                picBox.Name = "XPB_" + pageNr.ToString();
                m_pictureBoxList.Add(pageNr, picBox.Name);
                picBox.Location = GetIconLocationByPageNr(pageNr);
                picBox.Size = m_iconSize;
                picBox.SizeMode = PictureBoxSizeMode.Zoom;
                picBox.Image = m_standardIcon;
                picBox.Click += new System.EventHandler(Control_Clicked);
                this.Controls.Add(picBox);
            }
        }

        /// <summary>
        /// Delete all Icon-PictureBoxes.
        /// </summary>
        private void DeleteItemIcons()
        {
            if (!m_showIcons)
            {
                // The keys are copied first because removing from the dictionary while enumerating
                // it would throw InvalidOperationException.
                foreach (int pageNr in new List<int>(m_pictureBoxList.Keys))
                {
                    PictureBox picBox = GetPictureBoxByPageNr(pageNr);
                    this.Controls.Remove(picBox);
                    m_pictureBoxList.Remove(pageNr);
                    picBox = null;
                }
            }
        }


        #region Addtional Methods
        /// <summary>
        /// Get the location for a LinkLabel Item by PageNr
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        /// <returns>The location of the item.</returns>
        private Point GetItemLocationByPageNr(int pageNr)
        {
            int left = m_itemLeft;
            int top = m_itemTop;
            int distance = 0;
            // Page numbers of zero or less always sit at ItemTop.
            if (pageNr > 0)
            {
                if (m_pageIndex.ContainsKey(pageNr))
                {
                    distance = m_pageIndex[pageNr];
                }
                // Example: slot 4 with ItemTop 5 and ItemDistance 17 gives 5 + 3 * 17 = 56. A page
                // without a slot uses distance 0 and ends up at ItemTop - ItemDistance.
                top = m_itemTop + ((distance - 1) * m_itemDistance);
            }
            return new Point(left, top);
        }

        /// <summary>
        /// Get the location for a Icon-PictureBox Item by PageNr.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        /// <returns>The location of the icon.</returns>
        private Point GetIconLocationByPageNr(int pageNr)
        {
            int left = m_iconLeft;
            int top = m_iconTop;
            int distance = 0;
            if (pageNr > 0)
            {
                if (m_pageIndex.ContainsKey(pageNr))
                {
                    distance = m_pageIndex[pageNr];
                }
                // Uses the same slot formula as the label, with IconTop as the base, so icon and
                // label stay on one row.
                top = m_iconTop + ((distance - 1) * m_itemDistance);
            }
            return new Point(left, top);
        }


        #endregion

        #region Item-Page-Activation
        /// <summary>
        /// Enabled or disabled a range of LinkLabel items
        /// </summary>
        /// <param name="enabled">True to enable, false to disable.</param>
        /// <param name="startPageNr">The first page number of the range.</param>
        /// <param name="endPageNr">The last page number of the range.</param>
        public void EnabledLinkLabelItems(bool enabled, int startPageNr, int endPageNr)
        {
            // A reversed range touches only startPageNr. For example, (5, 3) enables or disables
            // page 5 alone.
            if (startPageNr > endPageNr)
            {
                endPageNr = startPageNr;
            }
            foreach (int pageNr in m_linkLabelList.Keys)
            {
                if ((pageNr >= startPageNr) && (pageNr <= endPageNr))
                {
                    GetLinkLabelByPageNr(pageNr).Enabled = enabled;
                    EnabledItemIcon(enabled, pageNr);
                }
            }
        }

        /// <summary>
        /// Enables (true) or Disables (false) a LinkLabel item by PageNr
        /// </summary>
        /// <param name="enabled">True to enable, false to disable.</param>
        /// <param name="pageNr">The number of the page.</param>
        public void EnabledLinkLabelItems(bool enabled, int pageNr)
        {
            if (m_linkLabelList.ContainsKey(pageNr))
            {
                GetLinkLabelByPageNr(pageNr).Enabled = enabled;
            }
            // This is called even for unknown pages; EnabledItemIcon checks the key itself.
            EnabledItemIcon(enabled, pageNr);
        }

        /// <summary>
        /// Enables (true) or Disables (false) one or more LinkLabel items by PageNrs list
        /// </summary>
        /// <param name="enabled">True to enable, false to disable.</param>
        /// <param name="pageNrs">The numbers of the pages.</param>
        public void EnabledLinkLabelItems(bool enabled, List<int> pageNrs)
        {
            foreach (int pageNr in pageNrs)
            {
                if (m_linkLabelList.ContainsKey(pageNr))
                {
                    GetLinkLabelByPageNr(pageNr).Enabled = enabled;
                }
                EnabledItemIcon(enabled, pageNr);
            }

        }

        /// <summary>
        /// Enables (true) or Disables (false) ALL LinkLabel  items
        /// </summary>
        /// <param name="enabled">True to enable, false to disable.</param>
        public void EnabledLinkLabelItems(bool enabled)
        {
            foreach (int pageNr in m_linkLabelList.Keys)
            {
                GetLinkLabelByPageNr(pageNr).Enabled = enabled;
            }
            // Icons are walked through their own map, since with ShowIcons off it is empty.
            foreach (int pageNr in m_pictureBoxList.Keys)
            {
                EnabledItemIcon(enabled, pageNr);
            }
        }

        /// <summary>
        /// Enables (true) or Disables (false) the ItemIcon.
        /// </summary>
        /// <param name="enabled">True to enable, false to disable.</param>
        /// <param name="pageNr">The number of the page.</param>
        private void EnabledItemIcon(bool enabled, int pageNr)
        {
            // Only the image is swapped. The PictureBox itself stays enabled and clickable.
            if ((m_showIcons) && (m_pictureBoxList.ContainsKey(pageNr)))
            {
                PictureBox picBox = GetPictureBoxByPageNr(pageNr);
                if (enabled)
                {
                    picBox.Image = m_standardIcon;
                }
                else
                {
                    picBox.Image = m_disabledIcon;
                }
            }
        }

        /// <summary>
        /// Returns whether the LinkLabel item of the page is enabled.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        public bool IsItemEnabled(int pageNr)
        {
            bool enabled = false;
            // Unknown pages, and any failure while reading the label, both report false.
            try
            {
                if (m_linkLabelList.ContainsKey(pageNr))
                {
                    enabled = GetLinkLabelByPageNr(pageNr).Enabled;
                }
            }
            catch
            {
                enabled = false;
            }
            return enabled;
        }

        /// <summary>
        /// Activates and deactivates the LinkLabels and the related pages
        /// </summary>
        /// <param name="active">True to activate, false to deactivate.</param>
        /// <param name="pageNr">The number of the page.</param>
        public void ActivateLinkLabelItems(bool active, int pageNr)
        {
            // The page is recorded even when deactivating or when pageNr has no item.
            m_activePage = pageNr;
            foreach (int linkLabelPageNr in m_linkLabelList.Keys)
            {
                LinkLabel linkLabel = GetLinkLabelByPageNr(linkLabelPageNr);
                // Deactivating resets only the given page. Activating bolds the given page and
                // resets every other page.
                if (!active)
                {
                    if (pageNr == linkLabelPageNr)
                    {
                        linkLabel.LinkBehavior = LinkBehavior.SystemDefault;
                        // Each new Font is built from the label's current font, so only the style
                        // changes.
                        linkLabel.Font = new Font(linkLabel.Font, FontStyle.Regular);
                    }
                }
                else
                {
                    if (pageNr == linkLabelPageNr)
                    {
                        linkLabel.LinkBehavior = LinkBehavior.NeverUnderline;
                        linkLabel.Font = new Font(linkLabel.Font, FontStyle.Bold);
                    }
                    else
                    {
                        linkLabel.LinkBehavior = LinkBehavior.SystemDefault;
                        linkLabel.Font = new Font(linkLabel.Font, FontStyle.Regular);
                    }

                }
            }
            ActivateItemIcon(active, pageNr);
        }

        private void ActivateItemIcon(bool active, int pageNr)
        {
            if (m_showIcons)
            {
                if (active)
                {
                    foreach (int picBoxPageNr in m_pictureBoxList.Keys)
                    {
                        PictureBox picBox = GetPictureBoxByPageNr(picBoxPageNr);
                        if (picBoxPageNr == pageNr)
                        {
                            picBox.Image = m_activeIcon;
                        }
                        else
                        {
                            // Icons showing DisabledIcon keep it; all others fall back to
                            // StandardIcon. When DisabledIcon is null, an icon without an image
                            // still gets StandardIcon.
                            if ((picBox.Image != m_disabledIcon) || (picBox.Image == null))
                            {
                                picBox.Image = m_standardIcon;
                            }
                        }
                    }
                }
                else
                {
                    if (m_linkLabelList.ContainsKey(pageNr))
                    {
                        PictureBox picBox = GetPictureBoxByPageNr(pageNr);
                        // With icons shown, a page can still lack a PictureBox, and then the
                        // lookup returns null.
                        if (picBox != null)
                        {
                            picBox.Image = m_standardIcon;
                        }
                    }
                }
            }
        }


        /// <summary>
        /// Gets the LinkLabel by specified PageNumber.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        /// <returns>LinkLabel</returns>
        private LinkLabel GetLinkLabelByPageNr(int pageNr)
        {
            LinkLabel retValue = null;
            if (m_linkLabelList.ContainsKey(pageNr))
            {
                string indexName = m_linkLabelList[pageNr];
                // Returns null if no control with this name is in Controls.
                retValue = (LinkLabel)this.Controls[indexName];
            }
            return retValue;
        }

        /// <summary>
        /// Gets the PictureBox (=Icon by LinkLabel) by specified PageNumber.
        /// </summary>
        /// <param name="pageNr">The number of the page.</param>
        /// <returns>PictureBox</returns>
        private PictureBox GetPictureBoxByPageNr(int pageNr)
        {
            PictureBox retValue = null;
            if (m_pictureBoxList.ContainsKey(pageNr))
            {
                string indexName = m_pictureBoxList[pageNr];
                retValue = (PictureBox)this.Controls[indexName];
            }
            return retValue;
        }

        #endregion

        /// <summary>
        /// Sets the active page by the active control.
        /// </summary>
        public void GetActivePageByControl()
        {
            SetActivePageByControl(this.ActiveControl);
        }

        /// <summary>
        /// Sets the active page by the given control.
        /// </summary>
        /// <param name="control">The control whose name holds the page number.</param>
        private void SetActivePageByControl(Control control)
        {
            // Expects the control to be named prefix + page number, such as "XLL_3". Any
            // other name makes Convert.ToInt32 throw.
            if (control != null)
            {
                int newActivePageNr = Convert.ToInt32(control.Name.Substring(4));
                // Reactivation happens only on a real page change, so clicking the current page
                // does nothing.
                if (newActivePageNr != m_activePage)
                {
                    m_activePage = newActivePageNr;
                    ActivateLinkLabelItems(true, m_activePage);

                }
            }
        }

        /// <summary>
        /// Sets ActivePage new
        /// </summary>
        /// <param name="sender">The clicked control.</param>
        /// <param name="e">The event data.</param>
        public void Control_Clicked(object sender, EventArgs e)
        {
            SetActivePageByControl(sender as Control);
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
                foreach (Control ctrl in this.Controls)
                {
                    // The match is on the exact type name, so LinkLabel subclasses are skipped.
                    if (ctrl.GetType().Name == "LinkLabel")
                    {
                        // Each label overwrites the result, so only the last label's result is
                        // returned. On an exception the method returns true.
                        retValue = Common.SetControlResStringsbyControl(ctrl);
                    }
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
