/*
 * A ComboBox whose items are rows of a two-column DataTable ("Text" shown, "Value" returned),
 * bound through a DataView that the constructor sets up once. SetResValues refills it: it clears
 * the rows and builds a value-to-text dictionary, either from the semicolon list in ItemValues or,
 * when ItemTags is set, from string resources looked up through Common. It then passes that
 * dictionary to InsertItemsByDictionary, which fills empty texts according to InputType before
 * adding rows. GetValue and SetValue read and write the selection. The bool methods return true on
 * failure and false on success, catching exceptions instead of throwing.
 */
using System;
using System.Collections.Generic;
using System.Resources;
using System.Data;
using System.Windows.Forms;

namespace Belnotor.Applications.Controls
{
    /// <summary>
    /// Форматированный ComboBox
    /// </summary>
    public class ExtendedFormatComboBox : ComboBox, IExtendedControl
    {
        /// <summary>
        /// Created in InitComboDataItems and reused for every refill; rows are cleared and re-added
        /// rather than the table being replaced, so the binding stays intact.
        /// </summary>
        private DataTable m_dt;
        /// <summary>
        /// Chooses how InsertItemsByDictionary turns a key into display text when the text is
        /// empty; All and Text both fall to the branch that shows the key itself.
        /// </summary>
        private ValueType m_inputType = ValueType.All;        //входной тип данных, которым оперируем
        private DataView m_dv = new DataView();                   //датавьюха для комбобокса
        private string m_itemTags = String.Empty;                 //список тэгов строковых ресурсов для загрузки в комбобокс
        private string m_itemValues = String.Empty;               //список значений, для загрузки в комбобокс
        /// <summary>
        /// A resource text equal to this marker becomes an empty value, giving the list a blank
        /// entry.
        /// </summary>
        private string m_itemBlankText = "#";                 //строка по умолчанию для пустотв

        #region PublicMethods

        /// <summary>
        /// Конструктор по умолчанию
        /// </summary>
        public ExtendedFormatComboBox()
        {
            InitComboDataItems();
            // An empty filter lets the view expose every row of the table.
            m_dv.RowFilter = string.Empty;
        }

        /// <summary>
        /// Список тэгов строковых ресурсов для загрузки в комбобокс
        /// </summary>
        public string ItemTags
        {
            get { return m_itemTags; }
            set { m_itemTags = value; }
        }

        /// <summary>
        /// Список значений, для загрузки в комбобокс (задаётся с разделителем ";")
        /// </summary>
        public string ItemValues
        {
            get { return m_itemValues; }
            set { m_itemValues = value; }
        }

        /// <summary>
        /// Строка по умолчанию для пустотв
        /// </summary>
        public string ItemBlankText
        {
            get { return m_itemBlankText; }
            set { m_itemBlankText = value; }
        }

        /// <summary>
        /// Входной тип данных, которым оперируем в комбобоксе
        /// </summary>
        public ValueType InputType
        {
            get { return m_inputType; }
            set { m_inputType = value; }
        }

        /// <summary>
        /// Возвращает значение выбранного элемента
        /// </summary>
        /// <returns></returns>
        public string GetValue()
        {
            // Falls back to the typed or shown text when no bound value is selected.
            var result = Text;

            try
            {
                if(SelectedValue != null)
                   result = SelectedValue.ToString();
            }
            catch
            { }

            return result;
        }

        /// <summary>
        /// Устанавливает SelectedValue
        /// </summary>
        /// <param name="textValue"></param>
        /// <returns></returns>
        public string SetValue(string textValue)
        {
            // The text from before the change is what gets returned.
            var result = Text;

            try
            {
                SelectedValue = textValue;

                // When no row carries textValue, the selection ends with Text empty; writing the
                // raw value back keeps it visible.
                if (Text == string.Empty)
                    Text = textValue;
            }
            catch
            { }

            return result;
        }

        #endregion //PublicMethods

        #region PrivateMethods

        /// <summary>
        /// Инициализация источника данных: таблицы для комбобокса
        /// </summary>
        /// <returns></returns>
        private bool InitComboDataItems()
        {
            var res = false;

            try
            {
                var _dataSet = new DataSet();
                m_dt = new DataTable("Items");

                var dc = new DataColumn("Text", Type.GetType("System.String"));
                m_dt.Columns.Add(dc);

                dc = new DataColumn("Value", Type.GetType("System.String"));
                m_dt.Columns.Add(dc);

                _dataSet.Tables.Add(m_dt);

                // The view must wrap the table before it becomes the DataSource, so rows added
                // later appear in the list.
                m_dv.Table = m_dt;

                DisplayMember = "Text";
                ValueMember = "Value";
                DataSource = m_dv;
            }
            catch
            {
                res = true;
            }

            return res;
        }

        /// <summary>
        /// Удаляет все строки в таблице
        /// </summary>
        /// <returns></returns>
        private bool DeleteAllDataRows()
        {
            var res = false;

            try
            {
                // Select() returns a separate array, so rows can be deleted while iterating it.
                foreach (DataRow it in m_dt.Select())
                    it.Delete();
                // Commits the deletions so the rows leave the table instead of staying marked as
                // deleted.
                m_dt.AcceptChanges();
            }
            catch
            {
                res = true;
            }

            return res;
        }

        /// <summary>
        /// Добавляет строки в таблицу
        /// </summary>
        /// <param name="values"></param>
        /// <returns></returns>
        private bool AddDataRows(Dictionary<string, string> values)
        {
            var res = false;

            try
            {
                // Each dictionary key becomes the row's Value and its entry the row's display
                // Text.
                foreach (var key in values.Keys)
                {
                    var dr = m_dt.NewRow();
                    dr["Text"] = values[key];
                    dr["Value"] = key;
                    m_dt.Rows.Add(dr);
                }
            }
            catch
            {
                res = true;
            }

            return res;
        }

