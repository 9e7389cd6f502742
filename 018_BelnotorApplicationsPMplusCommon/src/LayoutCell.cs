/*
 * Plain data holder for one layout cell: its display type, the radio button tied to it, and a
 * width that starts at -1.
 */
using System.Windows.Forms;

using Belnotor.Applications.PMplus.Data;

namespace Belnotor.Applications.PMplus.Common
{
    public class LayoutCell
    {
        public LayoutCell()
        { }

        public EntityProperties.DisplayType CellDatatype;           // Datentyp
        public RadioButton RbCtl;                                   // RadioButton-Ref.
        public int Width = -1;                                      // Breite
    }
}
