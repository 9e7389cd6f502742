/*
 * A help window that shows a PDF from the Documentation folder inside a web control, opened at the
 * page tied to a DocItem. Callers construct it with ControlData and a Resource, call
 * SetPdfUrlByDocItem, and show it only if ShowForm is then true. The constructor reads the window
 * title and the default document name from resources through the Tag values set by the designer.
 * SetPdfUrlByDocItem builds the file path and adds a page fragment from the assignment dictionary.
 * It falls back to opening the file with the shell when the web control throws. Load restores the
 * saved window size and position from ControlData, and FormClosing writes them back.
 */
using System;
using System.IO;
using System.Reflection;
using System.Windows.Forms;
using System.Diagnostics;
using System.Collections.Generic;

using Belnotor.Applications.PMplus.Data;
using Belnotor.Applications.Controls;
namespace Belnotor.Applications.PMplus.Common
{
    /// --------------------------------------------------------
	/// <summary>
	/// Stellt ein Formular mit Web-Control anzeigen
	/// </summary>
    public partial class frmPdfViewer: ExtendedForm
    {
        /// <summary>
        /// Page lookup uses GetHashCode of a member, which for an int-based enum is its numeric
        /// value: start is 0, configlist 1, layoutwiz 2, and so on. Inserting or reordering members
        /// changes which page each item opens.
        /// </summary>
        public enum DocItem
        {
   	        start,
   	        configlist,
   	        layoutwiz,
   	        layoutdetails,
   	        mapwiz,
   	        options,
   	        plotten,
   	        attribdb,
   	        attribfields,
   	        library,
   	        blockselect,
   	        dataconnection,
   	        datatest,
   	        settings,
   	        mapnames,
   	        coordinatesmodel,
   	        maplaps,
   	        wizaddlayoutproto,
   	        wizaddlayout,
   	        wizareapage,
   	        wizblockfiles,
   	        wizcreatemaps,
   	        wizfiledialog,
   	        wizlayoutattrib,
   	        wizlayoutblock,
   	        wizlayoutblocks,
   	        wizlayoutend,
   	        wizlayoutobj,
   	        wizlayoutopt,
   	        wizlayoutpview,
   	        wizmanagemaps,
   	        wizmapsend,
   	        wizparam,
   	        wizproto,
   	        wizresult,
   	        wizstartpage,
   	        wizstartpageks,
   	        wiztemplate,
            wizblockimport,
            license,
            manufacturerinfo,
            licenseinfo,
            wizlayoutproperties,
            wizlayoutpropertiesproto,
            wiztoolsactions,
            wiztoolslayout,
            wiztoolslayoutselection,
            wiztoolsmoveobjs
        }

        /// <summary>
        /// Aktuelle Einträge für die entsprechende Seite
        /// des PDF-Dokumente (werden in der "AssemblyTag" gepflegt)
        /// </summary>
        private Dictionary<int, int> m_pdfPageAssignments = null;

        private ControlData m_ctlData;
        private Resource    m_res;
        private string      m_pdfDocName = string.Empty;
        /// <summary>
        /// Stays false until SetPdfUrlByDocItem has loaded the file into the web control.
        /// </summary>
        private bool        m_showForm;
	
        /// --------------------------------------------------------
		/// <summary>
		/// Leerer Konstruktor
		/// </summary>
        public frmPdfViewer()
        {
            // This constructor leaves m_res and m_ctlData null and the document name empty, so
            // Load skips the window settings.
            InitializeComponent();
        }

        /// --------------------------------------------------------
		/// <summary>
		/// Ist das Hilfeformular einsatzbereit?
        /// Dann übers Hilfemenü in MainForm anzeigen
		/// </summary>
        public bool ShowForm
        {
            get { return m_showForm; }
        }

        
        /// --------------------------------------------------------
		/// <summary>
		/// Klassenkonstruktor
		/// </summary>
        public frmPdfViewer(ControlData ctlData, Resource res)
        {
            InitializeComponent();
           
            m_res = res;
            // The Tag strings of the form and of the hidden label are parsed as resource ids. The
            // label is never shown and only carries the id of the default document name.
            this.Text = m_res.GetResStringValue(Convert.ToInt32(this.Tag));
            m_pdfDocName = m_res.GetResStringValue(Convert.ToInt32(lblPdfDocName.Tag));
            m_ctlData = ctlData;
        }
 
        /// --------------------------------------------------------
        /// <summary>
        /// Page-Nr . des zu aufrufenden Dokumentes
        /// holen
        /// </summary>
        private int GetPageNrByDocItem(DocItem docItm)
        {
            // The result is -1 when no dictionary was passed, the item has no entry, or the lookup
            // throws. For example, with the dictionary {1: 12}, configlist (value 1) gives page
            // 12.
            int pageNr = -1;
            try
            {
                if (m_pdfPageAssignments != null)
                {
                    int hashCode = docItm.GetHashCode();
                    if (m_pdfPageAssignments.ContainsKey(hashCode))
                    {
                        pageNr = m_pdfPageAssignments[hashCode];
                    }
                }
            }
            catch
            {
                pageNr = -1;
            }

            return pageNr;
        }

