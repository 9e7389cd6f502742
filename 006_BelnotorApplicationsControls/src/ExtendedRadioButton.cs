/*
 * Radio button whose background image and colour switch between selected and non-selected values
 * each time Checked changes, and which forwards mouse hover, mouse leave and focus entry to a
 * linked ExtendedPictureBoxControl so that its preview follows this button.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    public class ExtendedRadioButton : RadioButton
    {
        #region Member
        private Image m_selectedImage;
        private Image m_nonSelectedImage;
        private Color m_selectedColor = Color.Empty;
        private Color m_nonSelectedColor = Color.Empty;
        #endregion

        /// <summary>
        /// Set by ExtendedPictureBoxControl.AddPictureItem when this button's name is registered
        /// there; while null nothing is forwarded.
        /// </summary>
        public ExtendedPictureBoxControl XPicBoxControl;

        #region Constructors
        public ExtendedRadioButton():base()
        {
            this.BackgroundImageLayout = ImageLayout.Stretch;
        }
        #endregion

        #region Properties
        public Image SelectedImage
        {
            get { return m_selectedImage; }
            set { m_selectedImage = value; }
        }

        public Image NonSelectedImage
        {
            get { return m_nonSelectedImage; }
            set { m_nonSelectedImage = value; }
        }

        public Color SelectedColor
        {
            get { return m_selectedColor; }
            set { m_selectedColor = value; }
        }

        public Color NonSelectedColor
        {
            get { return m_nonSelectedColor; }
            set { m_nonSelectedColor = value; }
        }
        #endregion

        #region Methoden
        /// <summary>
        /// A null image or Color.Empty leaves the current background in place, so only colours or
        /// only images can be switched; returns true if an exception occurred.
        /// </summary>
        public bool SetBackground()
        {
            bool bError = false;

            try
            {
                if (!this.Checked)
                {
                    if (m_nonSelectedImage != null)
                    {
                        this.BackgroundImage = m_nonSelectedImage;
                    }

                    if (m_nonSelectedColor != Color.Empty)
                    {
                        this.BackColor = m_nonSelectedColor;
                    }
                }
                else
                {
                    if (m_selectedImage != null)
                    {
                        this.BackgroundImage = m_selectedImage;
                    }

                    if (m_selectedColor != Color.Empty)
                    {
                        this.BackColor = m_selectedColor;
                    }
                }
            }
            catch
            {
                bError = true;
            }

            return bError;
        }
        #endregion

        #region Events
        protected override void OnCheckedChanged(EventArgs e)
        {
            base.OnCheckedChanged(e);
            // Runs after the base call so the background matches the new Checked state.
            SetBackground();
        }

        protected override void OnMouseHover(EventArgs e)
        {
            base.OnMouseHover(e);
            if (XPicBoxControl != null)
            {
                // Passes Name, which must match the name registered with the picture box control.
                XPicBoxControl.SetPicBoxItemByMouseHover(Name);
            }
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            base.OnMouseLeave(e);
            if (XPicBoxControl != null)
            {
                XPicBoxControl.SetPicBoxItemByLeave();
            }
        }

        protected override void OnEnter(EventArgs e)
        {
            base.OnEnter(e);
            if (XPicBoxControl != null)
            {
                // The picture box control looks Name up directly, so renaming the button after
                // registration makes that lookup throw.
                XPicBoxControl.SetPicBoxItemByEnter(Name);
            }
        }
        #endregion
    }
}
