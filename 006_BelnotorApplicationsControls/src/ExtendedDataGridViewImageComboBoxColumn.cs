using System.Windows.Forms;
using System.Drawing;

namespace Belnotor.Applications.Controls
{
    /// <summary>Dient als Erweiterung des DataGridViewImagecomboboxcolumn und ermöglicht das Verarbeiten von mehr Eigenschaften an diesem Anzeigeelement (Datenbankview).</summary>
    public class ExtendedDataGridViewImageComboBoxColumn : ExtendedDataGridViewComboBoxColumn
    {
        /// <summary>Speichert das zugehörige Icon</summary>
        private Image m_imageValue;
        /// <summary>Speichert die Größe des Icons</summary>
        private Size m_imageSize;

        /// <summary>Erstellt eine neue Instanz der Klasse ExtendedDataGridViewImageComboBoxColumn</summary>
        public ExtendedDataGridViewImageComboBoxColumn()
        {
            // Every new cell of this column is created from this ExtendedImageComboCell template.
            CellTemplate = new ExtendedImageComboCell();
        }

        public override object Clone()
        {
            ExtendedDataGridViewImageComboBoxColumn ret = (ExtendedDataGridViewImageComboBoxColumn)base.Clone();

            if (ret != null)
            {
                // Copies the image reference rather than a new bitmap, so the clones share one
                // Image.
                ret.m_imageValue = m_imageValue;
                ret.m_imageSize = m_imageSize;
            }

            return ret;
        }

        /// <summary>Gibt das Eingabe- Iconfeld an</summary>
        public Image Image
        {
            get
            {
                return m_imageValue;
            }
            set
            {
                // This is a reference comparison, so assigning the same instance does nothing.
                if (Image != value)
                {
                    m_imageValue = value;
                    // A null image gives a 0x0 size, which sets the left padding back to 0.
                    m_imageSize = value != null ? value.Size : Size.Empty;

                    if (InheritedStyle != null)
                    {
                        Padding p = InheritedStyle.Padding;
                        // The left padding equals the image width so the text starts right of the
                        // image; a 16-pixel icon gives a left padding of 16. Top, right and bottom
                        // come from the inherited style.
                        DefaultCellStyle.Padding = new Padding(m_imageSize.Width, p.Top, p.Right, p.Bottom);
                    }
                }
            }
        }

        /// <summary>Speichert die gültige Zelle im DataGridView</summary>
        private ExtendedImageTextCell TextAndImageCellTemplate
        {
            get { return CellTemplate as ExtendedImageTextCell; }
        }

        /// <summary>Gibt die Größe des Bildes zurück.</summary>
        internal Size ImageSize
        {
            get { return m_imageSize; }
        }
    }
}
