using System;

namespace Belnotor.Applications.PMplus.Common
{
    /// <summary>
    /// One layout row for grid display: name, handle and plot settings, all stored as strings.
    /// </summary>
    public class LayoutItem
    {
        public enum ColumnType
        {
            Key,
            Designation,
            Size,
            Alignment,
            Plotter,
            PlotStyle
        }

        /// <summary>
        /// new Boolean() is false, so items start unselected.
        /// </summary>
        private bool m_select = new Boolean();
        private string m_designation = string.Empty;
        private string m_handle = string.Empty;
        private string m_plotter = string.Empty;
        private string m_size = string.Empty;
        /// <summary>
        /// No constructor sets the paper size. It stays empty until assigned and is separate from
        /// Size.
        /// </summary>
        private string m_papersize = string.Empty;
        private string m_plotstyle = string.Empty;
        private string m_alignment = string.Empty;
        /// <summary>
        /// Held apart from Designation and set only through its property, so setting it leaves
        /// Designation unchanged.
        /// </summary>
        private string m_designationNew = string.Empty;


        /// --------------------------------------------------------
		/// <summary>
		/// Leerer Konstruktor der LayoutItem-Klasse
		/// </summary>
        public LayoutItem()
        { }

        /// --------------------------------------------------------
		/// <summary>
		/// Konstruktor der LayoutItem-Klasse
		/// </summary>
		/// <param name="designation">Layoutname</param>
		/// <param name="handle">Handle des Layouts</param>
		/// <param name="select">Flag zur Auswahl des Layouts</param>
        public LayoutItem(string designation, string handle, bool select)
        {
            // Size, alignment, plotter and plot style stay empty with this constructor.
            this.m_designation = designation;
            this.m_handle = handle;
            this.m_select = select;
        }

        /// --------------------------------------------------------
		/// <summary>
		/// Konstruktor der LayoutItem-Klasse
		/// </summary>
		/// <param name="designation">Layoutname</param>
		/// <param name="handle">Handle des Layouts</param>
		/// <param name="size">Layoutgröße</param>
		/// <param name="alignment">Layout Ausrichtung</param>
		/// <param name="plotter">Drucker</param>
		/// <param name="plotstyle">Plotstil</param>
		/// <param name="select">Flag zur Auswahl des Layouts</param>
        public LayoutItem(string designation, string handle, string size, 
            string alignment, string plotter, string plotstyle, bool select)
        {
            // Arguments are stored as given, so a null argument makes the property return null
            // despite the empty defaults.
            this.m_designation = designation;
            this.m_handle = handle;
            this.m_size = size;
            this.m_alignment = alignment;
            this.m_plotter = plotter;
            this.m_plotstyle = plotstyle;
            this.m_select = select;
        }

        /// --------------------------------------------------------
		/// <summary>
		/// Designation (Layoutname) der LayoutItem-Klasse
		/// </summary>
		public string Designation
		{
			// Setters store values unchecked, so null and duplicate names are possible.
			get{ return m_designation; }
			set{ m_designation = value; }
		}
        
        /// --------------------------------------------------------
        /// <summary>
        /// Designation (Layoutname) der LayoutItem-Klasse
        /// </summary>
        public string DesignationNew
        {
            get { return m_designationNew; }
            set { m_designationNew = value; }
        }

        /// --------------------------------------------------------
		/// <summary>
		/// Handle des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Handle
		{
			get{ return m_handle; }
			set{ m_handle = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Größe des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Size
		{
			get{ return m_size; }
			set{ m_size = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Papiergröße des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Papersize
		{
			get{ return m_papersize; }
			set{ m_papersize = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Ausrichtung des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Alignment
		{
			get{ return m_alignment; }
			set{ m_alignment = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Zugewiesener Drucker des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Plotter
		{
			get{ return m_plotter; }
			set{ m_plotter = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Zugewiesener Plotstil des Layouts der LayoutItem-Klasse
		/// </summary>
		public string Plotstyle
		{
			get{ return m_plotstyle; }
			set{ m_plotstyle = value; }
		}

        /// --------------------------------------------------------
		/// <summary>
		/// Select-Flag des Layouts der LayoutItem-Klasse
		/// </summary>
		public bool Select
		{
			get{ return m_select; }
			set{ m_select = value; }
		}
    }
}
