using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Resources;
using System.Windows.Forms;


namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// <see cref="ContextMenuStrip"/> zur Auswahl der ein- und auszublendenden <see cref="ToolStripItem"/>s (Spalten).
    /// </summary>
    public class ExtendedContextMenuStripItemsView : ContextMenuStrip, IExtendedControl
    {
        #region Eigenschaften

        private string m_dataGridViewItemKey = "DGVItem";
        /// <summary>
        /// Name (bzw. Schlüssel) der ein- und auszublendenden <see cref="ToolStripMenuItem"/>s (Spalten).
        /// </summary>
        public string DataGridViewItemKey
        {
            get { return m_dataGridViewItemKey; }
            // Must be set before AddMenuItems, since item names are built from it.
            set { m_dataGridViewItemKey = value; }
        }

        /// <summary>
        /// Indices of columns that are always hidden and never offered in the menu.
        /// </summary>
        private List<int> m_disabledColumns = new List<int>();

        /// <summary>
        /// Indices of columns that keep their visibility and cannot be toggled or hidden through
        /// the menu.
        /// </summary>
        private List<int> m_protectedColumns = new List<int>();

        private DataGridView m_parentDataGridView;
        /// <summary>
        /// Überwachte <see cref="DataGridView"/> (Tabelle).
        /// </summary>
        public DataGridView ParentDataGridView
        {
            get { return m_parentDataGridView; }
            // Must be set before AddMenuItems and before AddBackwardDisabledColumn. Without it, no
            // column items are built and backward indices are dropped.
            set { m_parentDataGridView = value; }
        }

        private ToolStripMenuItem m_toolStripMenuItemVisibleAll;

        private string m_visibleAllItemTag = String.Empty;
        /// <summary>
        /// Tag bzw. Schlüssel der <see cref="ToolStripMenuItem"/>(s) "Alle einblenden".
        /// </summary>
        public string VisibleAllItemTag
        {
            get { return m_visibleAllItemTag; }
            // Must be set before AddMenuItems, because the value is copied into the item's Tag
            // there.
            set { m_visibleAllItemTag = value; }
        }

        private ToolStripMenuItem m_toolStripMenuItemInvisibleCurrent;

        private string m_invisibleCurrentItemTag = String.Empty;
        /// <summary>
        /// Tag bzw. Schlüssel der <see cref="ToolStripMenuItem"/>(s) "Current ausblenden".
        /// </summary>
        public string InvisibleCurrentItemTag
        {
            get { return m_invisibleCurrentItemTag; }
            // Must be set before AddMenuItems, because the value is copied into the item's Tag
            // there.
            set { m_invisibleCurrentItemTag = value; }
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Fügt dem Kontext-Menü <see cref="ToolStripItem"/>s zur Auswahl der ein- und auszublendenden <see cref="DataGridViewColumn"/>s hinzu.
        /// </summary>
        /// <returns>true bei Fehler, sonst false.</returns>
        public bool AddMenuItems()
        {
            bool returnParam = false;
            try
            {
                m_toolStripMenuItemInvisibleCurrent = new ToolStripMenuItem();
                m_toolStripMenuItemInvisibleCurrent.Name = "tmiInvisibleCurrent";
                m_toolStripMenuItemInvisibleCurrent.Text = "Spalte ausblenden";
                // SetResValues only localizes items whose Tag is not null. The default empty
                // string tag still counts as set.
                m_toolStripMenuItemInvisibleCurrent.Tag = m_invisibleCurrentItemTag;
                // "Visible-All"-ToolStripItem hinzufügen.
                m_toolStripMenuItemVisibleAll = new ToolStripMenuItem();
                m_toolStripMenuItemVisibleAll.Name = "tmiVisibleAll";
                m_toolStripMenuItemVisibleAll.Text = "Alle einblenden";
                m_toolStripMenuItemVisibleAll.Tag = m_visibleAllItemTag;
                // The two fixed items always come first. When a grid is set, the separator and the
                // column items follow them.
                Items.AddRange(new ToolStripItem[] { m_toolStripMenuItemInvisibleCurrent, 
                            m_toolStripMenuItemVisibleAll});
                m_toolStripMenuItemInvisibleCurrent.Click += new System.EventHandler(ToolStripMenuItemInvisibleCurrent);
                m_toolStripMenuItemVisibleAll.Click += new System.EventHandler(ToolStripMenuItemVisibleAll_Click);

                // Hinzufügen der Spalten der parent-DataGridView.
                if (m_parentDataGridView != null)
                {
                    // Hinzufügen eines Trennungs-ToolStripItems.
                    ToolStripSeparator tssSepOrd = new ToolStripSeparator();
                    tssSepOrd.Name = "tmiVisibleSepOrd";
                    // The separator's name does not start with the column key, so it is never
                    // treated as a column item.
                    Items.AddRange(new ToolStripItem[] { tssSepOrd });

                    foreach (DataGridViewColumn dgvColumn in m_parentDataGridView.Columns)
                    {
                        // Disabled columns are forced hidden and get no menu item. Protected
                        // columns also get no item, but their current visibility is left as it is.
                        if (m_disabledColumns.Contains(dgvColumn.Index)) // Spalte "deaktivieren".
                        {
                            dgvColumn.Visible = false;
                        }
                        else if (!m_protectedColumns.Contains(dgvColumn.Index))
                        {
                            ToolStripMenuItem tmiVisible = (ToolStripMenuItem)Items.Add(dgvColumn.HeaderText);
                            // The item name has the form key + "_" + column index, for example
                            // "DGVItem_3". OnItemClicked and UpdateMenuItemStates parse this name
                            // back to find the column, so DataGridViewItemKey must not change
                            // between building the menu and using it.
                            tmiVisible.Name = m_dataGridViewItemKey + "_" + dgvColumn.Index.ToString();      // DataGridView-Naming.
                            // The initial check mark mirrors the column's visibility when the menu
                            // is built.
                            tmiVisible.Checked = dgvColumn.Visible;
                        }
                    }
                }
            }
            catch
            {
                // Any exception is swallowed. The caller sees only true, meaning failure.
                returnParam = true;
            }
            return returnParam;
        }

        /// <summary>
        /// Updatet die <see cref="ToolStripMenuItem.Text"/>-Eigenschaft der bestehenden <see cref="ToolStripMenuItem"/>s.
        /// </summary>
        /// <returns>true bei Fehler, sonst false.</returns>
        public bool UpdateMenuItemStates()
        {
            bool returnParam = false;
            try
            {
                // Updaten der HeaderTexte der ToolStripMenuItems.
                if (m_parentDataGridView != null)
                {
                    foreach (DataGridViewColumn dgvColumn in m_parentDataGridView.Columns)
                    {
                        // Only columns that received an item in AddMenuItems are updated, so
                        // disabled and protected columns are skipped.
                        if (Items.ContainsKey(m_dataGridViewItemKey + "_" + dgvColumn.Index.ToString()))
                        {
                            ToolStripMenuItem tmiColumn = (ToolStripMenuItem)Items[m_dataGridViewItemKey + "_" +
                                dgvColumn.Index.ToString()];
                            tmiColumn.Text = dgvColumn.HeaderText;
                            // The check mark follows the column's current visibility, even if it
                            // was changed outside the menu.
                            tmiColumn.Checked = dgvColumn.Visible;
                        }
                    }
                }
            }
            catch
            {
                returnParam = true;
            }
            return returnParam;
        }

        /// <summary>
        /// Löscht sämtliche <see cref="ToolStripItem"/>s.
        /// </summary>
        /// <returns>true bei Fehler, sonst false.</returns>
        public bool DeleteAllMenuItems()
        {
            bool returnParam = false;
            try
            {
                // This also removes the column items and the separator. AddMenuItems must run
                // again to rebuild the menu.
                Items.Clear();
                m_toolStripMenuItemVisibleAll = null;
                m_toolStripMenuItemInvisibleCurrent = null;
            }
            catch
            {
                returnParam = true;
            }
            return returnParam;
        }

        /// <summary>
        /// Fügt Spalten zur Liste der "deaktivierten" Spalten hinzu.
        /// </summary>
        /// <param name="disabledColumnIndices">Ausgang-Indizes der "deaktivierten" Spalten (sortiert, fortlaufend, beginnend bei 0).</param>
        public void AddDisabledColumn(params int[] disabledColumnIndices)
        {
            foreach (int i in disabledColumnIndices)
            {
                // Duplicate indices are ignored, so each column appears at most once in the list.
                if (!m_disabledColumns.Contains(i))
                {
                    m_disabledColumns.Add(i);
                }
            }
        }

        /// <summary>
        /// Fügt Spalten zur Liste der "deaktivierten" Spalten mit rückwärtiger Business-Logic.
        /// </summary>
        /// <param name="disabledColumnIndices">Ausgangs-Indizes der "deaktivierten" Spalten (unsortiert, nicht fortlaufend, 
        /// beginnend bei 0, also die Spalten bezogen vom rechten Rand der DataGridView).</param>
        public void AddBackwardDisabledColumn(params int[] disabledColumnIndices)
        {
            foreach (int i in disabledColumnIndices)
            {
                if (m_parentDataGridView != null)
                {
                    // Counts from the right edge: with 10 columns, i = 0 gives index 9 and i = 2
                    // gives index 7. The grid must be set before this call, because without it
                    // nothing is recorded.
                    int nI = m_parentDataGridView.Columns.Count - i - 1;
                    if (!m_disabledColumns.Contains(nI))
                    {
                        m_disabledColumns.Add(nI);
                    }
                }
            }
        }

        /// <summary>
        /// Fügt Spalten zur Liste der "gesperrten" Spalten hinzu (nicht "deaktiviert"!). "Gesperrte" Spalten sind nicht ein- und 
        /// ausblendbar.
        /// </summary>
        /// <param name="protectedColumnIndices">Ausgang-Indizes der "gesperrten" Spalten (sortiert, fortlaufend, beginnend bei 0).</param>
        public void AddProtectedColumn(params int[] protectedColumnIndices)
        {
            foreach (int i in protectedColumnIndices)
            {
                if (!m_protectedColumns.Contains(i))
                {
                    m_protectedColumns.Add(i);
                }
            }
        }

        /// <summary>
        /// "Sichtbar schalten" (Visible = true) aller <see cref="DataGridViewColumn"/>s.
        /// </summary>
        public void ToolStripMenuItemVisibleAll_Click(object sender, EventArgs e)
        {
            if (m_parentDataGridView != null)
            {
                foreach (DataGridViewColumn dgvColumn in m_parentDataGridView.Columns)
                {
                    // "Show all" still keeps disabled columns hidden, so they stay switched off.
                    if (m_disabledColumns.Contains(dgvColumn.Index)) // Spalte "deaktivieren".
                    {
                        dgvColumn.Visible = false;
                    }
                    else
                    {
                        dgvColumn.Visible = true;
                    }
                }
                // "Aktivieren" der ToolStripMenuItems.
                foreach (ToolStripItem tssItem in Items)
                {
                    if (tssItem.Name.Substring(0, m_dataGridViewItemKey.Length + 1) == m_dataGridViewItemKey + "_")
                    {
                        ((ToolStripMenuItem)tssItem).Checked = true;
                    }
                }
            }
        }

        /// <summary>
        /// "Unsichtbar schalten" (Visible = false) des aktuell selektierten <see cref="DataGridViewColumn"/> abschalten.
        /// </summary>
        public void ToolStripMenuItemInvisibleCurrent(object sender, EventArgs e)
        {
            if (m_parentDataGridView != null && m_parentDataGridView.CurrentCell != null)
            {
                // The same index selects both the column and its menu item named key + "_" +
                // index.
                int currentColumnIndex = m_parentDataGridView.CurrentCell.ColumnIndex;
                m_parentDataGridView.Columns[currentColumnIndex].Visible = false;
                ((ToolStripMenuItem)Items[m_dataGridViewItemKey + "_" + currentColumnIndex.ToString()]).Checked = false;
            }
        }

        /// <summary>
        /// Schaltet <see cref="ToolStripMenuItem.Checked"/> der angeklickten <see cref="ToolStripItem"/> und <see cref="DataGridViewColumn.Visible"/>
        /// der jeweiligen Spalte um.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnItemClicked(ToolStripItemClickedEventArgs e)
        {
            // The base call runs first, so ItemClicked subscribers see the item's state before the
            // toggle.
            base.OnItemClicked(e);
            if (m_parentDataGridView != null && e.ClickedItem.Name.Substring(0, m_dataGridViewItemKey.Length + 1) == m_dataGridViewItemKey + "_")
            {
                // Reads the column index from the text after the key and underscore: "DGVItem_3"
                // gives 3.
                int nColIndex = Convert.ToInt32(e.ClickedItem.Name.Substring(m_dataGridViewItemKey.Length + 1));
                var colSwitchMenuItem = m_parentDataGridView.Columns[nColIndex];
                ToolStripMenuItem tempToolStripItem = (ToolStripMenuItem)e.ClickedItem;
                // Toggles the column and its check mark together so both always agree after a
                // click.
                if (!colSwitchMenuItem.Visible)
                {
                    colSwitchMenuItem.Visible = true;
                    tempToolStripItem.Checked = true;
                }
                else
                {
                    colSwitchMenuItem.Visible = false;
                    tempToolStripItem.Checked = false;
                }
            }
        }

        /// <summary>
        /// Gibt beim Öffnen des Kontext-Menüs falls notwendig aktuell "verbotene" <see cref="ToolStripMenuItem"/> (Spalten) frei.
        /// </summary>
        /// <param name="e"></param>
        protected override void OnOpening(CancelEventArgs e)
        {
            base.OnOpening(e);
            // Start disabled. The item is enabled again below only when its conditions hold.
            m_toolStripMenuItemInvisibleCurrent.Enabled = false;
            if (m_parentDataGridView != null)
            {
                int nNumberVisible = 0;
                foreach (var dgvc in m_parentDataGridView.Columns)
                {
                    if (((DataGridViewColumn)dgvc).Visible)
                    {
                        // This counts all visible columns, including protected ones that have no
                        // menu item.
                        nNumberVisible++;
                    }
                }
                foreach (ToolStripItem tssItem in Items)
                {
                    if (tssItem.Name.Substring(0, m_dataGridViewItemKey.Length + 1) == m_dataGridViewItemKey + "_")
                    {
                        ToolStripMenuItem tmiMenuColumn = (ToolStripMenuItem)tssItem;
                        // At least one column must stay visible. When fewer than two columns are
                        // visible, each checked item is disabled so the last visible column cannot
                        // be switched off. All other items are re-enabled each time the menu
                        // opens.
                        if (tmiMenuColumn.Checked && nNumberVisible < 2)
                        {
                            tmiMenuColumn.Enabled = false;
                        }
                        else
                        {
                            tmiMenuColumn.Enabled = true;
                        }
                    }
                }
                // "Hide column" is offered only when a cell is selected and more than one column
                // is visible. It is also withheld when the current column is protected.
                if (m_parentDataGridView.CurrentCell != null && nNumberVisible > 1)
                {
                    m_toolStripMenuItemInvisibleCurrent.Enabled = true;
                    // Protected status is looked up by the current column's grid index.
                    int nCurrentColumn = m_parentDataGridView.CurrentCell.ColumnIndex;
                    if (m_protectedColumns.Contains(nCurrentColumn))
                    {
                        m_toolStripMenuItemInvisibleCurrent.Enabled = false;
                    }
                }
            }
        }

        /// <summary>Setzt <see cref="Common.ResManager"/>.</summary>
        public ResourceManager ResManager
        {
            set
            {
                // Assigns the manager shared through Common, which SetResValues also sets before
                // it localizes the items.
                Common.ResManager = value;
            }
        }

        /// <summary>Setzt <see cref="Common.ResManager"/> und fragt mittels dieser <see cref="ResourceManager"/> Resourcenausdrücke 
        /// ab, die <see cref="ToolStripItem"/>s dieser überwachten <see cref="DataGridView"/> zugeordnet sind.</summary>
        public bool SetResValues(ResourceManager resManager)
        {
            bool returnParam = false;
            try
            {
                // The manager is assigned before the loop so every item lookup uses it.
                Common.ResManager = resManager;
                foreach (ToolStripItem tsItem in Items)
                {
                    ToolStripMenuItem tmiItem = tsItem as ToolStripMenuItem;
                    if (tmiItem != null && tmiItem.Tag != null &&
                        tmiItem.Name.Substring(0, m_dataGridViewItemKey.Length) + "_" != m_dataGridViewItemKey)
                    {
                        // The result is taken from each localized item in turn, so the value of
                        // the last such item is what gets returned.
                        returnParam = Common.SetToolStripResStringsbyControl(tmiItem);
                    }
                }
            }
            catch
            {
                returnParam = true;
            }
            return returnParam;
        }
        #endregion
    }
}