        /// --------------------------------------------------------
        /// <summary>
        /// URL/ZielFile für PDF-Viewer-Viewer
        /// und Dartellung aufrufen
        /// </summary>
        public bool SetPdfUrlByDocItem(DocItem docItm, Dictionary<int,int> pdfPageAssignments)
        {
            return SetPdfUrlByDocItem(docItm, pdfPageAssignments, String.Empty);
        }

        /// --------------------------------------------------------
        /// <summary>
        /// URL/ZielFile für PDF-Viewer-Viewer
        /// und Dartellung aufrufen
        /// </summary>
        public bool SetPdfUrlByDocItem(DocItem docItm, Dictionary<int, int> pdfPageAssignments, string pdfDocName)
        {
            bool IsError = false;
            
            // An empty name keeps the name from the resources or from an earlier call. A non-empty
            // name replaces it for later calls as well.
            if (pdfDocName != string.Empty)
            {
                m_pdfDocName = pdfDocName;
            }
            string pdfFile = Path.Combine(Path.GetDirectoryName(
                Assembly.GetExecutingAssembly().Location), "Documentation");
            pdfFile = Path.Combine(pdfFile, m_pdfDocName + ".pdf");
            try
            {
                // The dictionary is stored before the existence check, so GetPageNrByDocItem below
                // sees the one passed in on this call.
                m_pdfPageAssignments = pdfPageAssignments;
                if (!File.Exists(pdfFile))
                {
                    // A missing file shows a stop message with the path, leaves ShowForm false and
                    // returns true.
                    IsError = true;
                    Msg.Res = m_res;
                    List<string> msgParam = new List<string>();
                    msgParam.Add(pdfFile);
                    Msg.MsgBox(Msg.MessageType.Stop, "6902", msgParam);
                    msgParam = null;
                    m_showForm = false;
                }
                else
                {
                    int pageNr = GetPageNrByDocItem(docItm);
                    if (pageNr > -1)
                    {
                        // For page 12 the target becomes "...\Name.pdf#page=12". With -1 no
                        // fragment is added and the document opens at its start.
                        pdfFile = pdfFile + "#page=" + pageNr.ToString();
                    }
                    webCtl.SetFileUrl(pdfFile);
                    m_showForm = true;
                }
            }
            catch
            {
                // If loading into the web control throws (Mono has no web engine), the file is
                // handed to the shell instead, as a file URI so that the page stays with it, and
                // the result then comes from StartPdfFile.
                m_showForm = false;
                IsError = StartPdfFile(new Uri(pdfFile).AbsoluteUri);
            }

            return IsError;
        }

 
        /// --------------------------------------------------------
        /// <summary>
        /// PDF-Dokument im Acobat-Reader öffnen
        /// </summary>
        private bool StartPdfFile(string pdfFile)
        {
            // Returns true after showing an error message when the shell start throws, and false
            // otherwise.
            bool IsError = false;
            try
            {
                Helper.StartDocument(pdfFile);
            }
            catch 
            {
                IsError = true;
                Msg.Res = m_res;
                Msg.MsgBox(Msg.MessageType.Error, "6903");
			}

            return IsError;
        }

        /// --------------------------------------------------------
        /// <summary>
        /// Aktuelles Hilfe-Dokument zur Anwendung anzeigen
        /// </summary>
        private void frmPdfViewer_Load(object sender, EventArgs e)
        {
            try
            {
                if (m_ctlData != null)
                {
                    // The record is looked up by the form's Name. A saved record restores width,
                    // height, left and top against the monitor data, and with no record only the
                    // monitor size is used. Exceptions are swallowed, so the window still opens at
                    // its designer size.
                    m_ctlData.SelectFormulareByName(this.Name);
					if (m_ctlData.Formular != null)
					{
					    this.SetFormSettings(m_ctlData.Formular.Breite, m_ctlData.Formular.Hoehe,
							m_ctlData.Formular.Links, m_ctlData.Formular.Oben,
							m_ctlData.MonitorWidth, m_ctlData.MonitorHeight, m_ctlData.MonitorCount);
					}
					else
					{
						this.SetFormSettings(m_ctlData.MonitorWidth, m_ctlData.MonitorHeight);
					}
                }
            }
            catch 
            {}
        }

        /// --------------------------------------------------------
        /// <summary>
        /// Fenstereinstellungen speichern
        /// </summary>
        private void frmPdfViewer_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            try
            {
                if (m_ctlData != null)
				{
					m_ctlData.SelectFormulareByName(this.Name);
					// A record is created on the first close. Whether that worked is judged by
					// Formular being non-null, not by IsError.
					if (m_ctlData.Formular == null)
					{
					    bool IsError = false;
                        m_ctlData.AddFormulare(this.Name, ref IsError);
					}
					if(m_ctlData.Formular != null)
					{
						m_ctlData.Formular.Breite = this.Width;
						m_ctlData.Formular.Hoehe = this.Height;
						m_ctlData.Formular.Oben = this.Location.Y;
						m_ctlData.Formular.Links = this.Location.X;
						// The size and position are written first and then persisted together with
						// all other settings tables.
						m_ctlData.UpdateAllSettingsTables();
					}
                }
            }
            catch
            {
            }
        }
    }
}
