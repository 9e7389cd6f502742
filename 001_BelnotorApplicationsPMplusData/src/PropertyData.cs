using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Belnotor.Applications.PMplus.Common;

namespace Belnotor.Applications.PMplus.Data
{
    /// <summary>
    /// Wraps a single PropertyDs instance. Members that hand out rows or DataViews give live
    /// references into it, so edits made through them change the DataSet directly and are saved by
    /// the next WriteDefXml.
    /// </summary>
    public class PropertyData
    {
        /// <summary>
        /// Datamodul der Eigenschaftstabell
        /// </summary>
        public PMplusPropertiesDs PropertyDs;
        /// <summary>
        /// Schlüssel der PropertySetting-Tabelle
        /// angelegt um auch eine Versionierung beim verarbeiten von 
        /// gültigen Daten vorzusehen.
        /// </summary>
        public string PropertySettingKey = string.Empty;
        /// <summary>
        /// Liste von markierten PropertyItems
        /// </summary>
        public Dictionary<string, PMplusPropertiesDs.PropertyItemsRow> SelectedPropertyItemRows;
        /// <summary>
        /// Möglichen Bezugstypen der PropertyItems in der PropertyItemRef
        /// </summary>
        public enum PropertyRefType
        {
            /// <summary>
            /// Each value is stored as its int in the ReferenceType column of
            /// PropertyItemConnections. AddPropertyItemConnections writes (int)rfType, and the two
            /// lookup methods sort rows with 0 and 1 into the SubItems and FigureItems lists while
            /// passing over rows with 2. Renumbering the members would therefore change the meaning
            /// of rows already saved in the XML file.
            /// </summary>
            SubItems = 0,
            FigureItems = 1,
            Connected = 2,
        }

        /// <summary>
        /// Enumerationswert der PropertySettingsTable
        /// </summary>
        public enum PropertySettingType
        {
            SettingKey = 0,
            LegItemsAction = 1,
        }
        /// <summary>
        /// Auswahl der Objekttypen eines Kontexts (SelectObjectType, Index der Auswahlliste)
        /// </summary>
        public enum ObjectTypesSelection
        {
            Objects = 0,
        }
        /// <summary>
        /// Enumerationswert der PropertySourcesTable
        /// </summary>
        public enum PropertySourceType
        {
            /// <summary>
            /// Cast to int and stored in the SourceType column of PropertySources by
            /// SavePropertySources, then read back the same way by ReadPropertySources and
            /// ReadPropertySourcesDataTable. The numbers must stay stable for saved files to keep
            /// their meaning.
            /// </summary>
            ObjectType = 0,
            Layer = 1,
            XRef = 2,
        }
        /// <summary>
        /// Enumerationswert der PropertyTables
        /// </summary>
        public enum PropertyTable
        {
            /// <summary>
            /// Chooses which tables UpdatePropertyDataTables commits. All commits the whole
            /// DataSet, Table commits both PropertyTableItems and PropertyTables, and each other
            /// value commits one table.
            /// </summary>
            All = 0,
            Context = 1,
            Specification = 2,
            Item = 3,
            Connection = 4,
            Table = 5
        }
        /// <summary>
        /// Eigener Structure zur Kompatibilitätsgewährung der Klassenmodule 
        /// mit PMcadCommand und PMcorePlus 
        /// </summary>
        public struct LegOptions
        {
            /// <summary>
            /// Plain value carrier with public fields that callers may change after construction.
            /// The three constructors differ only in which fields they take and which neutral
            /// defaults they fill in.
            /// </summary>
            public string key;
            public string layer;
            public string linetype;
            public string objecttype;
            public string color;
            public string designation;
            public double width;
            public double scale;
            public bool border;
            public bool loopproperties;
            public bool areasymbol;
            public string file;
            public string layout;
            public int position;
            public int insertpointx;
            public int insertpointy;

            /// <summary>
            /// Style form: takes the line and area attributes. File and layout become empty
            /// strings, and position and insert point become 0, because a struct constructor must
            /// assign every field before it returns.
            /// </summary>
            public LegOptions(string key, string objecttype, string layer, string linetype, string color, string designation, double width, double scale, bool border, bool loopproperties, bool areasymbol)
            {
                this.key = key;
                this.objecttype = objecttype;
                this.layer = layer;
                this.linetype = linetype;
                this.color = color;
                this.designation = designation;
                this.width = width;
                this.scale = scale;
                this.border = border;
                this.loopproperties = loopproperties;
                this.areasymbol = areasymbol;
                this.file = string.Empty;
                this.layout = string.Empty;
                this.position = 0;
                this.insertpointx = 0;
                this.insertpointy = 0;
            }

            /// <summary>
            /// Placement form: takes file, layout, position and insert point. Layer, linetype and
            /// color become empty, width 0 and the three flags false, while scale gets 1, the
            /// neutral factor, rather than 0.
            /// </summary>
            public LegOptions(string key, string objecttype, string designation, string file, string layout, int position, int insertpointx, int insertpointy)
            {
                this.key = key;
                this.objecttype = objecttype;
                this.layer = string.Empty;
                this.linetype = string.Empty;
                this.color = string.Empty;
                this.designation = designation;
                this.width = 0;
                this.scale = 1;
                this.border = false;
                this.loopproperties = false;
                this.areasymbol = false;
                this.file = file;
                this.layout = layout;
                this.position = position;
                this.insertpointx = insertpointx;
                this.insertpointy = insertpointy;
            }
            /// <summary>
            /// Full form that sets every field from its argument, combining both shorter
            /// constructors without any default.
            /// </summary>
            public LegOptions(string key, string objecttype, string layer, string linetype, string color, 
                string designation, double width, double scale, bool border, 
                bool loopproperties, bool areasymbol, string file, string layout, 
                int position, int insertpointx, int insertpointy)
            {
                this.key = key;
                this.objecttype = objecttype;
                this.layer = layer;
                this.linetype = linetype;
                this.color = color;
                this.designation = designation;
                this.width = width;
                this.scale = scale;
                this.border = border;
                this.loopproperties = loopproperties;
                this.areasymbol = areasymbol;
                this.file = file;
                this.layout = layout;
                this.position = position;
                this.insertpointx = insertpointx;
                this.insertpointy = insertpointy;
            }
        }
        /// <summary>
        /// Eigener Structure zur Kompatibilitätsgewährung der Klassenmodule 
        /// mit PMcadCommand und PMcorePlus 
        /// </summary>
        public struct TableItemDef
        {
            /// <summary>
            /// Describes one column of a table layout for InitTableItems. itmcolno goes to
            /// ItemColNo and width to Width, while an empty caption leaves the Text column unset
            /// instead of storing an empty string.
            /// </summary>
            public int itmcolno;
            public string caption;
            public double width;


