/*
 * A DataGridView text column that stores editing and validation settings for other code to read
 * through its interfaces: value kind, uniqueness, blank and null permission, invalid characters,
 * numeric bounds and length, plus an optional button with a file or folder dialog. Apart from
 * storing them, the class acts on these settings in two places. Changing InputType or
 * AutoTextAlign realigns the default cell style. Clone copies every setting, so columns the grid
 * or designer duplicates keep them. None of the limits is enforced in this class.
 */
#region using

using System;
using System.Windows.Forms;

#endregion using

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// ExtendedDataGridViewTextBoxColumn
    /// </summary>
    public class ExtendedDataGridViewTextBoxColumn : DataGridViewTextBoxColumn, IDataGridViewEditColumn, IDataGridViewCommonColumn
    {
        #region enumerations

        /// <summary>
        /// Under auto alignment Integer and Float right-align their cells and the rest align left;
        /// InputTypeId exposes the numeric position of each member.
        /// </summary>
        public enum ValueType
        {
            Text,
            Integer,
            Float,
            Date,
            File,
            Folder,
        }

        /// <summary>
        /// None is the effective default, since m_uniqueValue is not initialised.
        /// </summary>
        public enum UniqueType
        {
            None,
            CaseInSensitiv,
            CaseSensitiv,
        }

        #endregion enumerations

        #region members & variables
        private ValueType m_inputType;
        private UniqueType m_uniqueValue;
        /// <summary>
        /// Blank and null input are both permitted until switched off.
        /// </summary>
        private Boolean m_allowedBlank = true;
        private Boolean m_allowedNull = true;
        private String m_invalidCharTag = String.Empty;
        private String m_invalidChar = String.Empty;
        /// <summary>
        /// Both bounds start as null and are long, so they can hold only whole numbers even when
        /// InputType is Float.
        /// </summary>
        private long? m_minValue;
        private long? m_maxValue;
        /// <summary>
        /// 32767 matches the base text box column's default input limit, but this value is kept
        /// separately and is never passed to the base column in this class.
        /// </summary>
        private int m_maxLength = 32767;
        private Boolean m_autoTextAlign = true;
        private bool m_showButton;
        /// <summary>
        /// The button's defaults are a caption of "...", width 26 and height 0, and it stays hidden
        /// until ShowButton is set.
        /// </summary>
        private String m_buttonText = "...";
        private int m_buttonWidth = 26;
        private int m_buttonHeight;
        private String m_buttonTag = "";
        private String m_buttonToolTipText = "";
        private bool m_showDialog = true;
        private string m_dialogTag = "";
        /// <summary>
        /// The dialog defaults are German literals; the filter follows the FileDialog pattern of
        /// description|pattern and here matches all files.
        /// </summary>
        private string m_dialogDescription = "Ordner wählen";
        private string m_dialogTitle = "Datei wählen";
        private string m_dialogFilter = "Alle Dateien (*.*)|*.*";
        private string m_dialogDefaultPath = String.Empty;
        private string m_dialogFileName = String.Empty;
        private string m_ressoureTag = String.Empty;
        #endregion members & variables

        #region properties

        public String RessoureTag
        {
            get { return m_ressoureTag; }
            set { m_ressoureTag = value; }
        }

        #region ShowButton

        public Boolean ShowButton
        {
            get { return m_showButton; }
            set { m_showButton = value; }
        }

        public String ButtonToolTipText
        {
            get { return m_buttonToolTipText; }
            set { m_buttonToolTipText = value; }
        }

        public String ButtonTag
        {
            get { return m_buttonTag; }
            set { m_buttonTag = value; }
        }

        public String ButtonText
        {
            get { return m_buttonText; }
            set { m_buttonText = value; }
        }

        public int ButtonHeight
        {
            get { return m_buttonHeight; }
            set { m_buttonHeight = value; }
        }

        public int ButtonWidth
        {
            get { return m_buttonWidth; }
            set { m_buttonWidth = value; }
        }

        #endregion ShowButton

        #region ShowDialog

        public Boolean ShowDialog
        {
            get { return m_showDialog; }
            set { m_showDialog = value; }
        }

        public string DialogTag
        {
            get { return m_dialogTag; }
            set { m_dialogTag = value; }
        }

        public string DialogDescription
        {
            get { return m_dialogDescription; }
            set { m_dialogDescription = value; }
        }

        public string DialogTitle
        {
            get { return m_dialogTitle; }
            set { m_dialogTitle = value; }
        }

        public string DialogFilter
        {
            get { return m_dialogFilter; }
            set { m_dialogFilter = value; }
        }

        public string DialogDefaultPath
        {
            get { return m_dialogDefaultPath; }
            set { m_dialogDefaultPath = value; }
        }

        public string DialogFileName
        {
            get { return m_dialogFileName; }
            set { m_dialogFileName = value; }
        }

        #endregion ShowDialog

        /// <summary>
        /// Setting it realigns the cells at once when AutoTextAlign is on.
        /// </summary>
        public ValueType InputType
        {
            get { return m_inputType; }
            set
            {
                m_inputType = value;
                SetTextAlign();
            }
        }

        public int InputTypeId
        {
            // For this int-based enum the hash code equals the numeric value, e.g. Text yields 0,
            // Float 2 and Folder 5.
            get { return m_inputType.GetHashCode(); }
        }

        public Boolean AutoTextAlign
        {
            get { return m_autoTextAlign; }
            // Switching it on realigns immediately. Switching it off keeps whatever alignment was
            // last applied instead of resetting it.
            set
            {
                m_autoTextAlign = value;
                SetTextAlign();
            }
        }

        public Boolean AllowedBlank
        {
            get { return m_allowedBlank; }
            set { m_allowedBlank = value; }
        }

        public Boolean AllowedNull
        {
            get { return m_allowedNull; }
            set { m_allowedNull = value; }
        }

        public UniqueType UniqueValue
        {
            get { return m_uniqueValue; }
            set { m_uniqueValue = value; }
        }

        public String InvalidCharTag
        {
            get { return m_invalidCharTag; }
            set { m_invalidCharTag = value; }
        }

        public String InvalidChar
        {
            get { return m_invalidChar; }
            set { m_invalidChar = value; }
        }

        public long? MinValue
        {
            get { return m_minValue; }
            set { m_minValue = value; }
        }

        public long? MaxValue
        {
            get { return m_maxValue; }
            set { m_maxValue = value; }
        }

        public int MaxLength
        {
            get { return m_maxLength; }
            set { m_maxLength = value; }
        }
        #endregion properties

        #region constructors

        public ExtendedDataGridViewTextBoxColumn()
            : base()
        {
        }

        #endregion constructors

        #region private methods

        /// <summary>
        /// Writes DefaultCellStyle.Alignment only while AutoTextAlign is true, so an alignment set
        /// by hand survives while it is false. Example: InputType = Integer gives TopRight and Date
        /// gives TopLeft. Values outside the declared members fall into default and change nothing.
        /// </summary>
        private void SetTextAlign()
        {
            if (m_autoTextAlign)
            {
                switch (m_inputType)
                {
                    default:
                        break;

                    case ValueType.Text:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;

                    case ValueType.Integer:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                        break;

                    case ValueType.Float:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopRight;
                        break;

                    case ValueType.Date:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;

                    case ValueType.File:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;

                    case ValueType.Folder:
                        this.DefaultCellStyle.Alignment = DataGridViewContentAlignment.TopLeft;
                        break;
                }
            }
        }

        /// <summary>
        /// Create a clone of this DataGridViewColumn.
        /// </summary>
        /// <returns>
        /// An Object that represents a clone of this DataGridViewTextBoxColumn..
        /// </returns>

        public override Object Clone()
        {
            // The base Clone creates an instance of the same runtime type and copies only the
            // column properties it knows, including DefaultCellStyle, so the cast to this type
            // holds.
            ExtendedDataGridViewTextBoxColumn dgvColumn = (ExtendedDataGridViewTextBoxColumn)base.Clone();
            if (dgvColumn != null)
            {
                // Fields are assigned directly and bypass the setters, so SetTextAlign does not
                // run; the clone's alignment comes from the copied cell style. Any field added to
                // this class must also be copied here, or clones fall back to its default.
                dgvColumn.m_inputType = this.m_inputType;
                dgvColumn.m_uniqueValue = this.m_uniqueValue;
                dgvColumn.m_allowedBlank = this.m_allowedBlank;
                dgvColumn.m_allowedNull = this.m_allowedNull;
                dgvColumn.m_invalidCharTag = this.m_invalidCharTag;
                dgvColumn.m_invalidChar = this.m_invalidChar;
                dgvColumn.m_minValue = this.m_minValue;
                dgvColumn.m_maxValue = this.m_maxValue;
                dgvColumn.m_maxLength = this.m_maxLength;

                dgvColumn.m_autoTextAlign = this.m_autoTextAlign;
                dgvColumn.m_showButton = this.m_showButton;
                dgvColumn.m_buttonText = this.m_buttonText;
                dgvColumn.m_buttonWidth = this.m_buttonWidth;
                dgvColumn.m_buttonHeight = this.m_buttonHeight;
                dgvColumn.m_buttonTag = this.m_buttonTag;
                dgvColumn.m_buttonToolTipText = this.m_buttonToolTipText;
                dgvColumn.m_showDialog = this.m_showDialog;
                dgvColumn.m_dialogTag = this.m_dialogTag;
                dgvColumn.m_dialogDescription = this.m_dialogDescription;
                dgvColumn.m_dialogTitle = this.m_dialogTitle;
                dgvColumn.m_dialogFilter = this.m_dialogFilter;
                dgvColumn.m_dialogDefaultPath = this.m_dialogDefaultPath;
                dgvColumn.m_dialogFileName = this.m_dialogFileName;
                dgvColumn.m_ressoureTag = this.m_ressoureTag;
            }
            // The typed clone is returned as Object to match the base signature.
            return dgvColumn;
        }

        #endregion private methods
    }
}
