using System.Drawing;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Textzelle, die das Bild ihrer Spalte (ExtendedDataGridViewImageTextBoxColumn/ImageComboBoxColumn) links vor den Text zeichnet.</summary>
    public class ExtendedImageTextCell : DataGridViewTextBoxCell
    {
        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex, DataGridViewElementStates cellState,
            object value, object formattedValue, string errorText, DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts);
            ExtendedImageCellPainter.PaintImage(graphics, cellBounds, OwningColumn);
        }
    }

    /// <summary>Auswahlzelle, die das Bild ihrer Spalte links vor den Text zeichnet.</summary>
    public class ExtendedImageComboCell : DataGridViewComboBoxCell
    {
        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex, DataGridViewElementStates cellState,
            object value, object formattedValue, string errorText, DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts);
            ExtendedImageCellPainter.PaintImage(graphics, cellBounds, OwningColumn);
        }
    }

    internal static class ExtendedImageCellPainter
    {
        /// <summary>Zeichnet das Spaltenbild senkrecht mittig an den linken Rand der Zelle.</summary>
        internal static void PaintImage(Graphics graphics, Rectangle cellBounds, DataGridViewColumn column)
        {
            Image image = (column as ExtendedDataGridViewImageTextBoxColumn)?.Image ?? (column as ExtendedDataGridViewImageComboBoxColumn)?.Image;
            if (image == null)
            {
                return;
            }
            Rectangle r = new Rectangle(cellBounds.X + 1, cellBounds.Y + (cellBounds.Height - image.Height) / 2, image.Width, image.Height);
            graphics.DrawImage(image, r);
        }
    }
}
