/*
 * Plain holder for one data connection: source number, server, database, table, filter texts and a
 * numbered field map. It has no logic of its own.
 */
using System.Collections.Generic;

namespace Belnotor.Applications.PMplus.Data
{
	public class ConnectionItem
	{
		private int m_dataSource;
		/// <summary>
		/// Id and ConfigId start at -1 until assigned.
		/// </summary>
		private int m_id = -1;
		private int m_configId = -1;
		private string m_server = string.Empty;
		private string m_dataBase = string.Empty;
		private string m_table = string.Empty;
		/// <summary>
		/// Starts empty. The setter stores the caller's dictionary itself, so later changes to it
		/// are visible here.
		/// </summary>
		private Dictionary<int, FieldItem> m_fields = new Dictionary<int, FieldItem>();
		private string m_filterString = string.Empty;
		private string m_filterQuery = string.Empty;
		
		public ConnectionItem() { }
	
		/// <summary>
		/// Id, ConfigId, Fields and the filter strings keep their defaults.
		/// </summary>
		public ConnectionItem(int dataSource, string server, string dataBase, string table)
		{
			m_dataSource = dataSource;
			m_server = server;
			m_dataBase = dataBase;
			m_table = table;
		}

		public Dictionary<int, FieldItem> Fields
		{ 
			get {return m_fields;}
			set {m_fields = value;}
		}
		public int Id 
		{ 
			get {return m_id;}
			set {m_id = value;}
		}
		public int ConfigId 
		{ 
			get {return m_configId;}
			set {m_configId = value;}
		}
		public int DataSource 
		{ 
			get {return m_dataSource;}
			set {m_dataSource = value;}
		}
		public string Server
		{ 
			get {return m_server;}
			set {m_server = value;}
		}
		public string DataBase
		{ 
			get {return m_dataBase;}
			set {m_dataBase = value;}
		}
		public string Table
		{ 
			get {return m_table;}
			set {m_table = value;}
		}
		public string FilterString
		{ 
			get {return m_filterString;}
			set {m_filterString = value;}
		}
		public string FilterQuery
		{ 
			get {return m_filterQuery;}
			set {m_filterQuery = value;}
		}
	}
}
