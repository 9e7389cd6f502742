/*
 * Holds one downloadable release: version text, setup file name, an optional info text, a date and
 * a numeric update type, each behind a plain get/set property.
 */
using System;

namespace Belnotor.Applications.PMplus.Versions

{
    public class VersionDetails
    {
        private string m_setupVersion = string.Empty; 
        public string SetupVersion
        {
            get { return m_setupVersion; }
            set { m_setupVersion = value; }
        }
        private string m_setupFile = string.Empty; 
        public string SetupFile
        {
            get { return m_setupFile; }
            set { m_setupFile = value; }
        }
        private string m_setupInfo = string.Empty; 
        public string SetupInfo
        {
            get { return m_setupInfo; }
            set { m_setupInfo = value; }
        }
        private DateTime m_setupDate = DateTime.Now; 
        public DateTime SetupDate
        {
            get { return m_setupDate; }
            set { m_setupDate = value; }
        }
        /// <summary>
        /// Chooses the heading label in frmDownloads.GenerateHtmDoc: 0 version, 1 update, 2 service
        /// pack, 3 hotfix, 4 beta version, 5 beta update; any other value leaves the label empty.
        /// Defaults to 1.
        /// </summary>
        private short m_updateType = 1; 
        public short UpdateType
        {
            get { return m_updateType; }
            set { m_updateType = value; }
        }

        /// <summary>
        /// Overwrites every field default, so a null passed for a string is stored as null rather
        /// than the empty default.
        /// </summary>
        public VersionDetails(
            string setupVersion, 
            string setupFile, 
            string setupInfo, 
            DateTime setupDate, 
            short updateType)
        {
            this.m_setupVersion = setupVersion;
            this.m_setupFile = setupFile;
            this.m_setupInfo = setupInfo;
            this.m_setupDate = setupDate;
            this.m_updateType = updateType;
        }
    }
}
