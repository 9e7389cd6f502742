using System;
using System.Windows.Forms;


namespace Belnotor.Applications.PMplus.DbToXML
{
    public partial class frmMain : Form
    {
        //Variablendefinition
        string m_mdbFile = String.Empty;                  //PM+ Definitions-Datenbank (*.mdb)
        string m_xmlFile = String.Empty;                  //Belnotor PM+ Konfigurations-Datei (*.xml)
        bool m_actionMode = false;                        //Konvertierung durchgeführt
        /// <summary>
        /// In the shown code AutoStart only changes the layout in frmMain_Load. It does not start
        /// the conversion.
        /// </summary>
        bool m_autoStart = false;                         //Konvertierung automatisch am Anfang starten
        System.Version version = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version;

        //Konstruktor der MainForm
        public frmMain()
        {
            InitializeComponent();                        //Initialisiert alle Windows Komponenten
        }

        //Wird in der Programmablaufsteuerung (Program.cs) verwendet um den Dateinamen der PM+ Definitions-Datenbank (*.mdb) zu setzen.
        //Die PM+ Definitions-Datenbank (*.mdb) wird erst später beim Start dder Konvertierung geöffnet.
        public string MdbFilename
        {
            get { return m_mdbFile; }
            set { m_mdbFile = value; }
        }

        //Wird in der Programmablaufsteuerung (Program.cs) verwendet um den Dateinamen der Belnotor PM+ Konfigurations- 
        //Datei (*.xml) zu setzen. Die Konfigurations-Datei wird vor dem Start der eigentlichen Konvertierung von der 
        //PM+ Definitions-Datenbank (*.mdb) gelesen.
        public string XmlFilename
        {
            get { return m_xmlFile; }
            set { m_xmlFile = value; }
        }

        //Indikator ob die Konvertierung durchgeführt wurde.
        public bool ActionMode
        {
            get { return m_actionMode; }
            set { m_actionMode = value; }
        }

        //Indikator ob die Konvertierung bereits am Anfang gestartet werden soll.
        public bool AutoStart
        {
            get { return m_autoStart; }
            set { m_autoStart = value; }
        }

        /// <summary>
        /// button1 is hidden in the designer. It only calls LoadXML and does not use the form's
        /// paths.
        /// </summary>
        private void button1_Click(object sender, EventArgs e)
        {
            CDatabase CPMplusDb = new CDatabase();
            CPMplusDb.LoadXML();
        }

        private void btnMdbFile_Click(object sender, EventArgs e)
        {
            //Dateidialog zur Auswahl der Konfigurations-Backup-Datenbank öffnen - .\Onlinemodul\PMplus.mdb
            if (txtMdbFile.Text != String.Empty)
            {
                // The dialog opens at the current path when one is set. Otherwise it uses the
                // designer default PMplus.mdb.
                this.openFileDialogMdb.FileName = System.IO.Path.GetFileName(txtMdbFile.Text);
                this.openFileDialogMdb.InitialDirectory = System.IO.Path.GetDirectoryName(txtMdbFile.Text);
            }
            DialogResult result = openFileDialogMdb.ShowDialog();
            if (result == DialogResult.OK)
            {
                String sFilepath = openFileDialogMdb.FileName;
                txtMdbFile.Text = sFilepath;
            }
            // The button state is checked again even when the dialog was cancelled.
            ActivateStartButton();
        }

        private void btnXmlFile_Click(object sender, EventArgs e)
        {
            //Dateidialog zur Auswahl / Änderung des Dateinamens zum Abspeichern der Konfigurationsdaten öffnen - .\DataBase\PMplusDef.xml
            if (txtXmlFile.Text != String.Empty)
            {
                // The dialog opens at the current path when one is set. Otherwise it uses the
                // designer default PMplusDef.xml.
                this.saveFileDialogXml.FileName = System.IO.Path.GetFileName(txtXmlFile.Text);
                this.saveFileDialogXml.InitialDirectory = System.IO.Path.GetDirectoryName(txtXmlFile.Text);
            }
            DialogResult result = saveFileDialogXml.ShowDialog();
            if (result == DialogResult.OK)
            {
                String sFilepath = saveFileDialogXml.FileName;
                txtXmlFile.Text = sFilepath;
            }
            // XmlFilename follows the text box whether or not the dialog was confirmed, so it
            // keeps its earlier path when the user cancels.
            m_xmlFile = txtXmlFile.Text;
            ActivateStartButton();
        }

