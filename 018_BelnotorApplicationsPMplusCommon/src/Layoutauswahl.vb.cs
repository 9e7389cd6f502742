/*
 * Holds the settings for one list column (visibility, caption, resource tag and width), each
 * stored in a field and exposed through a get/set property with no checks.
 */
using System.Windows.Forms;

namespace Belnotor.Applications.PMplus.Common
{
	/// <summary>
	/// this class provides column properties
	/// </summary>
	public class LayoutColumn
	{
		private bool m_visible = true;
		private string m_caption = string.Empty;
		private string m_tagValue = string.Empty;
		/// <summary>
		/// The parameterless constructor leaves the width at 50, the caption and tag empty, and the
		/// column visible.
		/// </summary>
		private int m_colWidth = 50;

		public LayoutColumn()
		{
			
		}
		/// <summary>
		/// Stores the four values as given, so a null caption or a negative width passes through
		/// unchanged.
		/// </summary>
		public LayoutColumn(bool visible, string caption, string tagValue, int colWidth)
		{
			m_visible = visible;
			m_caption = caption;
			m_tagValue = tagValue;
			m_colWidth = colWidth;
		}

		public bool Visible
		{
			get { return m_visible; }
			set { m_visible = value; }
		}

		public string Caption
		{
			get { return m_caption; }
			set { m_caption = value; }
		}

		public string TagValue
		{
			get { return m_tagValue; }
			set { m_tagValue = value; }
		}

		public int ColWidth
		{
			get { return m_colWidth; }
			set { m_colWidth = value; }
		}
	}
}
