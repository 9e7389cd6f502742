/*
 * Holds the program's system and user settings as public string fields with defaults, and moves
 * them to and from two XML files. ReadXmlFile flattens a file into mXmlValues, using keys
 * "element" or "element;attribute" for the root and its direct children, and the Read methods pick
 * values from that map. ReadConfigXml and WriteConfigXml handle the <system> file;
 * ReadUserConfigXml and WriteUserConfigXml handle the <optionen> file, each writer producing the
 * names its reader expects. Path properties derive legend folders and create them on access.
 */
using System;
using System.IO;
using System.Xml;
using System.Reflection;
using System.Windows.Forms;
using System.Collections.Generic;
using System.Xml.Linq;

namespace Belnotor.Applications.PMplus.Data
{
	public class ConfigData
	{
		/// <summary>
		/// Filled by the last ReadXmlFile call and null before the first one, in which case
		/// ReadXmlValue returns "".
		/// </summary>
		private Dictionary<string, string> mXmlValues;

		public string AktKonfig = "1";
		public string DefDB = string.Empty;
		/// <summary>
		/// Defaults to the assembly folder. ReadUserConfigXml overwrites it with "" when the user
		/// file has no tempdwgs element, and Daten likewise.
		/// </summary>
		public string TempDWGs = Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location).ToString();
		public string Daten = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Library");
		public string LegendSettings = string.Empty;
		public string User = string.Empty;
		public string Firm = string.Empty;
		public string ACode = string.Empty;
		public string ACodeBC = string.Empty;
		public string SCode = string.Empty;
		public string Startanzeige = "1";
		public string Startseite = "0";
		public string StartseiteMap = "0";
		public string StartseiteTools = "0";
		public string Hinweis = string.Empty;
		public string AutoViewport = string.Empty;
		public string AssistentInfo = string.Empty;
		public string AssistentStart = "1";
		public string LM_Beenden = string.Empty;
		public string Netzwerklizenz = string.Empty;
		public string Lizenzdatei = string.Empty;
		public string DPForm = string.Empty;
		public string DPFormListe = string.Empty;
		public string DPFormKey = string.Empty;
		public string DPFormOption = string.Empty;
		public string PlotVorschau = string.Empty;
		public string Version = Assembly.GetExecutingAssembly().GetName().Version.ToString();
		public string BaSYSVersion = string.Empty;
		public string BaSYSAppPath = string.Empty;
		public string ScaleFactor = "1000";
		public string Language = "DE";
		public string ID = string.Empty;
		/// <summary>
		/// Current-culture text of the construction time, later written back as is.
		/// </summary>
		public string CheckDate = DateTime.Now.ToString();
		public string CheckDays = "30";
		public string PaperUnits = "1";
		public string PaperScale = "1";

		/// <summary>
		/// Parses AktKonfig, falling back to 1 for an empty or non-numeric value.
		/// </summary>
		public int AktKonfigId
		{
			get
			{
				return GetAktKonfigId();
			}
		}
		/// <summary>
		/// An empty LegendSettings falls back to the per-user program data folder.
		/// </summary>
		public string LegendSettingsPath
		{
			get
			{
				string retVal = LegendSettings;
				if (retVal == string.Empty)
					retVal = Common.GenerateProgramDataPath(0);
				return retVal;
			}
		}
		/// <summary>
		/// Reading this property creates the PMplusLegendSettings folder if needed, as do the two
		/// properties below for their folders.
		/// </summary>
		public string LegendSettingsFullPath
		{
			get
			{
				string folder = Path.Combine(LegendSettingsPath, "PMplusLegendSettings");
				if (!Directory.Exists(folder))
					Directory.CreateDirectory(folder);
				return folder;
			}
		}
		public string LegendSettingsDefaultFullPath
		{
			get
			{
				string folder = Path.Combine(Common.GenerateProgramDataPath(0), "PMplusLegendSettings");
				if (!Directory.Exists(folder))
					Directory.CreateDirectory(folder);
				return folder;
			}
		}
		public string LegendSettingsFile
		{
			get
			{
				return Path.Combine(LegendSettingsFullPath, "PMplusLegendSettings.xml");
			}
		}
		public string LegendSettingsPreviewPath
		{
			get
			{
				string folder = Path.Combine(LegendSettingsFullPath, "LegendPreviews");
				if (!Directory.Exists(folder))
					Directory.CreateDirectory(folder);
				return folder;
			}
		}

