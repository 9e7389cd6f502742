// Stand-in support for the ADO.NET providers that do not run here (the Jet OLE DB provider behind
// System.Data.OleDb, Microsoft SQL Server behind System.Data.SqlClient): opens an SQLite file through
// Mono.Data.Sqlite, lists its tables and hands it the SQL, translated from the Access/SQL Server dialect.
using System;
using System.Data;
using System.Data.Common;
using System.Globalization;
using System.IO;
using System.Text;
using Mono.Data.Sqlite;

namespace PMplus.AdoNet
{
    /// <summary>A connection of a stand-in provider: one SQLite file.</summary>
    public class BridgeConnection
    {
        protected SqliteConnection m_conn = null;

        public ConnectionState State
        {
            get { return m_conn == null ? ConnectionState.Closed : m_conn.State; }
        }

        public void Close()
        {
            if (m_conn != null)
                m_conn.Close();
        }

        internal SqliteConnection Sqlite { get { return m_conn; } }

        protected static string Value(string connectionString, string key)
        {
            var b = new DbConnectionStringBuilder();
            b.ConnectionString = connectionString;
            object v;
            return b.TryGetValue(key, out v) ? v.ToString().Trim() : string.Empty;
        }

        /// <summary>Opens an existing database file; a missing file fails as the real providers do.</summary>
        protected void OpenFile(string path)
        {
            if (!File.Exists(path))
                throw new InvalidOperationException("Die Datenbank '" + path + "' wurde nicht gefunden.");
            m_conn = new SqliteConnection("Data Source=" + path);
            m_conn.Open();
        }

        /// <summary>The user tables in the layout of the providers' "Tables" schema (name in column 2).</summary>
        protected DataTable TablesSchema(string tableType)
        {
            var dt = new DataTable("Tables");
            dt.Columns.Add("TABLE_CATALOG");
            dt.Columns.Add("TABLE_SCHEMA");
            dt.Columns.Add("TABLE_NAME");
            dt.Columns.Add("TABLE_TYPE");
            using (var cmd = new SqliteCommand("SELECT name FROM sqlite_master WHERE type='table' AND name NOT LIKE 'sqlite_%' ORDER BY name", m_conn))
            using (var rd = cmd.ExecuteReader())
            {
                while (rd.Read())
                    dt.Rows.Add(null, null, rd.GetString(0), tableType);
            }
            return dt;
        }
    }

    /// <summary>A data reader of a stand-in provider over SQLite's reader.</summary>
    public class BridgeReader
    {
        protected readonly SqliteDataReader m_rd;

        protected BridgeReader(BridgeConnection conn, string sqlText)
        {
            m_rd = new SqliteCommand(Translate(sqlText), conn.Sqlite).ExecuteReader();
        }

        public int FieldCount { get { return m_rd.FieldCount; } }
        public bool Read() { return m_rd.Read(); }
        public object GetValue(int i) { return m_rd.GetValue(i); }
        public string GetName(int i) { return m_rd.GetName(i); }

        protected string DeclaredType(int i) { return m_rd.GetDataTypeName(i) ?? string.Empty; }

        /// <summary>
        /// Access/SQL Server dialect to SQLite: [name] (with ]] for ]) becomes "name", a Jet date
        /// literal #3/15/2024# becomes '2024-03-15' (with " HH:mm:ss" when it holds a time); text in
        /// '...' is kept as it is.
        /// </summary>
        public static string Translate(string sql)
        {
            var sb = new StringBuilder();
            int i = 0;
            while (i < sql.Length)
            {
                char c = sql[i];
                if (c == '\'')
                {
                    int end = i + 1;
                    while (end < sql.Length && !(sql[end] == '\'' && (end + 1 >= sql.Length || sql[end + 1] != '\'')))
                        end += sql[end] == '\'' ? 2 : 1;
                    sb.Append(sql, i, Math.Min(end + 1, sql.Length) - i);
                    i = end + 1;
                }
                else if (c == '[')
                {
                    var name = new StringBuilder();
                    i++;
                    while (i < sql.Length && !(sql[i] == ']' && (i + 1 >= sql.Length || sql[i + 1] != ']')))
                    {
                        name.Append(sql[i]);
                        i += sql[i] == ']' ? 2 : 1;
                    }
                    sb.Append('"').Append(name.ToString().Replace("\"", "\"\"")).Append('"');
                    i++;
                }
                else if (c == '#' && sql.IndexOf('#', i + 1) > i)
                {
                    int end = sql.IndexOf('#', i + 1);
                    DateTime d = DateTime.Parse(sql.Substring(i + 1, end - i - 1), CultureInfo.InvariantCulture);
                    sb.Append('\'').Append(d.ToString(d.TimeOfDay == TimeSpan.Zero ? "yyyy-MM-dd" : "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)).Append('\'');
                    i = end + 1;
                }
                else
                {
                    sb.Append(c);
                    i++;
                }
            }
            return sb.ToString();
        }
    }
}