        //Konvertierung starten
        public void StartConvert()
        {
            // Reset first, so that a declined overwrite, an error or an empty path leaves
            // ActionMode false after the form closes.
            m_actionMode = false;

            CDatabase CPMplusDb = new CDatabase();
            // The version comes from the hidden text box, whose designer default is 3.0.0.
            CPMplusDb.DbVersion = this.txtVersion.Text;

            // The designer sets the bar to 0..13 with step 1. It is shown and reset before the
            // paths are checked, so it also appears when nothing is converted.
            progressBarKonvert.Visible = true;
            progressBarKonvert.Value = progressBarKonvert.Minimum;

            if (txtMdbFile.Text != String.Empty && txtXmlFile.Text != String.Empty)
            {
                // The user is asked only when the target already exists. A new file is written
                // without a question.
                bool bOverwrite = true;
                if (System.IO.File.Exists(txtXmlFile.Text))
                {
                    DialogResult result = MessageBox.Show("Konfigurations-Datei: " + txtXmlFile.Text + "' bereist vorhanden!\n" +
                                                       "Vorhandene Konfigurations-Daten überschreiben?", "PM+-Konfigurations-Datei erstellen",
                                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question);
                    if (result == DialogResult.No)
                    {
                        bOverwrite = false;
                    }
                }
                if (bOverwrite)
                {
                    // The return value is treated as an error flag: true means the conversion
                    // failed and the form stays open for another try.
                    bool bError = CPMplusDb.ImportMdbDb(txtMdbFile.Text, txtXmlFile.Text, progressBarKonvert);
                    if (bError)
                    {
                        MessageBox.Show("Fehler bei der Konvertierung der Definitions-Datenbank!", "Konvertierung PM+-Definitionen",
                                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    else
                    {
                        MessageBox.Show("Konvertierung der Definitions-Datenbank erfolgreich durchgeführt!", "Konvertierung PM+-Definitionen",
                                       MessageBoxButtons.OK, MessageBoxIcon.Information);
                        // ActionMode is set before Close so that the caller can read it once the
                        // form has closed.
                        m_actionMode = true;
                        this.Close();
                    }

                }
            }
        }

        //Konvertierung starten
        private void btnStart_Click(object sender, EventArgs e)
        {
            StartConvert();
        }

        //AppUserPath generieren
        private String GenerateAppUserPath()
        {
            String sAppUserPath = String.Empty;
            // ApplicationData is the roaming per-user folder, so each user gets a separate DefData
            // folder.
            String sUserAppPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString();

            //Programm-Version
            string sVersion, sCompany;
            sVersion = version.Major + "." + version.Minor;
            sCompany = "PM+";

            //Programm-Verzeichnis
            String sDirectory = System.IO.Path.Combine(sUserAppPath, sCompany);       //UserAppPath + PM+
            sDirectory = System.IO.Path.Combine(sDirectory, sVersion);                //UserAppPath + Version
            sDirectory = System.IO.Path.Combine(sDirectory, "DefData");               //UserAppPath + DefData

            try
            {
                // CreateDirectory does nothing if the folder already exists. If it fails, the
                // message is shown and the path is still returned.
                System.IO.Directory.CreateDirectory(sDirectory);
            }
            catch
            {
                System.Windows.Forms.MessageBox.Show("Fehler bei der Erstellung des Ordners:" + sDirectory + "!", "PM+ User-Path",
                           MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            sAppUserPath = sDirectory;
            return sAppUserPath;
        }

        //Der movendste Defaultname für die Definitionsdatei lautet {AppData}/PM+/XX.X/DefData/PMplus_MDB.xml -> XX.X = PM+-Konfigurationsformat(MAJOR.MINOR)
        public String GetDefaultXmlFilename()
        {
            String sDefaultXmlFilename = String.Empty;
            // This default ends in PMplus_MDB.xml, while frmMain_Load proposes PMplusDefMdb.xml.
            // Any exception gives an empty string instead.
            try
            {

                //{AppData}/PM+/XX.X/DefData/PMplus_MDB.xml
                sDefaultXmlFilename = System.IO.Path.Combine(GenerateAppUserPath(), "PMplus_MDB.xml");
            }
            catch
            {
                sDefaultXmlFilename = String.Empty;
            }
            return sDefaultXmlFilename;
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void frmMain_Load(object sender, EventArgs e)
        {
            //AutoStart
            if (m_autoStart)
            {
                this.btnXmlFile.Visible = false;    //Zur Auswahl nur den ersten Dateinamen verfügbar machen
                this.btnMdbFile.Visible = false;    //Die Datenbankbank entspricht der Standard-Konfigurations-Datenbank und kann deshalb nicht ausgewählt werden

                //Standard-Länge der Textboxen verlängern, da nur noch die Textfelder angezeigt werden
                this.txtXmlFile.Width = 442;
                this.txtMdbFile.Width = 442;
            }

            //Eingegebenen Dateinamen in den entsprechenden Form-Parametern übernehmen
            if (m_xmlFile != String.Empty)
            {
                //Zuschnitt des Dateinamens übernehmen (../XX.X/DefData/...)
                txtXmlFile.Text = m_xmlFile;
            }
            else
            {
                //Der Standardname für die Definitionsdatei lautet {AppData}/PM+/XX.X/DefData/PMplusDefMdb.xml -> XX.X = PM+-Konfigurationsformat(MAJOR.MINOR)
                String sAppUserPath = GenerateAppUserPath();
                if (sAppUserPath != String.Empty)
                {
                    String sDefaultPmplusDefXmlFilename;
                    sDefaultPmplusDefXmlFilename = System.IO.Path.Combine(sAppUserPath, "PMplusDefMdb.xml");
                    txtXmlFile.Text = sDefaultPmplusDefXmlFilename;
                }
            }
            //Standard-Pfad mit Datenbank-Name erstellen
            String sMdbFilename = System.Windows.Forms.Application.StartupPath.ToString() + "\\" + "PMplus.mdb";

            //Konfigurations-Datenbank-Name wird von außen in MdbFilename übergeben und hat Vorrang vor Standard-Dateinamen
            if (m_mdbFile != String.Empty)
            {
                sMdbFilename = m_mdbFile;
            }

            //Prüfung ob PM+-Datenbankdatei vorhanden ist
            if (System.IO.File.Exists(sMdbFilename))
            {
                // A passed-in or default database that does not exist leaves the field empty,
                // which keeps Start disabled.
                txtMdbFile.Text = sMdbFilename;
            }
            ActivateStartButton();
        }

        //Info-Dialog
        private void frmMain_HelpButtonClicked(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Cancelling stops the form from entering context-help mode; only the message box is
            // shown.
            e.Cancel = true;
            System.Windows.Forms.MessageBox.Show("Hilfe in Vorbereitung!", "PM+ Hilfe", MessageBoxButtons.OK, MessageBoxIcon.Information);
        }

        //Prüft ob die Start-Voraussetzungen erfüllt sind und Aktiviert bzw. Deaktiviert den Start-Button entsprechend
        private void ActivateStartButton()
        {
            //Prüfung ob PM+-Datenbankdatei und Definitions-Datei vorhanden ist
            if (System.IO.File.Exists(txtMdbFile.Text) && txtMdbFile.Text != String.Empty && txtXmlFile.Text != String.Empty)
            {
                // The database must exist. The XML file only needs a name because the conversion
                // creates it.
                btnStart.Enabled = true;
            }
            else
            {
                btnStart.Enabled = false;
            }
        }
    }
}
