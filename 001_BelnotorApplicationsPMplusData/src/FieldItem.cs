/*
 * Holds one field's settings as a plain mutable object: its name and value, a numeric field type,
 * data-type and SQL-type strings, an attribute string, a linking number and an operator string.
 * Every property is a direct get/set over its backing field, with no checks, so null or any other
 * value is stored as given.
 */
namespace Belnotor.Applications.PMplus.Data
{
    public class FieldItem
    {
        /// <summary>
        /// Starts at -1, and neither constructor sets it, so it stays -1 until Id is assigned.
        /// </summary>
        private int m_id = -1;
        private int m_parentId = -1;
        private string m_fieldname = string.Empty;
        private string m_fieldValue = string.Empty;
        private int m_fieldType = 0;
        private string m_dataType = string.Empty;
        private string m_sqlType = string.Empty;
        private string m_attrib = string.Empty;
        private int m_linking = 0;
        /// <summary>
        /// Defaults to "=" under both constructors; only the Operator setter changes it.
        /// </summary>
        private string m_operator = "=";
        /// <summary>
        /// Leaves every field at its initializer: both ids -1, strings empty, FieldType and Linking
        /// 0, Operator "=".
        /// </summary>
        public FieldItem() { }
        /// <summary>
        /// Sets only the parent id, name, field type and the two type strings. Id stays -1,
        /// FieldValue and Attrib stay empty, Linking stays 0 and Operator stays "=".
        /// </summary>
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
