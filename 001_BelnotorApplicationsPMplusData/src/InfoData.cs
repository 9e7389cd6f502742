/*
 * Keeps an id and a date in a DataTable named "InfoSetting" and stores it as
 * PMplusInfoSetting.xml. ReadSettingsXml loads the table and copies its row back into the fields.
 * AddInfoDateToDataTable puts the fields into the table, and WriteSettingsXml saves it with its
 * schema. Url, InfoType and Version are kept only in memory. Each bool method returns true when it
 * caught an exception.
 */
using System;
using System.Data;
using System.IO;

namespace Belnotor.Applications.PMplus.Data
{
    public class InfoData
    {
        private string m_id = string.Empty;
        private string m_url = string.Empty;
        private string m_description = string.Empty;
        /// <summary>
        /// The date starts at the moment the object is constructed.
        /// </summary>
        private DateTime m_infoDate = DateTime.Now;
        private string m_infoType = string.Empty;
        private string m_version = string.Empty;
        private DataTable m_dt;

        private string m_infoDataFile = string.Empty;
        public DataTable Dt
        {
            get { return m_dt; }
            set { m_dt = value; }
        }

        public string Id
        {
            get { return m_id; }
            set { m_id = value; }
        }

        public DateTime InfoDate
        {
            get { return m_infoDate; }
            set { m_infoDate = value; }
        }
        public string Url
        {
            get { return m_url; }
            set { m_url = value; }
        }

        public string InfoType
        {
            get { return m_infoType; }
            set { m_infoType = value; }
        }

        public string Version
        {
            get { return m_version; }
            set { m_version = value; }
        }


        /// <summary>
        /// Builds the path only once and caches it. If building it throws, the name stays empty:
        /// ReadSettingsXml then finds no file and returns false, while WriteSettingsXml fails in
        /// WriteXml and returns true.
        /// </summary>
        private bool GetInfoDataFilename()
        {
            bool retVal = false;
            try
            {
                if (m_infoDataFile == string.Empty)
                {
                    string progDir = Common.GenerateProgramDataPath(0);
                    m_infoDataFile = Path.Combine(progDir, "PMplusInfoSetting.xml");
                }
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }

        public bool ReadSettingsXml()
        {
            bool retVal = false;
            try
            {
                GetInfoDataFilename();
                // With no file, the table and the fields are left unchanged and the method returns
                // false.
                if (File.Exists(m_infoDataFile))
                {
                    // A new table replaces any existing one. The schema saved by WriteSettingsXml
                    // lets ReadXml rebuild the Id and InfoDate columns with their types.
                    m_dt = new DataTable("InfoSetting");
                    m_dt.ReadXml(m_infoDataFile);
                    // The result reflects only the copy into the fields, because a load failure
                    // would already have jumped to the catch.
                    retVal = GetInfoDatefromDataTable();
                }
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }

        public bool WriteSettingsXml()
        {
            bool retVal = false;

            try
            {
                // With no table nothing is written and the result is false, so
                // AddInfoDateToDataTable or ReadSettingsXml has to run first.
                if (m_dt != null)
                {
                    GetInfoDataFilename();
                    m_dt.WriteXml(m_infoDataFile, XmlWriteMode.WriteSchema);
                }
            }
            catch
            {
                retVal = true;
            }

            return retVal;
        }

        /// <summary>
        /// Creates the two-column table on first use. Passing true for clearRows keeps a single
        /// row, while false appends, and GetInfoDatefromDataTable then takes the last row.
        /// AcceptChanges marks the rows unchanged.
        /// </summary>
        public bool AddInfoDateToDataTable(bool clearRows)
        {
            bool retVal = false;

            try
            {
                if (m_dt == null)
                {
                    m_dt = new DataTable("InfoSetting");
                    m_dt.Columns.Add("Id", typeof(System.String));
                    m_dt.Columns.Add("InfoDate", typeof(System.DateTime));
                }

                if (clearRows)
                    m_dt.Rows.Clear();
                m_dt.Rows.Add(new object[] { m_id, m_infoDate});
                m_dt.AcceptChanges();
            }
            catch
            {
                retVal = true;
            }

            return retVal;
        }

        public bool GetInfoDatefromDataTable()
        {
            bool retVal = false;
            try
            {
                // The id is cleared first, so with no table or no rows it ends empty while the
                // date keeps its previous value.
                m_id = string.Empty;

                if (m_dt != null)
                {
                    // With several rows each one overwrites the fields, so the last row wins.
                    foreach (DataRow dRow in m_dt.Rows)
                    {
                        m_id = dRow["Id"].ToString();
                        // A cell that cannot convert to a date throws. The method then returns
                        // true, with m_id already taken from that row.
                        m_infoDate = Convert.ToDateTime(dRow["InfoDate"]);
                    }
                }
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }
    }
}
