// Stands in for Microsoft SQL Server (System.Data.SqlClient: SqlConnection, SqlCommand, SqlDataReader;
// System.Data.Sql.SqlDataSourceEnumerator), which is not here: a "server" is a folder on this machine,
// <root>/<server name>, and each database (catalog) of it is an SQLite file <catalog>.db in that folder;
// <root> is $PMPLUS_SQLSERVER_ROOT, else ~/.local/share/PM+/SqlServer. The SQL is handed on to SQLite.
using System.Data;
using System.IO;
using PMplus.AdoNet;

namespace System.Data.SqlClient
{
    public class SqlConnection : BridgeConnection
    {
        readonly string m_server;
        readonly string m_catalog;

        public SqlConnection(string connectionString)
        {
            m_server = Value(connectionString, "Data Source");
            m_catalog = Value(connectionString, "Initial Catalog");
        }

        internal static string Root
        {
            get
            {
                string root = Environment.GetEnvironmentVariable("PMPLUS_SQLSERVER_ROOT");
                if (string.IsNullOrEmpty(root))
                    root = Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "PM+"), "SqlServer");
                return root;
            }
        }

        string ServerFolder
        {
            get { return Path.Combine(Root, m_server.Replace('\\', Path.DirectorySeparatorChar)); }
        }

        /// <summary>Without a catalog the connection only checks that the server is there.</summary>
        public void Open()
        {
            if (m_server == string.Empty || !Directory.Exists(ServerFolder))
                throw new InvalidOperationException("SQL Server '" + m_server + "' wurde nicht gefunden.");
            if (m_catalog != string.Empty)
                OpenFile(Path.Combine(ServerFolder, m_catalog + ".db"));
        }

        /// <summary>"Databases" (database_name) or "Tables" (name in column 2).</summary>
        public DataTable GetSchema(string collectionName)
        {
            if (collectionName != "Databases")
                return TablesSchema("BASE TABLE");
            var dt = new DataTable("Databases");
            dt.Columns.Add("database_name");
            foreach (string f in Directory.GetFiles(ServerFolder, "*.db"))
                dt.Rows.Add(Path.GetFileNameWithoutExtension(f));
            return dt;
        }
    }

    public class SqlCommand
    {
        readonly string m_sql;
        readonly SqlConnection m_conn;

        public SqlCommand(string cmdText, SqlConnection connection)
        {
            m_sql = cmdText;
            m_conn = connection;
        }

        public SqlDataReader ExecuteReader()
        {
            return new SqlDataReader(m_conn, m_sql);
        }
    }

    public class SqlDataReader : BridgeReader
    {
        internal SqlDataReader(SqlConnection conn, string sqlText) : base(conn, sqlText)
        {
        }

        /// <summary>The declared column type, in SQL Server's lower-case names (varchar, datetime, int).</summary>
        public string GetDataTypeName(int i)
        {
            string t = DeclaredType(i).ToLowerInvariant();
            int p = t.IndexOf('(');
            return p > 0 ? t.Substring(0, p) : t;
        }
    }
}

namespace System.Data.Sql
{
    public class SqlDataSourceEnumerator
    {
        public static SqlDataSourceEnumerator Instance { get; } = new SqlDataSourceEnumerator();

        /// <summary>Each server folder under the root is one server with no instance name.</summary>
        public DataTable GetDataSources()
        {
            var dt = new DataTable("SqlDataSources");
            dt.Columns.Add("ServerName");
            dt.Columns.Add("InstanceName");
            if (Directory.Exists(SqlClient.SqlConnection.Root))
                foreach (string d in Directory.GetDirectories(SqlClient.SqlConnection.Root))
                    dt.Rows.Add(Path.GetFileName(d), string.Empty);
            return dt;
        }
    }
}
