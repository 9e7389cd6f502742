/*
 * Keeps an in-memory set of query configurations, each a connection item keyed by query id that
 * owns a dictionary of field items, and exchanges that set with the external PMplus.DataQuery.exe
 * program through XML files in the data path. Editing a connection, listing a table's columns and
 * running a query each start that program, wait for it to exit and read the file it wrote; for the
 * connection and query files, a last write time earlier than a timestamp taken before the launch
 * counts as failure. Field values move in and out by attribute name. Filter text is built in two
 * stages: GenerateSqlFilterString writes FilterString with bracketed attribute placeholders, then
 * FillSqlFilterString puts the field values in their place to form FilterQuery. ConfigData must be
 * loaded by ReadDataConnection or set before the other calls; the bool methods signal failure by
 * returning true.
 */
using System;
using System.IO;
using System.Data;
using System.Collections.Generic;
using System.Xml.Serialization;
using System.Diagnostics;
using System.Windows.Forms;
using System.Reflection;
using System.Globalization;

namespace Belnotor.Applications.PMplus.Data
{
	/// <summary>
	/// DataConnection Class
	/// </summary>
	public class DataConnection
	{
		#region Properties
		/// <summary>
		/// Query configurations keyed by query id, each owning its field items; it stays null until
		/// ReadDataConnection runs or the setter is used, and methods that touch it fail until
		/// then.
		/// </summary>
		private Dictionary<int, ConnectionItem> m_configData;
		public Dictionary<int, ConnectionItem> ConfigData
		{
			set { m_configData = value; }
			get { return m_configData; }
		}
		/// <summary>
		/// Highest field id seen while loading or handed out by EditFieldItem; it is only ever
		/// raised, so new field ids stay above every id loaded since construction, even after a
		/// reload discards the configurations.
		/// </summary>
		private int m_maxFieldId = 0;
		public int MaxFieldId
		{
			get { return m_maxFieldId; }
		}
		private string m_languageKey = string.Empty;

		private string m_dataPath = string.Empty;

		private string m_queryDataFile = string.Empty;
		#endregion

		#region Constructor
		/// <summary>
		/// constructor metod for DataConnection class
		/// </summary>
		/// <param name="dataPath">data path</param>
		/// <param name="languageKey">language key</param>
		public DataConnection(string dataPath, string languageKey)
		{
			// Only paths and the language key are stored here; nothing is read until
			// ReadDataConnection is called.
			m_languageKey = languageKey;
			m_dataPath = dataPath;
			// Shared exchange file: StartQueryData writes the configurations here, the external
			// program rewrites it, and the result is read back from it.
			m_queryDataFile = Path.Combine(m_dataPath, "PMplusQueryData.xml");
		}
		#endregion

		#region public query data file path
		/// <summary>
		/// returns the query data filepath
		/// </summary>
		/// <returns>data path</returns>
		public string QueryDataFile()
		{
			return m_queryDataFile;
		}
		#endregion