		private int GetAktKonfigId()
		{
			int retVal = 1;

			try
			{
				if (AktKonfig != string.Empty)
					retVal = Convert.ToInt32(AktKonfig);
			}
			catch
			{
				retVal = 1;
			}

			return retVal;
		}
		/// <summary>
		/// Loads the system file and copies licence, person and interface values. A root software
		/// attribute other than "PM+" returns true, but the fields are still assigned.
		/// </summary>
		public bool ReadConfigXml(string confXmlFile)
		{
			bool replaceError = false;

			try
			{
				replaceError = ReadXmlFile(confXmlFile);

				if (!replaceError)
				{
					// Nur die notwendigen
					string software = ReadXmlValue("system", "software");
					string version = ReadXmlValue("system", "version");
					ID = ReadXmlValue("system", "id");
					if (software != "PM+")
						replaceError = true;

					Lizenzdatei = ReadXmlValue("lizenz", "lizenzdatei");
					Netzwerklizenz = ReadXmlValue("lizenz", "netzwerklizenz");
					BaSYSVersion = ReadXmlValue("lizenz", "basysversion");
					ACode = ReadXmlValue("lizenz", "activation");
					ACodeBC = ReadXmlValue("lizenz", "activationbc");
					Firm = ReadXmlValue("person", "firma");
					User = ReadXmlValue("person", "benutzer");
					BaSYSAppPath = ReadXmlValue("interface", "basysapppath");
				}
			}
			catch
			{
				replaceError = true;
			}

			return replaceError;
		}
		/// <summary>
		/// Loads the user options file. Values read without a default become "" when missing.
		/// Startanzeige and the Startseite values keep their current values, while language, factor
		/// and the update-check values get fixed fallbacks. Paper settings change only when
		/// present. A software attribute other than "PM+" returns true after all fields are read.
		/// </summary>
		public bool ReadUserConfigXml(string confXmlFile)
		{
			bool replaceError = false;

			try
			{
				replaceError = ReadXmlFile(confXmlFile);

				if (!replaceError)
				{
					string software = ReadXmlValue("optionen", "software");
					string version = ReadXmlValue("optionen", "version");
					if (software != "PM+")
						replaceError = true;

					AktKonfig = ReadXmlValue("konfig", "aktkonfig");
					DefDB = ReadXmlValue("konfig", "defdb");
					// The empty attribute name selects the element's text, and the current field
					// value serves as default.
					Startanzeige = ReadXmlValue("startanzeige", string.Empty, Startanzeige);
					Startseite = ReadXmlValue("startseite", string.Empty, Startseite);
					StartseiteMap = ReadXmlValue("startseitemap", string.Empty, StartseiteMap);
					StartseiteTools = ReadXmlValue("startseitetools", string.Empty, StartseiteTools);
					LegendSettings = ReadXmlValue("legendsettings", string.Empty);
					TempDWGs = ReadXmlValue("tempdwgs", string.Empty);
					Hinweis = ReadXmlValue("hinweis", string.Empty);
					LM_Beenden = ReadXmlValue("lm_beenden", string.Empty);
					AutoViewport = ReadXmlValue("autoviewport", string.Empty);
					Daten = ReadXmlValue("daten", string.Empty);
					PlotVorschau = ReadXmlValue("plotvorschau", string.Empty);
					// Language and scale factor are upper-cased, so "de" becomes "DE"; a missing
					// value falls back to DE and 1000.
					Language = ReadXmlValue("language", string.Empty).ToUpper();
					if (Language == string.Empty)
						Language = "DE";

					CheckDate = ReadXmlValue("updatecheck", "checkdate");
					if (CheckDate == string.Empty)
						CheckDate = DateTime.Now.ToString();
					CheckDays = ReadXmlValue("updatecheck", "checkdays");
					if (CheckDays == string.Empty)
						CheckDays = "30";

					ScaleFactor = ReadXmlValue("factor", string.Empty).ToUpper();
					if (ScaleFactor == string.Empty)
						ScaleFactor = "1000";

					//DP
					DPForm = ReadXmlValue("dpform", string.Empty);
					DPFormKey = ReadXmlValue("dpform", "key");
					DPFormListe = ReadXmlValue("dpform", "liste");
					DPFormOption = ReadXmlValue("dpform", "option");

					// Assistent
					AssistentStart = ReadXmlValue("assistent", "start");
					AssistentInfo = ReadXmlValue("assistent", "info");

					// PaperSettings
					string attValue = string.Empty;
					attValue = ReadXmlValue("papersettings", "paperunits");
					if (attValue != string.Empty)
						PaperUnits = attValue;
					attValue = string.Empty;
					attValue = ReadXmlValue("papersettings", "paperscale");
					if (attValue != string.Empty)
						PaperScale = attValue;
				}
			}
			catch
			{
				replaceError = true;
			}

			return replaceError;
		}
		/// <summary>
		/// An empty attName looks up the element's text, otherwise "element;attribute". Example:
		/// ("konfig", "defdb") reads key "konfig;defdb". Missing keys give "".
		/// </summary>
		public string ReadXmlValue(string eleName, string attName)
		{
			string retValue = string.Empty;

			try
			{
				string searchVal = eleName;
				if (attName != string.Empty)
					searchVal = eleName + ";" + attName;

				if (mXmlValues.ContainsKey(searchVal))
					retValue = mXmlValues[searchVal];
			}
			catch
			{
				retValue = string.Empty;
			}

			return retValue;
		}
		/// <summary>
		/// The default applies only when the read value is empty and the default itself is
		/// non-empty.
		/// </summary>
		public string ReadXmlValue(string eleName, string attName, string defaultValue)
		{
			string retValue = ReadXmlValue(eleName, attName);
			if ((retValue == string.Empty) && (defaultValue != string.Empty))
				retValue = defaultValue;
			return retValue;
		}
		/// <summary>
		/// Only the root and its direct children are indexed, and child keys carry no root prefix.
		/// A repeated child element name, or a child named like the root, makes Add throw and
		/// returns true.
		/// </summary>
		private bool ReadXmlFile(string confXmlFile)
		{
			bool isError = false;

			try
			{
				XDocument xDocument = XDocument.Load(confXmlFile);

				mXmlValues = new Dictionary<string, string>();
				string retValue = string.Empty;

				// Elemente und Attribute des 1. Levels
				foreach (XElement element in xDocument.Elements())
				{
					// Remembers the root's name for the second pass. The root's own value is the
					// concatenated text of all its descendants.
					retValue = element.Name.ToString();
					mXmlValues.Add(element.Name.ToString(), element.Value.ToString());

					foreach (XAttribute attrib in element.Attributes())
						mXmlValues.Add(element.Name.ToString() + ";" + attrib.Name.ToString(), attrib.Value.ToString());
				}

				// Elemente und Attribute des 2. Levels
				foreach (XElement element in xDocument.Element(retValue).Elements())
				{
					mXmlValues.Add(element.Name.ToString(), element.Value.ToString());

					foreach (XAttribute attrib in element.Attributes())
						mXmlValues.Add(element.Name.ToString() + ";" + attrib.Name.ToString(), attrib.Value.ToString());
				}
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Writes &lt;system&gt; with software, version, datum, id and ordner attributes, plus
		/// children lizenz, person and interface, whose attribute names match what ReadConfigXml
		/// looks up.
		/// </summary>
		public bool WriteConfigXml(string confXmlFile)
		{
			bool isError = false;
			
			try
			{
				XmlTextWriter writer = new XmlTextWriter(confXmlFile, null);
				{
					writer.Formatting = Formatting.Indented;
					writer.WriteStartDocument();
					writer.WriteStartElement("system");
					writer.WriteStartAttribute("software", null);
					writer.WriteString("PM+");
					writer.WriteEndAttribute();

					writer.WriteStartAttribute("version", null);
					writer.WriteString(Assembly.GetExecutingAssembly().GetName().Version.ToString());
					writer.WriteEndAttribute();
					writer.WriteStartAttribute("datum", null);
					// Short date in the current culture.
					writer.WriteString(DateTime.Now.ToShortDateString());

					writer.WriteStartAttribute("id", null);
					writer.WriteString(ID);

					writer.WriteStartAttribute("ordner", null);
					writer.WriteString(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location));
					writer.WriteEndAttribute();

					writer.WriteStartElement("lizenz");
					writer.WriteStartAttribute("lizenzdatei", null);
					writer.WriteString(Lizenzdatei);

					writer.WriteStartAttribute("netzwerklizenz", null);
					writer.WriteString(Netzwerklizenz);

					writer.WriteStartAttribute("basysversion", null);
					writer.WriteString(BaSYSVersion);

					writer.WriteStartAttribute("activation", null);
					writer.WriteString(ACode);

					writer.WriteStartAttribute("activationbc", null);
					writer.WriteString(ACodeBC);

					writer.WriteEndElement();

					writer.WriteStartElement("person");
					writer.WriteStartAttribute("firma", null);
					writer.WriteString(Firm);

					writer.WriteStartAttribute("benutzer", null);
					writer.WriteString(User);

					writer.WriteEndElement();

					writer.WriteStartElement("interface");
					writer.WriteStartAttribute("basysapppath", null);
					writer.WriteString(BaSYSAppPath);

					writer.WriteEndElement();

					// Closes the root <system>.
					writer.WriteEndElement();
					writer.WriteEndDocument();
					writer.Close();
				}
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Writes &lt;optionen&gt; with one child per user setting. The element text and attribute
		/// names match the lookups in ReadUserConfigXml, so a written file reads back the same
		/// values.
		/// </summary>
		public bool WriteUserConfigXml(string confXmlFile)
		{
			bool isError = false;

			try
			{
				XmlTextWriter writer = new XmlTextWriter(confXmlFile, null);
				{
					writer.Formatting = Formatting.Indented;
					writer.WriteStartDocument();
					writer.WriteStartElement("optionen");
					writer.WriteStartAttribute("software", null);
					writer.WriteString("PM+");
					writer.WriteEndAttribute();

					writer.WriteStartAttribute("version", null);
					writer.WriteString(Assembly.GetExecutingAssembly().GetName().Version.ToString());
					writer.WriteEndAttribute();
					writer.WriteStartAttribute("datum", null);
					writer.WriteString(DateTime.Now.ToShortDateString());
					writer.WriteEndAttribute();

					writer.WriteStartElement("konfig");
					writer.WriteStartAttribute("aktkonfig", null);
					writer.WriteString(AktKonfig);

					writer.WriteStartAttribute("defdb", null);
					writer.WriteString(DefDB);
					writer.WriteEndElement();

					writer.WriteStartElement("startanzeige");
					writer.WriteString(Startanzeige);
					writer.WriteEndElement();

					writer.WriteStartElement("startseite");
					writer.WriteString(Startseite);
					writer.WriteEndElement();
					writer.WriteStartElement("startseitemap");
					writer.WriteString(StartseiteMap);
					writer.WriteEndElement();
					writer.WriteStartElement("startseitetools");
					writer.WriteString(StartseiteTools);
					writer.WriteEndElement();

					writer.WriteStartElement("legendsettings");
					writer.WriteString(LegendSettings);
					writer.WriteEndElement();

					writer.WriteStartElement("tempdwgs");
					writer.WriteString(TempDWGs);
					writer.WriteEndElement();

					writer.WriteStartElement("hinweis");
					writer.WriteString(Hinweis);
					writer.WriteEndElement();

					writer.WriteStartElement("lm_beenden");
					writer.WriteString(LM_Beenden);
					writer.WriteEndElement();

					writer.WriteStartElement("autoviewport");
					writer.WriteString(AutoViewport);
					writer.WriteEndElement();

					writer.WriteStartElement("daten");
					writer.WriteString(Daten);
					writer.WriteEndElement();

					writer.WriteStartElement("plotvorschau");
					writer.WriteString(PlotVorschau);
					writer.WriteEndElement();

					writer.WriteStartElement("language");
					writer.WriteString(Language);
					writer.WriteEndElement();

					writer.WriteStartElement("updatecheck");
					writer.WriteStartAttribute("checkdate", null);
					writer.WriteString(CheckDate);

					writer.WriteStartAttribute("checkdays", null);
					writer.WriteString(CheckDays);
					writer.WriteEndElement();

					writer.WriteStartElement("factor");
					writer.WriteString(ScaleFactor);
					writer.WriteEndElement();

					writer.WriteStartElement("dpform");
					writer.WriteString(DPForm);

					writer.WriteStartAttribute("key", null);
					writer.WriteString(DPFormKey);

					writer.WriteStartAttribute("liste", null);
					writer.WriteString(DPFormListe);

					writer.WriteStartAttribute("option", null);
					writer.WriteString(DPFormOption);
					writer.WriteEndElement();

					writer.WriteStartElement("assistent");
					writer.WriteStartAttribute("start", null);
					writer.WriteString(AssistentStart);

					writer.WriteStartAttribute("info", null);
					writer.WriteString(AssistentInfo);
					writer.WriteEndElement();

					writer.WriteStartElement("papersettings");
					writer.WriteStartAttribute("paperunits", null);
					writer.WriteString(PaperUnits);

					writer.WriteStartAttribute("paperscale", null);
					writer.WriteString(PaperScale);
					writer.WriteEndElement();

					// Closes the root <optionen>.
					writer.WriteEndElement();
					writer.WriteEndDocument();
					writer.Close();
				}
			}
			catch
			{
				isError = true;
			}

			return isError;
		}
		/// <summary>
		/// Falls back to 1 when PaperUnits is not an integer.
		/// </summary>
		public int PaperUnitsValue()
		{
			int pVal = 1;

			try
			{
				pVal = Convert.ToInt32(PaperUnits);
			}
			catch
			{
				pVal = 1;
			}

			return pVal;
		}
		/// <summary>
		/// XmlConvert parses culture-invariantly, so "0.5" gives 0.5 while "0,5" throws and falls
		/// back to 1.
		/// </summary>
		public double PaperScaleValue()
		{
			double pVal = 1;

			try
			{
				pVal = XmlConvert.ToDouble(PaperScale);
			}
			catch
			{
				pVal = 1;
			}

			return pVal;
		}
	}
}
