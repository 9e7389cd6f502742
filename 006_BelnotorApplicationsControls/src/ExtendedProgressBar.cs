/*
 * Progress bar painted by itself with the visual-style renderer, writing a centred text over the
 * bar: Value followed by "%" or CustomText, depending on DisplayStyle.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Belnotor.Applications.Controls
{
    public class ExtendedProgressBar : ProgressBar
    {
        #region Member
        private bool m_displayText = true;
        private Font m_textFont = new Font("MS Sans Serif", 8);
        private Color m_textColor = Color.Black;
        private double m_positionY = 0;
        #endregion
        #region Properties
        public ProgressBarDisplayText DisplayStyle { get; set; }
        public string CustomText { get; set; }

        public bool DisplayText
        {
            get { return m_displayText; }
            set { m_displayText = value; }
        }

        public double PositionY
        {
            set { m_positionY = value; }
            get { return m_positionY; }
        }

        public Font TextFont
        {
            set { m_textFont = value; }
            get { return m_textFont; }
        }

        public Color TextColor
        {
            set { m_textColor = value; }
            get { return m_textColor; }
        }
        #endregion
        public ExtendedProgressBar()
        {
            // UserPaint hands all drawing to OnPaint below.
            this.SetStyle(ControlStyles.UserPaint |
                              ControlStyles.AllPaintingInWmPaint, true);
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            base.OnPaint(e);

            try
            {
                Rectangle rect = ClientRectangle;
                Graphics g = e.Graphics;

                ProgressBarRenderer.DrawHorizontalBar(g, rect);

                // Chunks fill a rectangle 3 px inside the frame, their width scaled by
                // Value/Maximum: a 200 px wide bar has 194 px inside, and Value 1 of Maximum 3
                // gives 64.67, rounded to 65.
                rect.Inflate(-3, -3);
                if (Value > 0)
                {
                    Rectangle clip = new Rectangle(rect.X, rect.Y, (int)Math.Round(((float)Value / Maximum) * rect.Width), rect.Height);
                    ProgressBarRenderer.DrawHorizontalChunks(g, clip);
                }

                // Percentage shows the raw Value, not its share of Maximum: Value 30 with Maximum
                // 200 reads "30%".
                string text = DisplayStyle == ProgressBarDisplayText.Percentage ? Value.ToString() + '%' : CustomText;

                SizeF len = g.MeasureString(text, m_textFont);

                // Centres the text on the inner rectangle's size and shifts it down by PositionY;
                // a negative value moves it up.
                Point location = new Point(
                    Convert.ToInt32((rect.Width / 2) - (len.Width / 2)),
                    Convert.ToInt32((rect.Height / 2) - (len.Height / 2) + m_positionY));

                if (m_displayText)
                {
                    g.DrawString(text, m_textFont, new SolidBrush(m_textColor), location);
                }
                else
                {
                    // With DisplayText off only a single space is drawn.
                    g.DrawString(" ", m_textFont, new SolidBrush(m_textColor), location);
                }
            }
            catch
            { }
        }
    }
}
