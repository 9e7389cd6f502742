using System;
using System.Diagnostics;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Data;

using Belnotor.Applications.PMplus.Common;
using Belnotor.Applications.PMplus.Data;

namespace Belnotor.Applications.PMplus.Versions
{
    public class Versions
    {
        #region member variables
        
        private string m_language = "DE";
        private string m_installVersion = string.Empty;
        private string m_cadVersion = string.Empty;
        private string m_cadApp = string.Empty;
        private string m_currentVersion = string.Empty;
        private string m_setupFile = string.Empty;
        private DateTime m_updateDate = DateTime.Now;
        private bool m_updateVersion = true;
        private string m_information = string.Empty;
        private bool m_checkUpdates = false;
        private bool m_webVersionsError = false;

        private List<VersionDetails> m_dlFiles = new List<VersionDetails>();
        private Resource m_res = null;

        #endregion member variables

        /// <summary>
        /// Analysing the arguments given to PMplusVersions and creating the
        /// resource manager.
        /// </summary>
        /// <param name="args">List of arguments where each one contains the specific
        /// language key (e.g. L/DE), the CAD version (e.g. C/99123), the CAD application
        /// (e.g. A/...) and the version of PMplus (e.g. V/2.9.90.102).</param>
        /// <returns>True if any error occurs.</returns>
        public bool InitApplication(string[] args)
        {
            bool res = false;
            m_installVersion = System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString();

            // parsing arguments
            foreach (string arg in args)
            {
                if (arg.Length > 2)
                {
                    string key = arg.Substring(0, 2).ToUpper();
                    string val = arg.Substring(2);
                    switch (key)
                    {
                        case "L/":
                            m_language = val;
                            break;
                        case "C/":
                            m_cadVersion = val;
                            break;
                        case "A/":
                            m_cadApp = val;
                            break;
                        case "V/":
                            m_installVersion = val; 
                            break;
                    }
                }
            }

            // create resource manager
            m_res = new Resource(m_language, true);
            return res;
        }

        public Resource ResManager
        {
            get
            {
                return m_res;
            }
        }

        public bool CheckUpdates
        {
            get
            {
                return m_checkUpdates;
            }
            set
            {
                m_checkUpdates = value;
            }
        }

        public string LanguageKey
        {
            set
            {
                m_language = value;
            }

        }

        public string CadVersion
        {
            set
            {
                m_cadVersion = value;
            }

        }

        public string CadApp
        {
            set
            {
                m_cadApp = value;
            }

        }

        public string InstallVersion
        {
            set
            {
                m_installVersion = value;
            }

        }

        public string CurrentVersion
        {
            get
            {
                return m_currentVersion;
            }
        }

        public string SetupFile
        {
            get
            {
                return m_setupFile;
            }
        }

        public DateTime UpdateDate
        {
            get
            {
                return m_updateDate;
            }
        }

        public bool UpdateVersion
        {
            get
            {
                return m_updateVersion;
            }
        }

        public string Information
        {
            get
            {
                return m_information;
            }
        }

        private DataTable GetDataTabelByUrl(string url)
        {
            DataTable dtWeb = null;

            try
            {
                DataSet dsWeb = new DataSet("PMplusWebXmlDS");
                dsWeb.ReadXml(url);

                if (dsWeb.Tables.Count > 0)
                {
                    dtWeb = dsWeb.Tables[0];
                }
            }
            catch
            {
                dtWeb = null;
            }
            return dtWeb;
        }

        /// <summary>
        /// Reads the web file PMplusVersions.xml.
        /// </summary>
        /// <returns>True if any error occurs.</returns>
        public bool ReadWebVersionsXml()
        {
            return ReadWebVersionsXml(m_installVersion, m_cadVersion, m_language);
        }

        /// <summary>
        /// Reads the web file PMplusVersions.xml and saves all required newer versions
        /// in the list m_dlFiles.
        /// </summary>
        /// <param name="instVersion">Current installed version of PMplus.</param>
        /// <param name="cadVersion">Version number of the CAD application.</param>
        /// <param name="language">Actual language key, e.g. DE, EN, FR.</param>
        /// <returns>True if any error occurs.</returns>
        public bool ReadWebVersionsXml(string instVersion, string cadVersion, string language)
        {
            bool res = false;

            try
            {
                m_checkUpdates = true;

                if (language != string.Empty)
                {
                    m_language = language;
                }
                m_installVersion = instVersion;
                m_cadVersion = cadVersion;

                if (m_res == null)
                {
                    m_res = new Resource(m_language, true);
                }

                // PMplusVersions.xml from web (server address from the program's settings)
                string url = Properties.Settings.Default.UpdateServer + "PMplusVersions.xml";
                DataTable dtVersion = GetDataTabelByUrl(url);

                if (dtVersion != null)
                {
                    // get current installed version
                    string iv = Utils.GetUnifiedVersionText(instVersion);

                    // now search in the web PMplusVersions.xml
                    foreach (DataRow dr in dtVersion.Rows)
                    {
                        if (dr["CadApp"].ToString() == m_cadApp)
                        {
                            string minVersion = dr["MinCadVersion"].ToString();
                            string maxVersion = dr["MaxCadVersion"].ToString();
                            if (string.Compare(m_cadVersion, minVersion) >= 0
                                && string.Compare(m_cadVersion, maxVersion) <= 0)
                            {
                                /* it is necessary to work with CAD version ranges because there
                                 * are some CAD applications working with the same "common" files
                                 */

                                string cv = Utils.GetUnifiedVersionText(dr["CurrentVersion"].ToString());
                                if (string.Compare(iv, cv) < 0)
                                {
                                    string rv = Utils.GetUnifiedVersionText(dr["RequiredVersion"].ToString());
                                    if (string.Compare(iv, rv) >= 0)
                                    {
                                        string currVersion = dr["CurrentVersion"].ToString();
                                        string setupFile = dr["Setup"].ToString();
                                        setupFile = setupFile.Replace("$C$", cadVersion);
                                        string information = dr["Information"].ToString();
                                        DateTime upDate = Convert.ToDateTime(dr["UpdateDate"].ToString());
                                        short upVersion = Convert.ToInt16(dr["UpdateVersion"].ToString());
                                        VersionDetails vd = new VersionDetails(currVersion, setupFile,
                                            information, upDate, upVersion);
                                        m_dlFiles.Add(vd);
                                    }
                                }
                            }
                        }
                    }
                }
                else
                {
                    // not possible to get web xml
                    res = true;
                }
            }
            catch
            {
                res = true;
            }

            m_webVersionsError = res;
            return res;
        }

