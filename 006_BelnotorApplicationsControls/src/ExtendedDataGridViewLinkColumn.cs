using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Eine von DataGridViewLinkColumn abgeleitet Klasse zur Erweiterung der Funktionalität</summary>
    public class ExtendedDataGridViewLinkColumn : DataGridViewLinkColumn, IDataGridViewCommonColumn
    {
        /// <summary>Speichert den Ressourcenschlüssel im Feld ab.</summary>
        private string m_ressoureTag = string.Empty;

        /// <summary>Gibt den Schlüssel für die Ressource im Feld an</summary>
        public string RessoureTag
        {
            // Resource key for the column, stored as given; it is empty by default.
            get { return m_ressoureTag; }
            set { m_ressoureTag = value; }
        }
    }
}
