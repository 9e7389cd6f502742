/*
 * Turns a button into a split button. The rightmost SplitWidth pixels act as an arrow that opens a
 * context menu of items added at run time, and a left click elsewhere raises ButtonClick. OnPaint
 * draws the divider and arrow over the normal button face.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Schaltfläche mit Auswahlpfeil: ein Klick auf den rechten Rand öffnet die Menüpunkte, ein Klick daneben meldet ButtonClick.</summary>
    public class SplitButton : Button
    {
        private const int SplitWidth = 18;
        private ContextMenuStrip m_dropDown = new ContextMenuStrip();

        public event EventHandler ButtonClick;

        public void AddDropDownItemAndHandle(string text, EventHandler handler)
        {
            ToolStripMenuItem item = new ToolStripMenuItem(text);
            item.Click += handler;
            m_dropDown.Items.Add(item);
        }

        public ToolStripMenuItem DropDownItem(int index)
        {
            return (ToolStripMenuItem)m_dropDown.Items[index];
        }

        public int CountDropDownItems
        {
            get { return m_dropDown.Items.Count; }
        }

        public void SetDropDownItemBold(int index, bool bold)
        {
            ToolStripItem item = m_dropDown.Items[index];
            item.Font = new Font(item.Font, bold ? FontStyle.Bold : FontStyle.Regular);
        }

        protected override void OnMouseUp(MouseEventArgs mevent)
        {
            base.OnMouseUp(mevent);
            // Only a left-button release inside the client area counts, so pressing, dragging off
            // the button and releasing does nothing.
            if (mevent.Button != MouseButtons.Left || !ClientRectangle.Contains(mevent.Location))
            {
                return;
            }
            // With Width 100, releases at X 82 to 99 open the menu, and lower X values raise
            // ButtonClick.
            if (mevent.X >= Width - SplitWidth)
            {
                m_dropDown.Show(this, new Point(0, Height));
            }
            else
            {
                ButtonClick?.Invoke(this, EventArgs.Empty);
            }
        }

        protected override void OnPaint(PaintEventArgs pevent)
        {
            base.OnPaint(pevent);
            int x = Width - SplitWidth;
            int y = Height / 2;
            pevent.Graphics.DrawLine(SystemPens.ButtonShadow, x, 4, x, Height - 5);
            // Draws a small downward triangle, 7 pixels wide and 4 high, around Height / 2 just
            // right of the divider line.
            pevent.Graphics.FillPolygon(SystemBrushes.ControlText, new[] { new Point(x + 5, y - 2), new Point(x + 12, y - 2), new Point(x + 8, y + 2) });
        }
    }
}
