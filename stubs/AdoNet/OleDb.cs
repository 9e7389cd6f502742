// Stands in for the Jet OLE DB provider (System.Data.OleDb: OleDbConnection, OleDbCommand, OleDbDataReader),
// which throws "not implemented" under Mono: the Access file named by "Data Source" is an SQLite file at that
// path, and the Access SQL is handed on to SQLite (see PMplus.AdoNet.BridgeReader.Translate).
using System.Data;
using PMplus.AdoNet;

namespace System.Data.OleDb
{
    public class OleDbConnection : BridgeConnection
    {
        public string ConnectionString { get; set; }

        public OleDbConnection()
        {
        }

        public void Open()
        {
            OpenFile(Value(ConnectionString, "Data Source"));
        }

        /// <summary>Only the "TABLES" collection: the user tables (TABLE_TYPE "TABLE").</summary>
        public DataTable GetSchema(string collectionName)
        {
            return TablesSchema("TABLE");
        }
    }

    public class OleDbCommand
    {
        readonly string m_sql;
        readonly OleDbConnection m_conn;

        public OleDbCommand(string cmdText, OleDbConnection connection)
        {
            m_sql = cmdText;
            m_conn = connection;
        }

        public OleDbDataReader ExecuteReader()
        {
            return new OleDbDataReader(m_conn, m_sql);
        }
    }

    public class OleDbDataReader : BridgeReader
    {
        internal OleDbDataReader(OleDbConnection conn, string sqlText) : base(conn, sqlText)
        {
        }

        /// <summary>The OLE DB type name of the column, from the SQLite declared type.</summary>
        public string GetDataTypeName(int i)
        {
            string t = DeclaredType(i).ToUpperInvariant();
            if (t.Contains("CHAR") || t.Contains("TEXT") || t.Contains("CLOB") || t == string.Empty) return "DBTYPE_WVARCHAR";
            if (t.Contains("DATE") || t.Contains("TIME")) return "DBTYPE_DATE";
            if (t.Contains("BOOL") || t.Contains("BIT")) return "DBTYPE_BOOL";
            if (t.Contains("INT")) return "DBTYPE_I4";
            return "DBTYPE_R8";
        }
    }
}
