/*
 * Static helpers shared by the data classes: the versioned per-user or common program data folder,
 * and lenient number and date-format checks.
 */
using System;
using System.Windows.Forms;
using System.IO;
using System.Globalization;
using System.Reflection;

namespace Belnotor.Applications.PMplus.Data
{
    class Common
    {
        /*!
        <summary>Pfad unter ApplicationData für PM+</summary>
        <param name="mode">Modus für ApplicationData bzw. CommonApplicationData.</param>
        <returns>PM+Pfad</returns>
        */
        public static string GenerateProgramDataPath(short mode)
        {
            string path = string.Empty;
            string pmPlusPath = string.Empty;

            Version assVersion = Assembly.GetExecutingAssembly().GetName().Version;

            // Mode 0 selects the roaming per-user folder; any other value selects the machine-wide
            // common folder.
            if (mode == 0)
                path = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).ToString();
            else
                path = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData).ToString();

            string verPath = assVersion.Major.ToString() + "." + assVersion.Minor.ToString();
            string comPath = "PM+";

            pmPlusPath = Path.Combine(path, comPath);
            pmPlusPath = Path.Combine(pmPlusPath, verPath);

            try
            {
                if (!Directory.Exists(pmPlusPath))
                    Directory.CreateDirectory(pmPlusPath);
            }
            catch
            {
                // Creation failure only shows a message, and the path is returned anyway.
                MessageBox.Show("Fehler bei der Erstellung des Ordners:" + pmPlusPath + "!", "PM+ User-Path", MessageBoxButtons.OK, MessageBoxIcon.Hand);
            }

            return pmPlusPath;
        }
        /// <summary>
        /// Parses with NumberStyles.Any and invariant culture, so currency signs, thousands
        /// separators, exponents and parentheses are accepted. Null becomes "" and yields false.
        /// </summary>
        public static bool IsNumeric(object Expression)
        {
            double retNum;

            bool isNum = Double.TryParse(Convert.ToString(Expression),
                NumberStyles.Any,
                NumberFormatInfo.InvariantInfo,
                out retNum);

            return isNum;
        }
        /// <summary>
        /// Replaces every "mm" by "MM", since in .NET format strings MM means month. Example:
        /// "dd.mm.yyyy" becomes "dd.MM.yyyy". A null input falls into the catch and comes back
        /// null.
        /// </summary>
        public static string GetDateFormatString(string inFormat)
        {
            string outFormat = inFormat;

            try
            {
                outFormat = inFormat.Replace("mm", "MM");
            }
            catch
            {
                outFormat = inFormat;
            }

            return outFormat;
        }
    }
}
