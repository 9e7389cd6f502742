/*
 * Reads a table of integer key-to-page pairs from the XML file PMplusDocDefs.xml in the "Data"
 * folder beside the executing assembly. Only children of root elements named "Assignments" are
 * read, and each one must carry "key" and "page" attributes.
 */
using System.Collections.Generic;
using System.IO;
using System.Windows.Forms;
using System.Reflection;
using System.Xml;


namespace Belnotor.Applications.PMplus.Data
{
    internal class DocDefData
    {
        public Dictionary<int, int> ReadPdfPageAssignments()
        {
            Dictionary<int, int> dict = new Dictionary<int, int>();
            try
            {

                // The folder is found from the assembly's own location, not the working directory,
                // so the file has to ship beside the binary.
                string appDir = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location);
                appDir = Path.Combine(appDir, "Data");
                string xmlDataFile = Path.Combine(appDir, "PMplusDocDefs.xml");
                if (File.Exists(xmlDataFile))
                {
                    XmlDocument configXmldoc = new XmlDocument();
                    configXmldoc.Load(xmlDataFile);
                    foreach (XmlNode xnode in configXmldoc.DocumentElement.ChildNodes)
                    {
                        if (xnode.Name == "Assignments")
                        {
                            foreach (XmlNode xelement in xnode.ChildNodes)
                            {
                                // A duplicate key, a missing attribute or a non-integer value
                                // throws here. The empty catch then returns the dictionary holding
                                // only the pairs added before that element.
                                dict.Add(XmlConvert.ToInt32(xelement.Attributes["key"].Value), XmlConvert.ToInt32(xelement.Attributes["page"].Value));
                            }

                        }
                    }
                }
            }
            catch { }
            // A missing file, or one with no "Assignments" element, gives an empty dictionary
            // rather than null.
            return dict;
        }


    }
}