        /// <summary>
        /// Добавляет строки в таблицу по словарю
        /// </summary>
        /// <param name="itemList"></param>
        /// <returns></returns>
        public bool InsertItemsByDictionary(Dictionary<string, string> itemList)
        {
            var result = false;

            try
            {
                var dataList = new Dictionary<string, string>();

                foreach (var item in itemList)
                {
                    var valText = item.Value;
                    // Only empty texts are generated; a non-empty text is kept as given.
                    if (valText == string.Empty)
                    {
                        switch (m_inputType)
                        {
                            case ValueType.Double:
                                // The key is used as a numeric format string for a fixed sample,
                                // so e.g. key "N2" shows this number with two decimals in the
                                // current culture, previewing the format.
                                double num = 1234567.890123456;
                                valText = num.ToString(item.Key);
                                break;
                            case ValueType.Date:
                                // Likewise the key acts as a date format, previewed on the current
                                // time, e.g. "dd.MM.yyyy".
                                valText = DateTime.Now.ToString(item.Key);
                                break;
                            default:
                                valText = item.Key;
                                break;
                        }
                    }
                    dataList.Add(item.Key, valText);
                }

                result = AddDataRows(dataList);
            }
            catch (Exception ex)
            {
                // An invalid format string throws here (FormatException), so the error is shown
                // and nothing from this call is added.
                MessageBox.Show(ex.Message);
                result = true;
            }

            return result;
        }

        /// <summary>
        /// Генерирует список значений
        /// </summary>
        /// <param name="itemValues"></param>
        /// <returns></returns>
        private List<string> GenerateItemList(string itemValues)
        {
            var retCol = new List<string>();

            try
            {
                // An empty string yields an empty list; a null one throws at IndexOf and the
                // method returns null.
                if (itemValues != string.Empty)
                {
                    int i = 0, j = itemValues.IndexOf(";");

                    // Splits on every ";", keeping empty pieces: "a;b;" gives "a", "b" and "".
                    while (j > -1)
                    {
                        retCol.Add(itemValues.Substring(i, j - i));
                        i = j + 1;
                        j = itemValues.IndexOf(";", i);
                    }

                    // The piece after the last separator is always added, even when empty.
                    retCol.Add(itemValues.Substring(i));
                }

            }
            catch
            {
                retCol = null;
            }

            return retCol;
        }

        #endregion //PrivateMethods

        /// <summary>
        /// Менеджер ресурсов
        /// </summary>
        public ResourceManager ResManager
        {
            // Write-only; it sets the shared Common manager, which SetResValues also overwrites
            // with its own argument.
            set { Common.ResManager = value; }
        }

        /// <summary>
        /// Заполняет комбобокс набором значений из строковых ресурсов
        /// </summary>
        /// <param name="resManager"></param>
        /// <returns></returns>
        public bool SetResValues(ResourceManager resManager)
        {
            var res = false;

            try
            {
                var dataItemList = new Dictionary<string, string>();

                // Without tags, ItemValues is read as alternating value;text pairs, e.g.
                // "1;One;2;Two" gives rows with values 1 and 2 shown as One and Two.
                if (m_itemTags == string.Empty)
                {
                    //используем список дефолтных значений
                    var itemList = GenerateItemList(m_itemValues);

                    var isTextItem = true;
                    var currentTextItem = string.Empty;
                    var currentValItem = string.Empty;

                    foreach (var item in itemList)
                    {
                        // The first item of each pair becomes the key and the second its text; a
                        // trailing item without a partner is dropped.
                        if (isTextItem)
                        {
                            currentTextItem = item;
                            currentValItem = string.Empty;
                            isTextItem = false;
                        }
                        else
                        {
                            currentValItem = item;
                            // A repeated value keeps its first text.
                            if (!dataItemList.ContainsKey(currentTextItem))
                                dataItemList.Add(currentTextItem, currentValItem);
                            currentTextItem = String.Empty;
                            isTextItem = true;
                        }
                    }
                }
                else
                {
                    Common.ResManager = resManager;
                    var tags = GenerateItemList(m_itemTags);

                    foreach (var tag in tags)
                    {
                        var resTags = string.Empty;
                        var resValues = string.Empty;
                        // Each tag is resolved through Common into a text/value pair; tags that
                        // resolve to an empty first part are skipped.
                        res = Common.GetRestValueByTag(tag, ref resTags, ref resValues);

                        if (resTags != string.Empty)
                        {
                            if (resTags == m_itemBlankText)
                                resTags = "";

                            if (!dataItemList.ContainsKey(resTags))
                                dataItemList.Add(resTags, resValues);
                        }
                    }
                }

                // Old rows are cleared before the new set goes in, so refilling replaces rather
                // than appends; the returned flag is that of the insert step.
                res = DeleteAllDataRows();
                res = InsertItemsByDictionary(dataItemList);
            }
            catch
            {
                // Reached, for instance, when GenerateItemList returned null and the loop over it
                // throws.
                res = true;
            }

            return res;
        }

        /// <summary>
        /// Входной тип данных
        /// </summary>
        public enum ValueType
        {
            /// <summary>
            /// Вещественное число
            /// </summary>
            Double,
            /// <summary>
            /// Дата
            /// </summary>
            Date,
            /// <summary>
            /// Текст
            /// </summary>
            Text,
            /// <summary>
            /// Любой из перечисленных выше. Используется при выборе входного формата данных (None)
            /// </summary>
            All
        }
    }
}
