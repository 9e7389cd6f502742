using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>Eine von DataGridViewComboBoxColumn abgeleitet Klasse zur Erweiterung der Funktionalität</summary>
    public class ExtendedDataGridViewComboBoxColumn : DataGridViewComboBoxColumn, IDataGridViewEditColumn, IDataGridViewCommonColumn
    {
        /// <summary>Beihnhaltet einen Wert indem angegeben werden kann wieviel Zeichen eingegeben werden dürten</summary>
        private int m_maxLength = 32767;

        /// <summary>Gibt das vorgeschriebene Datenformat vor</summary>
        private ValueType m_inputType;
        /// <summary>Beihnhaltet einen Mindestzahlenwert</summary>
        private long? m_minValue;
        /// <summary>Beihnhaltet einen Höchstzahlenwert</summary>
        private long? m_maxValue;
        /// <summary>Beihnhaltet ob der Text automatisch ausgerichtet wird</summary>
        private bool m_autoTextAlign = true;
        /// <summary>Zeigt an ob der Button am Feld verwendet wird</summary>
        private bool m_showButton;
        /// <summary>Beinhaltet den angezeigten Text am Button</summary>
        private string m_buttonText = "...";
        /// <summary>Anzeigebreite des Buttons</summary>
        private int m_buttonWidth = 26;
        /// <summary>Anzeigehöhe des Buttons</summary>
        private int m_buttonHeight;
        /// <summary>Dient als Tagspeicher am Button</summary>
        private string m_buttonTag = "";
        /// <summary>Gibt den Schlüssel für den Tooltip zurück</summary>
        private string m_buttonToolTipText = "";
        /// <summary>Erlaubt das Anzeigen eines Dialoges</summary>
        private bool m_showDialog = true;
        /// <summary>Liefert den Tag Wert des Dialoges</summary>
        private string m_dialogTag = "";
        /// <summary>Liefert den Text des Ordnerbrowserfensters</summary>
        private string m_dialogDescription = "Ordner wählen";
        /// <summary>Liefert den Text des Dateifensters</summary>
        private string m_dialogTitle = "Datei wählen";
        /// <summary>Liefert den Filter des Datei- Fensters</summary>
        private string m_dialogFilter = "Alle Dateien (*.*)|*.*";
        /// <summary>Liefert den Standartpfad</summary>
        private string m_dialogDefaultPath = string.Empty;
        /// <summary>Liefert den Dateinamen des ausgesuchten Dialoges</summary>
        private string m_dialogFileName = string.Empty;
        /// <summary>
        /// The blank and null flags default to true; this class only stores and clones them.
        /// </summary>
        private bool m_allowedBlank = true;
        private bool m_allowedNull = true;
        private string m_invalidCharTag = string.Empty;
        private string m_invalidChar = string.Empty;
        private string m_ressoureTag = string.Empty;
        /// <summary>
        /// Text and value for the delete entry; the value stays null until set.
        /// </summary>
        private string m_deleteKeyText = string.Empty;
        private int? m_deleteKeyValue;

        /// <summary>Setzt den Schlüssel für die Ressource im Feld an</summary>
        public string RessoureTag
        {
            // Resource key, stored as given; it is empty by default.
            get { return m_ressoureTag; }
            set { m_ressoureTag = value; }
        }

        /// <summary>Legt fest ob der Button im DataGridViewTextBox verwendet wird</summary>
        public bool ShowButton
        {
            get { return m_showButton; }
            set { m_showButton = value; }
        }

        /// <summary>Setzt den Tooltip für den Button im Feld</summary>
        public string ButtonToolTipText
        {
            get { return m_buttonToolTipText; }
            set { m_buttonToolTipText = value; }
        }

        /// <summary>Setzt den Tag für den Button im Feld</summary>
        public string ButtonTag
        {
            get { return m_buttonTag; }
            set { m_buttonTag = value; }
        }

        /// <summary>Setzt den Text für den Button im Feld</summary>
        public string ButtonText
        {
            get { return m_buttonText; }
            set { m_buttonText = value; }
        }

        /// <summary>Setzt die Höhe des Button- Textfeldes</summary>
        public int ButtonHeight
        {
            // By default the button height is 0, the width 26 and the text "...".
            get { return m_buttonHeight; }
            set { m_buttonHeight = value; }
        }

        /// <summary>Setzt die Breite des Button- Textfeldes</summary>
        public int ButtonWidth
        {
            get { return m_buttonWidth; }
            set { m_buttonWidth = value; }
        }


        /// <summary>Setzt den Tag des Dialogfensters</summary>
        public string DialogTag
        {
            get { return m_dialogTag; }
            set { m_dialogTag = value; }
        }

        /// <summary>Ermöglicht das Setzen der Variable showDialog</summary>
        public bool ShowDialog
        {
            // Dialog use defaults to true; description, title and filter start with the field
            // initialiser texts.
            get { return m_showDialog; }
            set { m_showDialog = value; }
        }

        /// <summary>Setzt die Beschreibung des Ordner- Dialoges</summary>
        public string DialogDescription
        {
            get { return m_dialogDescription; }
            set { m_dialogDescription = value; }
        }

        /// <summary>Setzt den Titel des Datei- Dialogs an</summary>
        public string DialogTitle
        {
            get { return m_dialogTitle; }
            set { m_dialogTitle = value; }
        }

        /// <summary>Setzt den Filter des Datei- Dialoges</summary>
        public string DialogFilter
        {
            get { return m_dialogFilter; }
            set { m_dialogFilter = value; }
        }

        /// <summary>Setzt den Standartpfad des Dialogs</summary>
        public string DialogDefaultPath
        {
            get { return m_dialogDefaultPath; }
            set { m_dialogDefaultPath = value; }
        }

        /// <summary>Gibt den ausgewählten Dateinamen der Anwendung zurück (default="").</summary>
        public string DialogFileName
        {
            // Stored as set; nothing in this class fills it from a dialog.
            get { return m_dialogFileName; }
            set { m_dialogFileName = value; }
        }

        /// <summary>Gibt den Eingabetyp zurück</summary>
        public ValueType InputType
        {
            get { return m_inputType; }
            // Setting the type re-applies the alignment immediately, so turn AutoTextAlign off
            // first if it should not change.
            set { m_inputType = value; SetTextAlign(); }
        }

        /// <summary>Gibt den Wert als Id zurück</summary>
        public int InputTypeId
        {
            // An enum's hash code is its underlying int, so Text gives 0 and Folder gives 5.
            // Reordering ValueType changes these ids.
            get { return m_inputType.GetHashCode(); }
        }

        /// <summary>Gibt die automatische Textausrichtung zurück</summary>
        public bool AutoTextAlign
        {
            get { return m_autoTextAlign; }
            // Switching this off keeps the current alignment; switching it on applies the
            // alignment for InputType.
            set { m_autoTextAlign = value; SetTextAlign(); }
        }

        /// <summary>Gibt an ob der Text Leer sein darf</summary>
        public bool AllowedBlank
        {
            get { return m_allowedBlank; }
            set { m_allowedBlank = value; }
        }

        /// <summary>Gibt an ob der Text NULL sein darf</summary>
        public bool AllowedNull
        {
            get { return m_allowedNull; }
            set { m_allowedNull = value; }
        }

        /// <summary>Gibt das ungültige Zeichen zurück (Ressource)</summary>
        public string InvalidCharTag
        {
            get { return m_invalidCharTag; }
            set { m_invalidCharTag = value; }
        }

        /// <summary>Gibt das ungültige Zeichen zurück</summary>
        public string InvalidChar
        {
            get { return m_invalidChar; }
            set { m_invalidChar = value; }
        }

        /// <summary>Gibt den Mindestnumerischen Wert an</summary>
        public long? MinValue
        {
            // Null means no bound; the value is stored without comparison to MaxValue.
            get { return m_minValue; }
            set { m_minValue = value; }
        }

        /// <summary>Gibt den Höchstnumerischen Wert an</summary>
        public long? MaxValue
        {
            get { return m_maxValue; }
            set { m_maxValue = value; }
        }

        /// <summary>Gibt an wie viele Zeichen maximal eingegeben werden dürfen (Standart = 32767)</summary>
        public int MaxLength
        {
            // Defaults to 32767 and is stored without a range check.
            get { return m_maxLength; }
            set { m_maxLength = value; }
        }

        /// <summary>Setzt den Text zum Löschen des Eintrages</summary>
        /// <returns>Gibt den Text zurück</returns>
        public string DeleteKeyText
        {
            get { return m_deleteKeyText; }
            set { m_deleteKeyText = value; }
        }

        /// <summary>Setzt den Wert zum Löschen des Eintrages</summary>
        /// <returns>Gibt den Wert zurück</returns>
        public int? DeleteKeyValue
        {
            get { return m_deleteKeyValue; }
            set { m_deleteKeyValue = value; }
        }

        /// <summary>Setzt die Position des Eingabefeld- Textes (DataGridViewTextbox) fest</summary>
        private void SetTextAlign()
        {
            // Integer and Float are right-aligned; Text, Date, File and Folder are left-aligned;
            // all are top-aligned. Nothing changes while AutoTextAlign is false.
            if (m_autoTextAlign == true)
            {
                switch (m_inputType)
                {
                    case ExtendedDataGridViewComboBoxColumn.ValueType.Text:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;
                    case ExtendedDataGridViewComboBoxColumn.ValueType.Integer:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                        break;
                    case ExtendedDataGridViewComboBoxColumn.ValueType.Float:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                        break;
                    case ExtendedDataGridViewComboBoxColumn.ValueType.Date:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;
                    case ExtendedDataGridViewComboBoxColumn.ValueType.File:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;
                    case ExtendedDataGridViewComboBoxColumn.ValueType.Folder:
                        DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;
                }
            }
        }

        public override object Clone()
        {
            // base.Clone builds the same runtime type, so the cast holds. The custom settings are
            // copied by hand below, so any new field must be added there as well.
            ExtendedDataGridViewComboBoxColumn ret = (ExtendedDataGridViewComboBoxColumn)base.Clone();

            if (ret != null)
            {
                // Fields are assigned directly, so the InputType and AutoTextAlign setters, and
                // SetTextAlign with them, do not run on the clone.
                ret.m_inputType = m_inputType;
                ret.m_allowedBlank = m_allowedBlank;
                ret.m_allowedNull = m_allowedNull;
                ret.m_invalidCharTag = m_invalidCharTag;
                ret.m_invalidChar = m_invalidChar;
                ret.m_minValue = m_minValue;
                ret.m_maxValue = m_maxValue;
                ret.m_maxLength = m_maxLength;
                ret.m_autoTextAlign = m_autoTextAlign;

                ret.m_showButton = m_showButton;
                ret.m_buttonText = m_buttonText;
                ret.m_buttonWidth = m_buttonWidth;
                ret.m_buttonHeight = m_buttonHeight;
                ret.m_buttonTag = m_buttonTag;
                ret.m_buttonToolTipText = m_buttonToolTipText;

                ret.m_showDialog = m_showDialog;
                ret.m_dialogTag = m_dialogTag;
                ret.m_dialogDescription = m_dialogDescription;
                ret.m_dialogTitle = m_dialogTitle;
                ret.m_dialogFilter = m_dialogFilter;
                ret.m_dialogDefaultPath = m_dialogDefaultPath;
                ret.m_dialogFileName = m_dialogFileName;
                ret.m_ressoureTag = m_ressoureTag;
                ret.m_deleteKeyText = m_deleteKeyText;
                ret.m_deleteKeyValue = m_deleteKeyValue;
            }
            
            return ret;
        }

        /// <summary>
        /// InputTypeId exposes the underlying values 0 to 5, so keep this order.
        /// </summary>
        public enum ValueType
        {
            Text,
            Integer,
            Float,
            Date,
            File,
            Folder
        }
    }
}
