using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.IO;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Data;

namespace Belnotor.Applications.PMplus.DbToXML
{
    /// <summary>
    /// Converts the PM+ definition database (Access file) into the XML definition file that the Data
    /// library reads (PMplusDefDs): every table of PMplusDefDs found in the database is copied column by
    /// column; the Version table gets DbVersion when the database has none.
    /// </summary>
    class CDatabase
    {
        public string DbVersion = string.Empty;

        /// <summary>
        /// Returns true on error. The bar moves one step for the opened database and one per table.
        /// </summary>
        public bool ImportMdbDb(string mdbFile, string xmlFile, ProgressBar progressBar)
        {
            bool err = false;
            OleDbConnection conn = new OleDbConnection();
            try
            {
                conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + mdbFile;
                conn.Open();
                progressBar.PerformStep();

                List<string> mdbTables = new List<string>();
                foreach (DataRow rw in conn.GetSchema("TABLES").Rows)
                    mdbTables.Add(rw[2].ToString());

                PMplusDefDs ds = new PMplusDefDs();
                // Rows come table by table, so a reference may arrive before the row it points at.
                ds.EnforceConstraints = false;
                foreach (DataTable dt in ds.Tables)
                {
                    if (mdbTables.Contains(dt.TableName))
                    {
                        OleDbDataReader rd = new OleDbCommand("SELECT * FROM [" + dt.TableName + "]", conn).ExecuteReader();
                        while (rd.Read())
                        {
                            DataRow dr = dt.NewRow();
                            for (int i = 0; i < rd.FieldCount; i++)
                            {
                                if (dt.Columns.Contains(rd.GetName(i)) && !DBNull.Value.Equals(rd.GetValue(i)))
                                    dr[rd.GetName(i)] = rd.GetValue(i);
                            }
                            dt.Rows.Add(dr);
                        }
                    }
                    progressBar.PerformStep();
                }
                if (ds.Version.Count == 0)
                    ds.Version.AddVersionRow(DbVersion);
                ds.AcceptChanges();
                ds.WriteXml(xmlFile);
                progressBar.Value = progressBar.Maximum;
            }
            catch
            {
                err = true;
            }
            conn.Close();
            return err;
        }

        /// <summary>
        /// Test read of the definition file the form proposes ({AppData}/PM+/&lt;Major.Minor&gt;/DefData/PMplusDefMdb.xml):
        /// shows the number of rows of each table.
        /// </summary>
        public void LoadXML()
        {
            Version v = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version;
            string xmlFile = Path.Combine(Path.Combine(Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                                          "PM+"), v.Major + "." + v.Minor), "DefData"), "PMplusDefMdb.xml");
            string info = xmlFile + "\n";
            try
            {
                PMplusDefDs ds = new PMplusDefDs();
                ds.ReadXml(xmlFile);
                foreach (DataTable dt in ds.Tables)
                    info += "\n" + dt.TableName + ": " + dt.Rows.Count;
            }
            catch (Exception ex)
            {
                info += ex.Message;
            }
            MessageBox.Show(info, "PM+-Definitionen", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }
    }
}
