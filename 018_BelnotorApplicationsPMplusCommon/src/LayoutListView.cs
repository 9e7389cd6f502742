using System;
using System.Collections.Generic;
using System.Windows.Forms;


using Belnotor.Applications.Controls;

namespace Belnotor.Applications.PMplus.Common
{
	/// <summary>
	/// List view for the selection of layouts.
	/// </summary>
	public class LayoutListView : ExtendedListView
	{
		private Dictionary<string, LayoutItem> m_layoutList = null;
		
		private bool m_dblClickSelection = false;
		private bool m_showSize = true;
		private Button m_selectButton = null;
		
		private bool m_showAlignment = true;
		private bool m_showPlotter = true;
		private bool m_showPlotStyle = true;
		
		private string m_tagLandscape = string.Empty;
		private string m_tagPortrait = string.Empty;
		
		private string m_textLandscape = string.Empty;
		private string m_textPortrait = string.Empty;
		
		private string m_valueLandscape = "1";
		private string m_valuePortrait = "0";

		#region m_cmsLayouts - ContextMenuStrip

		private ContextMenuStrip m_cmsLayouts;
		#endregion
		
		#region m_cmdSelectAll - ToolStripMenuItem

		private ToolStripMenuItem m_cmdSelectAll;
		#endregion
		
		#region m_cmdReverseSelection - ToolStripMenuItem

		private ToolStripMenuItem m_cmdReverseSelection;
		#endregion
		
		#region m_colDesignation - ColumnHeader

		private ColumnHeader m_colDesignation;
		#endregion
		
		#region m_colSize - ColumnHeader

		private ColumnHeader m_colSize;
		#endregion
		
		#region m_colAlignment - ColumnHeader

		private ColumnHeader m_colAlignment;
		#endregion
		
		#region m_colPlotter - ColumnHeader

		private ColumnHeader m_colPlotter;
		#endregion
		
		#region m_colPlotStyle - ColumnHeader

		private ColumnHeader m_colPlotStyle;
		#endregion

		// class constructor
		public LayoutListView()
		{
			InitializeComponent();

			#region Eigenschaften

			SetDefaultProperties();
			#endregion
		}
		
		public LayoutListView(Dictionary<string, LayoutItem> layoutList, bool sortItems)
		{
			InitializeComponent();

			#region Eigenschaften

			SetDefaultProperties();
			
			// The caller's dictionary is kept by reference, not copied, and the list is filled at
			// once with all five columns visible. Alignment captions are still empty at this
			// point, so raw alignment values are shown.
			m_layoutList = layoutList;
			
			FillLayoutList(sortItems);
			
			#endregion
		}
		
		public LayoutListView(Dictionary<string, LayoutItem> layoutList, Dictionary<string, LayoutColumn> layoutCols, bool sortItems)
		{
			InitializeComponent();
			
			#region Eigenschaften

			SetDefaultProperties();
			
			m_layoutList = layoutList;
			
			FillLayoutList(sortItems);
			#endregion
		}

		// set default properites
		private void SetDefaultProperties()
		{
			// The check boxes carry the layout selection, while the single row highlight has no
			// meaning for the result.
			this.CheckBoxes = true;
			this.View = View.Details;
			this.MultiSelect = false;
			this.LabelEdit = false;
		}

		#region Windows Designer Code

