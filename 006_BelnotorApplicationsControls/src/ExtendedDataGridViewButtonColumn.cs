using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Eine von DataGridViewButtonColumn abgeleitet Klasse zur Erweiterung der Funktionalität</summary>
    public class ExtendedDataGridViewButtonColumn : DataGridViewButtonColumn, IDataGridViewCommonColumn
    {
        /// <summary>Speichert den Ressourcenschlüssel im Feld ab.</summary>
        private string m_ressoureTag = string.Empty;
        /// <summary>Speichert den Texttag im Feld ab.</summary>
        private string m_textTag = string.Empty;

        /// <summary>Gibt den Schlüssel für die Ressource im Feld an</summary>
        public string RessoureTag
        {
            // Resource key for the column, stored as given; it is an empty string by default.
            get { return m_ressoureTag; }
            set { m_ressoureTag = value; }
        }

        /// <summary>Gibt den Schlüssel für den Texttag an</summary>
        public string TextTag
        {
            // Text key for the column, stored without any check; it is an empty string by default.
            get { return m_textTag; }
            set { m_textTag = value; }
        }
    }
}
