/*
 * Holds one field of a saved query: its parent query id, name and value, its kind, and the type,
 * attribute, linking and operator settings read from the query data file.
 */
namespace Belnotor.Applications.PMplus.DataQuery
{
    class FieldItem
    {
        /// <summary>
        /// Filled from the ExecuteId column of a field row.
        /// </summary>
        int m_id = -1;
        int m_parentId = -1;
        string m_fieldname = string.Empty;
        string m_fieldValue = string.Empty;
        /// <summary>
        /// ConfigData uses 0 for fields whose values are returned and 1 for filter fields.
        /// </summary>
        int m_fieldType = 0;
        string m_dataType = string.Empty;
        /// <summary>
        /// Set only through the five-argument constructor; ConfigData.ReadQueryData does not fill
        /// it.
        /// </summary>
        string m_sqlType = string.Empty;
        string m_attrib = string.Empty;
        /// <summary>
        /// This 0 and the "=" operator below remain when the Linking or Operator column of a field
        /// row is empty.
        /// </summary>
        int m_linking = 0;
        string m_operator = "=";

        public FieldItem()
        {
        }

        public FieldItem(int parentId, string fieldname, int fieldType, string dataType, string sqlType)
        {
            m_parentId = parentId;
            m_fieldname = fieldname;
            m_fieldType = fieldType;
            m_dataType = dataType;
            m_sqlType = sqlType;
        }

        public int Id
        {
            get { return m_id; }
            set { m_id = value; }
        }

        public int ParentId
        {
            get { return m_parentId; }
            set { m_parentId = value; }
        }

        public string Fieldname
        {
            get { return m_fieldname; }
            set { m_fieldname = value; }
        }

        public string FieldValue
        {
            get { return m_fieldValue; }
            set { m_fieldValue = value; }
        }

        public int FieldType
        {
            get { return m_fieldType; }
            set { m_fieldType = value; }
        }

        public string DataType
        {
            get { return m_dataType; }
            set { m_dataType = value; }
        }

        public string SqlType
        {
            get { return m_sqlType; }
            set { m_sqlType = value; }
        }

        public string Attrib
        {
            get { return m_attrib; }
            set { m_attrib = value; }
        }

        public int Linking
        {
            get { return m_linking; }
            set { m_linking = value; }
        }

        public string Operator
        {
            get { return m_operator; }
            set { m_operator = value; }
        }
    }
}