		private void InitializeComponent()
		{
			#region Listenlayout

			m_colDesignation = new ColumnHeader();
			m_colSize = new ColumnHeader();
			m_colAlignment = new ColumnHeader();
			m_colPlotter = new ColumnHeader();
			m_colPlotStyle = new ColumnHeader();
			
			this.Columns.AddRange(new ColumnHeader[] {
						m_colDesignation,
						m_colSize,
						m_colAlignment,
						m_colPlotter,
						m_colPlotStyle
			});
			
			m_colDesignation.Tag = "1";
			m_colSize.Tag = "2";
			m_colAlignment.Tag = "3";
			m_colPlotter.Tag = "4";
			m_colPlotStyle.Tag = "5";
			
			m_colDesignation.Width = 100;
			m_colSize.Width = 80;
			m_colAlignment.Width = 80;
			m_colPlotter.Width = 80;
			m_colPlotStyle.Width = 80;
			
			m_colDesignation.Name = "colDesignation";
			m_colSize.Name = "colSize";
			m_colAlignment.Name = "colAlignment";
			m_colPlotter.Name = "colPlotter";
			m_colPlotStyle.Name = "colPlotStyle";
			#endregion
			#region Kontextmenü
			
			m_cmsLayouts = new ContextMenuStrip();
			m_cmdSelectAll = new ToolStripMenuItem();
			m_cmdReverseSelection = new ToolStripMenuItem();

			m_cmsLayouts.SuspendLayout();
			this.SuspendLayout();
			
			this.m_cmsLayouts.Items.AddRange(new ToolStripItem[] {
						this.m_cmdSelectAll,
						this.m_cmdReverseSelection
			});
			this.m_cmsLayouts.Name = "cmsLayouts";
			this.m_cmsLayouts.ShowImageMargin = false;
			this.m_cmsLayouts.Size = new System.Drawing.Size(152, 70);

			this.m_cmdSelectAll.Name = "cmdSelectAll";
			this.m_cmdSelectAll.Size = new System.Drawing.Size(151, 22);
			this.m_cmdSelectAll.Tag = "8505";
			this.m_cmdSelectAll.Text = "Alle auswählen";
			this.m_cmdSelectAll.Click += new System.EventHandler(this.cmdSelectAll_Click);
			
			this.m_cmdReverseSelection.Name = "cmdReverseSelection";
			this.m_cmdReverseSelection.Size = new System.Drawing.Size(151, 22);
			this.m_cmdReverseSelection.Tag = "8506";
			this.m_cmdReverseSelection.Text = "Auswahl umkehren";
			this.m_cmdReverseSelection.Click += new System.EventHandler(this.cmdReverseSelection_Click);

			this.m_cmsLayouts.ResumeLayout(false);
			this.ResumeLayout(false);
			
			#endregion
		}
		#endregion

		#region Eigenschaftsprozeduren

		/// <summary>
		/// Set or retrieve the value for the show columns size property.
		/// </summary>
		/// <value><b>True</b> to show size column else <b>False</b></value>
		/// <returns><b>Boolean</b></returns>
		public bool ShowSize
		{
			get
			{
				return m_showSize;
			}
			set
			{
				m_showSize = value;
				
				this.ShowColumns();
			}
		}
		/// <summary>
		/// Set or retrieve the value for the show columns alignment property.
		/// </summary>
		/// <value><b>True</b> to show alignment column else <b>False</b></value>
		/// <returns><b>Boolean</b></returns>
		public bool ShowAlignment
		{
			get
			{
				return m_showAlignment;
			}
			set
			{
				m_showAlignment = value;
				
				this.ShowColumns();
			}
		}
		
		/// <summary>
		/// Set or retrieve the value for the show columns plotter property.
		/// </summary>
		/// <value><b>True</b> to show plotter column else <b>False</b></value>
		/// <returns><b>Boolean</b></returns>
		public bool ShowPlotter
		{
			get
			{
				return m_showPlotter;
			}
			set
			{
				m_showPlotter = value;
				
				this.ShowColumns();
			}
		}
		/// <summary>
		/// Set or retrieve the value for the show columns plotstyle property.
		/// </summary>
		/// <value><b>True</b> to show plotstyle column else <b>False</b></value>
		/// <returns><b>Boolean</b></returns>
		public bool ShowPlotStyle
		{
			get
			{
				return m_showPlotStyle;
			}
			set
			{
				m_showPlotStyle = value;
				
				this.ShowColumns();
			}
		}

		private void ShowColumns()
		{
			// The columns are rebuilt in a fixed order with the designation always first. Rows
			// already in the list keep their old sub-items.
			this.Columns.Clear();
			
			this.Columns.Add(m_colDesignation);
			
			if (m_showSize)
			{
				this.Columns.Add(m_colSize);
			}
			
			if (m_showAlignment)
			{
				this.Columns.Add(m_colAlignment);
			}
			
			if (m_showPlotter)
			{
				this.Columns.Add(m_colPlotter);
			}
			
			if (m_showPlotStyle)
			{
				this.Columns.Add(m_colPlotStyle);
			}
		}

