/*
 * Orders ListView items by the text of one sub item column, case-insensitively, for use as a
 * ListView item sorter; SortColumn selects the column and Order the direction.
 */
using System.Collections.Generic;
using System.Windows.Forms;
namespace Belnotor.Applications.Controls
{
    public class ListViewColumnSorter : System.Collections.IComparer
    {
        private int ColumnToSort;
        private System.Windows.Forms.SortOrder OrderOfSort;
        /// <summary>
        /// Built with the parameterless constructor, so it compares with the culture that was
        /// current at construction.
        /// </summary>
        private System.Collections.CaseInsensitiveComparer ObjectCompare;
        public ListViewColumnSorter()
        {
            ColumnToSort = 0;
            OrderOfSort = System.Windows.Forms.SortOrder.None;
            ObjectCompare = new System.Collections.CaseInsensitiveComparer();
        }
        public int Compare(object x, object y)
        {
            int compareResult;
            ListViewItem listviewX;
            ListViewItem listviewY;
            listviewX = (ListViewItem)x;
            listviewY = (ListViewItem)y;
            // Every item needs a sub item at ColumnToSort; texts compare as strings, so "10" comes
            // before "9".
            compareResult = ObjectCompare.Compare(
              listviewX.SubItems[ColumnToSort].Text, listviewY.SubItems[ColumnToSort].Text);
            if (OrderOfSort == System.Windows.Forms.SortOrder.Ascending)
            {
                return compareResult;
            }
            else if (OrderOfSort == System.Windows.Forms.SortOrder.Descending)
            {
                // Descending flips the sign: "apple" against "Banana" is negative when ascending
                // and positive when descending.
                return (-compareResult);
            }
            else
            {
                // None makes every pair equal.
                return 0;
            }
        }
        public int SortColumn
        {
            set
            {
                ColumnToSort = value;
            }
            get
            {
                return ColumnToSort;
            }
        }
        public System.Windows.Forms.SortOrder Order
        {
            set
            {
                OrderOfSort = value;
            }
            get
            {
                return OrderOfSort;
            }
        }
    }
}
