/*
 * Draws a label's text rotated a quarter turn: OnPaint turns the Graphics according to
 * TextDrawMode, draws at the moved origin and resets the transform, while OnPaintBackground can be
 * skipped.
 */
using System.Drawing;
using System.Drawing.Text;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Label, das seinen Text senkrecht zeichnet (TextDrawMode: von oben nach unten oder von unten nach oben).</summary>
    public class ExtendedVerticalLabel : Label
    {
        public TextRenderingHint RenderingMode { get; set; } = TextRenderingHint.SystemDefault;
        public DrawMode TextDrawMode { get; set; } = DrawMode.BottomUp;
        public bool TransparentBackground { get; set; }

        protected override void OnPaintBackground(PaintEventArgs e)
        {
            // When true the back color is never painted under the text.
            if (!TransparentBackground)
            {
                base.OnPaintBackground(e);
            }
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            e.Graphics.TextRenderingHint = RenderingMode;
            using (SolidBrush brush = new SolidBrush(ForeColor))
            {
                if (TextDrawMode == DrawMode.TopBottom)
                {
                    // The origin moves to the top-right corner and the x axis points down, so the
                    // text runs from top to bottom.
                    e.Graphics.TranslateTransform(Width, 0);
                    e.Graphics.RotateTransform(90);
                }
                else
                {
                    // The origin moves to the bottom-left corner and the x axis points up.
                    e.Graphics.TranslateTransform(0, Height);
                    e.Graphics.RotateTransform(270);
                }
                e.Graphics.DrawString(Text, Font, brush, 0, 0);
                // Resetting keeps the rotation from affecting later drawing on the same Graphics.
                e.Graphics.ResetTransform();
            }
        }
    }
}