		/// <summary>
		/// Set or retrieve the value for the resource tag for column designation property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagDesignation
		{
			get
			{
				// If the tag was set to null, the getter throws because ToString is called on it.
				// The other Tag getters behave the same way.
				return m_colDesignation.Tag.ToString();
			}
			set
			{
				m_colDesignation.Tag = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the resource tag for column size property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagSize
		{
			get
			{
				return m_colSize.Tag.ToString();
			}
			set
			{
				m_colSize.Tag = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the resource tag for column alignment property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagAlignment
		{
			get
			{
				return m_colAlignment.Tag.ToString();
			}
			set
			{
				m_colAlignment.Tag = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the resource tag for column plotter property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagPlotter
		{
			get
			{
				return m_colPlotter.Tag.ToString();
			}
			set
			{
				m_colPlotter.Tag = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the resource tag for column plotstyle property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagPlotStyle
		{
			get
			{
				return m_colPlotStyle.Tag.ToString();
			}
			set
			{
				m_colPlotStyle.Tag = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the resource tag for landscape value property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagLandscape
		{
			get
			{
				return m_tagLandscape;
			}
			set
			{
				m_tagLandscape = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the resource tag for portrait value property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagPortrait
		{
			get
			{
				return m_tagPortrait;
			}
			set
			{
				m_tagPortrait = value;
			}
		}

		/// <summary>
		/// Set or retrieve the alignment value that stands for landscape.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ValueLandscape
		{
			get
			{
				return m_valueLandscape;
			}
			set
			{
				m_valueLandscape = value;
			}
		}
		/// <summary>
		/// Set or retrieve the alignment value that stands for portrait.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ValuePortrait
		{
			get
			{
				return m_valuePortrait;
			}
			set
			{
				m_valuePortrait = value;
			}
		}
		
		/// <summary>
		/// Set or retrieve the value for the caption landscape property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TextLandscape
		{
			get
			{
				return m_textLandscape;
			}
			set
			{
				m_textLandscape = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the caption portrait property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TextPortrait
		{
			get
			{
				return m_textPortrait;
			}
			set
			{
				m_textPortrait = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the caption designation property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string CaptionDesignation
		{
			get
			{
				return m_colDesignation.Text;
			}
			set
			{
				m_colDesignation.Text = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the caption size property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string CaptionSize
		{
			get
			{
				return m_colSize.Text;
			}
			set
			{
				m_colSize.Text = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the caption alignment property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string CaptionAlignment
		{
			get
			{
				return m_colAlignment.Text;
			}
			set
			{
				m_colAlignment.Text = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the caption plotter property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string CaptionPlotter
		{
			get
			{
				return m_colPlotter.Text;
			}
			set
			{
				m_colPlotter.Text = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the caption plotstyle property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string CaptionPlotStyle
		{
			get
			{
				return m_colPlotStyle.Text;
			}
			set
			{
				m_colPlotStyle.Text = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the column width designation property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int WidthDesignation
		{
			get
			{
				return m_colDesignation.Width;
			}
			set
			{
				m_colDesignation.Width = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column width size property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int WidthSize
		{
			get
			{
				return m_colSize.Width;
			}
			set
			{
				m_colSize.Width = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column width alignment property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int WidthAlignment
		{
			get
			{
				return m_colAlignment.Width;
			}
			set
			{
				m_colAlignment.Width = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column width plotter property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int WidthPlotter
		{
			get
			{
				return m_colPlotter.Width;
			}
			set
			{
				m_colPlotter.Width = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column width plotstyle property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int WidthPlotStyle
		{
			get
			{
				return m_colPlotStyle.Width;
			}
			set
			{
				m_colPlotStyle.Width = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the column display index designation property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int DisplayIndexDesignation
		{
			get
			{
				return m_colDesignation.DisplayIndex;
			}
			set
			{
				m_colDesignation.DisplayIndex = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column display index size property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int DisplayIndexSize
		{
			get
			{
				return m_colSize.DisplayIndex;
			}
			set
			{
				m_colSize.DisplayIndex = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column display index alignment property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int DisplayIndexAlignment
		{
			get
			{
				return m_colAlignment.DisplayIndex;
			}
			set
			{
				m_colAlignment.DisplayIndex = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column display index plotter property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int DisplayIndexPlotter
		{
			get
			{
				return m_colPlotter.DisplayIndex;
			}
			set
			{
				m_colPlotter.DisplayIndex = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the column display index plotstyle property.
		/// </summary>
		/// <value><b>Integer</b></value>
		/// <returns><b>Integer</b></returns>
		public int DisplayIndexPlotStyle
		{
			get
			{
				return m_colPlotStyle.DisplayIndex;
			}
			set
			{
				m_colPlotStyle.DisplayIndex = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the text alignment designation property.
		/// </summary>
		/// <value><b>HorizontalAlignment</b></value>
		/// <returns><b>HorizontalAlignment</b></returns>
		public HorizontalAlignment TextAlignDesignation
		{
			get
			{
				return m_colDesignation.TextAlign;
			}
			set
			{
				m_colDesignation.TextAlign = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the text alignment size property.
		/// </summary>
		/// <value><b>HorizontalAlignment</b></value>
		/// <returns><b>HorizontalAlignment</b></returns>
		public HorizontalAlignment TextAlignSize
		{
			get
			{
				return m_colSize.TextAlign;
			}
			set
			{
				m_colSize.TextAlign = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the text alignment alignment property.
		/// </summary>
		/// <value><b>HorizontalAlignment</b></value>
		/// <returns><b>HorizontalAlignment</b></returns>
		public HorizontalAlignment TextAlignAlignment
		{
			get
			{
				return m_colAlignment.TextAlign;
			}
			set
			{
				m_colAlignment.TextAlign = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the text alignment plotter property.
		/// </summary>
		/// <value><b>HorizontalAlignment</b></value>
		/// <returns><b>HorizontalAlignment</b></returns>
		public HorizontalAlignment TextAlignPlotter
		{
			get
			{
				return m_colPlotter.TextAlign;
			}
			set
			{
				m_colPlotter.TextAlign = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the text alignment plotstyle property.
		/// </summary>
		/// <value><b>HorizontalAlignment</b></value>
		/// <returns><b>HorizontalAlignment</b></returns>
		public HorizontalAlignment TextAlignPlotStyle
		{
			get
			{
				return m_colPlotStyle.TextAlign;
			}
			set
			{
				m_colPlotStyle.TextAlign = value;
			}
		}

		/// <summary>
		/// Set or retrieve the value for the image key designation property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ImageKeyDesignation
		{
			get
			{
				return m_colDesignation.ImageKey;
			}
			set
			{
				m_colDesignation.ImageKey = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the image key size property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ImageKeySize
		{
			get
			{
				return m_colSize.ImageKey;
			}
			set
			{
				m_colSize.ImageKey = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the image key alignment property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ImageKeyAlignment
		{
			get
			{
				return m_colAlignment.ImageKey;
			}
			set
			{
				m_colAlignment.ImageKey = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the image key plotter property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ImageKeyPlotter
		{
			get
			{
				return m_colPlotter.ImageKey;
			}
			set
			{
				m_colPlotter.ImageKey = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the image key plotstyle property.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string ImageKeyPlotStyle
		{
			get
			{
				return m_colPlotStyle.ImageKey;
			}
			set
			{
				m_colPlotStyle.ImageKey = value;
			}
		}

		// set or retrieve the value for the LayoutList property
		public Dictionary<string, LayoutItem> LayoutList
		{
			get { return m_layoutList; }

			set { m_layoutList = value; }
		}
		
		// set or retrieve the value for the SelectedButton property
		public Button SelectedButton
		{
			get { return m_selectButton; }

			set { m_selectButton = value; }
		}

		// set or retrieve the value for the DblclickSelection property
		public bool DblClickSelection
		{
			get { return m_dblClickSelection; }

			set { m_dblClickSelection = value; }
		}

		/// <summary>
		/// Set or retrieve the value for the contextmenu resource tag property select all.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagMenuSelectAll
		{
			get
			{
				return m_cmdSelectAll.Tag.ToString();
			}
			set
			{
				m_cmdSelectAll.Tag = value;
			}
		}
		/// <summary>
		/// Set or retrieve the value for the contextmenu resource tag property reverse selection.
		/// </summary>
		/// <value><b>String</b></value>
		/// <returns><b>String</b></returns>
		public string TagMenuReverseSelection
		{
			get
			{
				return m_cmdReverseSelection.Tag.ToString();
			}
			set
			{
				m_cmdReverseSelection.Tag = value;
			}
		}
		#endregion
		#region Funktions- und Prozedurdefinitionen

		// add layout items from dictionary for display
		public bool AddLayoutItems (Dictionary<string, List<string>> layoutDetailList)
		{
			bool blnError = false;

			try
			{
				// This replaces any existing entries rather than merging with them. The display is
				// not refreshed; FillLayoutList must run afterwards.
				m_layoutList = new Dictionary<string, LayoutItem>();
				
				foreach (string key in layoutDetailList.Keys)
				{
					if (m_layoutList.ContainsKey(key) == false)
					{
						var itemValues = layoutDetailList[key];
						
						LayoutItem newItem = new LayoutItem();
						
						int index = 0;
						
						// Values map by position: 0 designation, 1 size, 2 alignment, 3 plotter, 4
						// plot style. Entries beyond five are ignored, and a shorter list leaves
						// the remaining fields as the LayoutItem constructor set them.
						foreach (string item in itemValues)
						{
							switch (index)
							{
								case 0:
									newItem.Designation = item;
									
									break;
								case 1:
									newItem.Size = item;
									
									break;
								case 2:
									newItem.Alignment = item;
									
									break;
								case 3:
									newItem.Plotter = item;
									
									break;
								case 4:
									newItem.Plotstyle = item;
									
									break;
							}
							
							index++;
						}
						
						m_layoutList.Add(key, newItem);
					}
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}

		// add a single layout item for display
		public bool AddLayoutItem(string layoutKey, string layoutHandle, string layoutDesignation, string layoutSize, string alignment, string plotter, string plotstyle, bool layoutSelect)
		{
			bool blnError = false;

			try
			{
				// The dictionary is created on first use, and this adds to existing entries
				// instead of replacing them as the List-based AddLayoutItems does.
				if (m_layoutList == null)
				{
					m_layoutList = new Dictionary<string, LayoutItem>();
				}
				
				// A duplicate key is skipped silently and still returns false. All these methods
				// return true on failure, not on success.
				if (m_layoutList.ContainsKey(layoutKey) == false)
				{
					// add layout item to the dictionary
					LayoutItem LayoutInfo = new LayoutItem(layoutDesignation, layoutHandle,  layoutSize,
					                                                                 alignment, plotter, plotstyle, layoutSelect);

					m_layoutList.Add(layoutKey, LayoutInfo);
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}
		
		public bool AddLayoutItem(string layoutKey, string layoutHandle, string layoutDesignation, bool layoutSelect)
		{
			return AddLayoutItem(layoutKey, layoutHandle, layoutDesignation, string.Empty, string.Empty, string.Empty, string.Empty, layoutSelect);
		}
		public bool AddLayoutItem(string layoutValue)
		{
			var blnError = false;

			try
			{
				// The same string serves as key and designation, the handle stays empty, and the
				// item starts unchecked.
				blnError = AddLayoutItem(layoutValue, string.Empty, layoutValue, false);
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}

		
		public bool AddLayoutItems(Dictionary<string,  string> layoutValues)
		{
			bool blnError = false;
			
			try
			{
				foreach (string key in layoutValues.Keys)
				{
					string val = layoutValues[key];
					
					// The key doubles as the handle, and the dictionary value becomes the
					// displayed designation.
					if (this.AddLayoutItem(key, key, val,  false))
					{
						// A failure marks the result but does not stop the loop, so the remaining
						// items are still added.
						blnError = true;
					}
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}
		
		public bool AddLayoutItems(List<string> layoutValues)
		{
			bool blnError = false;
			
			try
			{
				foreach (string key in layoutValues)
				{
					// The handle stays empty here, unlike the dictionary overload, which passes
					// the key as the handle.
					if (this.AddLayoutItem(key, string.Empty, key, false))
					{
						blnError = true;
					}
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}
		// fill layout list with dictionary items
		public bool FillLayoutList(bool sortItems)
		{
			bool blnError = false;

			try
			{
				// delete sorting
				this.DeleteSorting();
				
				// clear list
				this.Items.Clear();
				
				this.Sorting = SortOrder.None;

				// fill list
				if (m_layoutList != null)
				{
					ListViewItem item;
					foreach (string key in m_layoutList.Keys)
					{
						LayoutItem layoutInfo = m_layoutList[key];
						
						// add item
						item = this.Items.Add(layoutInfo.Designation);
						
						// add sub items
						foreach (ColumnHeader c in Columns)
						{
							// Sub-items are added in the order of the columns present at fill
							// time, so Show* flags must be set before filling. The designation
							// column needs no case because it is the item text itself.
							switch (c.Name)
							{
								case "colSize":
									
									item.SubItems.Add(layoutInfo.Size);
									
									break;
								case "colAlignment":
									
									string alignment = layoutInfo.Alignment;
                                    
									// A stored alignment is replaced by its caption only when both
									// the value and the caption are non-empty. With the default
									// values "1"/"0" and empty captions, the raw "1" or "0" is
									// shown. With TextLandscape "Quer", an Alignment of "1" shows
									// "Quer". The landscape test runs first, and the portrait test
									// then sees its result.
									if (m_valueLandscape != string.Empty && m_textLandscape != string.Empty && m_valueLandscape == alignment)
									{
										alignment = m_textLandscape;
									}
									if (m_valuePortrait != string.Empty && m_textPortrait != string.Empty && m_valuePortrait == alignment)
									{
										alignment = m_textPortrait;
									}
                                    
									item.SubItems.Add(alignment);
									
									break;
								case "colPlotter":
									
									item.SubItems.Add(layoutInfo.Plotter);
									
									break;
								case "colPlotStyle":
									
									item.SubItems.Add(layoutInfo.Plotstyle);
									
									break;
							}
						}
						
						// key value
						item.Name = key;
						
						// selection
						item.Checked = layoutInfo.Select;
					}
				}
				
				// An empty list gets no context menu, so select all and invert are offered only
				// when there are rows.
				if (this.Items.Count > 0)
				{
					this.ContextMenuStrip = m_cmsLayouts;
				}
                
				//Set the sort order
				if (sortItems)
				{
					// Only one of the two runs: a sorted fill relies on SortByColumnIndex, an
					// unsorted one calls AddStripColor directly.
					this.SortByColumnIndex(0, SortOrder.Ascending);
				}
				else
				{
					// strip the back color
					this.AddStripColor();
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}

		// retrieve the selected layouts
		public bool GetSelectedLayouts()
		{
			bool blnError = false;

			try
			{
				// Rows whose Name is not a key in the dictionary are ignored. When no dictionary
				// is set, the exception is caught and true is returned.
				foreach (ListViewItem item in this.Items)
				{
					// check if the given layout is in the collection
					if (m_layoutList.ContainsKey(item.Name))
					{
						// set select state
						m_layoutList[item.Name].Select = item.Checked;
					}
				}
			}
			catch
			{
				blnError = true;
			}

			return blnError;
		}
		
		// retrieve the selected layouts
		public List<string> GetSelectedLayoutRefs()
		{
			// Keys are returned in display order. If nothing is checked the list is empty, and it
			// is null only when enumeration failed.
			var retVal = new List<string>();
			
			try
			{
				foreach (ListViewItem item in this.Items)
				{
					// check if the given layout is checked
					if (item.Checked)
					{
						// add the layout key
						retVal.Add(item.Name);
					}
				}
			}
			catch
			{
				// Null signals failure, unlike the other methods, which return a bool.
				retVal = null;
			}

			return retVal;
		}
		#endregion

		#region Ereignisse

		// ItemCheckBox clicked
		protected override void  OnItemChecked(ItemCheckedEventArgs e)
		{
			base.OnItemChecked(e);
			
			if (m_selectButton != null)
			{
				// The accept button is enabled only while at least one row is checked. Select all
				// and invert raise ItemChecked per row, so the button follows those commands too.
				if (CheckedItems.Count > 0)
				{
					m_selectButton.Enabled = true;
				}
				else
				{
					m_selectButton.Enabled = false;
				}
			}
		}
		
		// Double click an item of the list
		protected override void OnDoubleClick(EventArgs e)
		{
			base.OnDoubleClick(e);
			
			if (m_dblClickSelection)
			{
				// The check states are committed to the dictionary before the form closes, so
				// double-click acceptance gives the same result as an explicit accept.
				GetSelectedLayouts();
				
				Form form = FindForm();
				
				if (form != null)
				{
					form.Close();
				}
			}
		}

		private void cmdSelectAll_Click(object sender, EventArgs e)
		{
			foreach (ListViewItem item in this.Items)
			{
				item.Checked = true;
			}
		}
		
		private void cmdReverseSelection_Click(object sender, EventArgs e)
		{
			// Every row is toggled, and each change raises ItemChecked.
			foreach (ListViewItem item in this.Items)
			{
				if (item.Checked)
				{
					item.Checked = false;
				}
				else
				{
					item.Checked = true;
				}
			}
		}

		public bool SetLayoutListViewResValues(Resource res,
		                                       string tagColumnText,
		                                       string tagMnuSelectText,
		                                       string tagMnuReverseSelection)
		{
			bool blnError = false;
			
			try
			{
				// These tags replace the defaults from InitializeComponent before the lookup, so
				// they decide which resource texts the menu shows.
				m_cmdSelectAll.Tag = tagMnuSelectText;
				m_cmdReverseSelection.Tag = tagMnuReverseSelection;
				
				blnError = SetLayoutListViewResValues(res);
			}
            catch (Exception)
			{
				blnError = true;
			}

			return blnError;
		}

		public bool SetLayoutListViewResValues(Resource res)
		{
			bool blnError = false;
			
			try
			{
				// set columns headers
				base.SetResValues(res.StrResManager);
				string retText = string.Empty;
				string retToolTip = string.Empty;
				
				// set layout context menu
				retText = string.Empty;
				retToolTip = string.Empty;
				
				// A menu item's text is replaced only when it has a tag. Otherwise the German
				// default from InitializeComponent remains.
				if (m_cmdSelectAll.Tag != null)
				{
					// blnError is overwritten by each lookup, so the returned value reflects the
					// last lookup that ran.
					blnError = res.GetRestValueByTag(m_cmdSelectAll.Tag.ToString(), ref retText, ref retToolTip);
					m_cmdSelectAll.Text = retText;
					m_cmdSelectAll.ToolTipText = retToolTip;
				}
				
				retText = string.Empty;
				retToolTip = string.Empty;
				
				if (m_cmdReverseSelection.Tag != null)
				{
					blnError = res.GetRestValueByTag(m_cmdReverseSelection.Tag.ToString(), ref retText, ref retToolTip);
					m_cmdReverseSelection.Text = retText;
					m_cmdReverseSelection.ToolTipText = retToolTip;
				}
				
				// An empty tag leaves the caption that was set through TextPortrait or
				// TextLandscape unchanged.
				if (m_tagPortrait != string.Empty)
				{
					// Landscape and portrait captions are used only by FillLayoutList. Resources
					// must be applied before filling, or the raw alignment values stay visible.
					m_textPortrait = res.GetResStringValue(m_tagPortrait, m_textPortrait);
				}
				
				if (m_tagLandscape != string.Empty)
				{
					m_textLandscape = res.GetResStringValue(m_tagLandscape, m_textLandscape);
				}
			}
			catch (Exception)
			{
				blnError = true;
			}

			return blnError;
		}
		#endregion
	}
}