		#region public edit config
		/// <summary>
		/// edit config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool EditConfig(int activeConfig)
		{
			bool error = false;
			try
			{
				// Launches the program for configuration id activeConfig with action c and waits;
				// nothing is read back, so the result is true only when starting or waiting
				// throws.
				Process processQuery = new Process();
				processQuery.StartInfo.FileName = "PMplus.DataQuery.exe";
				processQuery.StartInfo.Arguments = "c/" + activeConfig.ToString() + " a/c l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
				processQuery.Start();
				processQuery.WaitForExit();
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public add config
		/// <summary>
		/// add config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool AddConfig(int activeConfig)
		{
			bool updateValues = true;
			// Routes through the connection editor with updateValues preset to true; for an id not
			// yet in ConfigData that flag is never lowered, and the caller does not get it back
			// either way.
			return this.EditConfig(activeConfig, ref updateValues);
		}
		#endregion

		#region public edit config
		/// <summary>
		/// edit config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="updateValues">update values</param>
		/// <returns>error</returns>
		public bool EditConfig(int activeConfig, ref bool updateValues)
		{
			bool error = false;
			try
			{
				// Taken before the launch so ReadConnectionData accepts only a connection file
				// written after this moment; if the program exits without saving, the old file is
				// older and the call reports an error.
				DateTime dtime = DateTime.Now;
				ConnectionItem connItem;
				if (!m_configData.ContainsKey(activeConfig))
				{
					// A new item is not stored here; ReadConnectionData adds it under activeConfig
					// once a fresh connection file exists.
					connItem = new ConnectionItem();
				}
				else
				{
					connItem = m_configData[activeConfig];
				}
				Process processQuery = new Process();
				processQuery.StartInfo.FileName = "PMplus.DataQuery.exe";
				// With both database and table set, the current source, server, database and table
				// go to the program as o, s, b and t arguments; otherwise configuration -1 is
				// passed without them. Both forms use action a.
				if (connItem.DataBase != string.Empty && connItem.Table != string.Empty)
				{
					processQuery.StartInfo.Arguments = "o/" + connItem.DataSource.ToString() + " s/" + connItem.Server + " b/" + connItem.DataBase + " t/" + connItem.Table + " a/a l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
				}
				else
				{
					processQuery.StartInfo.Arguments = "c/-1 a/a l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
				}
				processQuery.Start();
				processQuery.WaitForExit();
				error = ReadConnectionData(activeConfig, dtime, ref updateValues);
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public get input and output attribs
		/// <summary>
		/// returns the input attribs
		/// </summary>
		/// <returns>input attribs</returns>
		public Dictionary<string, string> GetInputAttribs()
		{
			// Input attributes are those of fields with FieldType 1; GetOutputAttribs below uses
			// FieldType 0.
			return GetAttribsByType(1);
		}
		/// <summary>
		/// returns the output attribs
		/// </summary>
		/// <returns>output attribs</returns>
		public Dictionary<string, string> GetOutputAttribs()
		{
			return GetAttribsByType(0);
		}
		/// <summary>
		/// gets the attribs by field type
		/// </summary>
		/// <param name="fType">field type</param>
		/// <returns>list of attribs</returns>
		private Dictionary<string, string> GetAttribsByType(int fType)
		{
			// Collects each distinct attribute name across all configurations, each with an empty
			// value, ready to pass to GetFieldValues; names compare case-sensitively and an
			// attribute shared by several configurations appears once. Any failure returns null
			// instead of a dictionary.
			Dictionary<string, string> attribs = new Dictionary<string, string>();
			try
			{
				foreach (int parentId in m_configData.Keys)
				{
					foreach (FieldItem fi in m_configData[parentId].Fields.Values)
					{
						if (fi.FieldType == fType)
						{
							if (!attribs.ContainsKey(fi.Attrib))
							{
								attribs.Add(fi.Attrib, string.Empty);
							}
						}
					}
				}
			}
			catch
			{
				attribs = null;
			}
			return attribs;
		}
		#endregion

		#region public get field values
		/// <summary>
		/// gets the field values
		/// </summary>
		/// <param name="fieldValues">dictionary with ref values</param>
		/// <param name="output">get output fields</param>
		/// <returns>error</returns>
		public bool GetFieldValues(ref Dictionary<string, string> fieldValues, bool output)
		{
			// Fills only keys already present in fieldValues; output true restricts the source to
			// FieldType 0 fields, false takes every field. When several configurations share an
			// attribute, whichever field is visited last supplies the value.
			bool error = false;
			try
			{
				foreach (int parentId in m_configData.Keys)
				{
					foreach (FieldItem fi in m_configData[parentId].Fields.Values)
					{
						if ((fi.FieldType == 0) || (!output))
						{
							if (fieldValues.ContainsKey(fi.Attrib))
							{
								fieldValues[fi.Attrib] = fi.FieldValue;
							}
						}
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		/// <summary>
		/// gets the field values by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="fieldValues">dictionary with ref values</param>
		/// <param name="output">get only output fields</param>
		/// <returns>error</returns>
		public bool GetFieldValues(int activeConfig, ref Dictionary<string, string> fieldValues, bool output)
		{
			// Same filling for a single configuration; an unknown id leaves the dictionary
			// untouched and is not an error.
			bool error = false;
			try
			{
				if (m_configData.ContainsKey(activeConfig))
				{
					foreach (FieldItem fi in m_configData[activeConfig].Fields.Values)
					{
						if ((fi.FieldType == 0) || (!output))
						{
							if (fieldValues.ContainsKey(fi.Attrib))
							{
								fieldValues[fi.Attrib] = fi.FieldValue;
							}
						}
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public set field values
		/// <summary>
		/// set field values
		/// </summary>
		/// <param name="fieldValues">dictionary with values to set</param>
		/// <returns>error</returns>
		public bool SetFieldValues(Dictionary<string, string> fieldValues)
		{
			// Applies the values to every configuration and carries on past a failing one,
			// returning true if any failed.
			bool error = false;
			try
			{
				foreach (int parentId in m_configData.Keys)
				{
					if (SetFieldValues(parentId, fieldValues))
					{
						error = true;
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		/// <summary>
		/// set field values by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="fieldValues">dictionary with values to set</param>
		/// <returns>error</returns>
		public bool SetFieldValues(int activeConfig, Dictionary<string, string> fieldValues)
		{
			// Sets fields of any type whose attribute is a key in fieldValues; attributes not in
			// the dictionary keep their value and an unknown id is silently ignored.
			bool error = false;
			try
			{
				if (m_configData.ContainsKey(activeConfig))
				{
					foreach (FieldItem fi in m_configData[activeConfig].Fields.Values)
					{
						if (fieldValues.ContainsKey(fi.Attrib))
						{
							fi.FieldValue = fieldValues[fi.Attrib];
						}
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public delete field values
		/// <summary>
		/// deletes the field values
		/// </summary>
		/// <returns>error</returns>
		public bool DeleteFieldValues()
		{
			// Clears only FieldType 0 values; FieldType 1 values are kept.
			bool error = false;
			try
			{
				foreach (int parentId in m_configData.Keys)
				{
					foreach (FieldItem fi in m_configData[parentId].Fields.Values)
					{
						if (fi.FieldType == 0)
						{
							fi.FieldValue = string.Empty;
						}
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		/// <summary>
		/// deletes the field values by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool DeleteFieldValues(int activeConfig)
		{
			bool error = false;
			try
			{
				if (m_configData.ContainsKey(activeConfig))
				{
					foreach (FieldItem fi in m_configData[activeConfig].Fields.Values)
					{
						if (fi.FieldType == 0)
						{
							fi.FieldValue = string.Empty;
						}
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public delete field items
		/// <summary>
		/// deletes all the field items
		/// </summary>
		public void DeleteFieldItems()
		{
			// Replacing an item's Fields property changes no key of ConfigData, so enumerating its
			// keys while doing so stays valid.
			foreach (int parentId in m_configData.Keys)
			{
				DeleteFieldItems(parentId);
			}
		}
		/// <summary>
		/// deletes the field items by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		public void DeleteFieldItems(int activeConfig)
		{
			if (m_configData.ContainsKey(activeConfig))
			{
				m_configData[activeConfig].Fields = new Dictionary<int, FieldItem>();
			}
		}
		#endregion

		#region public edit field item
		/// <summary>
		/// edit field item
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="id">field item id</param>
		/// <param name="fieldType">field type</param>
		/// <param name="fieldName">field name</param>
		/// <param name="fieldAttrib">field attrib</param>
		/// <param name="dataType">data type</param>
		/// <param name="linking">linking</param>
		/// <param name="operatr">operator</param>
		/// <param name="updateValues">update values</param>
		/// <returns>error</returns>
		public bool EditFieldItem(int activeConfig, int id, int fieldType, string fieldName, string fieldAttrib, string dataType, int linking, string operatr, ref bool updateValues)
		{
			// A negative id creates a field with the next id after MaxFieldId; otherwise the
			// existing field is looked up and changed in place. updateValues reports whether any
			// of the six properties differed from its previous value. A missing configuration or
			// field id throws inside and is returned as an error.
			bool error = false;
			try
			{
				FieldItem field = null;
				if (id < 0)
				{
					field = new FieldItem();
					m_maxFieldId++;
					field.Id = m_maxFieldId;
				}
				else
				{
					field = m_configData[activeConfig].Fields[id];
				}
				updateValues = false;
				if (field.FieldType != fieldType)
				{
					field.FieldType = fieldType;
					updateValues = true;
				}
				if (field.Fieldname != fieldName)
				{
					field.Fieldname = fieldName;
					updateValues = true;
				}
				if (field.Attrib != fieldAttrib)
				{
					field.Attrib = fieldAttrib;
					updateValues = true;
				}
				if (field.DataType != dataType)
				{
					field.DataType = dataType;
					updateValues = true;
				}
				if (field.Linking != linking)
				{
					field.Linking = linking;
					updateValues = true;
				}
				if (field.Operator != operatr)
				{
					field.Operator = operatr;
					updateValues = true;
				}
				if (id < 0)
				{
					// A new field is added to its configuration only after all properties are set.
					m_configData[activeConfig].Fields.Add(field.Id, field);
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		/// <summary>
		/// remvoe field item
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="id">field id</param>
		/// <returns>error</returns>
		public bool RemoveFieldItem(int activeConfig, int id)
		{
			bool error = false;
			try
			{
				// Removing a field id that is not present is not an error; only an unknown
				// configuration makes the call fail.
				m_configData[activeConfig].Fields.Remove(id);
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region private read connection
		/// <summary>
		/// read connection data
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="curDate">current date</param>
		/// <param name="updateValues">update values</param>
		/// <returns>error</returns>
		private bool ReadConnectionData(int activeConfig, DateTime curDate, ref bool updateValues)
		{
			// Reads the single connection row written to PMplusDataConnection.xml into the item
			// for activeConfig, creating and storing that item when absent. A missing file, a file
			// not newer than curDate, or a file with no table or row all count as failure and
			// leave ConfigData unchanged.
			bool error = false;
			try
			{
				string xmlFile = Path.Combine(m_dataPath, "PMplusDataConnection.xml");
				if (File.Exists(xmlFile))
				{
					DateTime fileDate = File.GetLastWriteTime(xmlFile);
					if (fileDate > curDate)
					{
						DataSet xmlDataSet = new DataSet("PMplusDataConnection");
						xmlDataSet.ReadXml(xmlFile);
						ConnectionItem item, compItem = null;
						DataTable table = xmlDataSet.Tables[0];
						DataRow row = table.Rows[0];
						if (m_configData.ContainsKey(activeConfig))
						{
							item = m_configData[activeConfig];
							// Snapshot of the old connection values, taken before they are
							// overwritten and used below to decide updateValues; for a new item it
							// stays null and updateValues is left as the caller set it.
							compItem = new ConnectionItem(item.DataSource, item.Server, item.DataBase, item.Table);
						}
						else
						{
							item = new ConnectionItem();
							m_configData.Add(activeConfig, item);
						}
						// Null columns fall back to source 0 and empty strings, so the new values
						// compared below are never null.
						if (!DBNull.Value.Equals(row["Datasource"]))
						{
							item.DataSource = Convert.ToInt32(row["Datasource"].ToString());
						}
						else
						{
							item.DataSource = 0;
						}
						if (!DBNull.Value.Equals(row["Server"]))
						{
							item.Server = row["Server"].ToString();
						}
						else
						{
							item.Server = "";
						}
						if (!DBNull.Value.Equals(row["Database"]))
						{
							item.DataBase = row["Database"].ToString();
						}
						else
						{
							item.DataBase = "";
						}
						if (!DBNull.Value.Equals(row["Datatable"]))
						{
							item.Table = row["Datatable"].ToString();
						}
						else
						{
							item.Table = "";
						}
						if (compItem != null)
						{
							// updateValues becomes true when any of the four connection values
							// changed; names compare case-insensitively, so server MYSRV against
							// mysrv is no change, while source 0 against 1 is.
							updateValues = false;
							if (item.DataSource != compItem.DataSource)
							{
								updateValues = true;
							}
							if (item.Server.ToUpper() != compItem.Server.ToUpper())
							{
								updateValues = true;
							}
							if (item.DataBase.ToUpper() != compItem.DataBase.ToUpper())
							{
								updateValues = true;
							}
							if (item.Table.ToUpper() != compItem.Table.ToUpper())
							{
								updateValues = true;
							}
						}
					}
					else
					{
						error = true;
					}
				}
				else
				{
					error = true;
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public read config fields
		/// <summary>
		/// reads the config fields
		/// </summary>
		/// <param name="dataSource">data source type as string</param>
		/// <param name="serverDb">server database</param>
		/// <param name="dataBase">data base</param>
		/// <param name="dataTable">data table</param>
		/// <returns>field names with data types</returns>
		public Dictionary<string, string> ReadConfigFields(string dataSource, string serverDb, string dataBase, string dataTable)
		{
			// Passes -1 so the connection values given here are sent to the program instead of a
			// stored configuration id.
			return ReadConfigFields(-1, dataSource, serverDb, dataBase, dataTable);
		}
		/// <summary>
		/// read config fields by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>field names with data types</returns>
		public Dictionary<string, string> ReadConfigFields(int activeConfig)
		{
			// The empty strings are never used, because a real id selects the argument form that
			// leaves them out.
			return ReadConfigFields(activeConfig, string.Empty, string.Empty, string.Empty, string.Empty);
		}
		/// <summary>
		/// read config fields by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="dataSource">data source type as string</param>
		/// <param name="serverDb">server database</param>
		/// <param name="dataBase">data base</param>
		/// <param name="dataTable">data table</param>
		/// <returns>field names with data types</returns>
		public Dictionary<string, string> ReadConfigFields(int activeConfig, string dataSource, string serverDb, string dataBase, string dataTable)
		{
			// Asks the external program for a table's columns and returns column name to data
			// type, or null when no fields file appears or anything fails. Keys compare
			// case-insensitively, so two columns differing only in case make Add throw and the
			// result null.
			Dictionary<string, string> attribs = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
			try
			{
				string xmlFile = Path.Combine(m_dataPath, "PMplusQueryFields.xml");
				if (File.Exists(xmlFile))
				{
					// Deleted first so a file left by an earlier call cannot be mistaken for the
					// output of this run.
					File.Delete(xmlFile);
				}
				Process processQuery = new Process();
				processQuery.StartInfo.FileName = "PMplus.DataQuery.exe";
				if (activeConfig != -1)
				{
					processQuery.StartInfo.Arguments = "c/" + activeConfig.ToString() + " a/f l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
				}
				else
				{
					processQuery.StartInfo.Arguments = "c/-1 o/" + dataSource + " s/" + serverDb + " b/" + dataBase + " t/" + dataTable + " a/f l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
				}
				processQuery.Start();
				processQuery.WaitForExit();
				if (File.Exists(xmlFile))
				{
					DataSet xmlDataSet = new DataSet("PMplusQueryFields");
					xmlDataSet.ReadXml(xmlFile);
					foreach (DataRow row in xmlDataSet.Tables[0].Rows)
					{
						attribs.Add(row["fieldname"].ToString(), row["datatype"].ToString());
					}
				}
				else
				{
					attribs = null;
				}
			}
			catch
			{
				attribs = null;
			}
			return attribs;
		}
		#endregion

		#region public read data connection
		/// <summary>
		/// read data connection
		/// </summary>
		/// <param name="fileName">filename</param>
		/// <returns>error</returns>
		public bool ReadDataConnection(string fileName)
		{
			return ReadDataConnection(fileName, false);
		}
		/// <summary>
		/// read data conenction
		/// </summary>
		/// <param name="fileName">filename</param>
		/// <param name="updateValues">update values</param>
		/// <returns>error</returns>
		public bool ReadDataConnection(string fileName, bool updateValues)
		{
			// Loads configurations from fileName using the PMplusQueryData.xsd schema in the Data
			// folder beside the executing assembly. Without updateValues the current set is
			// discarded first; with it, each loaded query item replaces any item of the same id,
			// losing its old fields, and items absent from the file are kept. A missing file is
			// not an error.
			bool error = false;
			try
			{
				if (!updateValues)
				{
					m_configData = new Dictionary<int, ConnectionItem>();
				}
				DataSet ds = new DataSet("PMplusDataConnection");
				string exePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
				string schemaFile = Path.Combine(exePath, "Data");
				schemaFile = Path.Combine(schemaFile, "PMplusQueryData.xsd");
				ds.ReadXmlSchema(schemaFile);
				if (File.Exists(fileName))
				{
					ds.ReadXml(fileName);
					DataTable dtQuery = ds.Tables["QueryItem"];
					DataTable dtData = ds.Tables["QueryData"];
					foreach (DataRow dr in dtQuery.Rows)
					{
						ConnectionItem connection = new ConnectionItem();
						connection.Id = Convert.ToInt32(dr["QueryId"].ToString());
						// ConfigId is only assigned when the column holds a value.
						if (!DBNull.Value.Equals(dr["ConfigId"]))
						{
							connection.ConfigId = Convert.ToInt32(dr["ConfigId"].ToString());
						}
						connection.DataSource = Convert.ToInt32(dr["DataSource"].ToString());
						connection.Server = dr["Server"].ToString();
						connection.DataBase = dr["Database"].ToString();
						connection.Table = dr["Datatable"].ToString();
						connection.FilterString = dr["FilterString"].ToString();
						connection.FilterQuery = dr["FilterQuery"].ToString();
						if (updateValues)
						{
							if (m_configData.ContainsKey(connection.Id))
							{
								m_configData.Remove(connection.Id);
							}
						}
						// In non-update mode an id repeated in the file makes Add throw, ending
						// the load with an error and a partly filled set.
						m_configData.Add(connection.Id, connection);
					}
					foreach (DataRow dr in dtData.Rows)
					{
						FieldItem item = new FieldItem();
						item.Id = Convert.ToInt32(dr["ExecuteId"].ToString());
						item.ParentId = Convert.ToInt32(dr["QueryId"].ToString());
						item.Fieldname = dr["Fieldname"].ToString();
						item.FieldValue = dr["FieldValue"].ToString();
						item.FieldType = Convert.ToInt32(dr["FieldType"].ToString());
						item.Attrib = dr["Attribute"].ToString();
						item.DataType = dr["DataType"].ToString();
						if (!DBNull.Value.Equals(dr["Linking"]))
						{
							item.Linking = Convert.ToInt32(dr["Linking"].ToString());
						}
						if (!DBNull.Value.Equals(dr["Operator"]))
						{
							item.Operator = dr["Operator"].ToString();
						}
						if (item.Id > m_maxFieldId)
						{
							m_maxFieldId = item.Id;
						}
						// Each data row must name a query id present in ConfigData at this point;
						// otherwise the lookup throws and the remaining rows are skipped. A field
						// id repeated within one query also throws.
						m_configData[item.ParentId].Fields.Add(item.Id, item);
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region public write data connection
		/// <summary>
		/// write data connection
		/// </summary>
		/// <param name="fileName">file name</param>
		/// <returns>error</returns>
		public bool WriteDataConnection(string fileName)
		{
			return WriteDataConnection(fileName, -1);
		}

		/// <summary>
		/// write data connection
		/// </summary>
		/// <param name="fileName">file name</param>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool WriteDataConnection(string fileName, int activeConfig)
		{
			// Builds a data set with the shared schema and writes every configuration when
			// activeConfig is -1, or only the one whose id matches; an id that matches none writes
			// a file with empty tables. Each field row records its parent query id but not the
			// field's own id, and Result is written as 0.
			bool error = false;
			try
			{
				DataSet ds = new DataSet("PMplusDataConnection");
				string exePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
				string schemaFile = Path.Combine(exePath, "Data");
				schemaFile = Path.Combine(schemaFile, "PMplusQueryData.xsd");
				ds.ReadXmlSchema(schemaFile);
				DataTable dtQuery = ds.Tables["QueryItem"];
				DataTable dtData = ds.Tables["QueryData"];
				foreach (int parentId in m_configData.Keys)
				{
					bool addEntry = true;
					if (activeConfig == -1 || parentId == activeConfig)
					{
						addEntry = true;
					}
					else
					{
						addEntry = false;
					}
					if (addEntry)
					{
						ConnectionItem item = m_configData[parentId];
						DataRow dr = dtQuery.NewRow();
						dr["DataSource"] = item.DataSource;
						dr["Server"] = item.Server;
						dr["Database"] = item.DataBase;
						dr["Datatable"] = item.Table;
						dr["FilterString"] = item.FilterString;
						dr["FilterQuery"] = item.FilterQuery;
						dr["ConfigId"] = item.ConfigId;
						dr["QueryId"] = parentId;
						dr["Result"] = 0;
						dtQuery.Rows.Add(dr);
						foreach (FieldItem fi in item.Fields.Values)
						{
							DataRow drf = dtData.NewRow();
							drf["QueryId"] = parentId;
							drf["Fieldname"] = fi.Fieldname;
							drf["FieldValue"] = fi.FieldValue;
							drf["FieldType"] = (int)fi.FieldType;
							drf["Attribute"] = fi.Attrib;
							drf["DataType"] = fi.DataType;
							drf["Linking"] = (int)fi.Linking;
							drf["Operator"] = fi.Operator;
							dtData.Rows.Add(drf);
						}
					}
				}
				// Marks the added rows as unchanged before the set is saved.
				dtQuery.AcceptChanges();
				dtData.AcceptChanges();
				ds.WriteXml(fileName);
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region private get sql data type
		/// <summary>
		/// Maps a column type name to a filter class: N by default, D when it contains DATE, C when
		/// it contains CHAR; the CHAR test runs last, so it wins when both appear. For example
		/// datetime gives D, nvarchar gives C and int gives N.
		/// </summary>
		private string GetSqlDataType(string sType)
		{
			string retString = "N";
			if (sType.ToUpper().IndexOf("DATE") > -1)
			{
				retString = "D";
			}
			if (sType.ToUpper().IndexOf("CHAR") > -1)
			{
				retString = "C";
			}
			return retString;
		}
		/// <summary>
		/// Formats a value for filter text: with bClip it is first wrapped in brackets, then C adds
		/// single quotes, D adds # marks and N or any other class leaves it bare. For attribute
		/// Name with C and bClip the result is '[Name]'; for Due with D it is #[Due]#.
		/// </summary>
		private string GetSqlValueByDataType(string sValue, string dType, bool bClip)
		{
			string retString = sValue;
			if (bClip)
			{
				sValue = "[" + sValue + "]";
			}
			try
			{
				switch (dType)
				{
					case "N":
						retString = sValue;
						break;
					case "C":
						retString = "'" + sValue + "'";
						break;
					case "D":
						retString = "#" + sValue + "#";
						break;
					default:
						retString = sValue;
						break;
				}
			}
			catch
			{
				retString = string.Empty;
			}
			return retString;
		}
		#endregion

		#region public start query data
		/// <summary>
		/// start query data
		/// </summary>
		/// <returns>error</returns>
		public bool StartQueryData()
		{
			return StartQueryData(-1);
		}
		/// <summary>
		/// start query data
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool StartQueryData(int activeConfig)
		{
			// Writes the configurations (all for -1, otherwise the one id) to the shared file,
			// runs the program with action q and reads the file back in update mode, so written
			// items are replaced by the program's version and the others are kept. A failed write
			// skips the launch.
			bool error = false;
			try
			{
				error = WriteDataConnection(m_queryDataFile, activeConfig);
				if (!error)
				{
					// Taken after the write, so the file just written by this call is older and
					// only a rewrite by the program counts as fresh.
					DateTime curDate = DateTime.Now;
					Process processQuery = new Process();
					processQuery.StartInfo.FileName = "PMplus.DataQuery.exe";
					processQuery.StartInfo.Arguments = "c/-1 a/q l/" + m_languageKey + " p/" + m_dataPath + " d/" + m_dataPath;
					processQuery.Start();
					processQuery.WaitForExit();
					if (File.Exists(m_queryDataFile))
					{
						DateTime dataDate = File.GetLastWriteTime(m_queryDataFile);
						if (dataDate > curDate)
						{
							error = ReadDataConnection(m_queryDataFile, true);
						}
						else
						{
							error = true;
						}
					}
					else
					{
						error = true;
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion

		#region SQL filter methods
		/// <summary>
		/// generates a sql filter string for config by field id
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <param name="fldId">field id</param>
		/// <returns>error</returns>
		public bool GenerateSqlFilterString(int activeConfig, int fldId)
		{
			// Builds FilterString for one configuration from its FieldType 1 fields as field name,
			// operator and bracketed attribute placeholder. With fldId -1 the text is rebuilt from
			// scratch over all such fields; with a field id only that field is appended to the
			// existing text. A configuration with no fields gets an empty FilterString.
			bool error = false;
			try
			{
				string sqlQuery = string.Empty;
				// Indexed by a field's Linking: 0 joins with AND, 1 with OR; any other value
				// throws and the call returns an error with FilterString left as it was.
				List<string> linking = new List<string>();
				linking.Add("AND");
				linking.Add("OR");
				if (m_configData.ContainsKey(activeConfig))
				{
					if (m_configData[activeConfig].Fields.Count > 0)
					{
						if (fldId > -1)
						{
							sqlQuery = m_configData[activeConfig].FilterString;
						}
						foreach (FieldItem fi in m_configData[activeConfig].Fields.Values)
						{
							if (fi.FieldType == 1)
							{
								if (fldId == -1 || fi.Id == fldId)
								{
									string sqlDType = GetSqlDataType(fi.DataType);
									// SQL Server takes a date as a quoted string, Access as a # date.
									if (sqlDType == "D" && m_configData[activeConfig].DataSource != 1)
									{
										sqlDType = "C";
									}
									// A term placed in empty text gets no joining word, so that
									// field's Linking is ignored. Example: Name as varchar with
									// operator = and then Qty as int with operator > and Linking 0
									// give Name='[Name]' AND Qty>[Qty].
									if (sqlQuery == string.Empty)
									{
										sqlQuery = fi.Fieldname + fi.Operator + GetSqlValueByDataType(fi.Attrib, sqlDType, true);
									}
									else
									{
										sqlQuery = sqlQuery + " " + linking[fi.Linking];
										sqlQuery = sqlQuery + " " + fi.Fieldname + fi.Operator + GetSqlValueByDataType(fi.Attrib, sqlDType, true);
									}
								}
							}
						}
					}
					m_configData[activeConfig].FilterString = sqlQuery;
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}

		/// <summary>
		/// Parses the value with the current culture and rewrites it as month/day/year without
		/// leading zeros; if parsing fails, the value is returned with any # marks removed.
		/// </summary>
		private string GetDateStrValue(string dateVal)
		{
			string retVal = dateVal;
			try
			{
				DateTime dt = Convert.ToDateTime(dateVal);
				retVal = dt.Month.ToString() + "/" + dt.Day.ToString() + "/" + dt.Year.ToString();
			}
			catch
			{
				retVal = dateVal.Replace("#", string.Empty);
			}
			return retVal;
		}

		/// <summary>
		/// Keeps a value, trimmed, only when it parses as an invariant-culture floating number or
		/// as a boolean; anything else, including null or empty, becomes NULL. For example 3.5
		/// stays 3.5, true stays true, and abc or 1,000 become NULL.
		/// </summary>
		private string GetNumericStrValue(string numVal)
		{
			if (numVal != null)
			{
				double number;
				bool flag;
				if (double.TryParse(numVal, NumberStyles.Float, CultureInfo.InvariantCulture, out number) || bool.TryParse(numVal, out flag))
				{
					return numVal.Trim();
				}
			}
			return "NULL";
		}
		/// <summary>
		/// fills the sql filter string
		/// </summary>
		/// <returns>error</returns>
		public bool FillSqlFilterString()
		{
			// Fills every configuration, continuing past failures and returning true if any one
			// failed.
			bool error = false;
			try
			{
				foreach (int activeConfig in m_configData.Keys)
				{
					if (FillSqlFilterString(activeConfig))
					{
						error = true;
					}
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		/// <summary>
		/// fills the sql filter string by config
		/// </summary>
		/// <param name="activeConfig">active config</param>
		/// <returns>error</returns>
		public bool FillSqlFilterString(int activeConfig)
		{
			// Turns FilterString into FilterQuery by putting each FieldType 1 field's current
			// value in place of its [Attrib] placeholder; an unknown configuration id is an error.
			// Placeholders are matched case-insensitively.
			bool error = false;
			try
			{
				if (m_configData.ContainsKey(activeConfig))
				{
					string sqlQuery = m_configData[activeConfig].FilterString;
					foreach (FieldItem fi in m_configData[activeConfig].Fields.Values)
					{
						if (fi.FieldType == 1)
						{
							string sqlDType = GetSqlDataType(fi.DataType);
							string sqlAttrib = "[" + fi.Attrib + "]";
							bool bSearch = true;
							// Each pass finds one occurrence, takes its exact spelling from the
							// text and replaces every occurrence with that spelling; the loop
							// repeats until no spelling of the placeholder remains.
							while (bSearch)
							{
								int iStart = sqlQuery.ToUpper().IndexOf(sqlAttrib.ToUpper());
								if (iStart > -1)
								{
									string sTempString = sqlQuery.Substring(iStart, sqlAttrib.Length);
									string sqlValue = fi.FieldValue;
									// Dates are first brought to month/day/year; for sources other
									// than 1 that text is parsed again with the invariant culture
									// and written as year-month-day. A value that cannot be parsed
									// here throws, and FilterQuery keeps its old text.
									if (sqlDType == "D")
									{
										sqlValue = GetDateStrValue(sqlValue);
										if (m_configData[activeConfig].DataSource != 1)
										{
											sqlValue = DateTime.Parse(sqlValue, CultureInfo.InvariantCulture).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture);
										}
									}
									if (sqlDType == "N")
									{
										// An unusable number becomes NULL, so Qty>[Qty] with the
										// value abc reads Qty>NULL.
										sqlValue = GetNumericStrValue(sqlValue);
									}
									if (sqlDType == "C" && sqlValue != null)
									{
										// Doubles single quotes so a value such as it's, placed
										// inside the quotes written for C placeholders, becomes
										// it''s.
										sqlValue = sqlValue.Replace("'", "''");
									}
									sqlQuery = sqlQuery.Replace(sTempString, sqlValue);
								}
								else
								{
									bSearch = false;
								}
							}
						}
					}
					// FilterString keeps its placeholders, so the fill can be repeated after field
					// values change.
					m_configData[activeConfig].FilterQuery = sqlQuery;
				}
				else
				{
					error = true;
				}
			}
			catch
			{
				error = true;
			}
			return error;
		}
		#endregion
	}
}