        /// <summary>
        /// Reads the web file PMplusInformation.xml.
        /// </summary>
        /// <returns>True if any error occurs.</returns>
        public bool ReadWebInformationXml()
        {
            return ReadWebInformationXml(m_installVersion, m_cadVersion, m_language);
        }

        /// <summary>
        /// Reads the web file PMplusInformation.xml and opens the default browser to
        /// display the web page.
        /// </summary>
        /// <param name="instVersion">Current installed version of PMplus.</param>
        /// <param name="cadVersion">Version number of the CAD application.</param>
        /// <param name="language">Actual language key, e.g. DE, EN, FR.</param>
        /// <returns>True if any error occurs.</returns>
        public bool ReadWebInformationXml(string instVersion, string cadVersion, string language)
        {
            bool res = false;

            try
            {
                // read local PMplusGlobalDatabase.pmp/PMplusInformation
                InfoData localInfoData = new InfoData();
                localInfoData.ReadSettingsXml();

                if (language != string.Empty)
                {
                    m_language = language;
                }
                m_installVersion = instVersion;
                m_cadVersion = cadVersion;

                if (m_res == null)
                {
                    m_res = new Resource(m_language, true);
                }

                // PMplusInformation.xml from web (server address from the program's settings)
                string url = Properties.Settings.Default.UpdateServer + "PMplusInformation.xml";

                InfoData webInfoData = new InfoData();
                DataTable dtInfo = GetDataTabelByUrl(url);
                if (dtInfo != null)
                {
                    // get current installed version
                    string iv = Utils.GetUnifiedVersionText(instVersion);

                    // now search in the web PMplusInformation.xml
                    foreach (DataRow dr in dtInfo.Rows)
                    {
                        string webId = dr["Id"].ToString();
                        DateTime webInfoDate = Convert.ToDateTime(dr["InfoDate"].ToString());
                        string webDescription = dr["Description"].ToString();
                        string webHyperlink = dr["Hyperlink"].ToString();
                        string webInfoType = dr["InfoType"].ToString();
                        string webVersion = dr["Version"].ToString();

                        // display new informations or updates
                        bool display = false;
                        if (localInfoData.Id == string.Empty)
                        {
                            // no information xml file on client
                            display = true;
                        }
                        else if (webInfoDate > localInfoData.InfoDate)
                        {
                            // this information is newer than the one on client
                            display = true;
                        }

                        if (webInfoType == "Update")
                        {
                            // check version
                            string wv = Utils.GetUnifiedVersionText(webVersion);

                            // if the web version is lower or equal than installed version,
                            // we don't need to display
                            if (string.Compare(iv, wv) >= 0)
                            {
                                display = false;
                            }
                        }

                        if (webInfoDate < webInfoData.InfoDate)
                        {
                            if (display)
                            {
                                webInfoData.InfoDate = webInfoDate;
                                webInfoData.Url = webHyperlink;
                                webInfoData.Id = webId;                                
                            }
                        }
                    }
                }
                else
                {
                    // not possible to get web PMplusInformation.xml
                    res = true;
                }

                if ((webInfoData.Url != string.Empty) && (webInfoData.Id != string.Empty))
                {
                    webInfoData.AddInfoDateToDataTable(true);
                    webInfoData.WriteSettingsXml();

                    // display in browser
                    if (IsWebLink(webInfoData.Url))
                    {
                        Helper.StartDocument(webInfoData.Url);
                    }
                }
            }
            catch
            {
                res = true;
            }
            return res;
        }

        private static bool IsWebLink(string url)
        {
            Uri uri;
            return Uri.TryCreate(url, UriKind.Absolute, out uri)
                && (uri.Scheme == Uri.UriSchemeHttp || uri.Scheme == Uri.UriSchemeHttps);
        }

        /// <summary>
        /// Displays the download list if the member variable m_dlFiles is not empty.
        /// </summary>
        /// <returns>True if any error occurs.</returns>
        public bool StartDownload()
        {
            bool res = false;
            try
            {
                if (m_checkUpdates)
                {
                    if (m_dlFiles.Count > 0)
                    {
                        frmDownloads f = new frmDownloads(m_res);                        
                        f.GenerateHtmDoc(m_dlFiles);
                        f.ShowDialog();
                    }
                    else
                    {
                        if (!m_webVersionsError)
                        {
                            // no new version is required
                            List<string> param = new List<string>();
                            param.Add(m_installVersion);
                            Msg.MsgBox(Msg.MessageType.Info, "6009", param);
                        }
                        else
                        {
                            // web xml-file not reachable
                            Msg.MsgBox(Msg.MessageType.Info, "6007");
                        }
                    }
                }
            }
            catch
            {
                res = true;
            }
            return res;
        }

    }
}
