/*
 * Lays out and locates the application's data files. InitDataFiles must run first: it keeps the
 * DefData and ConfigData objects and fills the public path fields. It also writes default config
 * files where none exist, creates the DefData folder and copies the template PMplusDef.xml into
 * it. GetDefDataFile then chooses DefDataFile from the user's DefDB setting and falls back to the
 * default file. AttributeValuesFile derives from that choice, and PdfPageAssignments reads
 * DocDefData once and caches the result.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using System.IO;
using System.Reflection;
using System.Data.SqlClient;

namespace Belnotor.Applications.PMplus.Data
{
    public class IApplication
    {
        /// <summary>
        /// These public path fields stay empty until InitDataFiles sets them, and DefDataFile may
        /// be replaced later by GetDefDataFile.
        /// </summary>
        public string DefDataFile = string.Empty;
        public string ControlSettingsFile = string.Empty;
        public string ConfigUserDataFile = string.Empty;
        public string ConfigDataFile = string.Empty;
        public string DefaultDefDataFile = string.Empty;
        public string DefDataPath = string.Empty;
        private string mTemplateDataPath = string.Empty;
        /// <summary>
        /// Null means the assignments have not been read yet; see PdfPageAssignments.
        /// </summary>
        private Dictionary<int, int> m_pdfPageAssignments = null;
        private DefData mDefData;
        private ConfigData mConfigData;

        private enum ConnectionFile
        {
            config = 0,
            query = 1,
            fields = 2
        }

        /// <summary>
        /// Returns true when any step threw. Paths assigned before the failing step keep their new
        /// values, and later ones stay as they were.
        /// </summary>
        public bool InitDataFiles(DefData defData, ConfigData configData)
        {
            bool retVal = false;
            try
            {
                mDefData = defData;
                mConfigData = configData;

                string progDir = Common.GenerateProgramDataPath(1);
                ConfigDataFile = Path.Combine(progDir, "PMplusConfig.xml");
                // The config file is written only when it is missing, so an existing file is never
                // overwritten here.
                if (!File.Exists(ConfigDataFile))
                    mConfigData.WriteConfigXml(ConfigDataFile);

                // This is the same "Data" folder beside the assembly that DocDefData reads from.
                mTemplateDataPath = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Data");
                progDir = Common.GenerateProgramDataPath(0);
                ConfigUserDataFile = Path.Combine(progDir, "PMplusUserConfig.xml");
                ControlSettingsFile = Path.Combine(progDir, "PMplusControlSettings.xml");
                if (!File.Exists(ConfigUserDataFile))
                    mConfigData.WriteUserConfigXml(ConfigUserDataFile);

                string defDataPath = Path.Combine(Common.GenerateProgramDataPath(0), "DefData");
                DefDataPath = defDataPath;
                if (!Directory.Exists(defDataPath))
                    Directory.CreateDirectory(defDataPath);

                DefDataFile = Path.Combine(defDataPath, "PMplusDef.xml");
                // DefaultDefDataFile keeps this path so GetDefDataFile can fall back to it after
                // DefDataFile has been changed.
                DefaultDefDataFile = DefDataFile;
                if (!File.Exists(DefDataFile))
                    File.Copy(Path.Combine(mTemplateDataPath, "PMplusDef.xml"), DefaultDefDataFile);
            }
            catch
            {
                retVal = true;
            }

            return retVal;
        }

        public string AttributeValuesFile()
        {
            // Drops the last three characters and appends "att", so "...\PMplusDef.xml" becomes
            // "...\PMplusDef.att". An empty DefDataFile makes Substring throw.
            return DefDataFile.Substring(0, DefDataFile.Length - 3) + "att";
        }

        /// <summary>
        /// Resolves DefDB in order: an empty value means the default file, and a path that
        /// File.Exists accepts is used as given. Any other value is tried as a name inside
        /// DefDataPath: for example "Site.xml" becomes DefDataPath\Site.xml if that file exists. If
        /// not, the default is used, DefDB is reset and the user config is rewritten. Only those
        /// reset branches return WriteUserConfigXml's result; the others return false.
        /// </summary>
        public bool GetDefDataFile(ConfigData configData)
        {
            bool retVal = false;
            if (configData.DefDB == string.Empty)
            {
                DefDataFile = DefaultDefDataFile;
                configData.DefDB = "PMplusDef.xml";
                retVal = configData.WriteUserConfigXml(ConfigUserDataFile);
            }
            else if (File.Exists(configData.DefDB))
            {
                DefDataFile = configData.DefDB;
            }
            else
            {
                string defCombFile = Path.Combine(DefDataPath, configData.DefDB);
                if (!File.Exists(defCombFile))
                {
                    DefDataFile = DefaultDefDataFile;
                    configData.DefDB = "PMplusDef.xml";
                    retVal = configData.WriteUserConfigXml(ConfigUserDataFile);
                }
                else
                {
                    DefDataFile = defCombFile;
                }
            }

            return retVal;
        }

        /// <summary>
        /// Returns the DefData folder only if it already exists, otherwise empty. Unlike
        /// GetConnectionUserPath, it never creates the folder.
        /// </summary>
        public string GetAppUserPath()
        {
            string appPath = string.Empty;
            try
            {
                appPath = Path.Combine(Common.GenerateProgramDataPath(0), "DefData");
                if (!Directory.Exists(appPath))
                    appPath = string.Empty;
            }
            catch 
            {
                appPath = string.Empty;
            }
            return appPath;
        }

        public string GetConnectionUserPath()
        {
            string appPath = string.Empty;
            try
            {
                // The ConnectionData folder is created on demand. Any failure yields an empty
                // string, not an exception.
                appPath = Path.Combine(Common.GenerateProgramDataPath(0), "ConnectionData");
                if (!Directory.Exists(appPath))
                    Directory.CreateDirectory(appPath);
            }
            catch
            {
                appPath = string.Empty;
            }
            return appPath;
        }
        public string GetBasicAppUserPath()
        {
            string appPath = string.Empty;
            try
            {

                appPath = Common.GenerateProgramDataPath(0);
                if (!Directory.Exists(appPath))
                    appPath = string.Empty;
            }
            catch
            {
                appPath = string.Empty;
            }
            return appPath;
        }
        public void ShowDataForm()
        {
        }

        /// <summary>
        /// Reads the file on the first call only. Later calls return the same dictionary instance,
        /// so changes made by callers persist and later edits to the file are not seen.
        /// </summary>
        public Dictionary<int,int> PdfPageAssignments()
        {
            if (m_pdfPageAssignments == null)
            {
                DocDefData dData = new DocDefData();
                m_pdfPageAssignments = dData.ReadPdfPageAssignments();
                dData = null;
            }
            return m_pdfPageAssignments;
        }

    }
}
