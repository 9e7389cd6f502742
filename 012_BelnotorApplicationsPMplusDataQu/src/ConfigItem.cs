/*
 * Holds one data source's connection settings, its filter texts and an optional field list as
 * plain properties, with no checks of their own.
 */
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.DataQuery
{
    class ConfigItem
    {
        /// <summary>
        /// ConfigData.SaveConfigDataItem treats an Id above zero as an existing row, so the default
        /// -1 makes it append a new row. The four-argument constructor keeps this default.
        /// </summary>
        int m_id = -1;
        int m_dataSource = 0;
        string m_server = string.Empty;
        string m_dataBase = string.Empty;
        string m_table = string.Empty;
        /// <summary>
        /// Stays null until assigned; neither constructor creates it.
        /// </summary>
        List<FieldItem> m_fields = null;
        string m_filterString = string.Empty;
        string m_filterQuery = string.Empty;

        public ConfigItem()
        {
        }

        public ConfigItem(int dataSource, string server, string dataBase, string table)
        {
            m_dataSource = dataSource;
            m_server = server;
            m_dataBase = dataBase;
            m_table = table;            
        }

        public List<FieldItem> Fields
        {
            get { return m_fields; }
            set { m_fields = value; }
        }

        public int Id
        {
            get { return m_id; }
            set { m_id = value; }
        }

        public int DataSource
        {
            get { return m_dataSource; }
            set { m_dataSource = value; }
        }
        public string Server
        {
            get { return m_server; }
            set { m_server = value; }
        }
        public string DataBase
        {
            get { return m_dataBase; }
            set { m_dataBase = value; }
        }
        public string Table
        {
            get { return m_table; }
            set { m_table = value; }
        }
        public string FilterString
        {
            get { return m_filterString; }
            set { m_filterString = value; }
        }
        public string FilterQuery
        {
            get { return m_filterQuery; }
            set { m_filterQuery = value; }
        }
    }
}
