/*
 * Shows a preview image, a pick list and a description for numbered picture items held in a
 * PicBoxData view, and links items to form controls so that hovering over or focusing a control
 * selects its item. InitExtendedPicBox must run first: it creates the data once and binds the
 * hidden txtControl, txtImage and the description label to the view, and any later method that
 * uses m_pbData fails until then. Selecting a row changes txtImage through that binding, and its
 * TextChanged handler loads the picture from the resource manager. The bool methods return true on
 * failure and swallow the exception.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public partial class ExtendedPictureBoxControl : UserControl, IExtendedControl
    {
        #region Member
        /// <summary>
        /// Stays null until InitExtendedPicBox builds it from the default nr, tag and image with
        /// page "-1"; the row filters below either keep or drop page "-1" rows.
        /// </summary>
        private PicBoxData m_pbData;
        private int m_defaultNr;
        private bool m_autoFocus = true;
        private string m_tagListBoxTitle = string.Empty;
        private string m_tagTextBoxTitle = string.Empty;
        private string m_defaultImage = string.Empty;
        private string m_defaultTag = string.Empty;

        /// <summary>
        /// Last page given to SetPageListItems; empty means no page restriction.
        /// </summary>
        private string m_curPage = string.Empty;
        /// <summary>
        /// While true, the list still shows the rows SetPageListItems left visible and
        /// SetPicBoxItemByLeave may fall back to the default item; it turns false once an item is
        /// selected while a registered control or the list has focus.
        /// </summary>
        private bool m_initItem = true;

        /// <summary>
        /// Control name to item nr; m_pbNrControls below is the reverse. AddPictureItem fills both,
        /// and the first registration of a name or nr wins.
        /// </summary>
        private Dictionary<string, int> m_pbControls = new Dictionary<string, int>();
        private Dictionary<int, string> m_pbNrControls = new Dictionary<int, string>();
        #endregion

        #region Konstruktoren
        public ExtendedPictureBoxControl()
        {
            InitializeComponent();            
        }
        #endregion

        #region Properties

        public bool AutoFocus
        {
            get { return m_autoFocus; }
            set { m_autoFocus = value; }
        }

        public PictureBox ImagePictureBox
        {
            get { return pbxPreview; }
            set { pbxPreview = value; }
        }

        public ComboBox PictureComboBox
        {
            get { return cboPicBoxItems; }
            set { cboPicBoxItems = value; }
        }

        public Label DiscriptionLabel
        {
            get { return lblDiscription; }
            set { lblDiscription = value; }
        }

        #region View-Liste
        public string TagListBoxTitle
        {
            get { return m_tagListBoxTitle; }
            set { m_tagListBoxTitle = value; }
        }
        
        public string TagTextBoxTitle
        {
            get { return m_tagTextBoxTitle; }
            set { m_tagTextBoxTitle = value; }
        }
        #endregion

        public int DefaultNr
        {
            get { return m_defaultNr; }
            set { m_defaultNr = value; }
        }

        public string DefaultImage
        {
            get { return m_defaultImage; }
            set { m_defaultImage = value; }
        }

        public string DefaultTag
        {
            get { return m_defaultTag; }
            set { m_defaultTag = value; }
        }
        #endregion

        #region Internal Methoden
        /// <summary>
        /// Builds the data and bindings only when m_pbData is null, so the repeat calls from
        /// SetListItem and SetPageListItems just reselect m_defaultNr.
        /// </summary>
        public bool InitExtendedPicBox()
        {
            bool bError = false;

            try
            {
                if (m_pbData == null)
                {
                    m_pbData = new PicBoxData(m_defaultNr, m_defaultTag, "-1", m_defaultImage);

                    // Binding the hidden text boxes to the view makes their Text follow the
                    // current row, which is how txtImage_TextChanged and SetListItemByNr learn the
                    // row's image and control.
                    txtControl.DataBindings.Add("Text", m_pbData.DvPicBox, "control");
                    lblDiscription.DataBindings.Add("Text", m_pbData.DvPicBox, "discription");
                    txtImage.DataBindings.Add("Text", m_pbData.DvPicBox, "image");

                    cboPicBoxItems.DataSource = m_pbData.DvPicBox;
                    cboPicBoxItems.ValueMember = "nr";
                    cboPicBoxItems.DisplayMember = "title";
                }

                cboPicBoxItems.SelectedValue = m_defaultNr;
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        /// <summary>
        /// If no visible row has pbNr, SelectedValue reads back null; the list then returns to the
        /// default item and true is reported.
        /// </summary>
        public bool SetListItem(int pbNr)
        {
            bool bError = false;

            try
            {
                cboPicBoxItems.SelectedValue = pbNr;

                if (cboPicBoxItems.SelectedValue == null)
                {
                    InitExtendedPicBox();
                    bError = true;
                }
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        private bool SetListItemByNr(int pbNr)
        {
            return SetListItemByNr(pbNr, true);
        }

        /// <summary>
        /// Narrows the list once, selects pbNr and, if setFocus is set, moves focus to the control
        /// linked to that item.
        /// </summary>
        private bool SetListItemByNr(int pbNr, bool setFocus)
        {
            bool bError = false;

            try
            {
                if (m_initItem)
                {
                    // Narrowing waits until focus is really on a registered control or the list:
                    // with a page only that page's rows stay, without one every row except page
                    // "-1" rows.
                    if (IsPicBoxControlActivated() || cboPicBoxItems.Focused)
                    {
                        if (m_curPage != string.Empty)
                        {
                            m_pbData.DvPicBox.RowFilter = "page='" + EscapeFilterValue(m_curPage) + "'";
                        }
                        else
                        {
                            m_pbData.DvPicBox.RowFilter = "page<>'-1'";
                        }

                        m_initItem = false;
                    }
                }

                cboPicBoxItems.Refresh();
                cboPicBoxItems.SelectedValue = pbNr;

                // The control to focus comes from the current row's "control" column via the
                // binding, unless AddPictureItem recorded a control for this nr.
                string controlName = txtControl.Text;
                if (m_pbNrControls.ContainsKey(pbNr))
                {
                    controlName = m_pbNrControls[pbNr];
                }

                if (controlName != string.Empty && m_autoFocus)
                {
                    // Looks the name up in the form's own Controls collection; a name not found
                    // there yields null, and the resulting exception makes the method return true.
                    if (setFocus && !FindForm().Controls[controlName].Focused)
                    {
                        FindForm().Controls[controlName].Focus();
                    }
                }
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        public bool SetImageByItemNr(int pbNr, string pbImage)
        {
            bool bError = false;

            try
            {
                bError = m_pbData.SetImageByItemNr(pbNr, pbImage);
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        public bool SetPageListItems(string pbPage)
        {
            bool bError = false;

            try
            {
                m_curPage = pbPage;

                // Page "-1" rows stay visible beside the page's rows, e.g. page "A" gives the
                // filter page='A' or page='-1'.
                if (pbPage != string.Empty)
                {
                    m_pbData.DvPicBox.RowFilter = "page='" + EscapeFilterValue(pbPage) + "' or page='-1'";
                }
                else
                {
                    m_pbData.DvPicBox.RowFilter = string.Empty;
                }

                // Re-arms the one-time narrowing in SetListItemByNr before reselecting the default
                // item.
                m_initItem = true;

                cboPicBoxItems.Refresh();
                InitExtendedPicBox();
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        /// <summary>
        /// Doubles single quotes so the value can sit inside a quoted RowFilter literal, e.g. it's
        /// becomes it''s; null gives an empty string.
        /// </summary>
        private static string EscapeFilterValue(string value)
        {
            return value == null ? string.Empty : value.Replace("'", "''");
        }

        public bool AddPictureItem(int picItemId, string itemTag)
        {
            return AddPictureItem(picItemId, itemTag, string.Empty, string.Empty, string.Empty);
        }

        public bool AddPictureItem(int pbNr, string pbTag, string pbPage, string pbImage, Control pbControl)
        {
            // Uses pbControl.Name, so pbControl must not be null.
            return AddPictureItem(pbNr, pbTag, pbPage, pbImage, pbControl.Name);
        }

        public bool AddPictureItem(int pbNr, string pbTag, string pbPage, string pbImage)
        {
            return AddPictureItem(pbNr, pbTag, pbPage, pbImage, string.Empty);
        }

        public bool AddPictureItem(int pbNr, string pbTag, string pbPage, string pbImage, string pbControl)
        {
            bool bError = false;

            try
            {
                // The control is linked only after PicBoxData accepts the item and only when a
                // control name is given.
                bError = m_pbData.AddPictureItem(pbNr, pbTag, pbPage, pbImage, pbControl);

                if (!bError && pbControl != string.Empty)
                {
                    // Compares the exact runtime type name, so a subclass with another name gets
                    // no back-reference; that reference lets the control call the hover, leave and
                    // enter methods below.
                    if (FindForm().Controls[pbControl].GetType().Name == "ExtendedTextBox")
                    {
                        ((ExtendedTextBox)FindForm().Controls[pbControl]).XPicBoxControl = this;
                    }

                    if (FindForm().Controls[pbControl].GetType().Name == "ExtendedComboBox")
                    {
                        ((ExtendedComboBox)FindForm().Controls[pbControl]).XPicBoxControl = this;
                    }

                    if (FindForm().Controls[pbControl].GetType().Name == "ExtendedDataGridView")
                    {
                        ((ExtendedDataGridView)FindForm().Controls[pbControl]).XPicBoxControl = this;
                    }

                    if (FindForm().Controls[pbControl].GetType().Name == "ExtendedRadioButton")
                    {
                        ((ExtendedRadioButton)FindForm().Controls[pbControl]).XPicBoxControl = this;
                    }

                    if (!m_pbControls.ContainsKey(pbControl))
                    {
                        m_pbControls.Add(pbControl, pbNr);
                    }

                    if (!m_pbNrControls.ContainsKey(pbNr))
                    {
                        m_pbNrControls.Add(pbNr, pbControl);
                    }
                }
            }
            catch
            {
                bError = true;
            }

            return bError;
        }

        /// <summary>
        /// True when the form's ActiveControl has a registered name; false when no control is
        /// active.
        /// </summary>
        private bool IsPicBoxControlActivated()
        {
            bool bReturn = false;

            string controlName = string.Empty;
            if (FindForm().ActiveControl != null)
            {
                controlName = FindForm().ActiveControl.Name;

                if (m_pbControls.ContainsKey(controlName))
                {
                    bReturn = true;
                }
            }

            return bReturn;
        }

        public void SetPicBoxItemByLeave()
        {
            // Falls back to the default item only while narrowing has not happened and focus is
            // not on a registered control, so a hover preview is undone on leave, but a focus
            // selection stays.
            if (m_initItem && !IsPicBoxControlActivated())
            {
                cboPicBoxItems.SelectedValue = m_defaultNr;
            }
        }

        public void SetPicBoxItemByMouseHover(string controlName)
        {
            int pbNr = -1;
            if (m_pbControls.ContainsKey(controlName))
            {
                pbNr = m_pbControls[controlName];
            }
           
            // Unregistered names give -1 and do nothing, and a focused registered control keeps
            // its item against hover.
            if (!IsPicBoxControlActivated() && pbNr > -1)
            {
                SetListItemByNr(pbNr, false);
            }
        }

        public void SetPicBoxItemByEnter(string controlName)
        {
            // controlName must be registered, otherwise the dictionary indexer throws
            // KeyNotFoundException, which is not caught here.
            int pbNr = m_pbControls[controlName];

            if (pbNr > -1)
            {
                SetListItemByNr(pbNr, true);
            }
        }
        #endregion

        #region Ressourcen
        public System.Resources.ResourceManager ResManager
        {
            // Write-only; txtImage_TextChanged reads the same Common.ResManager to load images.
            set { Common.ResManager = value; }
        }

        /// <summary>
        /// Needs InitExtendedPicBox first; an empty tag keeps the designer text of that label.
        /// </summary>
        public bool SetResValues(System.Resources.ResourceManager resManager)
        {
            bool bError = false;

            try
            {
                Common.ResManager = resManager;

                m_pbData.SetResValues();

                if (m_tagListBoxTitle != string.Empty)
                {
                    lblListbox.Text = Common.GetRestValueByTag(m_tagListBoxTitle);
                }

                if (m_tagTextBoxTitle != string.Empty)
                {
                    lblTextbox.Text = Common.GetRestValueByTag(m_tagTextBoxTitle);
                }
            }
            catch
            {
                bError = true;
            }

            return bError;
        }
        #endregion
               
        #region Internal Events

        private void txtImage_TextChanged(object sender, EventArgs e)
        {
            try
            {
                if (txtImage.Text != string.Empty)
                {
                    // A missing resource gives no image; a resource that is not an image makes the
                    // cast throw, which clears the preview.
                    pbxPreview.Image = (System.Drawing.Image)Common.ResManager.GetObject(txtImage.Text);
                }
                else
                {
                    pbxPreview.Image = (System.Drawing.Image)Common.ResManager.GetObject(m_defaultImage);
                }
            }
            catch
            {
                pbxPreview.Image = null;
            }
        }

        private void cboPicBoxItems_SelectionChangeCommitted(object sender, EventArgs e)
        {
            // Runs only for selections the user commits; ids of 0 or less are ignored, so a
            // default nr left at 0 moves no focus, while any other id focuses its linked control.
            if (cboPicBoxItems.SelectedItem != null)
            {
                int id = Convert.ToInt32(cboPicBoxItems.SelectedValue.ToString());
                if (id > 0)
                {
                    SetListItemByNr(id);
                }
            }
        }
        #endregion
    }
}
