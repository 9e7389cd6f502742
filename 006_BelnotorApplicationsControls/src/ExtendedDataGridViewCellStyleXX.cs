/*
 * Extends the grid cell style with editing settings for a cell: an input kind, null and blank
 * rules, invalid characters, numeric bounds, a maximum length, an optional button and the texts of
 * a file or folder dialog. The members only store values. The class itself reads only InputType
 * and AutoTextAlign, whose setters both call SetTextAlign to derive Alignment. The copy
 * constructor seeds appearance from an existing style. The attributes place the properties in one
 * designer category with German descriptions and defaults.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{

	/// <summary>
	/// Summary description for ExtendedDataGridViewCellStyle.
	/// </summary>
	public class ExtendedDataGridViewCellStyleXX : DataGridViewCellStyle
	{
		/// <summary>
		/// Input kinds a cell can hold. Text is the zero value, so a new style starts as Text.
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

		/// <summary>
		/// Leaves every base value at its default and does not call SetTextAlign, so Alignment
		/// stays NotSet until InputType or AutoTextAlign is assigned.
		/// </summary>
		public ExtendedDataGridViewCellStyleXX()
		{
		}

		/// <summary>
		/// Copies ten appearance and format values from the given style. Other base members, such
		/// as FormatProvider, Tag or DataSourceNullValue, and all extended settings keep their
		/// defaults. A null argument throws on the first read. The copied Alignment stands until
		/// InputType or AutoTextAlign is set.
		/// </summary>
		public ExtendedDataGridViewCellStyleXX(DataGridViewCellStyle dgvCellStyle)
		{
			this.BackColor = dgvCellStyle.BackColor;
			this.Font = dgvCellStyle.Font;
			this.ForeColor = dgvCellStyle.ForeColor;
			this.SelectionBackColor = dgvCellStyle.SelectionBackColor;
			this.SelectionForeColor = dgvCellStyle.SelectionForeColor;
			this.NullValue = dgvCellStyle.NullValue;
			this.Alignment = dgvCellStyle.Alignment;
			this.Padding = dgvCellStyle.Padding;
			this.WrapMode = dgvCellStyle.WrapMode;
			this.Format = dgvCellStyle.Format;
		}
		
		private ValueType m_inputType;
		[Category("ErweiterteEigenschaften"), Description("Eingabetyp der Zelle festlegen"), Browsable(true), DefaultValue(ValueType.Text)]
		public ValueType InputType
		{
			get
			{
				return m_inputType;
			}
			set
			{
				m_inputType = value;
				// Re-deriving here means an Alignment set by hand before InputType is overwritten
				// while AutoTextAlign is true; assign Alignment afterwards to keep it.
				SetTextAlign();
			}
		}
		
		private bool m_showButton;
		[Category("ErweiterteEigenschaften"), Description("Button-Anzeige konfigurieren"), Browsable(true), DefaultValue(false)]
		public bool ShowButton
		{
			get
			{
				return m_showButton;
			}
			set
			{
				m_showButton = value;
			}
		}

		private int m_buttonHeight;
		/// <summary>
		/// Has neither an initializer nor a DefaultValue attribute, so it starts at 0.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Höhe des Buttons"), Browsable(true)]
		public int ButtonHeight
		{
			get
			{
				return m_buttonHeight;
			}
			set
			{
				m_buttonHeight = value;
			}
		}

		private bool m_autoTextAlign = true;
		[Category("ErweiterteEigenschaften"), Description("Bei Änderung der Eingabetyp wird auch die Ausrichtung eingestellt"), Browsable(true), DefaultValue(true)]
		public bool AutoTextAlign
		{
			get
			{
				return m_autoTextAlign;
			}
			set
			{
				m_autoTextAlign = value;
				// Turning the flag on re-applies the mapping for the current InputType at once;
				// turning it off leaves the last Alignment in place.
				SetTextAlign();
			}
		}

		
		private bool m_allowedBlank = true;
		/// <summary>
		/// Defaults to true; its description ties it to AllowedNull, but no member of this class
		/// reads either flag.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Leere Zeichenketten sind erlaubt (Wird nur ausgewertet, wenn AllowNull = False"), Browsable(true), DefaultValue(true)]
		public bool AllowedBlank
		{
			get
			{
				return m_allowedBlank;
			}
			set
			{
				m_allowedBlank = value;
			}
		}

		private bool m_allowedNull = true;
		[Category("ErweiterteEigenschaften"), Description("Null ist erlaubt"), Browsable(true), DefaultValue(true)]
		public bool AllowedNull
		{
			get
			{
				return m_allowedNull;
			}
			set
			{
				m_allowedNull = value;
			}
		}
		
		private string m_invalidCharTag = string.Empty;
		/// <summary>
		/// Starts empty like InvalidChar below; the setter stores any string, null included,
		/// without checking it.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Ungültige Zeichen werden abgelehnt"), Browsable(true), DefaultValue("")]
		public string InvalidCharTag
		{
			get
			{
				return m_invalidCharTag;
			}
			set
			{
				m_invalidCharTag = value;
			}
		}
		
		private string m_invalidChar = string.Empty;
		[Category("ErweiterteEigenschaften"), Description("Ungültige Zeichen werden abgelehnt"), Browsable(true), DefaultValue("")]
		public string InvalidChar
		{
			get
			{
				return m_invalidChar;
			}
			set
			{
				m_invalidChar = value;
			}
		}
		
		private Nullable<long> m_minValue;
		/// <summary>
		/// Null by default, leaving the bound unset; the setter does not compare it with MaxValue.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Min Wert für ganze Zahlen"), Browsable(true), DefaultValue(typeof(Nullable<long>))]
		public Nullable<long> MinValue
		{
			get
			{
				return m_minValue;
			}
			set
			{
				m_minValue = value;
			}
		}
		private Nullable<long> m_maxValue;
		[Category("ErweiterteEigenschaften"), Description("Maximaler Wert für ganze Zahlen"), Browsable(true), DefaultValue(typeof(Nullable<long>))]
		public Nullable<long> MaxValue
		{
			get
			{
				return m_maxValue;
			}
			set
			{
				m_maxValue = value;
			}
		}

		private int m_maxLength = 32767;
		/// <summary>
		/// Starts at 32767, matching its DefaultValue; the setter accepts any int, including zero
		/// or negative values.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Maximale Länge der Eingabe"), Browsable(true), DefaultValue(32767)]
		public int MaxLength
		{
			get
			{
				return m_maxLength;
			}
			set
			{
				m_maxLength = value;
			}
		}


		private string m_buttonText = "...";
		[Category("ErweiterteEigenschaften"), Description("Text des Buttons"), Browsable(true), DefaultValue("...")]
		public string ButtonText
		{
			get
			{
				return m_buttonText;
			}
			set
			{
				m_buttonText = value;
			}
		}

		/// <summary>
		/// Defaults to 26. ButtonText, ButtonWidth, ButtonTag and ButtonToolTipText have no side
		/// effects when set.
		/// </summary>
		private int m_buttonWidth = 26;
		[Category("ErweiterteEigenschaften"), Description("Breite des Buttons"), Browsable(true), DefaultValue(26)]
		public int ButtonWidth
		{
			get
			{
				return m_buttonWidth;
			}
			set
			{
				m_buttonWidth = value;
			}
		}

		private string m_buttonTag = "";
		[Category("ErweiterteEigenschaften"), Description("Button-Tag Zelltyp"), Browsable(true)]
		public string ButtonTag
		{
			get
			{
				return m_buttonTag;
			}
			set
			{
				m_buttonTag = value;
			}
		}
		
		private string m_buttonToolTipText = "";
		[Category("ErweiterteEigenschaften"), Description("ToolTipp-Text für den Button"), Browsable(true)]
		public string ButtonToolTipText
		{
			get
			{
				return m_buttonToolTipText;
			}
			set
			{
				m_buttonToolTipText = value;
			}
		}
		
		private bool m_showDialog = true;
		[Category("ErweiterteEigenschaften"), Description("Dialog beim Klick auf den Button anzeigen"), Browsable(true), DefaultValue(true)]
		public bool ShowDialog
		{
			get
			{
				return m_showDialog;
			}
			set
			{
				m_showDialog = value;
			}
		}

		private string m_dialogDescription = "Ordner wählen";
		[Category("ErweiterteEigenschaften"), Description("Beschreibung im Ordnerauswahl-Dialog"), Browsable(true), DefaultValue("Ordner wählen")]
		public string DialogDescription
		{
			get
			{
				return m_dialogDescription;
			}
			set
			{
				m_dialogDescription = value;
			}
		}
		
		private string m_dialogTitle = "Datei wählen";
		[Category("ErweiterteEigenschaften"), Description("Titel im Dateiauswahl-Dialog"), Browsable(true), DefaultValue("Datei wählen")]
		public string DialogTitle
		{
			get
			{
				return m_dialogTitle;
			}
			set
			{
				m_dialogTitle = value;
			}
		}
		
		private string m_dialogFilter = "Alle Dateien (*.*)|*.*";
		/// <summary>
		/// Uses the pipe-separated description|pattern pairs of the Windows Forms file dialog
		/// Filter format.
		/// </summary>
		[Category("ErweiterteEigenschaften"), Description("Filterung im Dateiauswahl-Dialog"), Browsable(true), DefaultValue("Alle Dateien (*.*)|*.*")]
		public string DialogFilter
		{
			get
			{
				return m_dialogFilter;
			}
			set
			{
				m_dialogFilter = value;
			}
		}
		
		private string m_dialogDefaultPath = string.Empty;
		[Category("ErweiterteEigenschaften"), Description("Initial verwendeter Verzeichnisname im Dateiauswahl-Dialog"), Browsable(true), DefaultValue("")]
		public string DialogDefaultPath
		{
			get
			{
				return m_dialogDefaultPath;
			}
			set
			{
				m_dialogDefaultPath = value;
			}
		}
		
		private string m_dialogFileName = string.Empty;
		[Category("ErweiterteEigenschaften"), Description("Initial verwendeter Dateiname im Dateiauswahl-Dialog"), Browsable(true), DefaultValue("")]
		public string DialogFileName
		{
			get
			{
				return m_dialogFileName;
			}
			set
			{
				m_dialogFileName = value;
			}
		}

		/// <summary>
		/// Derives Alignment from InputType only while AutoTextAlign is true. For example,
		/// InputType = Integer or Float gives TopRight, and Date gives TopLeft. Every kind lands in
		/// the top row, so a vertical alignment copied from another style is replaced too.
		/// </summary>
		private void SetTextAlign()
		{
			if (m_autoTextAlign)
			{
				switch (m_inputType)
				{
					case ValueType.Text:
						this.Alignment = DataGridViewContentAlignment.TopLeft;
						break;
					case ValueType.Integer:
						this.Alignment = DataGridViewContentAlignment.TopRight;
						break;
					case ValueType.Float:
						this.Alignment = DataGridViewContentAlignment.TopRight;
						break;
					case ValueType.Date:
						this.Alignment = DataGridViewContentAlignment.TopLeft;
						break;
					case ValueType.File:
						this.Alignment = DataGridViewContentAlignment.TopLeft;
						break;
					case ValueType.Folder:
						this.Alignment = DataGridViewContentAlignment.TopLeft;
						break;
				}
			}
		}
		

	}
}
