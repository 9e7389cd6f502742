/*
 * Keeps remembered attribute values per option set in a case-insensitive map keyed
 * "optionsId#attribute" and stores them as an XML data table in m_attValuesFile. Keys listed in
 * m_outValues are neither read nor stored. ReadAttributeValues must have run, through the
 * constructor or directly, before any get or set, because the map is created there. Without it,
 * lookups fall back to the caller's value and sets report errors.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.Data
{
	public class AttributeValues
	{
		/// <summary>
		/// Created only by ReadAttributeValues, and null until then.
		/// </summary>
		private Dictionary<string, string> m_attValues;
		/// <summary>
		/// Matched against the upper-cased attribute key, so entries must be upper case to exclude
		/// anything.
		/// </summary>
		private List<string> m_outValues;
		private string m_attValuesFile = string.Empty;

		public AttributeValues(string attValuesFile, List<string> outValues, bool readAttributeValues)
		{
			m_attValuesFile = attValuesFile;
			m_outValues = outValues;

			if (readAttributeValues)
				ReadAttributeValues();
		}

		// The add-in's "last values" button uses this form and then reads the stored values, so
		// they are read here.
		public AttributeValues(string attValuesFile, List<string> outValues)
			: this(attValuesFile, outValues, true)
		{
		}

		/// <summary>
		/// A missing file yields an empty map without error. Otherwise rows of the first table
		/// supply column 0 as key and column 1 as value. On equal keys, ignoring case, the first
		/// row wins. Errors are shown in a message box and return true.
		/// </summary>
		public bool ReadAttributeValues()
		{
			bool isError = false;

			try
			{
				m_attValues = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
				
				if (File.Exists(m_attValuesFile))
				{
					DataSet ds = new DataSet("dsAttrib");
					ds.ReadXml(m_attValuesFile);

					foreach (DataRow dr in ds.Tables[0].Rows)
					{
						string key = dr[0].ToString();
						string val = dr[1].ToString();
						if (!m_attValues.ContainsKey(key))
							m_attValues.Add(key, val);
					}
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Writes the table "attrb" with columns attKey and attval, which ReadAttributeValues reads
		/// back by position. An empty map writes nothing and leaves any existing file unchanged.
		/// </summary>
		public bool WriteAttributeValues()
		{
			bool isError = false;

			try
			{
				if (m_attValues.Count > 0)
				{
					DataTable dTable = new DataTable("attrb");

					DataColumn column1 = new DataColumn("attKey");
					column1.DataType = System.Type.GetType("System.String");
					dTable.Columns.Add(column1);

					DataColumn column2 = new DataColumn("attval");
					column2.DataType = System.Type.GetType("System.String");
					dTable.Columns.Add(column2);

					foreach (string key in m_attValues.Keys)
						dTable.Rows.Add(key, m_attValues[key]);

					dTable.AcceptChanges();
					dTable.WriteXml(m_attValuesFile);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Replaces the caller's dictionary with only the entries whose stored value is non-empty
		/// and differs. Example: input {Layer:"A", Color:"1"}, with "3#Layer"="B" and "3#Color"="1"
		/// stored, returns {Layer:"B"}. On an exception the caller's dictionary is left as it was.
		/// </summary>
		public bool GetAttributeValues(int optionsId, ref Dictionary<string, string> attribValues)
		{
			bool isError = false;

			try
			{
				Dictionary<string, string> attValues = new Dictionary<string, string>();

				foreach (string attKey in attribValues.Keys)
				{
					string attValue = attribValues[attKey];
					string attReturn = GetAttributeValue(optionsId, attKey, attValue);
					if ((attReturn != string.Empty) && (attReturn != attValue))
						attValues.Add(attKey, attReturn);
				}

				attribValues = attValues;
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Returns the stored value for "optionsId#attribKey" when present and non-empty, else
		/// attribValue. Excluded keys, a missing map or any exception also return attribValue.
		/// Example: optionsId 3 and "Layer" look up "3#Layer".
		/// </summary>
		public string GetAttributeValue(int optionsId, string attribKey, string attribValue)
		{
			string attReturn = attribValue;

			try
			{
				bool valid = true;
				if (m_outValues != null)
				{
					if (m_outValues.Contains(attribKey.ToUpper()))
						valid = false;
				}

				if (valid)
				{
					attribKey = optionsId.ToString() + "#" + attribKey;

					if (m_attValues.ContainsKey(attribKey))
					{
						string entry = m_attValues[attribKey];
						if (entry != string.Empty)
							attReturn = entry;
					}
				}
			}
			catch
			{
				attReturn = attribValue;
			}

			return attReturn;
		}
		public string GetAttributeValue(int optionsId, string attribKey)
		{
			return GetAttributeValue(optionsId, attribKey, string.Empty);
		}
		/// <summary>
		/// Stores attribValue under "optionsId#attribKey". An empty value is never stored and does
		/// not clear an existing entry, and excluded keys are silently ignored. Returns true if the
		/// map is missing or an error occurs.
		/// </summary>
		public bool SetAttributeValue(int optionsId, string attribKey, string attribValue)
		{
			bool isError = false;

			try
			{
				bool valid = true;
				if (m_outValues != null)
				{
					if (m_outValues.Contains(attribKey.ToUpper()))
						valid = false;
				}

				if (valid)
				{
					attribKey = optionsId.ToString() + "#" + attribKey;

					if (m_attValues.ContainsKey(attribKey))
					{
						if (attribValue != string.Empty)
							m_attValues[attribKey] = attribValue;
					}
					else
					{
						if (attribValue != string.Empty)
							m_attValues.Add(attribKey, attribValue);
					}
				}
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Keeps going after a failed key and returns true if any single set failed.
		/// </summary>
		public bool SetAttributeValues(int optionsId, Dictionary<string, string> attribValues)
		{
			bool isError = false;

			try
			{
				foreach (string attKey in attribValues.Keys)
				{
					if (SetAttributeValue(optionsId, attKey, attribValues[attKey]))
						isError = true;
				}
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
	}
}
