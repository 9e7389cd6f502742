/*
 * Picture box used as a menu entry: it shows ImageOff centred, switches to ImageOn scaled by Zoom
 * while the mouse hovers, and returns to ImageOff with CenterImage when the mouse leaves.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Belnotor.Applications.Controls
{
    #region ExtendedPictureMenuItem
    public class ExtendedPictureMenuItem : System.Windows.Forms.PictureBox
    {
        private Image m_imageOff;
        private Image m_imageOn;

        #region Constructor
        public ExtendedPictureMenuItem():base()
        {           
            Cursor = Cursors.Hand;
            this.SizeMode = PictureBoxSizeMode.CenterImage;

            if (m_imageOff != null)
            {
                this.Image = m_imageOff;
            }
        }

        #endregion
        #region Properties
        public Image ImageOff
        {
            get { return m_imageOff; }
            // Shows the new image at once; null leaves the current image on screen.
            set
            {
                m_imageOff = value;
                if (m_imageOff != null)
                {
                    this.Image = m_imageOff;
                }
            }
        }

        public Image ImageOn
        {
            get { return m_imageOn; }
            // Only stored; it appears on the next hover.
            set { m_imageOn = value; }
        }
        #endregion

        #region Internal Events
        protected override void OnMouseHover(EventArgs e)
        {
            try
            {
                // Zoom applies even without ImageOn, so ImageOff is then shown scaled while
                // hovered.
                this.SizeMode = PictureBoxSizeMode.Zoom;

                if (m_imageOn != null)
                {
                    this.Image = m_imageOn;
                }
            }
            catch
            { }

            base.OnMouseHover(e);
        }

        protected override void OnMouseLeave(EventArgs e)
        {
            try
            {
                this.SizeMode = PictureBoxSizeMode.CenterImage;

                if (m_imageOff != null)
                {
                    this.Image = m_imageOff;
                }
            }
            catch
            { }

            base.OnMouseLeave(e);
        }

        #endregion
    }
    #endregion
}
