/*
 * Holds one editable property row: its labels, raw value, value type, allowed range, optional
 * combo entries and buttons, plus resource tags used to localize text. SetResValues fills the
 * display texts, value, button texts and format from resource tags through Common, replacing a
 * "#1" placeholder with DesignationAddition. ValidatingInvalidChars and ValidatingValueRange
 * return an error text from ErrorData, or an empty string when the input passes.
 * ValidatingValueType converts raw input to the CLR type of the ValueType, mapping combo display
 * text back to its key first. SystemType translates between ValueType and CLR types in both
 * directions.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Resources;
using System.Windows.Forms;
using System.Drawing;
using System.ComponentModel;
using System.Globalization;

namespace Belnotor.Applications.Controls
{
	public class PropertyItem
	{
		public enum AllowType
		{
			NullZero,
			NoNull,
			NoZero,
			NoNullZero
		}
		/// <summary>
		/// Length, Height and Rotation are handled as doubles like Float but pick their format by a
		/// unit index in SetResValues; Coordinate, File and Folder are handled as text.
		/// </summary>
		public enum ValueType
		{
			Text,
			Integer,
			Long,
			Float,
			Boolean,
			Date,
			File,
			Folder,
			Object,
			Length,
			Height,
			Rotation,
			Coordinate
		}
		private string	m_id				= string.Empty;
		private string	m_designation		= string.Empty;
		private string	m_description		= string.Empty;
		private string	m_designationAddition = string.Empty;
		private string	m_descriptionToolTip = string.Empty;
		private string	m_resTag			= string.Empty;
		private object  m_value;
		private string	m_valueToolTip		= string.Empty;
		private string	m_resTagValue		= string.Empty;
		private AllowType m_allowType;
		private string	m_resTagFormat		= string.Empty;
		private string	m_format			= string.Empty;
		/// <summary>
		/// Extra entries from the format resource list after its first item; set only by
		/// SetResValues or the ValidStrings setter.
		/// </summary>
		private string[]m_validStrings;
		private ValueType	m_type;
		private double	m_numericUpDown;
		private int		m_group;
		private bool	m_colorDark;
		private Dictionary<string, string> m_cboItems;
		private int		m_buttonWidth;
		private string	m_resTagButton		= string.Empty; 
		private Image	m_buttonImage;
		private Color	m_buttonColor		= SystemColors.Control;
		private string	m_buttonText		= string.Empty;
		private string	m_buttonToolTip		= string.Empty;
		/// <summary>
		/// Bounds on the length for text types, on the value for numeric types, and on the year or
		/// an hour.minute number for Date; null means no bound on that side.
		/// </summary>
		private double?	m_minValue;
		private double?	m_maxValue;
		private string	m_invalidChars		= string.Empty;
		private string	m_dataPropertyName	= string.Empty;
		private bool	m_extended;
		private ExtendedButton[] m_groupButtons;

		public PropertyItem(string designation)
		{
			m_designation		= designation;
		}

		/// <summary>
		/// Gruppentitel
		/// </summary>
		public PropertyItem(string designation, string resTag, int group, bool colorDark)
		{
			m_designation		= designation;
			// Description starts equal to the designation and is replaced by localized text in
			// SetResValues when the resource holds one.
			m_description		= designation;
			m_resTag			= resTag;
			m_group				= group;
			m_colorDark			= colorDark;
		}

		/// <summary>
		/// Normal
		/// </summary>
		public PropertyItem(string designation, string resTag, 
							object value, 
							AllowType allowType, 
							string format, 
							ValueType type, 
							int group, bool colorDark)
		{
			m_designation		= designation;
			m_description		= designation;
			// Value is stored raw; TypedValue converts it on demand.
			m_resTag			= resTag;
			m_value				= value;
			m_allowType			= allowType;
			m_format			= format;
			m_type				= type;
			m_group				= group;
			m_colorDark			= colorDark;
		}

		/// <summary>
		/// Abmessungen ohne CboItems
		/// </summary>
		public PropertyItem(string designation, string resTag, 
							object value, 
							AllowType allowType, 
							int? minValue, int? maxValue,
							string resTagFormat,
							ValueType type, 
							int group)
		{
			m_designation		= designation;
			m_description		= designation;
			m_resTag			= resTag;
			m_value				= value;
			m_allowType			= allowType;
			m_resTagFormat		= resTagFormat;
			m_type				= type;
			m_group				= group;
			// This overload has no colorDark parameter and always uses the light color.
			m_colorDark			= false;
			// The int? bounds widen to double?, so null stays null and 5 becomes 5.0.
			m_minValue			= minValue;
			m_maxValue			= maxValue;
		}

		/// <summary>
		/// Abmessungen ohne CboItems
		/// </summary>
		public PropertyItem(string designation, string resTag, 
							object value, 
							AllowType allowType, 
							int? minValue,	int? maxValue,
							string resTagFormat,
							ValueType type, 
							int group, bool colorDark)
		{
			m_designation		= designation;
			m_description		= designation;
			m_resTag			= resTag;
			m_value				= value;
			m_allowType			= allowType;
			m_resTagFormat		= resTagFormat;
			m_type				= type;
			m_group				= group;
			m_colorDark			= colorDark;
			m_minValue			= minValue;
			m_maxValue			= maxValue;
		}

		/// <summary>
		/// Abmessungen mit CboItems
		/// </summary>
		public PropertyItem(string designation, string resTag, 
							object value, 
							AllowType allowType, 
							int? minValue, int? maxValue,
							string resTagFormat,
							ValueType type, 
							int group, bool colorDark,
							Dictionary<string, string> cboItems, int buttonWidth,
							string resTagButton, Image buttonImage, Color buttonColor)
		{
			m_designation		= designation;
			m_description		= designation;
			m_resTag			= resTag;
			m_value				= value;
			m_allowType			= allowType;
			m_resTagFormat		= resTagFormat;
			m_type				= type;
			m_group				= group;
			m_colorDark			= colorDark;
			// When set, ValidatingValueType treats incoming values as display texts and converts
			// the matching key instead.
			m_cboItems			= cboItems;
			m_buttonWidth		= buttonWidth;
			m_resTagButton		= resTagButton;
			m_buttonImage		= buttonImage;
			m_buttonColor		= buttonColor;
			m_minValue			= minValue;
			m_maxValue			= maxValue;
		}

		public string Id { get { return m_id; } set { m_id = value; } }

		public string Designation { get { return m_designation; } set { m_designation = value; } }

		public string Description { get { return m_description; } set { m_description = value; } }

		public string DesignationAddition { get { return m_designationAddition; } set { m_designationAddition = value; } }

		public string DescriptionToolTip { get { return m_descriptionToolTip; } set { m_descriptionToolTip = value; } }

		public string ResTag { get { return m_resTag; } set { m_resTag = value; } }

		public object	Value { get { return m_value; } set { m_value = value; } }

		public string ValueToolTip { get { return m_valueToolTip; } set { m_valueToolTip = value; } }

		/// <summary>
		/// False when the value is null or cannot be converted, e.g. the text "yes".
		/// </summary>
		public bool BooleanValue { get { return ConvertValueToBoolean(); } }

		/// <summary>
		/// Converted on each read; null whenever the conversion fails or the type is Object.
		/// </summary>
		public object TypedValue { get { return ValidatingValueType(m_value); } }

		public string ResTagValue { get { return m_resTagValue; } set { m_resTagValue = value; } }

		public AllowType AllowValues { get { return m_allowType; } set { m_allowType = value; } }

		/// <summary>
		/// Casts without a range check, so 1 gives NoNull and an int outside the enum is stored as
		/// is.
		/// </summary>
		public int IntAllowValues { set { m_allowType = (AllowType)value; } }

		public string ResTagFormat { get { return m_resTagFormat; } set { m_resTagFormat = value; } }

		public string Format { get { return m_format; } set { m_format = value; } }

		public string[] ValidStrings { get { return m_validStrings; } set { m_validStrings = value; } }

		public ValueType Type { get { return m_type; } set { m_type = value; } }

		public int IntValueType { set { m_type = (ValueType)value; } }

		/// <summary>
		/// Not a round trip for every type: setting the CLR type of a Length, Height or Rotation
		/// item, double, turns its Type into Float.
		/// </summary>
		public Type SystemType { get { return SystemTypeByValueType(m_type); } set { m_type = ValueTypeBySystemType(value); } }

		public double NumericUpDown { get { return m_numericUpDown; } set { m_numericUpDown = value; } }

		public int Group { get { return m_group; } set { m_group = value; } }

		public bool ColorDark { get { return m_colorDark; } set { m_colorDark = value; } }

		public Dictionary<string, string> CboItems { get { return m_cboItems; } set { m_cboItems = value; } }

		public int ButtonWidth { get { return m_buttonWidth; } set { m_buttonWidth = value; } }

		public string ResTagButton { get { return m_resTagButton; } set { m_resTagButton = value; } }

		public Image ButtonImage { get { return m_buttonImage; } set { m_buttonImage = value; } }

		public Color ButtonColor { get { return m_buttonColor; } set { m_buttonColor = value; } }

		public string ButtonText { get { return m_buttonText; } set { m_buttonText = value; } }

		public string ButtonToolTip { get { return m_buttonToolTip; } set { m_buttonToolTip = value; } }

		public double? MinValue { get { return m_minValue; } set { m_minValue = value; } }

		public double? MaxValue { get { return m_maxValue; } set { m_maxValue = value; } }

		public string InvalidChars { get { return m_invalidChars; } set { m_invalidChars = value; } }

		public string DataPropertyName { get { return m_dataPropertyName; } set { m_dataPropertyName = value; } }

		public bool Extended { get { return m_extended; } set { m_extended = value; } }

		public ExtendedButton[] GroupButtons { get { return m_groupButtons; } set { m_groupButtons = value; } }

		public int GroupButtonsCount
		{
			get
			{
				int count = 0;
				// Zero when no buttons were assigned.
				if (m_groupButtons != null)
					count = m_groupButtons.Length;
				return count;
			}
		}

		public bool IsNumericValueType
		{
			get
			{
				bool isNumeric = false;

				// Boolean, Date, Coordinate, File, Folder, Text and Object count as non-numeric.
				if (m_type == ValueType.Float       ||
					m_type == ValueType.Integer     ||
					m_type == ValueType.Long        ||
					m_type == ValueType.Length      ||
					m_type == ValueType.Height      ||
					m_type == ValueType.Rotation)
					isNumeric = true;

				return isNumeric;
			}
		}

		/// <summary>
		/// Reads the fraction as part of an hour: 7.5 gives 7 and 0.5*60 = 30, so "7:30"; minutes
		/// are not padded, so 7.05 gives "7:3". A null argument throws inside the try, shows the
		/// message and returns "00:00".
		/// </summary>
		private string ConvertDblToTimeString(double? timeValue)
		{
			string retVal = "00:00";
			try
			{
				int intTime = (int)timeValue.Value;
				int nkMin = Convert.ToInt32(((timeValue - intTime) * 60));
				retVal = intTime.ToString() + ":" + nkMin.ToString();
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
			return retVal;
		}

		private bool ConvertValueToBoolean()
		{
			bool retVal = false;
			try
			{
				if (m_value != null)
					retVal = Convert.ToBoolean(m_value);
			}
			catch
			{
				retVal = false;
			}
			return retVal;
		}

		public string ValidatingInvalidChars(object inValue, ErrorData errData)
		{
			string retVal = string.Empty;
			try
			{
				// Skipped when no invalid characters are configured; a null input throws on
				// ToString and ends in the common error.
				if (m_invalidChars != string.Empty && Common.IsInvalidText(inValue.ToString(), m_invalidChars))
					retVal = errData.ErrorString(ErrorData.ErrorType.Character, m_invalidChars);
			}
			catch
			{
				retVal = errData.ErrorString(ErrorData.ErrorType.Common);
			}
			return retVal;
		}
		
		public string ValidatingValueRange(object inValue, ErrorData errData)
		{
			string retVal = string.Empty;
			// An empty string means the input passed; Object and Boolean values are never
			// range-checked.
			try
			{
				switch (m_type)
				{
                    case ValueType.Text:                 
					case ValueType.File:				
					case ValueType.Folder:
					case ValueType.Coordinate:
						// Text-like types check the length of the text: with min 2 and max 5,
						// "abcdef" (length 6) fails with the min/max message.
						int len = inValue.ToString().Length;
						if (m_minValue != null && m_maxValue != null)
						{
							if (len < m_minValue || len > m_maxValue)
								retVal = errData.ErrorString(ErrorData.ErrorType.MinMaxLength, new string[] { m_minValue.ToString(), m_maxValue.ToString() });
						}
						else if (m_minValue != null)
						{
							if (len < m_minValue)
								retVal = errData.ErrorString(ErrorData.ErrorType.MinLength, m_minValue.ToString());
						}
						else if (m_maxValue != null)
						{
							if (len > m_maxValue)
								retVal = errData.ErrorString(ErrorData.ErrorType.MaxLength, m_maxValue.ToString());
						}
						break;
                    case ValueType.Integer:				
					case ValueType.Long:				
					case ValueType.Float:
					case ValueType.Length:	
					case ValueType.Height:	
					case ValueType.Rotation:
						// Numbers are parsed with the invariant culture, so the decimal separator
						// is a period whatever the user's locale.
						double v = Convert.ToDouble(inValue, CultureInfo.InvariantCulture);
						// Zero is judged only by AllowType and skips the bounds: with MinValue 5,
						// input 0 passes under NullZero but fails under NoZero.
						if (v == 0)
						{
							if (m_allowType == AllowType.NoZero || m_allowType == AllowType.NoNullZero)
								retVal = errData.ErrorString(ErrorData.ErrorType.Zero);
						}
						else if (m_minValue != null && m_maxValue != null)
						{
							if (v < m_minValue || v > m_maxValue)
								retVal = errData.ErrorString(ErrorData.ErrorType.MinMax, new string[] { m_minValue.ToString(), m_maxValue.ToString() });
						}
						else if (m_minValue != null)
						{
							if (v < m_minValue)
							{
								// With a lower bound of 0, -3 gets the Positive message instead of
								// the Min message quoting the bound.
								if (m_minValue == 0)
									retVal = errData.ErrorString(ErrorData.ErrorType.Positive);
								else
									retVal = errData.ErrorString(ErrorData.ErrorType.Min, m_minValue.ToString());
							}
						}
						else if (m_maxValue != null)
						{
							if (v > m_maxValue)
							{
								// Mirror case: an upper bound of 0 uses the Negative message.
								if (m_maxValue == 0)
									retVal = errData.ErrorString(ErrorData.ErrorType.Negative);
								else
									retVal = errData.ErrorString(ErrorData.ErrorType.Max, m_maxValue.ToString());
							}
						}
						break;
					case ValueType.Date:
						if (m_minValue != null || m_maxValue != null) 
						{
							// The bound decides the meaning: a bound of 100 or more is compared
							// with the year, a smaller one with hour + minute/100, so 14:25
							// becomes 14.25. The lower bound decides when both are set.
							bool onlyYear = true;
							if (m_minValue != null) 
							{
								if (m_minValue < 100)
									onlyYear = false;
							}
							else 
							{
								if (m_maxValue < 100)
									onlyYear = false;
							}
							// A non-date input throws here and ends in the common error.
							DateTime v1 = Convert.ToDateTime(inValue);
							double newValue = 0;
							if (onlyYear) 
							{
								newValue = Convert.ToDouble(v1.Year, CultureInfo.InvariantCulture);
							}
							else 
							{
								// Minutes go into the fraction as hundredths: 8:05 gives 8.05, not
								// a fraction of an hour.
								newValue = (Convert.ToDouble(v1.Hour) + Convert.ToDouble(v1.Minute, CultureInfo.InvariantCulture) * 0.01);
							}
							if (m_minValue != null && m_maxValue != null)
							{
								if (newValue < m_minValue || newValue > m_maxValue) 
								{
									if (onlyYear)
										retVal = errData.ErrorString(ErrorData.ErrorType.MinMaxTime, new string[] { m_minValue.ToString(), m_maxValue.ToString() });
									else 
										retVal = errData.ErrorString(ErrorData.ErrorType.MinMaxTime, new string[] { ConvertDblToTimeString(m_minValue), ConvertDblToTimeString(m_maxValue) });
								}
							}
							else if (m_minValue != null)
							{
								if (newValue < m_minValue)
								{
									if (onlyYear)
										retVal = errData.ErrorString(ErrorData.ErrorType.MinTime, m_minValue.ToString());
									else 
										retVal = errData.ErrorString(ErrorData.ErrorType.MinTime, ConvertDblToTimeString(m_minValue));
								}
							}
							else if (m_maxValue != null)
							{
								if (newValue > m_maxValue)
								{
									if (onlyYear)
										retVal = errData.ErrorString(ErrorData.ErrorType.MaxTime, m_maxValue.ToString());
									else 
										retVal = errData.ErrorString(ErrorData.ErrorType.MaxTime, ConvertDblToTimeString(m_maxValue));
								}
							}
						}
						break;
				}
			}
			catch
			{
				// Any conversion failure or null input lands here and yields the common error
				// text.
				retVal = errData.ErrorString(ErrorData.ErrorType.Common);
			}
			return retVal;

		}

		/// <summary>
		/// Returns the value converted to the CLR type of the ValueType, or null for null input,
		/// for Object and for any failure.
		/// </summary>
		public object ValidatingValueType(object inValue)
		{
			object retVal;
			try
			{
				if (inValue != null)
				{
					if (m_cboItems != null)
					{
						// Maps the shown text back to its key. With no match FirstOrDefault yields
						// a pair with a null key, so text types then fail on ToString and return
						// null, while the Convert calls turn null into 0, false or
						// DateTime.MinValue.
						KeyValuePair<string, string> foundValue = m_cboItems.FirstOrDefault(x => x.Value == inValue.ToString());
						inValue = foundValue.Key;
					}

					switch (m_type)
					{
						case ValueType.Text:
						case ValueType.File:
						case ValueType.Folder:
						case ValueType.Coordinate:
							retVal = inValue.ToString();
							break;
						case ValueType.Integer:
							retVal = Convert.ToInt32(inValue);
							break;
						case ValueType.Long:
							retVal = Convert.ToInt64(inValue);
							break;
						case ValueType.Float:
						case ValueType.Length:
						case ValueType.Height:
						case ValueType.Rotation:
							// Invariant culture, matching ValidatingValueRange, so both parse the
							// same text alike.
							retVal = Convert.ToDouble(inValue, CultureInfo.InvariantCulture);							
							break;
						case ValueType.Boolean:
							retVal = Convert.ToBoolean(inValue);
							break;
						case ValueType.Date:
							retVal = Convert.ToDateTime(inValue);
							break;
						default:
							retVal = null;
							break;
					}
				}
				else
					retVal = null;
			}
			catch
			{
				retVal = null;
			}
			return retVal;
		}

		/// <summary>
		/// Does nothing when no buttons were assigned.
		/// </summary>
		public void VisibleGroupButtons(bool visible)
		{
			if (m_groupButtons != null)
			{
				foreach (ExtendedButton btn in m_groupButtons)
				{
					btn.Visible = visible;
				}
			}
		}

		/// <summary>
		/// Write-only: sets the shared resource manager on Common, which SetResValues also does
		/// itself.
		/// </summary>
		public ResourceManager ResManager { set { Common.ResManager = value; } }

		/// <summary>
		/// Returns true when an exception occurred, not when values were found. Each tag block runs
		/// only for a non-empty tag and overwrites a field only with non-empty resource text.
		/// </summary>
		public bool SetResValues(ResourceManager resManager, int resUnitLength, int resUnitHeight, int resUnitRotation)
		{
			bool hasError = false;
			try
			{
				Common.ResManager = resManager;

				if (m_resTag != string.Empty)
				{
					string strDesignation = string.Empty; 
					string strDescription = string.Empty;
					// Fills the two ref strings for the tag; empty results leave the current
					// fields untouched.
					Common.GetRestValueByTag(m_resTag, ref strDesignation, ref strDescription, "str");

					if (strDesignation != string.Empty)
					{
						// The localized designation goes into Description, not Designation; with
						// addition "A" the text "Wall #1" becomes "Wall A".
						strDesignation = strDesignation.Replace("#1", m_designationAddition);
						m_description = strDesignation;
					}
					if (strDescription != string.Empty)
					{
						strDescription = strDescription.Replace("#1", m_designationAddition);
						m_descriptionToolTip = strDescription;
					}
				}

				if (m_resTagValue != string.Empty)
				{
					string strValue = string.Empty;
					string strValueToolTip = string.Empty;
					Common.GetRestValueByTag(m_resTagValue, ref strValue, ref strValueToolTip, "str");
					// Resource text replaces the value itself, so the item's Value becomes a
					// string.
					if (strValue != string.Empty)
						m_value = strValue;
					if (strValueToolTip != string.Empty)
						m_valueToolTip = strValueToolTip;
				}

				if (m_resTagButton != string.Empty)
				{
					string strButtonText = string.Empty;
					string strButtonToolTip = string.Empty;
					Common.GetRestValueByTag(m_resTagButton, ref strButtonText, ref strButtonToolTip, "str");
					if (strButtonText != string.Empty)
						m_buttonText = strButtonText;
					if (strButtonToolTip != string.Empty)
						m_buttonToolTip = strButtonToolTip;
				}

				if (m_resTagFormat != string.Empty)
				{
					List<string> ref1 = Common.GetStringListByTag(m_resTagFormat, string.Empty);
					// A null list leaves the format and valid strings untouched.
					if (ref1 != null)
					{
						if (m_type == ValueType.Length ||
							m_type == ValueType.Height ||
							m_type == ValueType.Rotation)
						{
							// Unit-dependent types pick one entry by unit index: with list
							// ["F0","F1","F2"] and resUnitLength 1 the format becomes "F1". An
							// index past the end leaves the format unchanged, and a negative one
							// throws and returns true.
							switch (m_type)
							{
								case ValueType.Length:
									if (ref1.Count > resUnitLength)
										m_format = ref1[resUnitLength];
									break;
								case ValueType.Height:
									if (ref1.Count > resUnitHeight)
										m_format = ref1[resUnitHeight];
									break;
								case ValueType.Rotation:
									if (ref1.Count > resUnitRotation)
										m_format = ref1[resUnitRotation];
									break;
							}
						}
						else
						{
							if (ref1.Count > 0)
							{
								// Other types take the first entry as format and the rest as valid
								// strings: ["F2","a","b"] gives format "F2" and ValidStrings a and
								// b; a single entry leaves ValidStrings as it was.
								m_format = ref1[0];
								ref1.RemoveAt(0);
								if (ref1.Count > 0)
									m_validStrings = ref1.ToArray();
							}
						}
					}
				}
			}
			catch
			{
				hasError = true;
			}
			return hasError;
		}

		private ValueType ValueTypeBySystemType(Type sysType)
		{
			ValueType retVal = ValueType.Text;
			// Matches on the short type name, so unsigned types, Nullable types and anything else
			// unlisted fall back to Text; a null type throws from the SystemType setter.
			switch (sysType.Name)
			{
				case "Boolean":
					retVal = ValueType.Boolean;
					break;
				case "Char":
				case "Guid":
				case "String":
					retVal = ValueType.Text;
					break;
				case "Byte":
				case "Int16":
				case "Int32":
				case "SByte":
					retVal = ValueType.Integer;
					break;
				case "Int64":
					retVal = ValueType.Long;
					break;
				case "Decimal":
				case "Double":
				case "Single":
					retVal = ValueType.Float;
					break;
				case "DateTime":
				case "TimeSpan":
				case "DateTimeOffset":
					retVal = ValueType.Date;
					break;
				case "Object":
					retVal = ValueType.Object;
					break;
				default: 
					break;
			}
			return retVal;
		}

		private Type SystemTypeByValueType(ValueType valueType)
		{
			// An out-of-range value set through IntValueType falls through to object.
			Type retVal = typeof(object);
			switch (valueType)
			{
				case ValueType.Text:
				case ValueType.File:
				case ValueType.Folder:
				case ValueType.Coordinate: 
					retVal = typeof(string);
					break;
				case ValueType.Integer: 
					retVal = typeof(Int32);
					break;
				case ValueType.Long: 
					retVal = typeof(Int64);
					break;
				case ValueType.Float: 
					retVal = typeof(Double);
					break;
				case ValueType.Boolean: 
					retVal = typeof(bool);
					break;
				case ValueType.Date: 
					retVal = typeof(DateTime);
					break;
				case ValueType.Object: 
					retVal = typeof(object);
					break;
				case ValueType.Length:
					retVal = typeof(Double);
					break;
				case ValueType.Height:
					retVal = typeof(Double);
					break;
				case ValueType.Rotation:
					retVal = typeof(Double);
					break;
				default:
					break;
			}

			return retVal;
		}
	}
}