            public TableItemDef(int itmcolno, string caption, double width)
            {
                this.itmcolno = itmcolno;
                this.caption = caption;
                this.width = width;
            }
        }
        /// <summary>
        /// Liest die Datenwerte der Eigenschaftsdaten aus dem Defaultverzeichnis
        /// </summary>
        /// <param name="prpXmlFile">File der geschriebenen XML-Datei</param>
        /// <returns>Bool -> Lesen vorhanden</returns>
        public bool ReadDefXml(string prpXmlFile)
        {
            // Returns true on failure, not on success: the flag is set only in the catch, after
            // the message box. On success PropertyDs holds the file's data, or an empty DataSet
            // with one new settings row when the file is missing or has no settings row.
            bool iserr = false;

            try
            {

                // A fresh DataSet is created on every call, so rows, DataViews and any PropertyDs
                // reference taken before a reload keep pointing at the old instance.
                this.PropertyDs = new PMplusPropertiesDs();

                // A missing file is not an error: the tables stay empty, and the settings branch
                // below then creates the file.
                if (File.Exists(prpXmlFile))
                {
                    this.PropertyDs.ReadXml(prpXmlFile);
                }

                // An empty settings table means a new store. A random GUID becomes
                // PropertySettingKey, is stored in the new row, and the file is written at once so
                // that the next load finds the same key.
                if (this.PropertyDs.PropertySetting.Rows.Count == 0)
                {
                    PMplusPropertiesDs.PropertySettingRow psRow = this.PropertyDs.PropertySetting.NewPropertySettingRow();

                    this.PropertySettingKey = Guid.NewGuid().ToString();
                    psRow.SettingKey = this.PropertySettingKey;

                    this.PropertyDs.PropertySetting.AddPropertySettingRow(psRow);
                    this.PropertyDs.PropertySetting.AcceptChanges();

                    // The result of this write does not feed into the value this method returns.
                    this.WriteDefXml(prpXmlFile);
                }
                else
                {
                    // Only the first settings row supplies the key; any further rows are loaded
                    // but play no part here.
                    PMplusPropertiesDs.PropertySettingRow psRow = (PMplusPropertiesDs.PropertySettingRow)this.PropertyDs.PropertySetting.Rows[0];
                    this.PropertySettingKey = psRow.SettingKey;
                }

                // Committing both the settings table and the whole DataSet marks every row as
                // Unchanged. The store therefore starts with no pending changes for later
                // AcceptChanges or RejectChanges calls to act on.
                this.PropertyDs.PropertySetting.AcceptChanges();
                this.PropertyDs.AcceptChanges();
            }
            catch (Exception ex)
            {
                // The exception text is shown and the flag is set. PropertyDs may then be the new,
                // partly filled instance, because it was replaced before the read.
                MessageBox.Show(ex.Message);
                iserr = true;
            }
            return iserr;
        }
        /// <summary>
        /// Schreibt die Datenwerte der Eigenschaftsdaten in das Defaultverzeichnis
        /// </summary>
        public bool WriteDefXml(string prpXmlFile)
        {
            // Returns true on failure without showing a message, unlike ReadDefXml. An empty or
            // invalid path also ends up in the catch, which is why SavePropertySpecification skips
            // the write for an empty path.
            bool iserr = false;
            try
            {
                // WriteXml writes the data only (current values, no inline schema or diffgram).
                this.PropertyDs.WriteXml(prpXmlFile);

                // The tables commit their changes only once the file is written, so a failed write
                // leaves them pending.
                foreach (DataTable table in this.PropertyDs.Tables)
                {
                    table.AcceptChanges();
                }

                this.PropertyDs.AcceptChanges();
            }
            catch
            {
                iserr = true;
            }
            return iserr;

        }
        /// <summary>
        /// Aktualisiert die Tabellendaten im DataSet
        /// </summary>
        /// <param name="prpTable">Enumerationswert der Eigenschaftstabellen</param>
        /// <returns>Bool -> Update vorhanden</returns>
        public bool UpdatePropertyDataTables(PropertyData.PropertyTable prpTable)
        {
            // Commits the chosen tables in memory only; nothing is written to disk. After this
            // call RejectChanges can no longer bring back rows deleted or values changed before
            // it. The result is true only if AcceptChanges throws.
            bool iserr = false;

            try
            {
                switch (prpTable)
                {
                    case PropertyTable.All:
                        this.PropertyDs.AcceptChanges();
                        break;
                    case PropertyTable.Context:
                        this.PropertyDs.PropertyContexts.AcceptChanges();
                        break;
                    case PropertyTable.Item:
                        this.PropertyDs.PropertyItems.AcceptChanges();
                        break;
                    case PropertyTable.Specification:
                        this.PropertyDs.PropertySpezifications.AcceptChanges();
                        break;
                    case PropertyTable.Connection:
                        this.PropertyDs.PropertyItemConnections.AcceptChanges();
                        break;
                    // Both layout tables are committed together, because InitTableItems and
                    // CopyTableItems edit a layout and its column items as one unit.
                    case PropertyTable.Table:
                        this.PropertyDs.PropertyTableItems.AcceptChanges();
                        this.PropertyDs.PropertyTables.AcceptChanges();
                        break;
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;

        }



        /// <summary>
        /// Setzt die Parameterwerte anhand der Optionsidentifikation in die Spezifikationstabelle
        /// </summary>
        /// <param name="optionId">Optionsidentifikation</param>
        /// <param name="entPrpf">Datenstruktur des EntityProperty</param>
        /// <returns>Bool -> Datenwerte vorhanden</returns>
        public bool SetPropertySpecificationData(Int32 optionId, EntityProperties entPrpf)
        {
            // Inserts or updates the one specification row for an option and object type; the pair
            // of OptionId and the enum name of CadObjectKey identifies that row. The row stays
            // pending until SavePropertySpecification or another commit. The result is true only
            // when an exception occurred.
            bool iserr = false;

            try
            {
                // ObjectType holds the enum member name produced by ToString, so
                // GetPropertySpecificationData must look up with the same enum for the pair to
                // match. If several rows match, only the first is updated.
                PMplusPropertiesDs.PropertySpezificationsRow[] specRows =
                    (PMplusPropertiesDs.PropertySpezificationsRow[])this.PropertyDs.PropertySpezifications.Select("OptionId = " + optionId.ToString() + " And ObjectType = '" + entPrpf.CadObjectKey.ToString() + "'");

                if (specRows.Length == 0)
                {
                    PMplusPropertiesDs.PropertySpezificationsRow specRow =
                        this.PropertyDs.PropertySpezifications.NewPropertySpezificationsRow();

                    specRow.OptionId = optionId;
                    specRow.ObjectType = entPrpf.CadObjectKey.ToString();

                    // Values are filled in before the row is added, so the table never holds this
                    // row without its values.
                    this.SetPropertySpecificationValues(specRow, entPrpf);
                    this.PropertyDs.PropertySpezifications.AddPropertySpezificationsRow(specRow);
                }
                else
                {
                    PMplusPropertiesDs.PropertySpezificationsRow specRow = specRows[0];
                    this.SetPropertySpecificationValues(specRow, entPrpf);
                }

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;

        }
        /// <summary>
        /// Setzt die Parameterwerte in die Spezifikationstabelle
        /// </summary>
        /// <param name="row">Datenzeile der Tabelle</param>
        /// <param name="entPrps">Datenstruktur des EntityProperties</param>
        public void SetPropertySpecificationValues(PMplusPropertiesDs.PropertySpezificationsRow row, EntityProperties entPrps)
        {
            // Copies thirteen entity values one to one; the column LinesWeight takes the value of
            // Lineweight. The row is not committed here.
            row.CaptionDefinition = entPrps.CaptionDef;
            row.Visible = entPrps.Visible;
            row.Layer = entPrps.Layer;
            row.Color = entPrps.Color;
            row.Transparency = entPrps.Transparency;
            row.Linetype = entPrps.Linetype;
            row.LinetypeScale = entPrps.LinetypeScale;
            row.LinesWeight = entPrps.Lineweight;
            row.Designation = entPrps.Designation;
            row.Scale = entPrps.Scale;
            row.Angle = entPrps.Angle;
            row.Width = entPrps.Width;
            row.Closed = entPrps.Closed;
        }



        /// <summary>
        /// Liest die Parameterwerte aus der Spezifikationstabelle anhand der
        /// Optionsidentifikation und des ObjektTyps
        /// </summary>
        /// <param name="optionId">Optionsidentifikation</param>
        /// <param name="objType">Enumerationswert der Parameter</param>
        /// <returns>Datenstruktur des EntityProperties</returns>
        public EntityProperties GetPropertySpecificationData(Int32 optionId, EntityProperties.CadObjectType objType)
        {
            // Returns null both when no row matches and when the lookup throws, so callers cannot
            // tell the two cases apart. No message is shown.
            EntityProperties entPrp = null;

            try
            {
                // Uses the same pair of OptionId and enum name as SetPropertySpecificationData,
                // and the first match wins.
                PMplusPropertiesDs.PropertySpezificationsRow[] specRows =
                    (PMplusPropertiesDs.PropertySpezificationsRow[])this.PropertyDs.PropertySpezifications.Select("OptionId = " 
                    + optionId.ToString() + " And ObjectType = '" + objType.ToString() + "'");

                if (specRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertySpezificationsRow specRow = specRows[0];
                    entPrp = this.GetPropertySpecificationValues(specRow, objType);
                }
            }
            catch
            {
                entPrp = null;
            }

            return entPrp;
        }
        /// <summary>
        /// Füllt die Werte der PropertySpezificationRow in den EntityProperty
        /// </summary>
        /// <param name="row">Datenzeile der Tabelle</param>
        /// <param name="objType">Enumertionswert</param>
        /// <returns>Datenstruktur des EntityProperties</returns>
        public EntityProperties GetPropertySpecificationValues(PMplusPropertiesDs.PropertySpezificationsRow row, EntityProperties.CadObjectType objType)
        {
            // Builds a new EntityProperties for objType from the row. CadObjectKey comes from the
            // argument, not from the row's ObjectType column.
            EntityProperties entPrp = new EntityProperties();
            entPrp.CadObjectKey = objType;

            // An empty stored caption definition leaves whatever CaptionDef the new
            // EntityProperties already holds, instead of overwriting it with an empty string.
            if (row.CaptionDefinition != string.Empty)
            {
                entPrp.CaptionDef = row.CaptionDefinition;
            }

            entPrp.Visible = row.Visible;
            entPrp.Layer = row.Layer;
            entPrp.Color = row.Color;
            entPrp.Transparency = row.Transparency;
            entPrp.Linetype = row.Linetype;
            entPrp.LinetypeScale = row.LinetypeScale;
            entPrp.Lineweight = row.LinesWeight;
            entPrp.Designation = row.Designation;
            entPrp.Scale = row.Scale;
            entPrp.Angle = row.Angle;
            entPrp.Width = row.Width;
            entPrp.Closed = row.Closed;

            return entPrp;
        }



        /// <summary>
        /// Standardmässiges Speichern der PropertySpecification-Daten
        /// </summary>
        public bool SavePropertySpecification()
        {
            // Commits pending specification changes in memory without writing a file, because the
            // empty path skips the write.
            return SavePropertySpecification(string.Empty);
        }
        /// <summary>
        /// Standardmässiges Speichern der PropertySpecification-Daten
        /// </summary>
        public bool SavePropertySpecification(string prpXmlFile)
        {
            // With a path, the specification table is committed first and then the whole DataSet
            // is written. The returned flag is WriteDefXml's, so true means the write failed.
            bool iserr = false;

            try
            {
                // Committing before the write means that a failed write still leaves the
                // specifications accepted in memory.
                this.PropertyDs.PropertySpezifications.AcceptChanges();

                if (prpXmlFile != string.Empty)
                {
                    iserr = this.WriteDefXml(prpXmlFile);
                }

            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Liefert die PropertyItemsDataRows
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <returns>PropertyItemsDataRows</returns>
        public PMplusPropertiesDs.PropertyItemsRow[] GetPropertyItemsDataRows(Int32 contextId)
        {
            // Returns every item row of the context as a plain array, whatever its object type; an
            // unknown context gives an empty array.
            PMplusPropertiesDs.PropertyItemsRow[] itemDataRows =
                (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());

            return itemDataRows;
        }
        /// <summary>
        /// Liefert den PropertyItems-DataView
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <returns>DataView</returns>
        public DataView GetPropertyItemsDataView(Int32 contextId)
        {
            // The single pattern * makes GetDvRowFilter add an ObjectType Like clause, so this
            // overload filters by context plus that wildcard.
            return this.GetPropertyItemsDataView(contextId, "*");
        }
        /// <summary>
        /// Liefert den PropertyItems-DataView
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <param name="objType">Objekttyp</param>
        /// <returns>DataView</returns>
        public DataView GetPropertyItemsDataView(Int32 contextId, string objType)
        {
            List<string> objTypes = new List<string>();
            objTypes.Add(objType);

            return this.GetPropertyItemsDataView(contextId, objTypes);
        }
        /// <summary>
        /// Liefert den PropertyItems-DataView
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <param name="objTypes">Liste von Objekttypen</param>
        /// <returns>DataView</returns>
        public DataView GetPropertyItemsDataView(Int32 contextId, List<string> objTypes)
        {
            // The DataView stays bound to the live table, so later item changes show up in it. A
            // contextId below 0 yields an empty RowFilter, and the view then shows every item of
            // every context.
            DataView itemDataView = new DataView((DataTable)this.PropertyDs.PropertyItems);

            itemDataView.RowFilter = this.GetDvRowFilter(contextId, objTypes);

            return itemDataView;
        }
        /// <summary>
        /// Liefert den Filterstring für den PropetyDataView
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <param name="objTypes">Liste von Objekttypen</param>
        /// <returns>RowFilter-String</returns>
        public string GetDvRowFilter(Int32 contextId, List<string> objTypes)
        {
            // Builds the filter text. For example, contextId 5 with objTypes Line and Poly* gives
            // ContextId = 5 And (ObjectType = 'Line' OR ObjectType Like 'Poly*'). A contextId
            // below 0 returns an empty string, and a null or empty list gives just ContextId = 5.
            string resultString = string.Empty;

            if (contextId > -1)
            {
                string objString = string.Empty;

                if (objTypes != null)
                {
                    bool first = true;

                    foreach (string str in objTypes)
                    {
                        if (!first)
                        {
                            objString = objString + " OR ";
                        }

                        // A type that contains * switches to Like so that the wildcard takes
                        // effect; a plain type is compared exactly with =.
                        if (str.Contains("*"))
                        {
                            objString = objString + "ObjectType Like '" + str + "'";
                        }
                        else
                        {
                            objString = objString + "ObjectType = '" + str + "'";
                        }

                        first = false;
                    }

                    // first is still true only when the list was empty, so no empty And () group
                    // is produced.
                    if (!first)
                    {
                        objString = " And (" + objString + ")";
                    }
                }

                resultString = "ContextId = " + contextId.ToString() + objString;
            }

            return resultString;
        }



        /// <summary>
        /// Liefert die PropertySectionId von diverse SectionValues
        /// </summary>
        /// <param name="section">string section</param>
        /// <returns>int sectionId</returns>
        public int GetPropertySectionId(string section)
        {
            // Looks up a section by its Designation and returns its SectionId, or -1 when none
            // matches. With several matches, the first row returned by Select wins.
            int sectionId = -1;

            PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("Designation = '" + section + "'");

            if (sectionRows.Length != 0)
            {
                sectionId = sectionRows[0].SectionId;
            }

            return sectionId;
        }

        /// <summary>
        /// Liefert die PropertySectionsRow von diverse SectionValues
        /// </summary>
        /// <param name="section">string section</param>
        /// <returns>PMplusPropertiesDs.PropertySectionsRow</returns>
        public PMplusPropertiesDs.PropertySectionsRow GetPropertySectionRowByDesignation(string section)
        {
            // Same lookup as GetPropertySectionId, but returns the row itself, or null.
            PMplusPropertiesDs.PropertySectionsRow result = null;

            PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("Designation = '" + section + "'");

            if (sectionRows.Length != 0)
            {
                result = sectionRows[0];
            }

            return result;
        }
        /// <summary>
        /// Liefert die PropertySectionsRow von diverse SectionValues
        /// </summary>
        /// <param name="sectionId">int sectionId</param>
        /// <returns>PMplusPropertiesDs.PropertySectionsRow</returns>
        public PMplusPropertiesDs.PropertySectionsRow GetPropertySectionRowById(int sectionId)
        {
            // Finds the section row by its key. Returns null when the id does not exist or the row
            // is marked Deleted, because Select skips deleted rows.
            PMplusPropertiesDs.PropertySectionsRow result = null;

            PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("SectionId = " + sectionId.ToString());

            if (sectionRows.Length != 0)
            {
                result = sectionRows[0];
            }

            return result;
        }
        /// <summary>
        /// Liefert eine Liste von PropertySectionsRow anhand der Optionsid
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <returns>List<PMplusPropertiesDs.PropertySectionsRow></returns>
        public List<PMplusPropertiesDs.PropertySectionsRow> GetPropertySectionRowsByOptionId(int optionId)
        {
            // Collects every section bound to the option; the list is empty, never null, when
            // there are none.
            List<PMplusPropertiesDs.PropertySectionsRow> result = new List<PMplusPropertiesDs.PropertySectionsRow>();

            PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("OptionId = " + optionId.ToString());

            if (sectionRows.Length != 0)
            {
                foreach (PMplusPropertiesDs.PropertySectionsRow row in sectionRows)
                {
                    result.Add(row);
                }
            }

            return result;
        }
        /// <summary>
        /// Holt eine neue PropertySectionRow
        /// </summary>
        /// <param name="section">string section</param>
        /// <param name="optionId">int optionId</param>
        /// <param name="sectionId">out int sectionId</param>
        /// <returns>Bool => Datenwerte vorhanden</returns>
        public bool AddPropertySectionRow(string section, Int32 optionId, ref Int32 sectionId)
        {
            // Adds a section without a description; the four-argument overload shows how sectionId
            // is set.
            return this.AddPropertySectionRow(section, optionId, string.Empty, ref sectionId);
        }
        /// <summary>
        /// Holt eine neue PropertySectionRow
        /// </summary>
        /// <param name="section">string section</param>
        /// <param name="optionId">int optionId</param>
        /// <param name="description">string description</param>
        /// <param name="sectionId">out int sectionId</param>
        /// <returns>Bool => Datenwerte vorhanden</returns>
        public bool AddPropertySectionRow(string section, Int32 optionId, string description, ref Int32 sectionId)
        {
            // Adds a section only if its Designation is not taken yet. When it exists, nothing
            // changes, sectionId keeps the caller's value and the result is still false, so
            // callers must check sectionId to learn whether a row was added. True means an
            // exception occurred.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                        (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("Designation = '" + section + "'");

                if (sectionRows.Length == 0)
                {
                    PMplusPropertiesDs.PropertySectionsRow sectionRow =
                        this.PropertyDs.PropertySections.NewPropertySectionsRow();

                    sectionRow.Designation = section;
                    sectionRow.OptionId = optionId;

                    // An empty description leaves the column unset rather than storing an empty
                    // string.
                    if (description != string.Empty)
                    {
                        sectionRow.Description = description;
                    }

                    this.PropertyDs.PropertySections.AddPropertySectionsRow(sectionRow);
                    // SectionId is never assigned in this code, so the value returned is the one
                    // the table's schema gives the new row.
                    sectionId = sectionRow.SectionId;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Löscht die PropertySectionRow anhand der Abschnittsidentifikation
        /// </summary>
        /// <param name="sectionId">int sectionId</param>
        public bool DeletePropertySectionRow(int sectionId)
        {
            // Unlike most methods here, the result is true on success: it is true only when a row
            // with this id existed and was deleted, and false when the id is missing or the delete
            // throws.
            bool success = false;

            try
            {
                PMplusPropertiesDs.PropertySectionsRow[] sectionRows =
                    (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("SectionId = " + sectionId.ToString());

                if (sectionRows.Length != 0)
                {
                    // Delete removes a row added since the last commit at once; any other row is
                    // only marked Deleted until the next AcceptChanges or WriteDefXml.
                    sectionRows[0].Delete();
                    success = true;
                }

            }
            catch
            {
                success = false;
            }
            return success;
        }
        /// <summary>
        /// Ändert die Optionsid in PropertyContextSection-Rows
        /// </summary>
        /// <param name="selectedOptionId">int selectedOptionId</param>
        /// <param name="optionId">int optionId</param>
        public int ChangeOptionIdInPropertySectionRows(int selectedOptionId, int optionId)
        {
            // Moves every section from selectedOptionId to optionId. Returns 0 on success,
            // including when no section matched, and -1 when an exception occurred. The changes
            // stay pending.
            int result = 0;

            try
            {
                List<PMplusPropertiesDs.PropertySectionsRow> rows = this.GetPropertySectionRowsByOptionId(selectedOptionId);

                if (rows != null)
                {
                    foreach (PMplusPropertiesDs.PropertySectionsRow row in rows)
                    {
                        // Sections of optionId that already existed are left as they are, so after
                        // the move that option owns both sets.
                        row.OptionId = optionId;
                    }
                }
            }
            catch
            {
                result = -1;
            }

            return result;
        }




        /// <summary>
        /// Liefert die ContextId anhand des Kontexts und der Dokumentenidentifikation
        /// </summary>
        /// <param name="context">string context</param>
        /// <param name="docIde">string docIde</param>
        /// <returns>int contextId</returns>
        public int GetContextId(string context, string docIde)
        {
            // A context is identified by the pair of its name and its document id. Returns the
            // first matching ContextId, or -1.
            int contextId = -1;

            PMplusPropertiesDs.PropertyContextsRow[] ctxRows =
                (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("Context = '" + context + "' AND DocumentId = '" + docIde + "'");

            if (ctxRows.Length != 0)
            {
                contextId = ctxRows[0].ContextId;
            }

            return contextId;
        }




        /// <summary>
        /// Liefert die PropertyContextsRow anhand der Kontextidentifikation
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <returns>PMplusPropertiesDs.PropertyContextsRow</returns>
        public PMplusPropertiesDs.PropertyContextsRow GetPropertyContextRowById(int contextId)
        {
            // Returns the context row for the id, or null; rows marked Deleted are not found.
            PMplusPropertiesDs.PropertyContextsRow ctxRow = null;

            PMplusPropertiesDs.PropertyContextsRow[] ctxRows =
                (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + contextId.ToString());

            if (ctxRows.Length != 0)
            {
                ctxRow = ctxRows[0];
            }

            return ctxRow;
        }



        /// <summary>
        /// Liefert die PropertyContextsRows anhand der Dokumentenidentifikation
        /// </summary>
        /// <param name="docId">string docId</param>
        /// <returns>List<PMplusPropertiesDs.PropertyContextsRow></returns>
        public List<PMplusPropertiesDs.PropertyContextsRow> GetPropertyContextRowsByDocId(string docId)
        {
            // Collects the contexts of one document into a list that is empty, never null, when
            // the document has none.
            List<PMplusPropertiesDs.PropertyContextsRow> ctxRows = new List<PMplusPropertiesDs.PropertyContextsRow>();

            PMplusPropertiesDs.PropertyContextsRow[] dataRows =
                (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("DocumentId = '" + docId + "'");

            if (dataRows.Length != 0)
            {
                foreach (PMplusPropertiesDs.PropertyContextsRow ctxRow in dataRows)
                {
                    ctxRows.Add(ctxRow);
                }
            }

            return ctxRows;
        }
        /// <summary>
        /// Liefert die DataView anhand der Dokumentenidentifikation
        /// </summary>
        /// <param name="docId">string docId</param>
        /// <returns>DataView</returns>
        public DataView PropertyContextRowsDataViewByDocId(string docId)
        {
            // Live view filtered to one document; contexts added or changed later appear in it
            // without a new call.
            DataView docView = new DataView((DataTable)this.PropertyDs.PropertyContexts);

            docView.RowFilter = "DocumentId = '" + docId + "'";

            return docView;
        }


        /// <summary>
        /// Liefert die ItemId anhand des Kontextes und des Itemschlüssels
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="itemKey">string itemKey</param>
        /// <returns>int itemId</returns>
        public int GetItemId(Int32 contextId, string itemKey)
        {
            // Finds an item by context and Key and returns its ItemId, or -1. The Key comparison
            // follows the table's case setting, as all DataTable expressions do.
            int itemId = -1;

            PMplusPropertiesDs.PropertyItemsRow[] itemRows =
                (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString() + " And Key = '" + itemKey + "'");

            if (itemRows.Length != 0)
            {
                itemId = itemRows[0].ItemId;
            }

            return itemId;
        }
        /// <summary>
        /// Liefert PropertyItemsDataRow via ContextId.
        /// </summary>
        /// <param name="contextId">PropertyContextId</param>
        /// <returns>PropertyItemDataRows Dictionary<ItemId, PropertyItemsRow>
        /// </returns>
        public Dictionary<int, PMplusPropertiesDs.PropertyItemsRow> GetPropertyItemDataRows(int contextId)
        {

            // Maps ItemId to row for every item of the context. Because the indexer assigns, a
            // repeated ItemId keeps the last row instead of throwing.
            Dictionary<int, PMplusPropertiesDs.PropertyItemsRow> itemRows = new Dictionary<int, PMplusPropertiesDs.PropertyItemsRow>();

            PMplusPropertiesDs.PropertyItemsRow[] dataRows = (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());

            if (dataRows.Length != 0)
            {
                foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in dataRows)
                {
                    itemRows[itemRow.ItemId] = itemRow;
                }
            }

            return itemRows;
        }



        /// <summary>
        /// Liefert eine Dictionary von PropertyItemId und PropertyItemsRow anhand
        /// des Kontextes und der itemIds
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="ids">List<int> ids</param>
        /// <returns>Dictionary<int, PMplusPropertiesDs.PropertyItemsRow></returns>
        public Dictionary<int, PMplusPropertiesDs.PropertyItemsRow> GetPropertyItemDataRows(Int32 contextId, List<int> ids)
        {
            // Same as the three-argument overload with no extra filter.
            return this.GetPropertyItemDataRows(contextId, ids, string.Empty);
        }
        /// <summary>
        /// Liefert ein Dictionary von PropertyItemId und PropertyItemsRow anhand
        /// des Kontextes und der itemIds
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="ids">List<int> ids</param>
        /// <param name="filterString">Optionaler Filter zur Liste</param>
        /// <returns>Dictionary<int, PMplusPropertiesDs.PropertyItemsRow></returns>
        public Dictionary<int, PMplusPropertiesDs.PropertyItemsRow> GetPropertyItemDataRows(Int32 contextId, List<int> ids, string filterString)
        {
            // The result always holds every requested id: ids whose row is missing, belongs to
            // another context or fails filterString map to null. For example, ids 4 and 9 where
            // only 4 matches give {4: row, 9: null}.
            Dictionary<int, PMplusPropertiesDs.PropertyItemsRow> itemRows = new Dictionary<int, PMplusPropertiesDs.PropertyItemsRow>();

            // The ids must be distinct: this fill runs before the try block, so a repeated id
            // makes Add throw straight to the caller instead of showing a message.
            foreach (int id in ids)
            {
                itemRows.Add(id, null);
            }

            try
            {
                string selectString = "ContextId = " + contextId.ToString();

                // The extra filter is wrapped in parentheses so that an OR inside it cannot loosen
                // the context condition. For example, it gives ContextId = 4 AND (ObjectType =
                // 'Line' OR ObjectType = 'Arc').
                if (filterString != string.Empty)
                {
                    selectString = selectString + " AND (" + filterString + ")";
                }

                PMplusPropertiesDs.PropertyItemsRow[] itemDataRows =
                    (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select(selectString);

                if (itemDataRows.Length != 0)
                {
                    foreach (PMplusPropertiesDs.PropertyItemsRow row in itemDataRows)
                    {
                        // Rows of the context whose id was not requested are ignored, so the
                        // dictionary never gains keys beyond ids.
                        if (itemRows.ContainsKey(row.ItemId))
                        {
                            itemRows[row.ItemId] = row;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return itemRows;
        }
        /// <summary>
        /// Liefert eine Dictionary von Listen von bezogenen SubItems und FigureItems
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="itemId">int itemId</param>
        /// <returns>Dictionary<PropertyRefType, List<string>></returns>
        public Dictionary<PropertyRefType, List<string>> GetPropertyItemConnectionRefValues(Int32 contextId, int itemId)
        {
            // Returns the reference strings of one item's connections, split by type. Both keys
            // are always present, with empty lists when nothing matches.
            Dictionary<PropertyRefType, List<string>> refDict = new Dictionary<PropertyRefType, List<string>>();

            List<string> subItemRefs = new List<string>();
            List<string> figItemRefs = new List<string>();

            string filterString = "ContextId = " + contextId.ToString() + " And ItemId = " + itemId.ToString();

            PMplusPropertiesDs.PropertyItemConnectionsRow[] refRows =
                (PMplusPropertiesDs.PropertyItemConnectionsRow[])this.PropertyDs.PropertyItemConnections.Select(filterString);

            if (refRows.Length != 0)
            {
                foreach (PMplusPropertiesDs.PropertyItemConnectionsRow refRow in refRows)
                {
                    // ReferenceType 0 and 1 are the SubItems and FigureItems values of
                    // PropertyRefType. Other values, such as Connected, are left out of the
                    // result.
                    switch (refRow.ReferenceType)
                    {
                        case 0:
                            subItemRefs.Add(refRow.Reference);
                            break;
                        case 1:
                            figItemRefs.Add(refRow.Reference);
                            break;
                        default:
                            break;
                    }
                }
            }

            refDict.Add(PropertyRefType.SubItems, subItemRefs);
            refDict.Add(PropertyRefType.FigureItems, figItemRefs);

            return refDict;
        }
        /// <summary>
        /// Liefert eine Dictionary von Listen von PropertyItemConnectionRefRows
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="refValue">string refValue</param>
        /// <returns>Dictionary<PropertyRefType, List<PMplusPropertiesDs.PropertyItemConnectionsRow>></returns>
        public Dictionary<PropertyRefType, List<PMplusPropertiesDs.PropertyItemConnectionsRow>> GetPropertyItemConnectionRowsByRef(Int32 contextId, string refValue)
        {
            // Reverse lookup: finds the connection rows of a context that point to one reference
            // value. They are grouped as in GetPropertyItemConnectionRefValues but returned as
            // rows, so callers can read their ItemId or delete them.
            Dictionary<PropertyRefType, List<PMplusPropertiesDs.PropertyItemConnectionsRow>> refDict = new Dictionary<PropertyRefType, List<PMplusPropertiesDs.PropertyItemConnectionsRow>>();

            List<PMplusPropertiesDs.PropertyItemConnectionsRow> subItemRefs = new List<PMplusPropertiesDs.PropertyItemConnectionsRow>();
            List<PMplusPropertiesDs.PropertyItemConnectionsRow> figItemRefs = new List<PMplusPropertiesDs.PropertyItemConnectionsRow>();

            string filterString = "ContextId = " + contextId.ToString() + " And Reference = '" + refValue + "'";

            PMplusPropertiesDs.PropertyItemConnectionsRow[] refRows =
                (PMplusPropertiesDs.PropertyItemConnectionsRow[])this.PropertyDs.PropertyItemConnections.Select(filterString);

            if (refRows.Length != 0)
            {
                foreach (PMplusPropertiesDs.PropertyItemConnectionsRow refRow in refRows)
                {
                    switch (refRow.ReferenceType)
                    {
                        case 0:
                            subItemRefs.Add(refRow);
                            break;
                        case 1:
                            figItemRefs.Add(refRow);
                            break;
                        default:
                            break;
                    }
                }
            }

            refDict.Add(PropertyRefType.SubItems, subItemRefs);
            refDict.Add(PropertyRefType.FigureItems, figItemRefs);

            return refDict;
        }



        /// <summary>
        /// Fügt PropertyItemsDataRows anhand des Kontexts
        /// </summary>
        /// <param name="contextId">int contextId</param>
        public List<int> AddPropertyItems(Int32 contextId)
        {
            // With no items this only checks the context. It returns an empty list if the context
            // exists and null otherwise, and it changes nothing.
            return this.AddPropertyItems(contextId, null, null, false);
        }
        /// <summary>
        /// Fügt PropertyItemsDataRows anhand eines Dictionary
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="entPrp">EntityProperties entPrp</param>
        /// <param name="prpItems">Dictionary PropertyItems</param>
        /// <param name="replaceData">bool replaceData</param>
        public List<int> AddPropertyItems(Int32 contextId, EntityProperties entPrp, Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>> prpItems, bool replaceData)
        {
            // Same as the five-argument overload, with keys taken as given.
            return this.AddPropertyItems(contextId, entPrp, prpItems, replaceData, false);
        }
        /// <summary>
        /// Fügt PropertyItemsDataRows anhand eines Dictionary
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="entPrp">EntityProperties entPrp</param>
        /// <param name="prpItems">Dictionary PropertyItems</param>
        /// <param name="replaceData">bool replaceData</param>
        /// <param name="uniqueKey">bool uniqueKey</param>
        public List<int> AddPropertyItems(Int32 contextId, EntityProperties entPrp, Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>> prpItems, bool replaceData, bool uniqueKey)
        {
            // Turns each entry of prpItems, keyed by item Key, into a PropertyItems row of the
            // context and returns the new ItemIds in the order the dictionary yields them. Returns
            // null when the context does not exist or an exception occurred; rows added before the
            // exception stay in the table.
            List<int> newIds = new List<int>();

            try
            {
                // bestehende Keys ohne zu überschreiben
                List<string> oldKeys = new List<string>();

                PMplusPropertiesDs.PropertyContextsRow[] contextRows =
                    (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + contextId.ToString());

                // The context row is needed for its child item rows, which are reached through
                // GetPropertyItemsRows.
                if (contextRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertyContextsRow contextRow = contextRows[0];

                    List<PMplusPropertiesDs.PropertyItemsRow> itemRowsForDelete = new List<PMplusPropertiesDs.PropertyItemsRow>();

                    if (prpItems != null)
                    {
                        foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in contextRow.GetPropertyItemsRows())
                        {
                            // replaceData decides how existing keys clash with new ones. True
                            // deletes each existing row whose Key is in prpItems, so the new data
                            // replaces it. False records every existing key, so those entries are
                            // skipped below.
                            if (replaceData)
                            {
                                if (prpItems.ContainsKey(itemRow.Key))
                                {
                                    itemRowsForDelete.Add(itemRow);
                                }
                            }
                            else
                            {
                                // oldKeys compares ordinally and with case, so with replaceData
                                // false an existing key Wall does not block a new entry wall.
                                oldKeys.Add(itemRow.Key);
                            }
                        }

                        foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in itemRowsForDelete)
                        {
                            itemRow.Delete();
                        }
                    }

                    if (prpItems != null)
                    {
                        if (entPrp != null)
                        {
                            // Called once before the loop; the caption loop below then reads
                            // entPrp.CaptionDefItems for every item.
                            entPrp.GetCaptionDefItems();
                        }

                        foreach (KeyValuePair<string, Dictionary<EntityProperties.EntityPropertyType, object>> prpItem in prpItems)
                        {
                            if (!oldKeys.Contains(prpItem.Key))
                            {
                                PMplusPropertiesDs.PropertyItemsRow itemRow = this.PropertyDs.PropertyItems.NewPropertyItemsRow();
                                itemRow.ContextId = contextId;

                                // With uniqueKey the entry key only serves as a base, because
                                // GetNextUniquePropertyItemKey returns base#n. For example, Wall
                                // becomes Wall#1, or Wall#3 if Wall#1 and Wall#2 exist.
                                if (!uniqueKey)
                                {
                                    itemRow.Key = prpItem.Key;
                                }
                                else
                                {
                                    itemRow.Key = this.GetNextUniquePropertyItemKey(contextId, prpItem.Key);
                                }

                                string caption = string.Empty;

                                if (entPrp != null)
                                {
                                    if (entPrp.CaptionDefItems != null)
                                    {
                                        foreach (EntityProperties.CaptionDefItem captionItem in entPrp.CaptionDefItems)
                                        {
                                            // Parts of type None are literal text from the caption
                                            // definition. Every other part is looked up in the
                                            // property values of the current item.
                                            if (captionItem.EntPrpType == EntityProperties.EntityPropertyType.None)
                                            {
                                                caption = caption + captionItem.CaptionStr;
                                            }
                                            else
                                            {
                                                if (prpItem.Value.ContainsKey(captionItem.EntPrpType))
                                                {
                                                    switch (captionItem.EntPrpType)
                                                    {
                                                        // For these three types the caption shows the
                                                        // display entry instead of the raw value, for
                                                        // example the AngleDisplay text instead of the
                                                        // numeric angle. The presence check above looks only
                                                        // at the raw key, so the display key must also be
                                                        // present; otherwise the lookup throws and the whole
                                                        // call returns null.
                                                        case EntityProperties.EntityPropertyType.ObjectType:
                                                            caption = caption + prpItem.Value[EntityProperties.EntityPropertyType.ObjTypeDisplay].ToString();
                                                            break;
                                                        case EntityProperties.EntityPropertyType.Angle:
                                                            caption = caption + prpItem.Value[EntityProperties.EntityPropertyType.AngleDisplay].ToString();
                                                            break;
                                                        case EntityProperties.EntityPropertyType.Lineweight:
                                                            caption = caption + prpItem.Value[EntityProperties.EntityPropertyType.LineweightDisplay].ToString();
                                                            break;
                                                        default:
                                                            caption = caption + prpItem.Value[captionItem.EntPrpType].ToString();
                                                            break;
                                                    }
                                                }
                                            }
                                        }
                                    }
                                }

                                itemRow.ItemCaption = caption;


                                // Every non-null value is mapped onto its column. Null values are
                                // skipped, so their columns keep the new row's defaults, and
                                // property types without a case are ignored.
                                foreach (KeyValuePair<EntityProperties.EntityPropertyType, object> prpValue in prpItem.Value)
                                {
                                    if (prpValue.Value != null)
                                    {
                                        switch (prpValue.Key)
                                        {
                                            // The CAD side reads the type as CadObjType and the handle as CadObjHandle.
                                            case EntityProperties.EntityPropertyType.CadObjType:
                                            case EntityProperties.EntityPropertyType.ObjectType:
                                                itemRow.ObjectType = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.ObjTypeDisplay:
                                                itemRow.ObjectTypeDisplay = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.CadObjHandle:
                                            case EntityProperties.EntityPropertyType.Reference:
                                                itemRow.Reference = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Visible:
                                                // The Convert calls accept strings as well as boxed
                                                // values, so the string True becomes true. Text that
                                                // cannot be converted throws and ends the whole call
                                                // with null.
                                                itemRow.Visible = Convert.ToBoolean(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.Layer:
                                                itemRow.Layer = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Color:
                                                itemRow.Color = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Transparency:
                                                itemRow.Transparency = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Linetype:
                                                itemRow.Linetype = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Lineweight:
                                                itemRow.LinesWeight = Convert.ToInt32(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.LineweightDisplay:
                                                itemRow.LinesWeightDisplay = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Designation:
                                                itemRow.Designation = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Scale:
                                                itemRow.Scale = Convert.ToDouble(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.Angle:
                                                itemRow.Angle = Convert.ToDouble(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.AngleDisplay:
                                                itemRow.AngleDisplay = prpValue.Value.ToString();
                                                break;
                                            case EntityProperties.EntityPropertyType.Width:
                                                itemRow.Width = Convert.ToDouble(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.Closed:
                                                itemRow.Closed = Convert.ToBoolean(prpValue.Value);
                                                break;
                                            case EntityProperties.EntityPropertyType.Content:
                                                itemRow.Text = prpValue.Value.ToString();
                                                break;
                                            default:
                                                break;
                                        }
                                    }
                                }

                                // ItemId is read after the row is added, because this code never
                                // sets it; the value the schema assigns is the one reported to the
                                // caller.
                                this.PropertyDs.PropertyItems.AddPropertyItemsRow(itemRow);
                                newIds.Add(itemRow.ItemId);
                            }
                        }

                        // Commits the whole PropertyItems table. The replaced rows deleted above,
                        // and any other pending item changes, can then no longer be undone with
                        // RejectChanges.
                        this.PropertyDs.PropertyItems.AcceptChanges();
                    }
                }
                else
                {
                    newIds = null;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                newIds = null;
            }

            return newIds;
        }
        /// <summary>
        /// Liefert einen neuen eindeutigen Eigenschaftsschlüssel in Abhängigkeit vom jeweiligen Kontext
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="keyValue">string keyValue</param>
        /// <returns>string itemKey</returns>
        public string GetNextUniquePropertyItemKey(Int32 contextId, string keyValue)
        {
            // Produces the first free key of the form keyValue#n in the context, counting from 1.
            // For example, with Wall#1 and WALL#2 present, Wall#1 and Wall#2 are both found when
            // compared in upper case, so Wall#3 is returned. On an exception the message is shown
            // and an empty string is returned.
            string itemKey = string.Empty;

            try
            {
                int i = 1;
                // The Like pattern keyValue#* narrows the candidates to keys that start with the
                // base followed by the # sign.
                string filterString = "ContextId = " + contextId.ToString() + " And Key like '" + keyValue + "#*'";

                PMplusPropertiesDs.PropertyItemsRow[] includeRows =
                    (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select(filterString);

                if (includeRows.Length != 0)
                {
                    List<string> keys = new List<string>();

                    foreach (PMplusPropertiesDs.PropertyItemsRow row in includeRows)
                    {
                        // Keys are upper-cased and compared with the upper-cased candidate. The
                        // search therefore ignores case and never hands out a key that differs
                        // from an existing one only in case.
                        keys.Add(row.Key.ToUpper());
                    }

                    itemKey = keyValue + "#" + i.ToString();

                    while (keys.Contains(itemKey.ToUpper()))
                    {
                        i++;
                        itemKey = keyValue + "#" + i.ToString();
                    }
                }
                else
                {
                    // No key with this prefix exists, so numbering starts at 1 without the loop.
                    itemKey = keyValue + "#1";
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                itemKey = string.Empty;
            }

            return itemKey;
        }



        /// <summary>
        /// Fügt ein SubItem dem Bezugseintrag
        /// </summary>
        /// <param name="itemId">int itemId</param>
        /// <param name="rfType">enum rfType</param>
        /// <param name="subRef">string subRef</param>
        /// <param name="replaceRefs">bool replaceRefs</param>
        public bool AddPropertyItemConnection(int itemId, PropertyRefType rfType, string subRef, bool replaceRefs)
        {
            // Wraps one reference in a list for AddPropertyItemConnections and passes on its
            // result flag.
            List<string> subRefs = new List<string>();
            subRefs.Add(subRef);

            return this.AddPropertyItemConnections(itemId, rfType, subRefs, replaceRefs);
        }
        /// <summary>
        /// Fügt eine Liste von subItems in die Bezugseinträge
        /// </summary>
        /// <param name="itemId">int itemId</param>
        /// <param name="rfType">PropertyRefType rfType</param>
        /// <param name="subRefs">List<string> subRefs</param>
        /// <param name="replaceRefs">bool replaceRefs</param>
        public bool AddPropertyItemConnections(int itemId, PropertyRefType rfType, List<string> subRefs, bool replaceRefs)
        {
            // Adds one connection row per entry of subRefs for the item and reference type; each
            // row gets only ItemId, Reference and ReferenceType. Returns true when an exception
            // occurred, and rows added before it stay pending in the table.
            bool iserr = false;

            try
            {
                int refType = (int)rfType;
                List<string> oldSubRefs = new List<string>();

                // Existing connections are matched by item and type only, so replacing the
                // SubItems of an item does not touch its FigureItems.
                string filterString = "ItemId = " + itemId.ToString() + " And ReferenceType = " + refType.ToString();

                PMplusPropertiesDs.PropertyItemConnectionsRow[] refRows =
                    (PMplusPropertiesDs.PropertyItemConnectionsRow[])this.PropertyDs.PropertyItemConnections.Select(filterString);

                bool abort = false;

                if (refRows.Length != 0)
                {
                    // With replaceRefs false nothing is removed, and the new references are added
                    // next to the existing ones.
                    if (replaceRefs)
                    {
                        foreach (PMplusPropertiesDs.PropertyItemConnectionsRow refRow in refRows)
                        {
                            refRow.Delete();
                        }
                    }
                }

                if (!abort)
                {
                    foreach (string str in subRefs)
                    {
                        if (!oldSubRefs.Contains(str, StringComparer.OrdinalIgnoreCase))
                        {
                            PMplusPropertiesDs.PropertyItemConnectionsRow newRow =
                                this.PropertyDs.PropertyItemConnections.NewPropertyItemConnectionsRow();

                            newRow.ItemId = itemId;
                            newRow.Reference = str;
                            newRow.ReferenceType = refType;

                            this.PropertyDs.PropertyItemConnections.AddPropertyItemConnectionsRow(newRow);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Schreibt die String-Werte in die PropertyItems
        /// </summary>
        /// <param name="fName">CaptionDef/position</param>
        /// <param name="itemValues">Dictionary<int, string></param>
        public bool UpdatePropertyItemsStringValues(string fName, Dictionary<int, string> itemValues)
        {
            // Writes one string column, named by fName, for several items at once; itemValues maps
            // ItemId to the new text. Ids without a row are skipped. An unknown column or a value
            // the column rejects throws at the first such entry, and writes made before it remain.
            bool iserr = false;

            try
            {
                foreach (KeyValuePair<int, string> id in itemValues)
                {
                    DataRow[] itemRows =
                        this.PropertyDs.PropertyItems.Select("ItemId = " + id.Key.ToString());

                    if (itemRows.Length != 0)
                    {
                        // The column is addressed by name through the untyped indexer, so fName
                        // must be an exact column name of PropertyItems.
                        itemRows[0][fName] = id.Value;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Löscht eine oder mehrere Bezugseinträge anhand des ReferenceType
        /// </summary>
        /// <param name="itemId">int itemId</param>
        /// <param name="rfType">enum rtType</param>
        /// <param name="subRefs">List<string> subRefs</param>
        public bool DeletePropertyItemConnections(int itemId, PropertyRefType rfType, List<string> subRefs)
        {
            // Removes connections of one type from an item: only those whose Reference appears in
            // subRefs, compared without case, or all of that type when the list is null or empty.
            // Returns true only on an exception.
            bool iserr = false;

            if (subRefs == null)
            {
                subRefs = new List<string>();
            }

            try
            {
                int refType = (int)rfType;
                string filterString = "ItemId = " + itemId.ToString();

                PMplusPropertiesDs.PropertyItemsRow[] itemRows =
                    (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select(filterString);

                if (itemRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertyItemsRow itemRow = itemRows[0];

                    if (itemRow.GetPropertyItemConnectionsRows().Length != 0)
                    {
                        List<PMplusPropertiesDs.PropertyItemConnectionsRow> deleteRows = new List<PMplusPropertiesDs.PropertyItemConnectionsRow>();

                        foreach (PMplusPropertiesDs.PropertyItemConnectionsRow connRow in itemRow.GetPropertyItemConnectionsRows())
                        {
                            // Rows of other reference types are never touched. For example, type
                            // SubItems with subRefs A and b, on connections a, B and C of that
                            // type, deletes a and B and keeps C.
                            if (connRow.ReferenceType != refType)
                            {
                                continue;
                            }

                            // An empty or null reference list removes every connection of this
                            // type of the item.
                            if (subRefs.Count == 0)
                            {
                                deleteRows.Add(connRow);
                            }
                            else
                            {
                                if (subRefs.Contains(connRow.Reference, StringComparer.OrdinalIgnoreCase))
                                {
                                    deleteRows.Add(connRow);
                                }
                            }
                        }

                        foreach (PMplusPropertiesDs.PropertyItemConnectionsRow deleteRow in deleteRows)
                        {
                            deleteRow.Delete();
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Ändert die Bezeichnung der PropertyContextRow anhand der ContextId
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="sourceId">int sourceId</param>
        public bool ChangePropertyContextDesignation(string designation, int sourceId)
        {
            // Renames a context and returns true when the id is unknown or the new name is already
            // used by any context. The clash check spans every document, not only the context's
            // own, and includes the context itself, so renaming it to its current name also
            // returns true.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] contextRows =
                        (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + sourceId.ToString());

                if (contextRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertyContextsRow contextRow = contextRows[0];

                    PMplusPropertiesDs.PropertyContextsRow[] dataRows =
                        (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("Context = '" + designation + "'");

                    // Select skips rows marked Deleted, so a name held only by a pending deleted
                    // context can be reused.
                    if (dataRows.Length == 0)
                    {
                        contextRow.Context = designation;
                    }
                    else
                    {
                        iserr = true;
                    }
                }
                else
                {
                    iserr = true;
                }

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Fügt einen neuen Kontext ohne Berücksichtigung der Quellidentifikation
        /// </summary>
        /// <param name="newContext">string newContext</param>
        /// <param name="docId">string docId</param>
        /// <param name="contextId">out int contextId</param>
        public bool AddPropertyContext(string newContext, string docId, string docName, ref int contextId)
        {
            // A negative sourceId makes CopyPropertyContext create an empty context with default
            // settings instead of copying one.
            return this.CopyPropertyContext(newContext, docId, docName, -1, ref contextId);
        }
        /// <summary>
        /// Kopiert die PropertyContextRow anhand der Quellidentifikation
        /// </summary>
        /// <param name="newContext">string newContext</param>
        /// <param name="docId">string docId</param>
        /// <param name="sourceId">int sourceId</param>
        /// <param name="contextId">out int contextId</param>
        public bool CopyPropertyContext(string newContext, string docId, string docName, int sourceId, ref int contextId)
        {
            // Creates a context named newContext for docId and reports its ContextId through the
            // ref argument. Returns true when that name already exists for the document, when
            // sourceId is not negative but unknown, or on an exception; contextId changes only
            // when a row was added.
            bool iserr = false;

            try
            {
                // The duplicate check is per document, so the same context name may exist once for
                // each DocumentId.
                PMplusPropertiesDs.PropertyContextsRow[] ctxRows =
                    (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("Context = '" + newContext + "' AND DocumentId = '" + docId + "'");

                if (ctxRows.Length != 0)
                {
                    iserr = true;
                }
                else
                {
                    if (sourceId < 0)
                    {
                        PMplusPropertiesDs.PropertyContextsRow ctxRow = this.PropertyDs.PropertyContexts.NewPropertyContextsRow();

                        ctxRow.Context = newContext;
                        ctxRow.DocumentId = docId;
                        ctxRow.Document = docName;
                        // The editor reads these as flags and numbers: no manual filter, automatic selection.
                        ctxRow.ManuFilter = false.ToString();
                        ctxRow.LegItemsAction = "1";
                        ctxRow.SelectObjectType = "0";

                        this.PropertyDs.PropertyContexts.AddPropertyContextsRow(ctxRow);
                        contextId = ctxRow.ContextId;
                    }
                    else
                    {
                        ctxRows = (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + sourceId.ToString());

                        if (ctxRows.Length != 0)
                        {
                            PMplusPropertiesDs.PropertyContextsRow wrkRow = ctxRows[0];

                            // The copy gets only name and document from the arguments. ManuFilter,
                            // LegItemsAction, SelectObjectType and all other columns are not taken
                            // from the source, and its items are not copied; only the source rows
                            // below are.
                            PMplusPropertiesDs.PropertyContextsRow newWrkRow = this.PropertyDs.PropertyContexts.NewPropertyContextsRow();

                            newWrkRow.Context = newContext;
                            newWrkRow.DocumentId = docId;
                            newWrkRow.Document = docName;

                            this.PropertyDs.PropertyContexts.AddPropertyContextsRow(newWrkRow);
                            contextId = newWrkRow.ContextId;

                            // Kopiert in der Tabelle PropertySource die Kontextbezüge
                            foreach (PMplusPropertiesDs.PropertySourcesRow srcRow in wrkRow.GetPropertySourcesRows())
                            {
                                PMplusPropertiesDs.PropertySourcesRow newSrcRow = this.PropertyDs.PropertySources.NewPropertySourcesRow();
                                // The new row is linked to the new context before the column loop,
                                // and the loop skips ContextId so that this link is not
                                // overwritten with the source context.
                                newSrcRow.ContextId = contextId;

                                foreach (DataColumn dc in this.PropertyDs.PropertySources.Columns)
                                {
                                    // keine Wertübernahme des Keys
                                    if (dc.ColumnName != "ContextId" && dc.ColumnName != "ExclusionId")
                                    {
                                        newSrcRow[dc.ColumnName] = srcRow[dc.ColumnName];
                                    }
                                }
                                
                                this.PropertyDs.PropertySources.AddPropertySourcesRow(newSrcRow);
                            }
                        }
                        else
                        {
                            iserr = true;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Holt die Dokumentenidentifikation und den Dokumentnamen anhand des Eigenschaftskontext
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="docName">out string docName</param>
        /// <returns>string docIde</returns>
        public string GetPropertyContextDocId(int contextId, ref string docName)
        {
            // Returns the DocumentId of a context and sets docName to its document name. When the
            // context is missing or has no DocumentId, the result is an empty string and docName
            // keeps the caller's value; a null document name becomes an empty string.
            string docId = string.Empty;

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] contextRows =
                        (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + contextId.ToString());

                if (contextRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertyContextsRow contextRow = contextRows[0];

                    if (!contextRow.IsDocumentIdNull())
                    {
                        docId = contextRow.DocumentId;

                        if (!contextRow.IsDocumentNull())
                        {
                            docName = contextRow.Document;
                        }
                        else
                        {
                            docName = string.Empty;
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                docId = string.Empty;
            }

            return docId;
        }
        /// <summary>
        /// Liefert eine Dictionary von PMplusPropertiesDs.PropertyContextsRow
        /// </summary>
        /// <param name="docId">string docId</param>
        /// <returns>Dictionary<int, PMplusPropertiesDs.PropertyContextsRow></returns>
        public Dictionary<int, PMplusPropertiesDs.PropertyContextsRow> GetPropertyContextRowsExceptDocId(string docId)
        {
            // Maps ContextId to row for the contexts whose DocumentId differs from docId. On an
            // exception the message is shown and the entries gathered so far are returned.
            Dictionary<int, PMplusPropertiesDs.PropertyContextsRow> contextRows = new Dictionary<int, PMplusPropertiesDs.PropertyContextsRow>();

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] dataRows =
                    (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("DocumentId <> '" + docId + "'");

                if (dataRows.Length != 0)
                {
                    foreach (PMplusPropertiesDs.PropertyContextsRow ctxRow in dataRows)
                    {
                        contextRows.Add(ctxRow.ContextId, ctxRow);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return contextRows;
        }
        /// <summary>
        /// Liefert eine DataView von PMplusPropertiesDs.PropertyContextsRow
        /// </summary>
        /// <param name="docId">string docId</param>
        /// <returns>DataView</returns>
        public DataView GetPropertyContextDataViewExceptDocId(string docId)
        {
            // Live view with the same condition as GetPropertyContextRowsExceptDocId.
            DataView ctxView = new DataView(this.PropertyDs.PropertyContexts);

            ctxView.RowFilter = "DocumentId <> '" + docId + "'";

            return ctxView;
        }



        /// <summary>
        /// Ändert die Dokumentenidentifikation und den Dokumentnamen der PropertyContextRow
        /// </summary>
        /// <param name="contextId">int contextId</param>
        public bool SetPropertyContextData(int contextId)
        {
            // Passing two empty strings changes nothing, because an empty argument means keep the
            // current value. The result is false unless the lookup throws.
            return this.SetPropertyContextData(contextId, string.Empty, string.Empty);
        }
        /// <summary>
        /// Ändert die Dokumentenidentifikation und den Dokumentnamen der PropertyContextRow
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="docId">string docId</param>
        /// <param name="docName">string docName</param>
        public bool SetPropertyContextData(int contextId, string docId, string docName)
        {
            // Sets DocumentId and Document of the context. An empty argument leaves its column
            // unchanged, so this method cannot clear a column. An unknown contextId is not
            // reported as an error.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] contextRows =
                        (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + contextId.ToString());

                if (contextRows.Length != 0)
                {
                    PMplusPropertiesDs.PropertyContextsRow contextRow = contextRows[0];

                    if (docId != string.Empty)
                    {
                        contextRow.DocumentId = docId;
                    }

                    if (docName != string.Empty)
                    {
                        contextRow.Document = docName;
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Aktualisiert die PropertyContextRows anhand der Dokumentenidentifikation und des Dokumentnamens 
        /// </summary>
        /// <param name="docId">string docId</param>
        /// <param name="docName">string docName</param>
        /// <param name="isUpdated">out bool isUpdated</param>
        public bool UpdatePropertyContextDocument(string docId, string docName, ref bool isUpdated)
        {
            // Brings the document name of every context of docId up to date. isUpdated becomes
            // true when at least one name was null or different, so the caller can tell whether
            // anything changed.
            bool iserr = false;
            isUpdated = false;

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] ctxRows =
                    (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("DocumentId = '" + docId + "'");

                if (ctxRows.Length != 0)
                {
                    foreach (PMplusPropertiesDs.PropertyContextsRow ctxRow in ctxRows)
                    {
                        if (ctxRow.IsDocumentNull())
                        {
                            ctxRow.Document = docName;
                            isUpdated = true;
                        }
                        else
                        {
                            // The comparison is case-sensitive, so a name that differs only in
                            // case is rewritten and counts as an update.
                            if (ctxRow.Document != docName)
                            {
                                ctxRow.Document = docName;
                                isUpdated = true;
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Löscht einen Eigenschaftskontext anhand der ContextId
        /// </summary>
        /// <param name="contextId">int contextId</param>
        public bool DeletePropertyContext(int contextId)
        {
            // Deletes the context row if it exists; what happens to its child rows follows the
            // relations defined in the DataSet. Returns true only on an exception, not for a
            // missing id.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyContextsRow[] contextRows =
                        (PMplusPropertiesDs.PropertyContextsRow[])this.PropertyDs.PropertyContexts.Select("ContextId = " + contextId.ToString());


                if (contextRows.Length != 0)
                {
                    contextRows[0].Delete();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// löscht Eigenschaftswerte anhand des Kontextes und des Objekttypes
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="objType">string objType</param>
        public bool DeletePropertyItemsByObjectType(Int32 contextId, string objType)
        {
            // Deletes all items of the context with a given object type. Returns true only on an
            // exception and shows no message.
            bool iserr = false;

            try
            {
                string sign = "=";

                // A * in objType switches to Like, so Poly* gives ContextId = 3 And ObjectType
                // Like 'Poly*' and removes every item whose type starts with Poly.
                if (objType.Contains("*"))
                {
                    sign = "Like";
                }

                PMplusPropertiesDs.PropertyItemsRow[] deleteRows =
                        (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString() + " And ObjectType " + sign + " '" + objType + "'");


                if (deleteRows.Length != 0)
                {
                    for (int i = 0; i < deleteRows.Length; i++)
                    {
                        deleteRows[i].Delete();
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Löscht anhand der Eigenschaftsschlüssel in den PropertyItems die Zeilen
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="key">string key</param>
        public bool DeletePropertyItemsByKey(Int32 contextId, string key)
        {
            // Deletes the items of one Key through the list overload.
            List<string> keys = new List<string>();
            keys.Add(key);

            return this.DeletePropertyItemsByKeys(contextId, keys);
        }
        /// <summary>
        /// Löscht anhand der Eigenschaftsschlüssel in den PropertyItems die Zeilen
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="keys">List<string> keys</param>
        public bool DeletePropertyItemsByKeys(Int32 contextId, List<string> keys)
        {
            // Builds one IN list from the keys, so keys A and B give ContextId = 2 And Key IN
            // ('A','B'), and deletes every matching row. Returns true only on an exception,
            // without a message.
            bool iserr = false;

            try
            {
                List<string> qryKeys = new List<string>();

                foreach (string key in keys)
                {
                    qryKeys.Add("'" + key + "'");
                }

                string keyString = "(" + string.Join(",", qryKeys.ToArray()) + ")";

                PMplusPropertiesDs.PropertyItemsRow[] deleteRows =
                        (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString() + " And Key IN " + keyString);

                if (deleteRows.Length != 0)
                {
                    for (int i = 0; i < deleteRows.Length; i++)
                    {
                        deleteRows[i].Delete();
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Löscht anhand der Eigenschaftsidentifikationen in den PropertyItems die Zeilen
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="ids">List<int> ids</param>
        public bool DeletePropertyItemsByIds(int contextId, List<int> ids)
        {
            // Same as DeletePropertyItemsByKeys but by ItemId, so ids 4 and 7 give ItemId IN
            // (4,7). The context condition leaves ids from another context alone.
            bool iserr = false;

            try
            {
                List<string> qryIds = new List<string>();

                foreach (int keyId in ids)
                {
                    qryIds.Add(keyId.ToString());
                }

                string keyString = "(" + string.Join(",", qryIds.ToArray()) + ")";

                PMplusPropertiesDs.PropertyItemsRow[] deleteRows =
                        (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString() + " And ItemId IN " + keyString);

                if (deleteRows.Length != 0)
                {
                    for (int i = 0; i < deleteRows.Length; i++)
                    {
                        deleteRows[i].Delete();
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Speichert die Quellenangaben in der PropertySourceRow abhängig von der Kontext Id
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="psType">PropertySourceType psType</param>
        /// <param name="designations">List<string> designations</param>
        public bool SavePropertySources(int contextId, PropertySourceType psType, List<string> designations)
        {
            // Makes the stored source list of one context and type equal to designations. Stored
            // entries not in the list are deleted, missing ones are added, and matching ones stay,
            // all compared without case. For example, stored L1 and l2 with designations L2 and L3
            // delete L1, keep l2 in its stored spelling and add L3. A contextId below 0 does
            // nothing and returns false.
            bool iserr = false;

            try
            {
                if(contextId > -1)
                {
                    int sourceType = (int)psType;
                    
                    PMplusPropertiesDs.PropertySourcesRow[] sourceRows =
                            (PMplusPropertiesDs.PropertySourcesRow[])this.PropertyDs.PropertySources.Select("ContextId = '"  + contextId.ToString() + "' And SourceType = " + sourceType.ToString());

                    List<PMplusPropertiesDs.PropertySourcesRow> deleteList = new List<PMplusPropertiesDs.PropertySourcesRow>();
                    List<string> preDesignations = new List<string>();
                    
                    foreach (PMplusPropertiesDs.PropertySourcesRow sourceRow in sourceRows)
                    {
                        if (!designations.Contains(sourceRow.Designation, StringComparer.OrdinalIgnoreCase))
                        {
                            deleteList.Add(sourceRow);                         
                        }
                        else
                        {
                            preDesignations.Add(sourceRow.Designation);
                        }
                    }

                    foreach (PMplusPropertiesDs.PropertySourcesRow sourceRow in deleteList)
                    {
                        sourceRow.Delete();
                    }
                    

                    foreach (string designation in designations)
                    {
                        if (!preDesignations.Contains(designation, StringComparer.OrdinalIgnoreCase))
                        {
                            PMplusPropertiesDs.PropertySourcesRow sourceRow = this.PropertyDs.PropertySources.NewPropertySourcesRow();
                            sourceRow.ContextId = contextId;
                            sourceRow.SourceType = sourceType;
                            sourceRow.Designation = designation;

                            this.PropertyDs.PropertySources.AddPropertySourcesRow(sourceRow);
                        }
                    }

                    // Committing makes the deletions final at once, so RejectChanges cannot bring
                    // back the old source list.
                    this.PropertyDs.PropertySources.AcceptChanges();
                }

            }
            catch
            {
                iserr = true;
            }

            return iserr;

        }
        /// <summary>
        /// Liest die Quellenangaben in der PropertySourceRow abhängig von der Kontext Id und dem Quellentyp
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="psType">PropertySourceType psType</param>
        /// <returns>List<string></returns>
        public List<string> ReadPropertySources(int contextId, PropertySourceType psType)
        {
            // Returns the designations of one context and source type. The list is empty for a
            // contextId below 0 or when no rows match, and the result is null only when an
            // exception occurred.
            List<string> result = new List<string>();

            try
            {
                if (contextId > -1)
                {
                    int sourceType = (int)psType;

                    PMplusPropertiesDs.PropertySourcesRow[] sourceRows =
                            (PMplusPropertiesDs.PropertySourcesRow[])this.PropertyDs.PropertySources.Select("ContextId = '" + contextId.ToString() + "' And SourceType = " + sourceType.ToString());

                    if (sourceRows.Length != 0)
                    {
                        foreach (PMplusPropertiesDs.PropertySourcesRow sourceRow in sourceRows)
                        {
                            result.Add(sourceRow.Designation);
                        }
                    }
                }

            }
            catch
            {
                result = null;
            }

            return result;

        }
        /// <summary>
        /// Liest die Quellenangaben in eine Datatable in der PropertySourceRow, abhängig von der Kontext Id und dem Quellentyp
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="psType">PropertySourceType psType</param>
        /// <returns>DataTable</returns>
        public DataTable ReadPropertySourcesDataTable(int contextId, PropertySourceType psType)
        {
            // Returns the matching source rows as a new DataTable. No check on contextId is made
            // here, and null is returned on an exception.
            DataTable result = null;

            try
            {
                DataView dataView = new DataView(this.PropertyDs.PropertySources);

                int sourceType = (int)psType;

                dataView.RowFilter = "ContextId = '" + contextId.ToString() + "' And SourceType = " + sourceType.ToString();

                // ToTable copies the rows, so edits to the returned table do not reach
                // PropertySources; changes have to go through SavePropertySources.
                result = dataView.ToTable();
            }
            catch
            {
                result = null;
            }

            return result;

        }



        /// <summary>
        /// Initialisiert die PropertyOptionRow-Tabelle mit der OptionID
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <param name="optValues">Dictionary<string, EntityProperties> optValues</param>
        /// <returns></returns>
        public bool InitPropertyOptionItems(int optionId, Dictionary<string, EntityProperties> optValues)
        {
            // Adds one PropertyOptionItems row per entry of optValues to the option, with the
            // dictionary key as OptionKey and no check for existing rows with the same key.
            // Returns true on an exception, and rows added before it remain.
            bool iserr = false;

            try
            {
                foreach (KeyValuePair<string, EntityProperties> optValue in optValues)
                {
                    PMplusPropertiesDs.PropertyOptionItemsRow optionRow =
                            this.PropertyDs.PropertyOptionItems.NewPropertyOptionItemsRow();

                    optionRow.OptionId = optionId;
                    optionRow.OptionKey = optValue.Key;

                    // Each value is cast directly, so its boxed type must match exactly: an int
                    // stored for Width throws InvalidCastException, as does a double for Position.
                    // Property types without a case are ignored.
                    foreach (KeyValuePair<EntityProperties.EntityPropertyType, object> entPrpValue in optValue.Value.EntityPropertyValues)
                    {
                        switch (entPrpValue.Key)
                        {
                            case EntityProperties.EntityPropertyType.ObjectType:
                                optionRow.ObjectType = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Layer:
                                optionRow.Layer = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Linetype:
                                optionRow.Linetype = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Color:
                                optionRow.Color = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Style:
                                optionRow.Style = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Visible:
                                optionRow.Visible = (bool)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Width:
                                optionRow.Width = (double)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Height:
                                optionRow.Height = (double)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Scale:
                                optionRow.Scale = (double)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Designation:
                                optionRow.Designation = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Border:
                                optionRow.Border = (bool)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.LoopProperties:
                                optionRow.LoopProperties = (bool)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.AreaSymbol:
                                optionRow.AreaSymbol = (bool)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.File:
                                optionRow.File = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Layout:
                                optionRow.Layout = (string)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.Position:
                                optionRow.Position = (int)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.InsertPointX:
                                optionRow.InsertPointX = (int)entPrpValue.Value;
                                break;
                            case EntityProperties.EntityPropertyType.InsertPointY:
                                optionRow.InsertPointY = (int)entPrpValue.Value;
                                break;
                        }
                    }

                    this.PropertyDs.PropertyOptionItems.AddPropertyOptionItemsRow(optionRow);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Liefert die PropertyOptionRows anhand der OptionId
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <returns>Dictionary<string, PMplusPropertiesDs.PropertyOptionItemsRow></returns>
        public Dictionary<string, PMplusPropertiesDs.PropertyOptionItemsRow> GetPropertyOptionItemsRows(int optionId)
        {
            // Maps OptionKey to row for one option. The dictionary ignores case, so two keys that
            // differ only in case make Add throw; the message is then shown and the rows gathered
            // so far are returned.
            Dictionary<string, PMplusPropertiesDs.PropertyOptionItemsRow> optionRows =
                    new Dictionary<string, PMplusPropertiesDs.PropertyOptionItemsRow>(StringComparer.OrdinalIgnoreCase);


            try
            {
                PMplusPropertiesDs.PropertyOptionItemsRow[] dataRows =
                    (PMplusPropertiesDs.PropertyOptionItemsRow[])this.PropertyDs.PropertyOptionItems.Select("OptionId = " + optionId.ToString());

                if (dataRows.Length != 0)
                {
                    foreach (PMplusPropertiesDs.PropertyOptionItemsRow optRow in dataRows)
                    {
                        optionRows.Add(optRow.OptionKey, optRow);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return optionRows;
        }
        /// <summary>
        /// Holt eine neue PropertyOptionRow
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="optionId">out int optionId</param>
        /// <returns>Bool => Datenwerte vorhanden</returns>
        public bool AddPropertyOptions(string designation, ref Int32 optionId)
        {
            // Adds an option with a new designation and returns its OptionId through the ref
            // argument. An existing designation changes nothing and leaves optionId as passed in,
            // while the result is still false, so callers must check optionId. True means an
            // exception.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyOptionsRow[] optionRows =
                        (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("Designation = '" + designation + "'");

                if (optionRows.Length == 0)
                {
                    PMplusPropertiesDs.PropertyOptionsRow optionRow =
                        this.PropertyDs.PropertyOptions.NewPropertyOptionsRow();

                    optionRow.Designation = designation;

                    this.PropertyDs.PropertyOptions.AddPropertyOptionsRow(optionRow);
                    optionId = optionRow.OptionId;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Kopiert eine PropertyOptionPlus-Row in die PropertyOptions
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="sourceId">int sourceId</param>
        /// <param name="optionId">out int optionId</param>
        /// <returns>Bool => Datenwerte vorhanden</returns>
        public bool CopyPropertyOptions(string designation, Int32 sourceId, ref Int32 optionId)
        {
            // Copies an option with its specifications and option items under a new designation.
            // optionId stays -1 when the designation exists or sourceId is unknown, and both cases
            // return false. True means an exception, after which rows already copied remain.
            bool iserr = false;
            optionId = -1;

            try
            {
                PMplusPropertiesDs.PropertyOptionsRow[] optionRows =
                        (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("Designation = '" + designation + "'");

                if (optionRows.Length == 0)
                {
                    PMplusPropertiesDs.PropertyOptionsRow sourceRow = this.GetPropertyOptionRow(sourceId);

                    if (sourceRow != null)
                    {
                        // OptionsRow anlegen
                        PMplusPropertiesDs.PropertyOptionsRow newOptionRow =
                                this.PropertyDs.PropertyOptions.NewPropertyOptionsRow();

                        newOptionRow.Designation = designation;

                        this.PropertyDs.PropertyOptions.AddPropertyOptionsRow(newOptionRow);
                        optionId = newOptionRow.OptionId;

                        // Kopiert die PropertySpezificationsRows
                        foreach (System.Data.DataRow specRow in sourceRow.GetPropertySpezificationsRows())
                        {
                            PMplusPropertiesDs.PropertySpezificationsRow panRow =
                            this.PropertyDs.PropertySpezifications.NewPropertySpezificationsRow();

                            panRow.OptionId = optionId;

                            // Every column except the row key and OptionId is copied. The link to
                            // the new option set above is therefore kept, and the copy's key is
                            // left to the table.
                            foreach (DataColumn dc in this.PropertyDs.PropertySpezifications.Columns)
                            {
                                // keine Wertübernahme des Keys
                                if (dc.ColumnName != "SpecificationId" && dc.ColumnName != "OptionId")
                                {
                                    panRow[dc.ColumnName] = specRow[dc.ColumnName];
                                }
                            }

                            this.PropertyDs.PropertySpezifications.AddPropertySpezificationsRow(panRow);
                        }


                        // Kopiert die PropertyOptionItemsRows
                        foreach (System.Data.DataRow optionRow in sourceRow.GetPropertyOptionItemsRows())
                        {
                            PMplusPropertiesDs.PropertyOptionItemsRow panRow =
                            this.PropertyDs.PropertyOptionItems.NewPropertyOptionItemsRow();

                            panRow.OptionId = optionId;

                            foreach (DataColumn dc in this.PropertyDs.PropertyOptionItems.Columns)
                            {
                                // keine Wertübernahme des Keys
                                if (dc.ColumnName != "OptionItemId" && dc.ColumnName != "OptionId")
                                {
                                    panRow[dc.ColumnName] = optionRow[dc.ColumnName];
                                }
                            }

                            this.PropertyDs.PropertyOptionItems.AddPropertyOptionItemsRow(panRow);
                        }

                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Liefert die Designationsdictionary von PropertyOptionsRows
        /// </summary>
        /// <returns>Dictionary<int, string></returns>
        public Dictionary<int, string> GetPropertyOptions()
        {
            // Maps OptionId to designation for every option row. The Rows collection includes rows
            // marked Deleted but not yet committed; reading OptionId from such a row throws, and
            // the method then returns null.
            Dictionary<int, string> optionItems = new Dictionary<int, string>();

            try
            {
                foreach (PMplusPropertiesDs.PropertyOptionsRow optionRow in this.PropertyDs.PropertyOptions.Rows)
                {
                    optionItems.Add(optionRow.OptionId, optionRow.Designation);
                }
            }
            catch
            {
                optionItems = null;
            }

            return optionItems;
        }
        /// <summary>
        /// Liefert den  DataView der PropertyOptionRow
        /// </summary>
        /// <param name="sortDesignation">bool sortDesignation</param>
        /// <returns>DataView</returns>
        public DataView GetPropertyOptionsDataView(bool sortDesignation)
        {
            // Returns a live view over all options, sorted by designation on request; the result
            // is null only if creating the view throws.
            DataView viewTable = null;

            try
            {
                viewTable = new DataView(this.PropertyDs.PropertyOptions);

                if (sortDesignation)
                {
                    viewTable.Sort = "Designation ASC";
                }
            }
            catch
            {
                viewTable = null;
            }

            return viewTable;
        }
        /// <summary>
        /// Liefert die Option-Datarow
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <returns>PMplusPropertiesDs.PropertyOptionsRow</returns>
        public PMplusPropertiesDs.PropertyOptionsRow GetPropertyOptionRow(int optionId)
        {
            // Returns the option row for the id, or null when none exists or the lookup throws.
            PMplusPropertiesDs.PropertyOptionsRow optionRow = null;

            try
            {
                PMplusPropertiesDs.PropertyOptionsRow[] datoRows =
                    (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("OptionId = " + optionId.ToString());

                if (datoRows.Length != 0)
                {
                    optionRow = datoRows[0];
                }

            }
            catch
            {
                optionRow = null;
            }

            return optionRow;
        }
        /// <summary>
        /// Zählt die Datarows der abhängigen Tabellen
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <param name="items">int items</param>
        /// <param name="specs">int specs</param>
        public void CountPropertyOptionChildRows(int optionId, ref int items, ref int specs)
        {
            // Both counts are reset to 0 first, so an unknown optionId reports 0 and 0 rather than
            // the caller's old values. Otherwise they are the numbers of option items and
            // specifications reached through the DataSet relations.
            items = 0;
            specs = 0;

            PMplusPropertiesDs.PropertyOptionsRow optionRow = this.GetPropertyOptionRow(optionId);

            if (optionRow != null)
            {
                items = optionRow.GetPropertyOptionItemsRows().Length;
                specs = optionRow.GetPropertySpezificationsRows().Length;
            }

        }
        /// <summary>
        /// Löscht die Datarows der abhängigen Tabellen
        /// </summary>
        /// <param name="optionId">int optionId</param>
        public void ClearPropertyOptionChildRows(int optionId)
        {
            // Deletes the specifications and option items of the option but keeps the option row
            // itself; an unknown id does nothing.
            PMplusPropertiesDs.PropertyOptionsRow optionRow = this.GetPropertyOptionRow(optionId);

            if (optionRow != null)
            {

                foreach (PMplusPropertiesDs.PropertySpezificationsRow specRow in optionRow.GetPropertySpezificationsRows())
                {
                    specRow.Delete();
                }


                foreach (PMplusPropertiesDs.PropertyOptionItemsRow itemRow in optionRow.GetPropertyOptionItemsRows())
                {
                    itemRow.Delete();
                }

            }
        }
        /// <summary>
        /// Ändert die Bezeichnung der PropertyOptionRow
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <param name="designation">string designation</param>
        /// <param name="isUpdated">out bool isUpdated</param>
        public bool ChangePropertyOptionDesignationById(int optionId, string designation, ref bool isUpdated)
        {
            // Renames an option if no other option uses the designation. The clash check excludes
            // the option itself, so renaming to the current name succeeds. isUpdated tells whether
            // a row was changed, and the result is true only on an exception.
            bool iserr = false;


            try
            {
                isUpdated = false;

                PMplusPropertiesDs.PropertyOptionsRow[] optionRows =
                        (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("Designation = '" + designation + "' AND OptionId <> " + optionId.ToString());

                if (optionRows.Length == 0)
                {
                    optionRows = (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("OptionId = " + optionId.ToString());

                    if (optionRows.Length != 0)
                    {
                        optionRows[0].Designation = designation;
                        isUpdated = true;
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }

        /// <summary>
        /// Löscht anhand der Optionsidentifikation die PropertyOptionRow
        /// </summary>
        /// <param name="optionId">int optionId</param>
        /// <param name="isDeleted">bool isDeleted</param>
        public bool DeletePropertyOption(Int32 optionId, ref bool isDeleted)
        {
            // Deletes an option only if no section refers to it. isDeleted reports whether the row
            // was deleted, so a refused delete returns false with isDeleted false.
            bool iserr = false;

            try
            {
                isDeleted = false;

                PMplusPropertiesDs.PropertySectionsRow[] sectOptionRows =
                        (PMplusPropertiesDs.PropertySectionsRow[])this.PropertyDs.PropertySections.Select("OptionId = " + optionId.ToString());

                // Select skips sections marked Deleted, so an option whose sections are only
                // pending deletion can already be removed.
                if (sectOptionRows.Length == 0)
                {
                    PMplusPropertiesDs.PropertyOptionsRow[] optionRows =
                            (PMplusPropertiesDs.PropertyOptionsRow[])this.PropertyDs.PropertyOptions.Select("OptionId = " + optionId.ToString());

                    if (optionRows.Length != 0)
                    {
                        optionRows[0].Delete();
                        isDeleted = true;
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Liefert die nicht gebundenen PropertyOptionRow 
        /// </summary>
        /// <returns>Dictionary<int, PMplusPropertiesDs.PropertyOptionsRow></returns>
        public Dictionary<int, PMplusPropertiesDs.PropertyOptionsRow> GetUnboundPropertyOptionRows()
        {
            // Returns the options that no section refers to, keyed by OptionId. For example,
            // sections with OptionId 2, 2 and 5, and options 1, 2, 5 and 7, give options 1 and 7.
            // Null is returned when an exception occurs.
            Dictionary<int, PMplusPropertiesDs.PropertyOptionsRow> rows = new Dictionary<int, PMplusPropertiesDs.PropertyOptionsRow>();

            try
            {
                // ToTable with true keeps distinct values, turning the sections' OptionId column
                // into a list without repeats. It reads through DefaultView, so a RowFilter set on
                // that view elsewhere also narrows it.
                DataTable optDataTable = this.PropertyDs.PropertySections.DefaultView.ToTable(true, new string[] { "OptionId" });

                List<int> ids = new List<int>();

                foreach (DataRow row in optDataTable.Rows)
                {
                    // Convert.ToInt32 throws on a section without an OptionId, which makes the
                    // method return null.
                    ids.Add(Convert.ToInt32(row["OptionId"]));
                }

                foreach (PMplusPropertiesDs.PropertyOptionsRow row in this.PropertyDs.PropertyOptions.Rows)
                {
                    if (!ids.Contains(row.OptionId))
                    {
                        rows.Add(row.OptionId, row);
                    }
                }
            }
            catch
            {
                rows = null;
            }

            return rows;
        }
        /// <summary>
        /// Löscht Datensätze der PropertyOptionRow
        /// </summary>
        /// <param name="optionIds">List<int> optionIds</param>
        /// <param name="deletedRows">out int deletedRows</param>
        public bool DeletePropertyOptions(List<int> optionIds, ref int deletedRows)
        {
            // Deletes those listed options that no section refers to and reports their number in
            // deletedRows. Listed ids that are bound or do not exist are passed over. Returns true
            // on an exception.
            bool iserr = false;

            try
            {
                deletedRows = 0;

                DataTable optDataTable = this.PropertyDs.PropertySections.DefaultView.ToTable(true, new string[] { "OptionId" });
                List<int> ids = new List<int>();

                foreach (DataRow row in optDataTable.Rows)
                {
                    ids.Add(Convert.ToInt32(row["OptionId"]));
                }

                List<PMplusPropertiesDs.PropertyOptionsRow> optRows = new List<PMplusPropertiesDs.PropertyOptionsRow>();

                foreach (PMplusPropertiesDs.PropertyOptionsRow row in this.PropertyDs.PropertyOptions.Rows)
                {
                    // For example, optionIds 1, 2 and 9, with sections on option 2 and options 1,
                    // 2 and 7 present, delete option 1 only, and deletedRows is 1.
                    if (optionIds.Contains(row.OptionId) && !ids.Contains(row.OptionId))
                    {
                        optRows.Add(row);
                    }
                }

                deletedRows = optRows.Count;

                foreach (PMplusPropertiesDs.PropertyOptionsRow row in optRows)
                {
                    row.Delete();
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Prüft auf das Vorhandensein der Eigenschaftswerten in der Tabelle PropertyItems
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <returns>Bool => Datenwerte vorhanden</returns>
        public bool IsPropertyItemsDataRows(Int32 contextId)
        {
            // True when the context has at least one item; a contextId below 0 gives false without
            // a lookup.
            bool isItem = false;

            if (contextId > -1)
            {
                if (((PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString())).Length != 0)
                {
                    isItem = true;
                }
            }

            return isItem;
        }
        /// <summary>
        /// Holt eine Dictionary von allen Identkeys und deren Datarows der Eigenschaftswerten anhand des Kontextes
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <returns>Dictionary<key, PMplusPropertiesDs.PropertyItemsRow></returns>
        public Dictionary<string, PMplusPropertiesDs.PropertyItemsRow> GetKeyPropertyItemsDataRows(Int32 contextId)
        {
            // Maps Key to row for every item of the context, ignoring case. Two keys that differ
            // only in case make Add throw; the message is then shown and the partly filled
            // dictionary is returned.
            Dictionary<string, PMplusPropertiesDs.PropertyItemsRow> rows = new Dictionary<string, PMplusPropertiesDs.PropertyItemsRow>(StringComparer.OrdinalIgnoreCase);

            try
            {
                if (contextId > -1)
                {
                    foreach (PMplusPropertiesDs.PropertyItemsRow row in (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString()))
                    {
                        rows.Add(row.Key, row);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return rows;
        }
        /// <summary>
        /// Holt eine Liste von Datarows der Eigenschaftswerten anhand der Liste von Identkeys
        /// </summary>
        /// <param name="contextId">Kontextidentifikation</param>
        /// <param name="keys">Liste der PropertyItemKeys</param>
        /// <returns>List<PMplusPropertiesDs.PropertyItemsRow></returns>
        public List<PMplusPropertiesDs.PropertyItemsRow> GetPropertyItemsDataRows(Int32 contextId, List<string> keys)
        {
            // Returns the context's items whose Key is in keys, compared without case, in the
            // table's order; null keys returns all items. A contextId below 0 gives an empty list.
            List<PMplusPropertiesDs.PropertyItemsRow> rows = new List<PMplusPropertiesDs.PropertyItemsRow>();

            try
            {
                if (contextId > -1)
                {
                    PMplusPropertiesDs.PropertyItemsRow[] dataRows = (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());

                    if (keys != null)
                    {
                        foreach (PMplusPropertiesDs.PropertyItemsRow row in dataRows)
                        {
                            string key = row.Key;

                            if (keys.Contains(key, StringComparer.OrdinalIgnoreCase))
                            {
                                rows.Add(row);
                            }
                        }
                    }
                    else
                    {
                        rows = dataRows.ToList<PMplusPropertiesDs.PropertyItemsRow>();
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }

            return rows;
        }


        /// <summary>
        /// Holt die PropertyItemsDatarows anhand der verfügbaren Parametrierung
        /// in der Tabelle PropertyDisplays
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="dplCaptions">Dictionary<string, List<object>> dplCaptions</param>
        /// <param name="layers">out List<string></param>
        /// <param name="styles">out List<string></param>
        /// <returns>DataTable</returns>
        public DataTable GetDataTableByDisplayItems(Int32 contextId, Dictionary<string, List<object>> dplCaptions, ref List<string> layers, ref List<string> styles)
        {
            // Builds a table named LegOptions with one row per item of the context whose Key is in
            // dplCaptions. Items missing for a key are created first from the positional values,
            // so this call also changes PropertyItems. layers and styles must be non-null;
            // distinct non-empty layer and style names are appended to them. Returns null for a
            // contextId below 0 or on an exception.
            DataTable dplTable = null;

            try
            {
                if (contextId > -1)
                {
                    dplTable = new DataTable("LegOptions");

                    dplTable.Columns.Add("Key", typeof(string));
                    dplTable.Columns.Add("Order", typeof(int));
                    dplTable.Columns.Add("MText", typeof(bool));
                    dplTable.Columns.Add("Layer", typeof(string));
                    dplTable.Columns.Add("Width", typeof(double));
                    dplTable.Columns.Add("Height", typeof(double));
                    dplTable.Columns.Add("Style", typeof(string));
                    dplTable.Columns.Add("Color", typeof(string));
                    dplTable.Columns.Add("Border", typeof(bool));

                    PMplusPropertiesDs.PropertyItemsRow[] itemRows = (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());


                    List<string> itemKeys = new List<string>();

                    foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in itemRows)
                    {
                        itemKeys.Add(itemRow.Key);
                    }

                    bool add = false;

                    // Each value list is positional: 0 order, 1 object type, 2 layer, 3 width, 4
                    // scale, 5 designation, 6 color, 7 rectangle flag. Index 0 is read only later,
                    // for the Order column, and a null at index 1 makes ToString throw. Key
                    // matching here is case-sensitive.
                    foreach (KeyValuePair<string, List<object>> dplKvp in dplCaptions)
                    {
                        if (!itemKeys.Contains(dplKvp.Key))
                        {
                            PMplusPropertiesDs.PropertyItemsRow newItem = this.PropertyDs.PropertyItems.NewPropertyItemsRow();
                            newItem.Key = dplKvp.Key;
                            newItem.ContextId = contextId;
                            
                            int i = 0;

                            foreach (object objResult in dplKvp.Value)
                            {
                                switch (i)
                                {
                                    case 1:
                                        newItem.ObjectType = objResult.ToString();
                                        break;
                                    case 2:
                                        if (objResult != null)
                                        {
                                            newItem.Layer = objResult.ToString();
                                        }
                                        break;
                                    case 3:
                                        if (objResult != null)
                                        {
                                            newItem.Width = Convert.ToDouble(objResult);
                                        }
                                        break;
                                    case 4:
                                        if (objResult != null)
                                        {
                                            newItem.Scale = Convert.ToDouble(objResult);
                                        }
                                        break;
                                    case 5:
                                        if (objResult != null)
                                        {
                                            newItem.Designation = objResult.ToString();
                                        }
                                        break;
                                    case 6:
                                        if (objResult != null)
                                        {
                                            newItem.Color = objResult.ToString();
                                        }
                                        break;
                                    case 7:
                                        if (objResult != null)
                                        {
                                            newItem.ItemRectangle = Convert.ToBoolean(objResult);
                                        }
                                        break;
                                }

                                i++;
                            }

                            // The new item is added without a commit, so it stays pending until
                            // the next AcceptChanges or write.
                            this.PropertyDs.PropertyItems.AddPropertyItemsRow(newItem);
                            add = true;
                        }
                    }

                    // The array is fetched again only when rows were added, so that the new items
                    // also get output rows.
                    if (add)
                    {
                        itemRows = (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());
                    }


                    // For example, key Wall with values 3, Text, A-WALL, 0.5, 2.5, Standard,
                    // ByLayer, true gives a row with Key Wall, Order 3, MText false, Layer A-WALL,
                    // Width 0.5, Height 2.5, Style Standard, Color ByLayer and Border true. It
                    // also adds A-WALL to layers and Standard to styles.
                    foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in itemRows)
                    {
                        if (dplCaptions.ContainsKey(itemRow.Key))
                        {
                            DataRow dplRow = dplTable.NewRow();

                            dplRow["Key"] = itemRow.Key;

                            object objOrder = dplCaptions[itemRow.Key][0];

                            dplRow["Order"] = Convert.ToInt32(objOrder);

                            // Only the exact type name MText sets the flag; every other object
                            // type, including lower-case mtext, is reported as false.
                            if (itemRow.ObjectType == "MText")
                            {
                                dplRow["MText"] = true;
                            }
                            else
                            {
                                dplRow["MText"] = false;
                            }

                            // Null columns stay DBNull in the output row, and
                            // SaveByDisplayItemsByDataTable turns them back into null columns. An
                            // empty layer is written to the row but not added to the list.
                            if (!itemRow.IsLayerNull())
                            {
                                dplRow["Layer"] = itemRow.Layer;
                                if (!layers.Contains(itemRow.Layer))
                                {
                                    if (itemRow.Layer != string.Empty)
                                    {
                                        layers.Add(itemRow.Layer);
                                    }
                                }
                            }

                            if (!itemRow.IsWidthNull())
                            {
                                dplRow["Width"] = itemRow.Width;
                            }

                            if (!itemRow.IsScaleNull())
                            {
                                // The item's Scale appears as Height and its Designation as Style;
                                // SaveByDisplayItemsByDataTable maps them back the same way.
                                dplRow["Height"] = itemRow.Scale;
                            }

                            if (!itemRow.IsDesignationNull())
                            {
                                dplRow["Style"] = itemRow.Designation;
                                if (!styles.Contains(itemRow.Designation))
                                {
                                    if (itemRow.Designation != string.Empty)
                                    {
                                        styles.Add(itemRow.Designation);
                                    }
                                }
                            }

                            if (!itemRow.IsColorNull())
                            {
                                dplRow["Color"] = itemRow.Color;
                            }

                            if (!itemRow.IsItemRectangleNull())
                            {
                                dplRow["Border"] = itemRow.ItemRectangle;
                            }

                            dplTable.Rows.Add(dplRow);
                        }
                    }
                }

            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                dplTable = null;
            }

            return dplTable;
        }
        /// <summary>
        /// Aktualisiert die PropertyItemsRows anhand einer Abfolge
        /// </summary>
        /// <param name="contextId">int contextId</param>
        /// <param name="dtDpl">DataTable dtDpl</param>
        public bool SaveByDisplayItemsByDataTable(Int32 contextId, DataTable dtDpl)
        {
            // Writes an edited LegOptions table, as built by GetDataTableByDisplayItems, back into
            // the context's items, matched by Key. Order and Border are not written back, and rows
            // whose key has no item are ignored. Returns true on an exception; a repeated Key in
            // dtDpl throws before any item changes.
            bool iserr = false;

            try
            {
                if (contextId > -1)
                {
                    Dictionary<string, DataRow> dplValues = new Dictionary<string, DataRow>();

                    foreach (DataRow row in dtDpl.Rows)
                    {
                        dplValues.Add(row["Key"].ToString(), row);
                    }

                    PMplusPropertiesDs.PropertyItemsRow[] itemRows = (PMplusPropertiesDs.PropertyItemsRow[])this.PropertyDs.PropertyItems.Select("ContextId = " + contextId.ToString());

                    foreach (PMplusPropertiesDs.PropertyItemsRow itemRow in itemRows)
                    {
                        if (dplValues.ContainsKey(itemRow.Key))
                        {
                            DataRow dplRow = dplValues[itemRow.Key];

                            // A set MText flag forces the type MText. A cleared flag turns MText
                            // into Text but leaves any other type, so Line stays Line.
                            if (Convert.ToBoolean(dplRow["MText"]))
                            {
                                itemRow.ObjectType = "MText";
                            }
                            else
                            {
                                if (itemRow.ObjectType == "MText")
                                {
                                    itemRow.ObjectType = "Text";
                                }
                            }

                            // DBNull in a column clears the item column through SetLayerNull and
                            // its siblings, so emptying a cell in the table removes the stored
                            // value.
                            if (!DBNull.Value.Equals(dplRow["Layer"]))
                            {
                                itemRow.Layer = dplRow["Layer"].ToString();
                            }
                            else
                            {
                                itemRow.SetLayerNull();
                            }

                            if (!DBNull.Value.Equals(dplRow["Width"]))
                            {
                                itemRow.Width = Convert.ToDouble(dplRow["Width"]);
                            }
                            else
                            {
                                itemRow.SetWidthNull();
                            }

                            if (!DBNull.Value.Equals(dplRow["Height"]))
                            {
                                itemRow.Scale = Convert.ToDouble(dplRow["Height"]);
                            }
                            else
                            {
                                itemRow.SetScaleNull();
                            }

                            if (!DBNull.Value.Equals(dplRow["Style"]))
                            {
                                itemRow.Designation = dplRow["Style"].ToString();
                            }
                            else
                            {
                                itemRow.SetDesignationNull();
                            }

                            if (!DBNull.Value.Equals(dplRow["Color"]))
                            {
                                itemRow.Color = dplRow["Color"].ToString();
                            }
                            else
                            {
                                itemRow.SetColorNull();
                            }
                        }
                    }
                }
            }
            catch
            {
                iserr = true;
            }

            return iserr;
        }



        /// <summary>
        /// Liefert eine Dictionary von TableId und Name
        /// </summary>
        /// <returns>Dictionary<string, int></returns>
        public Dictionary<string, int> GetTableIdentifier()
        {
            // Maps designation to TableId, ignoring case. There is no try block, so a designation
            // repeated in another case, or a row in Rows marked Deleted, makes this method throw
            // to the caller.
            Dictionary<string, int> result = new Dictionary<string, int>(StringComparer.OrdinalIgnoreCase);

            foreach (PMplusPropertiesDs.PropertyTablesRow tableRow in this.PropertyDs.PropertyTables.Rows)
            {
                result.Add(tableRow.Designation, tableRow.TableId);
            }

            return result;
        }



        /// <summary>
        /// Liefert eine Datenzeile vom Typ PropertyTablesRow anhand der
        /// Tabellenbezeichnung
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <returns>PMplusPropertiesDs.PropertyTablesRow</returns>
        public PMplusPropertiesDs.PropertyTablesRow GetTableItemsByName(string designation)
        {
            // Returns the first layout row with this designation, or null.
            PMplusPropertiesDs.PropertyTablesRow result = null;

            PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("Designation = '" + designation + "'");

            if (tableRows.Length != 0)
            {
                result = tableRows[0];
            }


            return result;
        }
        /// <summary>
        /// Liefert eine Datenzeile vom Typ PropertyTablesRow anhand der
        /// Tabellenidentifikation
        /// </summary>
        /// <param name="tableId">int tableId</param>
        /// <returns>PMplusPropertiesDs.PropertyTablesRow</returns>
        public PMplusPropertiesDs.PropertyTablesRow GetTableItemsById(int tableId)
        {
            // Returns the layout row for the id, or null; ChangeTableDesignation and
            // CopyTableItems resolve layouts through it.
            PMplusPropertiesDs.PropertyTablesRow result = null;

            PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("TableId = " + tableId.ToString());

            if (tableRows.Length != 0)
            {
                result = tableRows[0];
            }

            return result;
        }
        /// <summary>
        /// Löscht die PropertyTablesRow anhand der Tabellenbezeichnung
        /// </summary>
        /// <param name="designation">string designation</param>
        public bool DeleteTableRowByName(string designation)
        {
            // Returns true when no layout has the designation; otherwise the first match is
            // deleted and false is returned. There is no try block, so exceptions reach the
            // caller.
            bool isErr = false;

            PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("Designation = '" + designation + "'");

            if (tableRows.Length != 0)
            {
                tableRows[0].Delete();
            }
            else
            {
                isErr = true;
            }

            return isErr;
        }
        /// <summary>
        /// Löscht die PropertyTablesRow anhand der Tabellenidentifikation
        /// </summary>
        /// <param name="tableId">int tableId</param>
        public bool DeleteTableRowById(int tableId)
        {
            // Same as DeleteTableRowByName, but by TableId.
            bool isErr = false;

            PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("TableId = " + tableId.ToString());

            if (tableRows.Length != 0)
            {
                tableRows[0].Delete();
            }
            else
            {
                isErr = true;
            }

            return isErr;
        }



        /// <summary>
        /// Aktualisiert die Tabellenwerte im DataSet
        /// </summary>
        /// <returns>Bool -> Update vorhanden</returns>
        public bool UpdatePropertyTables()
        {
            // Commits the layout tables in memory, as UpdatePropertyDataTables does with
            // PropertyTable.Table; nothing is written to disk.
            bool iserr = false;

            try
            {
                this.PropertyDs.PropertyTables.AcceptChanges();
                this.PropertyDs.PropertyTableItems.AcceptChanges();
            }
            catch
            {
                iserr = true;
            }

            return iserr;

        }
        /// <summary>
        /// Setzt die Tabellendaten im DataSet zurück
        /// </summary>
        /// <returns>Bool -> Update vorhanden</returns>
        public bool RejectPropertyTables()
        {
            // Discards every layout change since the last commit: added layouts and items
            // disappear, deleted ones return and edited values revert. Rows already committed by
            // WriteDefXml or UpdatePropertyTables are not affected.
            bool iserr = false;

            try
            {
                this.PropertyDs.PropertyTables.RejectChanges();
                this.PropertyDs.PropertyTableItems.RejectChanges();
            }
            catch
            {
                iserr = true;
            }

            return iserr;

        }


        /// <summary>
        /// Erstellt eine neue Tabellendefinition in der Tabelle PropertyTables und 
        /// Tabellenitems in der PropertyTableItems
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="layer">string layer</param>
        /// <param name="tabItemDefs">List<TableItemDef> tabItemDefs</param>
        /// <returns>PMplusPropertiesDs.PropertyTablesRow</returns>
        public PMplusPropertiesDs.PropertyTablesRow InitTableItems(string designation, string layer, List<TableItemDef> tabItemDefs)
        {
            // Returns the layout with this designation, creating it with its columns if it does
            // not exist. An existing layout is returned unchanged, and tabItemDefs is then
            // ignored. Returns null on an exception; rows already added remain pending.
            PMplusPropertiesDs.PropertyTablesRow tableRow = null;

            try
            {
                PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("Designation = '" + designation + "'");

                if (tableRows.Length != 0)
                {
                    tableRow = tableRows[0];
                }
                else
                {

                    tableRow = this.PropertyDs.PropertyTables.NewPropertyTablesRow();

                    tableRow.Designation = designation;
                    tableRow.Layer = layer;
                    tableRow.Color = "ByLayer";
                    tableRow.Headline = true;
                    tableRow.Headertexts = true;
                    tableRow.Datalines = true;
                    tableRow.NumberData = 10;

                    this.PropertyDs.PropertyTables.AddPropertyTablesRow(tableRow);


                    PMplusPropertiesDs.PropertyTableItemsRow tableItemRow = null;

                    // Each definition becomes one column item, linked by the TableId of the layout
                    // added above and added in list order.
                    foreach (TableItemDef tabItemDef in tabItemDefs)
                    {
                        tableItemRow = this.PropertyDs.PropertyTableItems.NewPropertyTableItemsRow();

                        tableItemRow.TableId =  tableRow.TableId;
                        tableItemRow.ItemColNo = tabItemDef.itmcolno;
                        
                        // An empty caption leaves Text unset rather than storing an empty string,
                        // in the same way as CopyTableItem.
                        if (tabItemDef.caption != string.Empty)
                        {
                            tableItemRow.Text = tabItemDef.caption;
                        }

                        tableItemRow.Width = tabItemDef.width;

                        this.PropertyDs.PropertyTableItems.AddPropertyTableItemsRow(tableItemRow);
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                tableRow = null;
            }

            return tableRow;
        }
        /// <summary>
        /// Kopiert die Tabellendefinitionen in der Tabelle PropertyTables und 
        /// Tabellenitems in der PropertyTableItems
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="sourceId">int sourceId</param>
        public bool CopyTableItems(string designation, int sourceId)
        {
            // Copies a layout with all its column items under a new designation. An unknown
            // sourceId, or a designation already in use, leaves everything unchanged and returns
            // false, the same value as success. True means an exception.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyTablesRow sourceRow = this.GetTableItemsById(sourceId);

                if (sourceRow != null)
                {
                    PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("Designation = '" + designation + "'");

                    if (tableRows.Length == 0)
                    {
                        PMplusPropertiesDs.PropertyTablesRow newRow = this.PropertyDs.PropertyTables.NewPropertyTablesRow();
                        newRow.Designation = designation;

                        // Every column except the key and the new designation is taken from the
                        // source, so settings such as layer and color are copied as they are.
                        foreach (DataColumn dc in this.PropertyDs.PropertyTables.Columns)
                        {
                            if (dc.ColumnName != "TableId" && dc.ColumnName != "Designation")
                            {
                                newRow[dc.ColumnName] = sourceRow[dc.ColumnName];
                            }
                        }

                        this.PropertyDs.PropertyTables.AddPropertyTablesRow(newRow);

                        foreach (PMplusPropertiesDs.PropertyTableItemsRow row in sourceRow.GetPropertyTableItemsRows())
                        {
                            PMplusPropertiesDs.PropertyTableItemsRow newItemRow = this.PropertyDs.PropertyTableItems.NewPropertyTableItemsRow();

                            newItemRow.TableId = newRow.TableId;

                            // Items get the new TableId before this loop, and the loop skips
                            // TableId and ItemId, so the copies link to the new layout and their
                            // keys are not taken from the source.
                            foreach (DataColumn dc in this.PropertyDs.PropertyTableItems.Columns)
                            {
                                if (dc.ColumnName != "TableId" && dc.ColumnName != "ItemId")
                                {
                                    newItemRow[dc.ColumnName] = row[dc.ColumnName];
                                }
                            }

                            this.PropertyDs.PropertyTableItems.AddPropertyTableItemsRow(newItemRow);
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }

        /// <summary>
        /// Kopiert die Tabellenitems
        /// </summary>
        /// <param name="textValue">string textValue</param>
        /// <param name="itemColNo">int  itemColNo</param>
        /// <param name="sourceRow">PMplusPropertiesDs.PropertyTableItemsRow sourceRow</param>
        public bool CopyTableItem(string textValue, int itemColNo, PMplusPropertiesDs.PropertyTableItemsRow sourceRow)
        {
            // Adds a column item next to sourceRow with a new column number and text. All other
            // values, including TableId, come from sourceRow, so the item joins the same layout.
            // An empty text leaves Text null. Returns true on an exception.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyTableItemsRow newItemRow = this.PropertyDs.PropertyTableItems.NewPropertyTableItemsRow();

                if (textValue == string.Empty)
                {
                    newItemRow.SetTextNull();
                }
                else
                {
                    newItemRow.Text = textValue;
                }
                
                newItemRow.ItemColNo = itemColNo;

                foreach (DataColumn dc in this.PropertyDs.PropertyTableItems.Columns)
                {
                    if (dc.ColumnName != "ItemColNo" && dc.ColumnName != "Text" && dc.ColumnName != "ItemId")
                    {
                        newItemRow[dc.ColumnName] = sourceRow[dc.ColumnName];
                    }
                }

                this.PropertyDs.PropertyTableItems.AddPropertyTableItemsRow(newItemRow);
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Ändert die Bezeichnung für die TableItems
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="sourceDesignation">string sourceDesignation</param>
        public bool ChangeTableDesignation(string designation, string sourceDesignation)
        {
            // Resolves the current designation to a TableId and renames through the id overload;
            // returns true when the source designation does not exist.
            bool iserr = false;

            PMplusPropertiesDs.PropertyTablesRow sourceRow = this.GetTableItemsByName(sourceDesignation);

            if (sourceRow != null)
            {
                iserr = this.ChangeTableDesignation(designation, sourceRow.TableId);
            }
            else
            {
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Ändert die Bezeichnung für die TableItems
        /// </summary>
        /// <param name="designation">string designation</param>
        /// <param name="sourceId">int sourceId</param>
        public bool ChangeTableDesignation(string designation, int sourceId)
        {
            // Renames a layout when no layout uses the designation yet; renaming to the current
            // name counts as taken and returns true. An unknown sourceId makes the row lookup
            // return null, which throws, so the message is shown and true is returned.
            bool iserr = false;

            try
            {
                PMplusPropertiesDs.PropertyTablesRow[] tableRows = (PMplusPropertiesDs.PropertyTablesRow[])this.PropertyDs.PropertyTables.Select("Designation = '" + designation + "'");

                if (tableRows.Length == 0)
                {
                    this.GetTableItemsById(sourceId).Designation = designation;
                }
                else
                {
                    iserr = true;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
                iserr = true;
            }

            return iserr;
        }
        /// <summary>
        /// Holt die maximal möglichen Spalten in der PropertyTableItemRow anhand der 
        /// Zeilenidentifikation in der Tabelle PropertyTables
        /// </summary>
        /// <param name="tableRow">PMplusPropertiesDs.PropertyTablesRow tableRow</param>
        /// <returns>int maxIndex</returns>
        public int GetMaxColumnIndexByTableRow(PMplusPropertiesDs.PropertyTablesRow tableRow)
        {
            // Returns the highest ItemColNo among the layout's column items, or -1 when it has
            // none; for example, items numbered 0, 2 and 1 give 2. The direct unboxing requires
            // every ItemColNo to hold an int, and since there is no try block, a null column
            // throws to the caller.
            int maxIndex = -1;

            if (tableRow.GetPropertyTableItemsRows().Length != 0)
            {
                maxIndex = (from dr in tableRow.GetPropertyTableItemsRows()
                                    select (int)dr["ItemColNo"]).Max();
            }

            return maxIndex;
        }
    }
}
