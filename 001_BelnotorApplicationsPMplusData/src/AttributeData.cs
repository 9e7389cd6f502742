/*
 * Lists ODBC data sources from the registry, lists tables and views, and runs attribute queries.
 * Queries go either through an ODBC DSN or through the helper program PMplus.DataMDB.exe, which
 * sits next to this assembly and writes its results as XML into the per-user program data folder.
 * Results land in the public fields TableList, ResultList and OdbcConnectionList, so callers read
 * them after the matching call. Each bool method returns true on failure and swallows exceptions.
 * GenerateSqlString builds the SELECT text that the helper receives, and GetAttribsData calls it
 * first as a gate.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Data.Odbc;
using Microsoft.Win32;
using System.Diagnostics;
using System.Xml.Linq;
using System.Globalization;

namespace Belnotor.Applications.PMplus.Data
{
	public class AttributeData
	{
		/// <summary>
		/// Index 0 names the query-result XML and index 1 the table-list XML. Each entry is used
		/// both in the file name, such as DataMDBtablelist.xml, and as the expected root element.
		/// </summary>
		private string[] mQTypes = new string[] { "queryresult", "tablelist" };
		/// <summary>
		/// Maps a table or view name to its type. The ODBC path stores "TABLE" or "VIEW", while the
		/// helper path stores whatever its tabletype attribute holds. GetTableNames and
		/// GetMdbTableNames replace this field.
		/// </summary>
		public Dictionary<string, string> TableList;
		/// <summary>
		/// Maps the helper's row number (the nr attribute) to a field-name to value map for that
		/// row.
		/// </summary>
		public Dictionary<string, Dictionary<string, string>> ResultList;
		/// <summary>
		/// Maps a DSN name to the DataSourceType name it came from, System or User.
		/// </summary>
		public Dictionary<string, string> OdbcConnectionList;

		/// <summary>
		/// Returns the SELECT text, or string.Empty on any exception, which the callers treat as
		/// failure. Example: fields ["A","B"], table "T", field "Name", compare "", value 5 give
		/// "Select A, B from T where Name=5". Null or empty fields select *.
		/// </summary>
		private string GenerateSqlString(List<string> tableFields, string tableName, string filterField, string filterCompare, object filterValue)
		{
			string generataedSql = string.Empty;

			try
			{
				string sqlFields = "*";
				if ((tableFields != null) && (tableFields.Count > 0))
				{
					sqlFields = "";
					foreach (string tableField in tableFields)
						sqlFields = sqlFields + tableField + ", ";
					// Cuts the trailing ", " left by the loop, turning "A, B, " into "A, B".
					sqlFields = sqlFields.Substring(0, sqlFields.Length - 2);
				}

				// No spaces are inserted around the operator, so the text reads Name=5 or
				// Name<>'x'.
				if (filterCompare == string.Empty)
					filterCompare = "=";

				// A null filterValue gives "" here, but the GetType call that follows throws, so
				// the method returns string.Empty.
				string filterValueSql = Convert.ToString(filterValue, CultureInfo.InvariantCulture);
				// Only strings are quoted, and embedded single quotes are doubled, so O'Neil
				// becomes 'O''Neil'. Other types use ToString with the invariant culture.
				if (filterValue.GetType().Name == "String")
					filterValueSql = "'" + filterValueSql.Replace("'", "''") + "'";

				generataedSql = "Select " + sqlFields + " from " + tableName + " where " + filterField + filterCompare + filterValueSql;
			}
			catch
			{
				generataedSql = string.Empty;
			}

			return generataedSql;
		}
		/// <summary>
		/// Returns true when GenerateSqlString yields no text or the ODBC work throws. The command
		/// actually sent uses its own "SELECT * ... =?" text with the value bound as a string
		/// parameter, ignoring tableFields and filterCompare.
		/// </summary>
		public bool GetAttribsData(string dbName, List<string> tableFields, string tableName, string filterField, string filterCompare, object filterValue)
		{
			bool isError = false;
			try
			{
				if (GenerateSqlString(tableFields, tableName, filterField, filterCompare, filterValue) != string.Empty)
				{
					OdbcConnection odbcConnection = new OdbcConnection();
					// dbName is a DSN name, as listed in OdbcConnectionList, not a file path.
					odbcConnection.ConnectionString = "Dsn=" + dbName;
					odbcConnection.Open();
					OdbcCommand selectCommand = new OdbcCommand("SELECT * FROM " + tableName + " where " + filterField + "=?", odbcConnection);
					// The ? placeholder is positional in ODBC, so the parameter name does not
					// matter. A null value is bound as an empty string.
					selectCommand.Parameters.AddWithValue("filterValue", filterValue != null ? filterValue.ToString() : string.Empty);
					OdbcDataReader dataReader = selectCommand.ExecuteReader();
					dataReader.Read();
					odbcConnection.Close();
				}
				else
					isError = true;
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Rebuilds TableList from the DSN's "Tables" and then "Views" schema collections, keeping
		/// rows typed TABLE or VIEW. If either GetSchema call throws, true is returned and
		/// TableList keeps whatever was added before the failure.
		/// </summary>
		public bool GetTableNames(string dbName)
		{
			bool isError = false;

			TableList = new Dictionary<string, string>();

			try
			{
				OdbcConnection odbcConnection = new OdbcConnection();
				odbcConnection.ConnectionString = "Dsn=" + dbName;
				odbcConnection.Open();
				DataTable dataTable1 = odbcConnection.GetSchema("Tables");
				foreach (DataRow dataRow in dataTable1.Rows)
				{
					// A name repeated within the Tables collection makes Add throw, which ends in
					// an error return.
					if ((dataRow["TABLE_TYPE"].ToString() == "TABLE") || (dataRow["TABLE_TYPE"].ToString() == "VIEW"))
						TableList.Add(dataRow["TABLE_NAME"].ToString(), dataRow["TABLE_TYPE"].ToString());
				}
				
				DataTable dataTable2 = odbcConnection.GetSchema("Views");
				foreach (DataRow dataRow in dataTable2.Rows)
				{
					if ((dataRow["TABLE_TYPE"].ToString() == "TABLE") || (dataRow["TABLE_TYPE"].ToString() == "VIEW"))
					{
						// Views already listed from the Tables collection are skipped, so a name
						// appears once with its first type.
						if (!TableList.ContainsKey(dataRow["TABLE_NAME"].ToString()))
							TableList.Add(dataRow["TABLE_NAME"].ToString(), dataRow["TABLE_TYPE"].ToString());
					}
				}
				
				odbcConnection.Close();
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Merges user and system DSNs into OdbcConnectionList, and system entries win on equal
		/// names. Example: user {Sales, Local} and system {Sales} give Sales=System and Local=User.
		/// If either read fails, true is returned and the list holds only that step's result.
		/// </summary>
		public bool GetAllDataSourceNames()
		{
			bool isError = false;

			try
			{
				isError = GetUserDataSourceNames();
				if (!isError)
				{
					// Keeps the user dictionary because GetSystemDataSourceNames assigns a new
					// dictionary to OdbcConnectionList.
					Dictionary<string, string> userDict = OdbcConnectionList;
					isError = GetSystemDataSourceNames();
					
					if (!isError)
					{
						foreach (string userKey in userDict.Keys)
						{
							if (!OdbcConnectionList.ContainsKey(userKey))
								OdbcConnectionList.Add(userKey, userDict[userKey]);
						}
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
		/// Reads value names under HKLM Software\ODBC\ODBC.INI\ODBC Data Sources, each being one
		/// DSN. A missing key along the way gives an empty list without an error.
		/// </summary>
		public bool GetSystemDataSourceNames()
		{
			bool isError = false;

			OdbcConnectionList = new Dictionary<string, string>();

			try
			{
				RegistryKey regKey;
				regKey = Registry.LocalMachine.OpenSubKey("Software");
				if (regKey != null)
				{
					// Tries the Wow6432Node branch first, which on 64-bit Windows holds 32-bit
					// ODBC registrations, and otherwise reopens Software itself.
					regKey = regKey.OpenSubKey("Wow6432Node");
					if (regKey == null)
						regKey = Registry.LocalMachine.OpenSubKey("Software");
					if (regKey != null)
					{
						regKey = regKey.OpenSubKey("ODBC");
						if (regKey != null)
						{
							regKey = regKey.OpenSubKey("ODBC.INI");
							if (regKey != null)
							{
								regKey = regKey.OpenSubKey("ODBC Data Sources");
								if (regKey != null)
								{
									foreach (string name in regKey.GetValueNames())
										OdbcConnectionList.Add(name, DataSourceType.System.ToString());
									regKey.Close();
								}
							}
						}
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
		/// Same walk under HKCU Software\ODBC\ODBC.INI\ODBC Data Sources, tagging each DSN as User.
		/// A missing key gives an empty list without an error.
		/// </summary>
		public bool GetUserDataSourceNames()
		{
			bool isError = false;

			OdbcConnectionList = new Dictionary<string, string>();

			try
			{
				RegistryKey regKey;
				regKey = Registry.CurrentUser.OpenSubKey("Software");
				if (regKey != null)
				{
					regKey = regKey.OpenSubKey("ODBC");
					if (regKey != null)
					{
						regKey = regKey.OpenSubKey("ODBC.INI");
						if (regKey != null)
						{
							regKey = regKey.OpenSubKey("ODBC Data Sources");
							if (regKey != null)
							{
								foreach (string name in regKey.GetValueNames())
									OdbcConnectionList.Add(name, DataSourceType.User.ToString());
								regKey.Close();
							}
						}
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
		/// Has the helper program list the tables of the database file dbName and loads its XML
		/// into TableList. Returns true if the helper cannot start or its output cannot be read.
		/// </summary>
		public bool GetMdbTableNames(string dbName)
		{
			bool isError = false;

			TableList = new Dictionary<string, string>();

			try
			{
				string mode = "1";
				string sqlString = string.Empty;
				string attribs = "0";
				string exePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);

				char quote = '"';
				// Four quoted arguments: mode "1" for table listing, the database, an empty SQL
				// text and "0". Example: "1" "C:\d.mdb" "" "0".
				string args = quote + mode + quote + " " + quote + dbName + quote + " " + quote + sqlString + quote + " " + quote + attribs + quote;
				string sourceFile = Path.Combine(Common.GenerateProgramDataPath(0), "DataMDB" + mQTypes[1] + ".xml");
				// Deleting the old output first ensures a stale file from an earlier run is never
				// read if the helper writes nothing.
				if (File.Exists(sourceFile))
					File.Delete(sourceFile);
				Process accessProcess = Process.Start(exePath + "\\PMplus.DataMDB.exe", args); 
				// Blocks the calling thread until the helper exits, so the XML is complete before
				// it is loaded.
				accessProcess.WaitForExit();

				TableList = new Dictionary<string, string>();

				// If the helper wrote no file, Load throws and the method reports an error with
				// TableList empty.
				XDocument xDocument = XDocument.Load(sourceFile);
				// Expects root <tablelist> whose children carry tablename and tabletype
				// attributes. A duplicate tablename throws.
				foreach (XElement element in xDocument.Elements(mQTypes[1]).Elements())
					TableList.Add(element.Attribute("tablename").Value.ToString(), element.Attribute("tabletype").Value.ToString());
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Runs a filtered SELECT through the helper with mode "0" and fills ResultList from the
		/// DataMDBqueryresult.xml it writes. Returns true when no SQL text could be built or the
		/// run or parsing fails.
		/// </summary>
		public bool GetMdbAttribsData(string dbName, List<string> tableFields, string tableName, string filterField, string filterCompare, object filterValue)
		{
			bool isError = false;

			ResultList = new Dictionary<string, Dictionary<string, string>>();
			
			try
			{
				string mode = "0";
				string attribs = "0";
				string sqlString = GenerateSqlString(tableFields, tableName, filterField, filterCompare, filterValue);
				if (sqlString != string.Empty)
				{
					string exePath = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);

					char quote = '"';
					string args = quote + mode + quote + " " + quote + dbName + quote + " " + quote + sqlString + quote + " " + quote + attribs + quote;
					string sourceFile = Path.Combine(Common.GenerateProgramDataPath(0), "DataMDB" + mQTypes[0] + ".xml");
					if (File.Exists(sourceFile))
						File.Delete(sourceFile);
					Process accessProcess = Process.Start(exePath + "\\PMplus.DataMDB.exe", args);
					accessProcess.WaitForExit();

					ResultList = new Dictionary<string, Dictionary<string, string>>();

					XDocument xDocument = XDocument.Load(sourceFile);
					Dictionary<string, string> dataRowDict;
					// Expects root <queryresult>. Each row element has an nr attribute and one
					// child per column with field and value attributes.
					foreach (XElement element in xDocument.Elements(mQTypes[0]).Elements())
					{
						dataRowDict = new Dictionary<string, string>();
						foreach (XElement subElement in element.Elements())
							dataRowDict.Add(subElement.Attribute("field").Value.ToString(), subElement.Attribute("value").Value.ToString());
						// A repeated nr value or field name throws, leaving ResultList with the
						// rows read so far and returning true.
						ResultList.Add(element.Attribute("nr").Value.ToString(), dataRowDict);
					}
				}
				else
					isError = true;
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Returns the first or the last row of ResultList in the dictionary's enumeration order,
		/// or null when ResultList is null or empty. With three rows, count runs 1..3 and the last
		/// match is taken at count 3.
		/// </summary>
		public Dictionary<string, string> GetResultByPosition(bool firstPosition)
		{
			Dictionary<string, string> dict = null;
			long count = 0;
			
			if ((ResultList != null) && (ResultList.Count > 0))
			{
				foreach(string key in ResultList.Keys)
				{
					count ++;
					if (firstPosition && (count == 1))
						dict = ResultList[key];
					if (!firstPosition && (count == ResultList.Count))
						dict = ResultList[key];
				}
			}
			
			return dict;
		}
	}
}
