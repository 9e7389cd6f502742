/*
 * Holds an in-memory typed dataset of definition data (options, blocks, legends, attributes,
 * plotters, selection values, types, and template drawings with their layouts) that is loaded from
 * and saved to one XML file. ReadDefXml must run first. It creates the file from the default copy
 * if missing, repairs legend rows that point at no option, reloads the file and upgrades files
 * that do not carry the current version stamp. The other methods share DefDs and a set of public
 * current-row, row-array and DataView fields: Select methods fill these fields, and the Add,
 * Delete, Match and Init methods act on the tables or on the current rows. Edits stay pending
 * until an Update method commits them or a Reject method rolls them back, and WriteDefXml commits
 * everything and writes the file. Most methods catch exceptions themselves and report failure as a
 * true return or a null result.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Windows.Forms;
using System.Xml;
using System.Reflection;
using System.IO;

namespace Belnotor.Applications.PMplus.Data
{
    /// <summary>
    /// Instances keep state: each Select method overwrites its public field, so callers read
    /// results from fields rather than from return values. A later Select of the same kind replaces
    /// whatever an earlier one left there. DefDs is null until ReadDefXml has run, and every other
    /// method reaches the tables through it.
    /// </summary>
    public class DefData
    {
        #region Definition Object

        /// <summary>
        /// The numeric values match the TypenId literals used further down: SelectStempelBloeckeDV
        /// filters on 2, SelectNordpfeilBloeckeDV on 4 and SelectLegendenBloeckeDV on 7. Several
        /// members share a value, so ToString on 2 may return any of Stempel, ZeichnungsBlock or
        /// BA; compare numbers, not names.
        /// </summary>
        public enum BlockTyp
        { 
            /// <summary>
            /// A negative value differs from every other member here, so it can mark the absence of
            /// a block type without colliding with a real one.
            /// </summary>
            None = -1,
            Stempel = 2,
            Nordpfeil = 4,
            Legende = 7,
            Sonstig = 6,
            Koordinaten = 5,
            // Names the add-in uses for the same block types (its "no block" texts 3202/3204/3207 and
            // the CAD part's stamp type fit 2, 4 and 7).
            ZeichnungsBlock = 2,
            BA = 2,
            SymbolBlock = 4,
            Planbox = 7
        }

        /// <summary>
        /// The whole definition database. ReadDefXml replaces this instance on every call, and the
        /// child-row lookups GetAttributeRows, GetLegendenRows and GetVorlageLayoutsRows rely on
        /// relations inside it.
        /// </summary>
        public PMplusDefDs DefDs;

        /// <summary>
        /// Result of SelectOptionenList; it becomes null when the filter expression fails.
        /// </summary>
        public PMplusDefDs.OptionenRow[] OptionenList;
        /// <summary>
        /// Each call to SelectOptionenDV builds a new view, so whoever holds the previous instance
        /// keeps its old filter and sort.
        /// </summary>
        public DataView OptionenDV;
        /// <summary>
        /// The current option: SelectOptionen sets it, AddOptionen moves it to the new copy,
        /// InitOptionen fills its null columns, and DeleteOptionen refuses to delete it.
        /// </summary>
        public PMplusDefDs.OptionenRow Optionen;

        public PMplusDefDs.BloeckeRow[] BloeckeList;
        public DataView BloeckeDV;
        /// <summary>
        /// Current block row, set by SelectBloecke and AddBloecke; it is null when the last lookup
        /// found nothing.
        /// </summary>
        public PMplusDefDs.BloeckeRow Bloecke;
        /// <summary>
        /// Stempel and Nordpfeil hold the block rows whose BlockId equals the current option's
        /// Stempel and Nordpfeil values. Only SelectOptionBloecke sets them.
        /// </summary>
        public PMplusDefDs.BloeckeRow Stempel;
        public PMplusDefDs.BloeckeRow Nordpfeil;
        /// <summary>
        /// Legende and Legenden are separate slots of the same row type. SelectFirstLegende and
        /// SelectLegendeByLOId set Legende; SelectLegenden, SelectFirstOptionLegenden and
        /// AddLegenden set Legenden.
        /// </summary>
        public PMplusDefDs.LegendenRow Legende;

        public PMplusDefDs.LegendenRow Legenden;
        /// <summary>
        /// Holds one option's legends after SelectOptionen or SelectOptionLegendenList, or any
        /// filtered set after SelectLegendenList. AdditionalLegendenDataTable copies from whatever
        /// it currently holds.
        /// </summary>
        public PMplusDefDs.LegendenRow[] LegendenList;
        /// <summary>
        /// The three views below cover Bloecke restricted to TypenId 2, 4 and 7 respectively.
        /// </summary>
        public DataView StempelBloeckeDV;
        public DataView NordpfeilBloeckeDV;
        public DataView LegendenBloeckeDV;
        public DataView LegendenDV;

        public PMplusDefDs.AttributeRow Attribute;
        /// <summary>
        /// Filled with the current option's attribute rows by SelectOptionen,
        /// SelectOptionAttributeList and SelectOptionAttributeDictionary, or with any filtered set
        /// by SelectAttributeList.
        /// </summary>
        public PMplusDefDs.AttributeRow[] AttributeList;
        public DataView AttributeDV;

        public PMplusDefDs.PlotterRow Plotter;
        public PMplusDefDs.PlotterRow[] PlotterList;
        public DataView PlotterDV;
        /// <summary>
        /// Built by SelectActivePlotterDV over the same Plotter table with only the caller's filter
        /// applied; the method adds no condition on Aktiv itself.
        /// </summary>
        public DataView ActivePlotterDV;
        public List<PMplusDefDs.PlotterRow> ActivePlotterList;

        public PMplusDefDs.AuswahlRow Auswahl;
        public PMplusDefDs.AuswahlRow[] AuswahlList;
        /// <summary>
        /// Views on Auswahl narrowed to Typ 'MStab' and 'KAbst' by SelectMassstabDV and
        /// SelectKoordAbstandDV; either becomes null when the combined filter is invalid.
        /// </summary>
        public DataView MassstabDV;
        public DataView KoordAbstandDV;

        /// <summary>
        /// Current type row. SelectTypen writes Typ into Verzeichnis when Verzeichnis is null, so a
        /// selected row always has a directory value.
        /// </summary>
        public PMplusDefDs.TypenRow Typen;
        public PMplusDefDs.TypenRow[] TypenList;
        public DataView TypenDV;

        public PMplusDefDs.VorlageZeichnungenRow[] VorlageZeichnungenList;
        public DataView VorlageZeichnungenDV;
        public PMplusDefDs.VorlageZeichnungenRow VorlageZeichnungen;
        /// <summary>
        /// Holds the child layouts of the current drawing after SelectVorlageZeichnungen, or any
        /// filtered set after SelectVorlageLayoutsList.
        /// </summary>
        public PMplusDefDs.VorlageLayoutsRow[] VorlageLayoutsList;
        public DataView VorlageLayoutsDV;
        public PMplusDefDs.VorlageLayoutsRow VorlageLayouts;

        /// <summary>
        /// Version stamp that ValidateDatabaseStructure writes after an upgrade. A file already
        /// stamped with exactly this string skips the upgrade. The comparison is plain string
        /// equality, so any other text, or no Version row, counts as outdated.
        /// </summary>
        private const string m_curVersion = "3.1.0";

        /// <summary>
        /// Read Def.xml database and copies all data to the corresponding instances in memory
        /// </summary>
        /// <param name="defXmlFile"></param>
        /// <returns></returns>
        public bool ReadDefXml(string defXmlFile)
        {
            // false means success and true means failure, as in the other methods of this class.
            bool err = false;
            try
            {
                // A missing file is created by copying the default definition file from the Data
                // folder next to this assembly, so a first run starts from defaults. If the copy
                // or the read throws, the catch below runs the legend repair on the file.
                if (!File.Exists(defXmlFile))
                    File.Copy(Path.Combine(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Data"), 
                                           "PMplusDef.xml"), 
                              defXmlFile);
                
                // A fresh dataset on every read keeps tables from an earlier load from mixing with
                // this one.
                DefDs = new PMplusDefDs();
                DefDs.ReadXml(defXmlFile);
                // Committing right after the load marks every row Unchanged, so the IsModified
                // methods report only edits made afterwards.
                DefDs.AcceptChanges();
            }
            catch { ValidateLegendenOptions(defXmlFile); }

            // If the first attempt threw, ValidateLegendenOptions has backed up the file and
            // removed legend rows whose OptionsId matches no option. This attempt reads the file
            // again, which is then the repaired one.
            try
            {
                DefDs = new PMplusDefDs();
                DefDs.ReadXml(defXmlFile);
                DefDs.AcceptChanges();
            }
            catch
            {
                // After a failed read, the load still counts as usable when the Optionen table
                // holds at least one row.
                if (DefDs.Optionen == null)
                    err = true;
                else
                {
                    if (DefDs.Optionen.Count > 0)
                        err = false;
                    else
                        err = true;
                }
            }

            // Only a usable load continues to the version check and upgrade, which may rewrite the
            // file on disk.
            if (!err)
                ValidateDatabaseStructure(defXmlFile);

            return err;
        }

        /// <summary>
        /// Gets an unique backup filename.
        /// </summary>
        /// <param name="defXmlFile"></param>
        /// <returns></returns>
        private string GetUniqueBakFile(string defXmlFile)
        {
            // The first choice is the file's name with a .bak extension in the same folder; for
            // Def.xml that is Def.bak.
            string res  = Path.Combine(Path.GetDirectoryName(defXmlFile),
                                               Path.GetFileNameWithoutExtension(defXmlFile) + ".bak");
            if (File.Exists(res))
            {
                // Numbered names are tried in order. With Def.bak and Def(1).bak already present,
                // the loop returns Def(2).bak. The flag named exists turns true at the first free
                // name, which ends the loop.
                string baseName = Path.Combine(Path.GetDirectoryName(defXmlFile),
                                               Path.GetFileNameWithoutExtension(defXmlFile));
                bool exists = false;
                int i = 0;
                while (!exists)
                {
                    i++;
                    res = baseName + "(" + i.ToString() + ").bak";
                    if (!File.Exists(res))
                        exists = true;
                }
            }
            return res;
        }

        /// <summary>
        /// Write all instances in memory to the Definition database Def.xml file
        /// </summary>
        /// <param name="defXmlFile"></param>
        /// <returns></returns>
        public bool WriteDefXml(string defXmlFile)
        {
            bool err = false;
            try
            {
                // Every table is committed first. This turns deleted rows into removals and clears
                // change tracking, so after a save the IsModified methods report false and the
                // Reject methods can no longer undo the saved edits.
                foreach (DataTable tab in DefDs.Tables)
                    tab.AcceptChanges();
                DefDs.AcceptChanges();
                // WriteXml with only a path writes the current row values without an inline
                // schema, which is the shape ReadDefXml loads back into the typed dataset.
                DefDs.WriteXml(defXmlFile);
            }
            catch { err = true; }

            return err;
        }
        /// <summary>
        /// Reads version number from version.xml file. Returns an empty string if no version number was found.
        /// </summary>
        /// <param name="xmlFile"></param>
        /// <returns></returns>
        private string ReadVersionFromXml(string xmlFile)
        {
            string ver = string.Empty;
            try
            {
                // Setting XmlResolver to null stops the reader from fetching external entities or
                // DTDs that the document references.
                XmlTextReader reader = new XmlTextReader(xmlFile);
                reader.XmlResolver = null;
                // save is true only for the node directly after a Version start element, so the
                // result is that element's text. A later Version element overwrites an earlier
                // one, and empty text is ignored. For <Version>3.1.0</Version> the result is
                // 3.1.0.
                bool save = false;
                while (reader.Read())
                {
                    // MoveToContent skips whitespace, comments and processing instructions, so the
                    // text test lands on the element's content node.
                    reader.MoveToContent();
                    if (save && (reader.NodeType == XmlNodeType.Text) && (reader.Value.ToString() != string.Empty))
                        ver = reader.Value;
                    save = false;
                    if (reader.NodeType == XmlNodeType.Element)
                        if (reader.Name.ToString() == "Version")
                            save = true;
                }
            }
            catch { ver = string.Empty; }

            // Any read or parse error gives an empty string, the same result as a file without a
            // Version element.
            return ver;
        }
        /// <summary>
        /// Validates database and updates if nesseccary
        /// </summary>
        /// <param name="defXmlFile"></param>
        /// <returns></returns>
        private bool ValidateDatabaseStructure(string defXmlFile)
        {
            bool err = false;

            try
            {
                // A Version table without rows, or a first row whose stamp differs from
                // m_curVersion, both leave curVer false and trigger the upgrade below.
                bool curVer = false;
                // Read Version information from def.xml
                if ((DefDs.Version.Rows.Count > 0) && (((PMplusDefDs.VersionRow)DefDs.Version.Rows[0]).Version == m_curVersion))
                    curVer = true;

                // A file stamped with the current version is neither changed nor rewritten.
                if (!curVer)
                {
                    // 1. Add all missing entries in Typen table
                    if (DefDs.Typen.Rows.Count < 8)
                    {
                        // Schema has changed, lets modify the database
                        string defFile = Path.Combine(Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), "Data"), "PMplusDef.xml");
                        // With fewer than eight type rows, the default definition file beside the
                        // assembly is loaded into a separate dataset as the source of the missing
                        // rows.
                        PMplusDefDs newDefDs = new PMplusDefDs();
                        newDefDs.ReadXml(defFile);

                        // Check for differences in stp database and defaults and update definitions table
                        List<int> existingType = new List<int>();

                        // Ids already present locally. Default rows with these ids are skipped, so
                        // local edits to existing types survive the upgrade.
                        foreach (PMplusDefDs.TypenRow row in DefDs.Typen.Rows)
                            existingType.Add(row.TypenId);

                        List<int> addedIds = new List<int>();

                        foreach (PMplusDefDs.TypenRow inRow in newDefDs.Typen.Rows)
                        {
                            if (!existingType.Contains(inRow.TypenId))
                            {
                                // Every column is copied by name, TypenId included, so blocks from
                                // the default file keep referring to the type by the same id. For
                                // example, local ids 1 to 6 and default ids 1 to 8 add types 7 and
                                // 8 and record both in addedIds.
                                PMplusDefDs.TypenRow newRow = DefDs.Typen.NewTypenRow();
                                foreach (DataColumn col in DefDs.Typen.Columns)
                                    newRow[col.ColumnName] = inRow[col.ColumnName];
                                DefDs.Typen.AddTypenRow(newRow);

                                addedIds.Add(inRow.TypenId);
                            }
                        }

                        // Now all typs are there, but what about the blocks ?
                        foreach (PMplusDefDs.BloeckeRow inRow in newDefDs.Bloecke.Rows)
                        {
                            // Only blocks of types added just now are copied. Blocks of types that
                            // already existed locally are left alone, even if the default file has
                            // more of them.
                            if (addedIds.Contains(inRow.TypenId))
                            {
                                PMplusDefDs.BloeckeRow newRow = DefDs.Bloecke.NewBloeckeRow();

                                // BlockId is not copied, so the new row keeps the id NewBloeckeRow
                                // assigned in the local table rather than the default file's id,
                                // which could already be taken locally.
                                foreach (DataColumn col in DefDs.Bloecke.Columns)
                                    if (col.ColumnName != "BlockId")
                                        newRow[col.ColumnName] = inRow[col.ColumnName];
                                DefDs.Bloecke.AddBloeckeRow(newRow);
                            }
                        }
                    }

                    // The stamp is written whether or not the type tables needed changes, so once
                    // the file is saved with it, later reads skip this whole block.
                    if (DefDs.Version.Rows.Count == 0)
                    {
                        PMplusDefDs.VersionRow newRow = DefDs.Version.NewVersionRow();
                        newRow.Version = m_curVersion;
                        DefDs.Version.AddVersionRow(newRow);
                    }
                    else
                        ((PMplusDefDs.VersionRow)DefDs.Version.Rows[0]).Version = m_curVersion;

                    // Update and Commit changes
                    DefDs.AcceptChanges();
                    // Commit and save, so that the upgraded rows and the new stamp are on disk
                    // before ReadDefXml returns.
                    DefDs.WriteXml(defXmlFile);
                }
            }
            catch { err = true; }

            return err;
        }

        /// <summary>
        /// deletes legenden not fitting to options table
        /// </summary>
        /// <param name="defXmlFile"></param>
        /// <returns></returns>
        private bool ValidateLegendenOptions(string defXmlFile)
        {
            bool err = false;

            try
            {
                // create backup of of def.xml
                File.Copy(defXmlFile, GetUniqueBakFile(defXmlFile), true);

                // read xml file to dataset
                DataSet ds = new DataSet();
                // An untyped DataSet infers its tables from the file itself instead of using the
                // typed schema, so a file the typed load failed on can still be read and cleaned.
                // The .bak copy made just before keeps the file as it was.
                ds.ReadXml(defXmlFile);
                // load optionsId's of all entries of the options table
                List<int> optionIds = new List<int>();

                // Without an Optionen table the id list stays empty, so every legend row then
                // counts as orphaned and is deleted.
                if (ds.Tables.Contains("Optionen"))
                {
                    foreach (DataRow row in ds.Tables["Optionen"].Rows)
                        optionIds.Add(Convert.ToInt32(row["OptionsId"]));
                }

                // check for Legenden in legenden table not fittingto a entrie in the options table and add them to the deletion list
                List<DataRow> delLegenden = new List<DataRow>();
                if (ds.Tables.Contains("Legenden"))
                {
                    // Rows are collected first and deleted afterwards. Rows read by ReadXml are in
                    // the Added state, and Delete removes Added rows from the collection at once,
                    // which would break the enumeration.
                    foreach (DataRow row in ds.Tables["Legenden"].Rows)
                    {
                        // Convert.ToInt32 throws on a missing or non-numeric OptionsId. The catch
                        // then reports the message, and the file is left as it was because the
                        // write below is never reached.
                        int curOptionId = Convert.ToInt32(row["OptionsId"]);
                        if (!optionIds.Contains(curOptionId))
                            delLegenden.Add(row);
                    }
                }

                // delete all legenden rows in deletion list
                foreach (DataRow row in delLegenden)
                    row.Delete();

                // write cleaned dataset to definition database (def.xml)
                ds.WriteXml(defXmlFile);
            }
            catch (Exception ex)
            {
                // On failure a message box shows the exception text with the entry assembly's name
                // as its title, and true is returned.
                err = true;
                MessageBox.Show(ex.Message, Assembly.GetEntryAssembly().GetName().Name);
            }

            return err;
        }

        #endregion

        #region General Definition

        /// <summary>
        /// Accepts the changes of all modified tables
        /// </summary>
        /// <returns></returns>
        public bool UpdateAllDefTables()
        {
            bool err = false;
            try
            {
                // Tables without pending changes are skipped; the overall effect equals committing
                // the whole dataset.
                foreach (DataTable tab in DefDs.Tables)
                {
                    if (tab.GetChanges() != null)
                        tab.AcceptChanges();
                }
            }
            catch
            { err = true; }
            return err;
        }
        /// <summary>
        /// Rejects the changes of all modified tables
        /// </summary>
        /// <returns></returns>
        public bool RejectAllDefTables()
        {
            bool err = false;
            try
            {
                // Each changed table returns to its state at the last load or commit: added rows
                // disappear, and deleted or edited rows get their original values back.
                foreach (DataTable tab in DefDs.Tables)
                {
                    if (tab.GetChanges() != null)
                        tab.RejectChanges();
                }
            }
            catch
            { err = true; }
            return err;
        }
        /// <summary>
        /// Detects modified tables in the definition database. Returns true on error during database access.
        /// </summary>
        /// <param name="modified"></param>
        /// <returns></returns>
        public bool IsModifiedAllDefTables(ref bool modified)
        {
            bool err = false;
            // modified is reset first so a caller's earlier true does not survive; it turns true
            // as soon as any table reports changes.
            modified = false;
            try
            {
                foreach (DataTable tab in DefDs.Tables)
                {
                    if (tab.GetChanges() != null)
                        modified = true;
                }
            }
            catch
            { err = true; }

            return err;
        }
        /// <summary>
        /// Guarantees that optionen instance is prefilled with all mendatory values. Returns true on error.
        /// </summary>
        /// <returns></returns>
        public bool InitOptionen()
        {
            // Requires a current Optionen row. With none selected, the first check throws and the
            // method returns true without changing anything.
            bool err = false;
            try
            {
                // Mandatory values
                if (Optionen.IsDatumNull())
                    Optionen.Datum = System.DateTime.Now;
                if (Optionen.IsAktualisierungNull())
                    Optionen.Aktualisierung = System.DateTime.Now;
                if (Optionen.IsBeschreibungNull())
                    Optionen.Beschreibung = String.Empty;
                if (Optionen.IsAusrichtungNull())
                    Optionen.Ausrichtung = 0;
                if (Optionen.IsPlotterNull())
                    Optionen.Plotter = String.Empty;
                if (Optionen.IsPapierformatNull())
                    Optionen.Papierformat = String.Empty;
                if (Optionen.IsPlotstilNull())
                    Optionen.Plotstil = String.Empty;
                // Each assignment fills only a null column and keeps values already present.
                // Calling this twice therefore changes nothing after the first call, apart from
                // Datumsformat below.
                if (Optionen.IsMStabNull())
                    Optionen.MStab = 1000.0;
                if (Optionen.IsMStabUebNull())
                    Optionen.MStabUeb = 0.0;
                if (Optionen.IsFMarke_HorzLaengeNull())
                    Optionen.FMarke_HorzLaenge = 0.0;
                if (Optionen.IsFMarke_VertAbstNull())
                    Optionen.FMarke_VertAbst = 0.0;
                if (Optionen.IsFMarke_VertLaengeNull())
                    Optionen.FMarke_VertLaenge = 0.0;
                if (Optionen.IsFMarke_HorzAbstLNull())
                    Optionen.FMarke_HorzAbstL = 0.0;
                if (Optionen.IsFMarke_HorzAbstRNull())
                    Optionen.FMarke_HorzAbstR = 0.0;
                if (Optionen.IsFMarke_LayerNull())
                    Optionen.FMarke_Layer = string.Empty;
                if (Optionen.IsFMarke_LinienbreiteNull())
                    Optionen.FMarke_Linienbreite = 0.0;
                if (Optionen.IsLayerNull())
                    Optionen.Layer = string.Empty;
                if (Optionen.IsBreiteNull())
                    Optionen.Breite = 160.0;
                if (Optionen.IsHoeheNull())
                    Optionen.Hoehe = 100;
                if (Optionen.IsLinienbreiteNull())
                    Optionen.Linienbreite = 0.0;
                if (Optionen.IsRandabstandLNull())
                    Optionen.RandabstandL = 20.0;
                if (Optionen.IsRandabstandRNull())
                    Optionen.RandabstandR = 180.0;
                if (Optionen.IsRandabstandONull())
                    Optionen.RandabstandO = 5.0;
                if (Optionen.IsRandabstandUNull())
                    Optionen.RandabstandU = 5.0;
                if (Optionen.IsRandabstandRUebNull())
                    Optionen.RandabstandRUeb = 10.0;
                if (Optionen.IsRandabstandOUebNull())
                    Optionen.RandabstandOUeb = 10.0;
                if (Optionen.IsPlanBezNull())
                    Optionen.PlanBez = string.Empty;
                if (Optionen.IsPlanLayerNull())
                    Optionen.PlanLayer = string.Empty;
                if (Optionen.IsPlanBezLayerNull())
                    Optionen.PlanBezLayer = string.Empty;
                if (Optionen.IsPlanBezGroesseNull())
                    Optionen.PlanBezGroesse = 0.0;
                if (Optionen.IsPlanBezPosNull())
                    Optionen.PlanBezPos = 0;
                if (Optionen.IsPlanBezPosXNull())
                    Optionen.PlanBezPosX = 0.0;
                if (Optionen.IsPlanBezPosYNull())
                    Optionen.PlanBezPosY = 0;
                // Display flags PlanBezAnzeige, PlanUmrandAnzeige, PM_Stempel and KarteInhalt
                // default to true, while most numeric columns default to zero.
                if (Optionen.IsPlanBezAnzeigeNull())
                    Optionen.PlanBezAnzeige = true;
                if (Optionen.IsPlanUmrandAnzeigeNull())
                    Optionen.PlanUmrandAnzeige = true;
                if (Optionen.IsPlanUmrandungNull())
                    Optionen.PlanUmrandung = 0.0;
                if (Optionen.IsPlanUmrandLayerNull())
                    Optionen.PlanUmrandLayer = string.Empty;
                // Datumsformat is the one column that is also touched when set: an existing value
                // is passed through Common.GetDateFormatString and the result stored back, while a
                // null one gets dd.MM.yyyy.
                if (Optionen.IsDatumsformatNull())
                    Optionen.Datumsformat = "dd.MM.yyyy";
                else
                    Optionen.Datumsformat = Common.GetDateFormatString(Optionen.Datumsformat);
                // Stempel and Nordpfeil hold block ids and default to 0. SelectOptionBloecke
                // resolves them only when a block row with that id exists.
                if (Optionen.IsStempelNull())
                    Optionen.Stempel = 0;
                if (Optionen.IsStempelEPNull())
                    Optionen.StempelEP = 0;
                if (Optionen.IsStempelEPXNull())
                    Optionen.StempelEPX = 0.0;
                if (Optionen.IsStempelEPYNull())
                    Optionen.StempelEPY = 0.0;
                if (Optionen.IsNordpfeilNull())
                    Optionen.Nordpfeil = 0;
                if (Optionen.IsNordpfeilEPNull())
                    Optionen.NordpfeilEP = 0;
                if (Optionen.IsNordpfeilEPXNull())
                    Optionen.NordpfeilEPX = 0.0;
                if (Optionen.IsNordpfeilEPYNull())
                    Optionen.NordpfeilEPY = 0.0;
                if (Optionen.IsPM_StempelNull())
                    Optionen.PM_Stempel = true;
                if (Optionen.IsKoordSymbNull())
                    Optionen.KoordSymb = string.Empty;
                if (Optionen.IsKoordSymbLayerNull())
                    Optionen.KoordSymbLayer = string.Empty;
                if (Optionen.IsKoordSymbAbstandNull())
                    Optionen.KoordSymbAbstand = 0.0;
                if (Optionen.IsKoordSymbFaktorNull())
                    Optionen.KoordSymbFaktor = 0.0;
                if (Optionen.IsKoordLinienLaengeNull())
                    Optionen.KoordLinienLaenge = 0.0;
                if (Optionen.IsKoordTextLayerNull())
                    Optionen.KoordTextLayer = string.Empty;
                if (Optionen.IsKoordTextHoeNull())
                    Optionen.KoordTextHoe = 0.0;
                if (Optionen.IsKoordTextStartNull())
                    Optionen.KoordTextStart = 0;
                if (Optionen.IsKoordTextNKNull())
                    Optionen.KoordTextNK = 0;
                if (Optionen.IsKoordTextALNull())
                    Optionen.KoordTextAL = 0.0;
                if (Optionen.IsKoordTextAUNull())
                    Optionen.KoordTextAU = 0.0;
                if (Optionen.IsKarteLayoutnameNull())
                    Optionen.KarteLayoutname = string.Empty;
                if (Optionen.IsKarteNummerierungNull())
                    Optionen.KarteNummerierung = 0;
                if (Optionen.IsKarteInhaltNull())
                    Optionen.KarteInhalt = true;
                if (Optionen.IsKarteUeberlappungNull())
                    Optionen.KarteUeberlappung = 0.0;
                if (Optionen.IsKartePositionNull())
                    Optionen.KartePosition = 0;
                if (Optionen.IsLegendeEPNull())
                    Optionen.LegendeEP = 0;
                if (Optionen.IsLegendeEPXNull())
                    Optionen.LegendeEPX = 0.0;
                if (Optionen.IsLegendeEPYNull())
                    Optionen.LegendeEPY = 0.0;
            }
            catch { err = true; }
            return err;
        }

        /// <summary>
        /// Validates if given option value already exists. Returns false if it exists, true if it doesn't,
        /// on error during database access and for empty string.
        /// </summary>
        /// <param name="optionId"></param>
        /// <returns></returns>
        public bool ValidateCurrentOptionId(string optionId)
        {
            bool err = false;
            try
            {
                // optionId is inserted into the filter as a number. Non-numeric text makes Select
                // throw, which the catch turns into true, the same result as an unknown id.
                if (optionId != String.Empty)
                {
                    if (DefDs.Optionen.Select("OptionsId = " + optionId).Length != 0)
                        err = false;
                    else
                        err = true;
                }
                else
                    err = true;
            }
            catch { err = true; }

            return err;
        }

        public bool SelectOptionenList(string filter)
        {
            bool err = false;

            try
            {
                // An empty filter returns every row; otherwise the text is a DataTable.Select
                // expression. The typed table's Select yields typed rows, which is why the array
                // cast succeeds.
                if (filter == String.Empty)
                    OptionenList = (PMplusDefDs.OptionenRow[])DefDs.Optionen.Select();
                else
                    OptionenList = (PMplusDefDs.OptionenRow[])DefDs.Optionen.Select(filter);
            }
            catch { OptionenList = null; err = true; }

            return err;
        }

        public bool SelectOptionenDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                // Sorting uses the Option column, the same column SelectOptionen(string) and
                // AddOptionen compare names against.
                OptionenDV = new DataView(DefDs.Optionen);
                if (filter != String.Empty)
                    OptionenDV.RowFilter = filter;
                if (sort)
                    OptionenDV.Sort = "Option";
            }
            catch { OptionenDV = null; err = true; }

            return err;
        }

        public bool SelectOptionen(int id)
        {
            // Lookup by key; SelectSingleOptionen describes which fields are updated.
            return SelectSingleOptionen("OptionsId = " + id.ToString());
        }

        public bool SelectOptionen(string designation)
        {
            // The designation is wrapped in single quotes. A designation containing a quote makes
            // the expression invalid, and the resulting exception leaves Optionen null with true
            // returned.
            return SelectSingleOptionen("Option = '" + designation + "'"); 
        }

        /// <summary>
        /// Makes the first match current and loads its attribute and legend rows through the child
        /// relations. It then calls SelectFirstLegende, which depends on Optionen already being
        /// set.
        /// </summary>
        private bool SelectSingleOptionen(string filter)
        {
            bool err = false;

            try
            {
                PMplusDefDs.OptionenRow[] opt = (PMplusDefDs.OptionenRow[])DefDs.Optionen.Select(filter);
                if (opt.Length != 0)
                {
                    Optionen = opt[0];

                    AttributeList = Optionen.GetAttributeRows();
                    LegendenList = Optionen.GetLegendenRows();
                    SelectFirstLegende();
                }
                else
                {
                    // No match is not an error: false is returned with Optionen and AttributeList
                    // null, so callers must test Optionen themselves.
                    Optionen = null;
                    AttributeList = null;
                }
            }
            catch { AttributeList = null; Optionen = null; err = true; }

            return err;
        }

        public bool AddOptionen(string newOption, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                // A name already in use returns true with exists set and adds nothing. Callers
                // need exists to tell a duplicate from a failure.
                if (DefDs.Optionen.Select("Option = '" + newOption + "'").Length != 0)
                {
                    exists = true;
                    return true;
                }
                else
                {
                    exists = false;

                    // The current option is the template. With Optionen null this line throws and
                    // the method returns true.
                    int oldId = Optionen.OptionsId;

                    PMplusDefDs.OptionenRow newRow = DefDs.Optionen.NewOptionenRow();
                    
                    // The key from NewOptionenRow is saved before copying the ItemArray, which
                    // overwrites every column, and is written back afterwards so the copy does not
                    // inherit the template's OptionsId. For example, copying option 3 into a new
                    // row keyed 9 leaves OptionsId 9.
                    int optionsId = newRow.OptionsId;
                    newRow.ItemArray = (object[])Optionen.ItemArray.Clone();
                    newRow.OptionsId = optionsId;

                    // Only the name and both timestamps differ from the template. The new row then
                    // becomes the current option.
                    newRow.Option = newOption;
                    newRow.Datum = System.DateTime.Now;
                    newRow.Aktualisierung = System.DateTime.Now;
                    DefDs.Optionen.AddOptionenRow(newRow);
                    Optionen = newRow;

                    // The lookup uses oldId because Optionen already points to the new row. Each
                    // of the template's legends is duplicated under the new id, so both options
                    // start with the same legend set.
                    PMplusDefDs.LegendenRow[] currentLegenden = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select("OptionsId = " + oldId.ToString());
                    if (currentLegenden.Length != 0)
                    {
                        foreach (PMplusDefDs.LegendenRow curRow in currentLegenden)
                        {
                            PMplusDefDs.LegendenRow lRow = DefDs.Legenden.NewLegendenRow();
                            lRow.ItemArray = (object[])curRow.ItemArray.Clone();

                            lRow.OptionsId = optionsId;

                            DefDs.Legenden.AddLegendenRow(lRow);
                        }
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateOptionen()
        {
            bool err = false;

            try
            {
                // Commits only the Optionen table. Other pending changes, such as the legends
                // copied by AddOptionen, need their own Update call or UpdateAllDefTables.
                DefDs.Optionen.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectOptionen()
        {
            bool err = false;

            try
            {
                // Rolls back Optionen only; legend rows added by AddOptionen remain until
                // RejectLegenden runs.
                DefDs.Optionen.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedOptions(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                // GetChanges returns null when the table has no added, edited or deleted rows.
                if (DefDs.Optionen.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool IsUniqueOptionenValue(string value, int id, ref bool unique)
        {
            bool err = false;
            try
            {
                // The row with the given id is excluded, so keeping an option's own name counts as
                // unique. For example, option 3 named A checked with A and id 3 gives true, but
                // checked with id 4 it gives false. On error, unique is left unchanged.
                if (DefDs.Optionen.Select("Option = '" + value + "' and OptionsId <> " + id.ToString()).Length != 0)
                    unique = false;
                else
                    unique = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteOptionen(int id, ref bool exists)
        {
            // Wraps the single id in a list and delegates to the list overload.
            List<int> idList = new List<int>();
            idList.Add(id);

            return DeleteOptionen(idList, ref exists);
        }

        public bool DeleteOptionen(List<int> idList, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (int id in idList)
                {
                    // Two guards end the whole call with true: a table of at most one row, or an
                    // id equal to the current option. Ids processed earlier in the list stay
                    // marked deleted.
                    if (DefDs.Optionen.Rows.Count <= 1)
                        return true;
                    else if ((Optionen != null) && (Optionen.OptionsId == id))
                        return true;
                    else
                    {
                        PMplusDefDs.OptionenRow[] row = (PMplusDefDs.OptionenRow[])DefDs.Optionen.Select("OptionsId = " + id);
                        // Unknown ids are skipped silently. exists is true if at least one row was
                        // marked deleted, and the deletion stays pending until a commit.
                        if (row.Length != 0)
                        {
                            row[0].Delete();
                            exists = true;
                        }
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectBloeckeList(string filter)
        {
            bool err = false;

            try
            {
                // Same pattern as SelectOptionenList: an empty filter returns every block row.
                if (filter == String.Empty)
                    BloeckeList = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select();
                else
                    BloeckeList = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select(filter);
            }
            catch { BloeckeList = null; err = true; }

            return err;
        }

        public bool SelectBloeckeDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                // Unlike the typed views below, this view spans blocks of all types.
                BloeckeDV = new DataView(DefDs.Bloecke);
                if (filter != String.Empty)
                    BloeckeDV.RowFilter = filter;
                if (sort)
                    BloeckeDV.Sort = "Bezeichnung";
            }
            catch { BloeckeDV = null; err = true; }

            return err;
        }

        public bool SelectBloecke(int id)
        {
            return SelectSingleBloecke("BlockId = " + id.ToString());
        }

        public bool SelectBloecke(string designation)
        {
            // Block names are matched as quoted text, the same way AddBloecke checks for
            // duplicates.
            return SelectSingleBloecke("Bezeichnung = '" + designation + "'");
        }

        private bool SelectSingleBloecke(string filter)
        {
            bool err = false;

            try
            {
                // Only the first match is kept; an empty result sets Bloecke to null but is not
                // reported as an error.
                PMplusDefDs.BloeckeRow[] bloecke = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select(filter);
                if (bloecke.Length != 0)
                    Bloecke = bloecke[0];
                else
                    Bloecke = null;
            }
            catch { Bloecke = null; err = true; }

            return err;
        }

        public bool SelectOptionBloecke()
        {
            bool err = false;

            try
            {
                // Both fields are cleared first, so without a current option the call returns true
                // with Stempel and Nordpfeil null.
                Stempel = null;
                Nordpfeil = null;
                if (Optionen == null)
                    return true;

                PMplusDefDs.BloeckeRow[] blocke;

                if (!Optionen.IsStempelNull())
                {
                    // The option's Stempel value is used as a BlockId. When no block has that id,
                    // Stempel stays null and false is still returned.
                    blocke = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select("BlockId = " + Optionen.Stempel.ToString());
                    if (blocke.Length != 0)
                        Stempel = blocke[0];
                    else
                        Stempel = null;
                }
                else
                    Stempel = null;

                if (!Optionen.IsNordpfeilNull())
                {
                    blocke = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select("BlockId = " + Optionen.Nordpfeil.ToString());
                    if (blocke.Length != 0)
                        Nordpfeil = blocke[0];
                    else
                        Nordpfeil = null;
                }
                else
                    Nordpfeil = null;
          
            }
            catch { err = true; }

            return err;
        }

        public Dictionary<int, string> GetBlockDictionaryByTypenId(int typenId, string filter, bool sort)
        {
            Dictionary<int, string> dic = new Dictionary<int, string>();
            try
            {
                // Builds a BlockId-to-Bezeichnung map for one type. The caller's filter is joined
                // after 'and' without parentheses, so a filter containing 'or' needs its own
                // parentheses to stay within the type.
                DataView dv = new DataView(DefDs.Bloecke);
                if (filter != String.Empty)
                    dv.RowFilter = "TypenId = " + typenId.ToString() + " and " + filter;
                else
                    dv.RowFilter = "TypenId = " + typenId.ToString();
                // With sort set, rows are read in name order and added to the dictionary in that
                // order.
                if (sort)
                    dv.Sort = "Bezeichnung";

                foreach (DataRowView aItem in dv)
                {
                    dic.Add(Convert.ToInt32(aItem["BlockId"]), aItem["Bezeichnung"].ToString());
                }
                dv = null;
            }
            catch { dic = null; }

            return dic;
        }

        public bool AddBloecke(string blockBez, int typenId, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                string filter = "Bezeichnung = '" + blockBez + "'";
                // Names are checked across all types, so one name cannot be added twice even under
                // different TypenId values.
                if (DefDs.Bloecke.Select(filter).Length == 0)
                {
                    PMplusDefDs.BloeckeRow newRow = DefDs.Bloecke.NewBloeckeRow();
                    newRow.Bezeichnung = blockBez;
                    newRow.TypenId = typenId;
                    DefDs.Bloecke.AddBloeckeRow(newRow);
                    Bloecke = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateBloecke()
        {
            bool err = false;

            try
            {
                DefDs.Bloecke.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectBloecke()
        {
            bool err = false;

            try
            {
                DefDs.Bloecke.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedBloecke(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Bloecke.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool IsUniqueBloeckeValue(string value, int id, ref bool unique)
        {
            bool err = false;
            try
            {
                // Same rule as IsUniqueOptionenValue: the block with the given id is ignored, so
                // keeping its own name counts as unique.
                if (DefDs.Bloecke.Select("Bezeichnung = '" + value + "' and BlockId <> " + id.ToString()).Length != 0)
                    unique = false;
                else
                    unique = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteBloecke(string bloeckeBez, ref bool exists)
        {
            bool err = false;

            try
            {
                List<string> IList = new List<string>();
                IList.Add(bloeckeBez);
                // Delegates to the list overload; its exists result passes through unchanged.
                err = DeleteBloecke(IList, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteBloecke(List<string> bloeckeList, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (string bez in bloeckeList)
                {
                    // Only the first row with each name is marked deleted. exists reports whether
                    // any name matched.
                    PMplusDefDs.BloeckeRow[] row = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select("Bezeichnung = '" + bez + "'");
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteBloecke(List<int> bloeckeIdList)
        {
            bool err = false;

            try
            {
                foreach (int id in bloeckeIdList)
                {
                    // Unlike the name overloads this one has no exists flag; missing ids are
                    // skipped.
                    PMplusDefDs.BloeckeRow[] row = (PMplusDefDs.BloeckeRow[])DefDs.Bloecke.Select("BlockId = " + id.ToString());
                    if (row.Length != 0)
                            row[0].Delete();
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectLegenden(int optionsId, int id)
        {
            // LegendenId holds the id of the legend's block, since AddLegenden stores blockId
            // there, so a legend is found by option and block.
            return SelectSingleLegenden("OptionsId = " + optionsId.ToString() + " and LegendenId = " + id.ToString());
        }

        private bool SelectSingleLegenden(string filter)
        {
            bool err = false;

            try
            {
                // The first match becomes Legenden; no match sets it to null without reporting an
                // error.
                PMplusDefDs.LegendenRow[] legenden = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select(filter);
                if (legenden.Length != 0)
                    Legenden = legenden[0];
                else
                    Legenden = null;
            }
            catch { Legenden = null; err = true; }

            return err;
        }

        public bool SelectLegendeByLOId(int loId)
        {
            bool err = false;

            try
            {
                // OptionsLegendenId alone identifies the row here, without narrowing to an option.
                PMplusDefDs.LegendenRow[] legende = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select("OptionsLegendenId = " + loId.ToString());
                if (legende.Length != 0)
                    Legende = legende[0];
                else
                    Legende = null;
            }
            catch { err = true; }

            return err;
        }

        public bool SelectFirstLegende()
        {
            bool err = false;

            try
            {
                // Needs a current option; SelectSingleOptionen calls this right after choosing
                // one, so Legende follows the option change.
                PMplusDefDs.LegendenRow[] legende = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select("OptionsId = " + Optionen.OptionsId.ToString());
                if (legende.Length != 0)
                    Legende = legende[0];
                else
                    Legende = null;
            }
            catch { err = true; }

            return err;
        }

        public DataTable AdditionalLegendenDataTable(string tabName)
        {
            DataTable dataTable = null;

            try
            {
                // Copies the rows in LegendenList into a fresh table from
                // GenerateLegendenDataTable. chandle keeps its empty default and id counts up from
                // 1. If LegendenList or the generated table is null, the exception ends in a null
                // result.
                dataTable = GenerateLegendenDataTable(tabName);

                // Alle Reihen in die Tabelle übernehmen
                foreach (PMplusDefDs.LegendenRow curRow in LegendenList)
                {
                    DataRow nr = dataTable.NewRow();
                    nr["legendenid"] = curRow.LegendenId;
                    nr["optionslegendenid"] = curRow.OptionsLegendenId;
                    nr["ep"] = curRow.LegendeEP;
                    nr["epx"] = curRow.LegendeEPX;
                    nr["epy"] = curRow.LegendeEPY;
                    dataTable.Rows.Add(nr);
                }
                // Committing marks every copied row Unchanged, so GetChanges on this table later
                // shows only the caller's own edits.
                dataTable.AcceptChanges();
            }
            catch { dataTable = null; }

            return dataTable;
        }

        public DataTable GenerateLegendenDataTable(string tabName)
        {
            // Builds an unbound table with seven columns: an auto-numbered id, chandle defaulting
            // to an empty string, legendenid, optionslegendenid defaulting to -1, ep as Int16, and
            // epx and epy as doubles.
            DataTable legendenTable = new DataTable(tabName);
            try
            {
                DataColumn newCol = new DataColumn();

                newCol.DataType = System.Type.GetType("System.Int32");
                newCol.ColumnName = "id";
                newCol.AutoIncrement = true;
                newCol.AllowDBNull = false;
                // Seed and step of 1 number the rows 1, 2, 3 in insertion order.
                newCol.AutoIncrementSeed = 1;
                newCol.AutoIncrementStep = 1;
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.String");
                newCol.ColumnName = "chandle";
                newCol.DefaultValue = string.Empty;
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.Int32");
                newCol.ColumnName = "legendenid";
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.Int32");
                newCol.ColumnName = "optionslegendenid";
                // Rows added without an options-legend id carry -1.
                newCol.DefaultValue = -1;
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.Int16");
                newCol.ColumnName = "ep";
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.Double");
                newCol.ColumnName = "epx";
                legendenTable.Columns.Add(newCol);

                newCol = new DataColumn();
                newCol.DataType = System.Type.GetType("System.Double");
                newCol.ColumnName = "epy";
                legendenTable.Columns.Add(newCol);
            }
            catch { legendenTable = null; }

            return legendenTable;
        }

        public bool SelectStempelBloeckeDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                // Same view pattern as SelectBloeckeDV, fixed to TypenId 2 (the Stempel value of
                // BlockTyp), with the caller's filter appended after 'and'.
                StempelBloeckeDV = new DataView(DefDs.Bloecke);
                if (filter != String.Empty)
                    StempelBloeckeDV.RowFilter = "TypenId = 2 and " + filter;
                else
                    StempelBloeckeDV.RowFilter = "TypenId = 2";
                if (sort)
                    StempelBloeckeDV.Sort = "Bezeichnung";
            }
            catch { StempelBloeckeDV = null; err = true; }

            return err;
        }

        public bool SelectNordpfeilBloeckeDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                // Fixed to TypenId 4, the Nordpfeil value of BlockTyp.
                NordpfeilBloeckeDV = new DataView(DefDs.Bloecke);
                if (filter != String.Empty)
                    NordpfeilBloeckeDV.RowFilter = "TypenId = 4 and " + filter;
                else
                    NordpfeilBloeckeDV.RowFilter = "TypenId = 4";
                if (sort)
                    NordpfeilBloeckeDV.Sort = "Bezeichnung";
            }
            catch { NordpfeilBloeckeDV = null; err = true; }

            return err;
        }

        public bool SelectLegendenBloeckeDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                // Fixed to TypenId 7, the Legende value of BlockTyp.
                LegendenBloeckeDV = new DataView(DefDs.Bloecke);
                if (filter != String.Empty)
                    LegendenBloeckeDV.RowFilter = "TypenId = 7 and " + filter;
                else
                    LegendenBloeckeDV.RowFilter = "TypenId = 7";
                if (sort)
                    LegendenBloeckeDV.Sort = "Bezeichnung";
            }
            catch { LegendenBloeckeDV = null; err = true; }

            return err;
        }

        public bool SelectLegendenDV(string filter)
        {
            bool err = false;

            try
            {
                // This view has no sort parameter, unlike the other DataView builders.
                LegendenDV = new DataView(DefDs.Legenden);
                if (filter != String.Empty)
                    LegendenDV.RowFilter = filter;
            }
            catch { LegendenDV = null; err = true; }

            return err;
        }

        public bool SelectFirstOptionLegenden(PMplusDefDs.OptionenRow optionen)
        {
            bool err = false;

            try
            {
                // Loads the option's legends, then makes the first one current. If the load
                // failed, LegendenList is null, so reading Length throws and the catch leaves
                // Legenden null.
                err = SelectOptionLegendenList(optionen);

                if (LegendenList.Length != 0)
                    Legenden = LegendenList[0];
            }
            catch { Legenden = null; err = true; }

            return err;
        }

        public bool SelectOptionLegendenList(PMplusDefDs.OptionenRow optionen)
        {
            bool err = false;

            try
            {
                // Child rows through the option's relation; a null option throws and leaves
                // LegendenList null.
                LegendenList = optionen.GetLegendenRows();
            }
            catch { LegendenList = null; err = true; }

            return err;
        }

        public bool SelectLegendenList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns every legend of every option.
                if (filter == String.Empty)
                    LegendenList = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select();
                else
                    LegendenList = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select(filter);
            }
            catch { LegendenList = null; err = true; }

            return err;
        }

        public bool AddLegenden(int blockId, int optionsId, bool update, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                // With update true, a row is added only when the option has none for this block;
                // otherwise exists is set. With update false, a row is added in any case, even as
                // a second row for the same pair. New rows start with LegendeEP 0 and both
                // coordinates 0.0 and become Legenden.
                string filter = "LegendenId = " + blockId.ToString() + " and OptionsId = " + optionsId.ToString();
                if ((DefDs.Legenden.Select(filter).Length == 0) || (update == false))
                {
                    PMplusDefDs.LegendenRow newRow = DefDs.Legenden.NewLegendenRow();
                    newRow.LegendenId = blockId;
                    newRow.OptionsId = optionsId;
                    newRow.LegendeEP = 0;
                    newRow.LegendeEPX = 0.0;
                    newRow.LegendeEPY = 0.0;
                    DefDs.Legenden.AddLegendenRow(newRow);
                    Legenden = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateLegenden()
        {
            bool err = false;

            try
            {
                // Commits only Legenden, including rows AddOptionen copied for a new option.
                DefDs.Legenden.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectLegenden()
        {
            bool err = false;

            try
            {
                DefDs.Legenden.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedLegenden(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Legenden.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool IsUniqueLegendenValue(int optionsId, int id, ref bool unique)
        {
            bool err = false;

            try
            {
                // unique becomes false whenever the option has any legend whose LegendenId differs
                // from id. For example, option 5 with legends 10 and 11, checked with id 10, finds
                // 11 and gives false; an option holding only legend 10 gives true.
                if (DefDs.Legenden.Select("OptionsId = " + optionsId + " and LegendenId <> " + id.ToString()).Length != 0)
                    unique = false;
                else
                    unique = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteLegenden(int legendenId, int optionsId, ref bool exists)
        {
            bool err = false;

            try
            {
                List<int> IList = new List<int>();
                IList.Add(legendenId);
                // Delegates with a one-element list and passes exists through.
                err = DeleteLegenden(IList, optionsId, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteLegenden(List<int> legendenList, int optionsId, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (int id in legendenList)
                {
                    // For each block id, the first legend within the given option is marked
                    // deleted; exists reports whether any was found.
                    PMplusDefDs.LegendenRow[] row = (PMplusDefDs.LegendenRow[])DefDs.Legenden.Select("LegendenId = " + id.ToString() + " and OptionsId = " + optionsId.ToString());
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectAttribute(int optionsId, int id)
        {
            // Attributes belong to an option, so both overloads filter by OptionsId as well as by
            // id or name.
            return SelectSingleAttribute("OptionsId = " + optionsId.ToString() + " and AttributsId = " + id.ToString());
        }

        public bool SelectAttribute(int optionsId, string designation)
        {
            return SelectSingleAttribute("OptionsId = " + optionsId.ToString() + " and Bezeichnung = '" + designation + "'"); 
        }

        private bool SelectSingleAttribute(string filter)
        {
            bool err = false;

            try
            {
                // The first match becomes Attribute; no match sets it to null without reporting an
                // error.
                PMplusDefDs.AttributeRow[] attribut = (PMplusDefDs.AttributeRow[])DefDs.Attribute.Select(filter);
                if (attribut.Length != 0)
                    Attribute = attribut[0];
                else
                    Attribute = null;
            }
            catch { Attribute = null; err = true; }

            return err;
        }

        public bool SelectAttributeDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                AttributeDV = new DataView(DefDs.Attribute);
                if (filter != String.Empty)
                    AttributeDV.RowFilter = filter;
                if (sort)
                    AttributeDV.Sort = "Bezeichnung";
            }
            catch { AttributeDV = null; err = true; }

            return err;
        }

        public bool SelectOptionAttributeList(PMplusDefDs.OptionenRow optionen)
        {
            bool err = false;

            try
            {
                // Child rows through the option's relation; a null option throws and leaves
                // AttributeList null.
                AttributeList = optionen.GetAttributeRows();
            }
            catch { AttributeList = null; err = true; }

            return err;
        }

        public Dictionary<string, string> SelectOptionAttributeDictionary(PMplusDefDs.OptionenRow optionen)
        {
            // Maps Bezeichnung to Vorgabe for the option's attributes and refreshes AttributeList.
            // When names repeat, the first row's value wins because later keys are skipped. On
            // error both the dictionary and AttributeList become null.
            Dictionary<string, string> attributeDictionary = new Dictionary<string, string>();
            try
            {
                AttributeList = optionen.GetAttributeRows();
                foreach (PMplusDefDs.AttributeRow item in AttributeList)
                {
                    if (!attributeDictionary.ContainsKey(item.Bezeichnung))
                        attributeDictionary.Add(item.Bezeichnung, item.Vorgabe);
                }
            }
            catch { AttributeList = null; attributeDictionary = null; }

            return attributeDictionary;
        }

        public bool SelectAttributeList(string filter)
        {
            bool err = false;

            try
            {
                if (filter == String.Empty)
                    AttributeList = (PMplusDefDs.AttributeRow[])DefDs.Attribute.Select();
                else
                    AttributeList = (PMplusDefDs.AttributeRow[])DefDs.Attribute.Select(filter);
            }
            catch { AttributeList = null; err = true; }

            return err;
        }

        public bool MatchAttribute(Dictionary<string, string> attributeList, int optionsId, ref bool match)
        {
            bool err = false;

            // Brings the option's attributes in line with the given map: differing values are
            // overwritten and missing names are added. match ends up true if anything changed or
            // was added. Attributes absent from the map are left as they are.
            match = false;
            try
            {
                foreach (string key in attributeList.Keys)
                {
                    PMplusDefDs.AttributeRow[] row = (PMplusDefDs.AttributeRow[])DefDs.Attribute.Select("Bezeichnung = '" + key + "' and OptionsId = " + optionsId.ToString());
                    if (row.Length != 0)
                    {
                        // For example, a map entry Name=A against a stored row Name=B overwrites
                        // the value with A and sets match; an equal value changes nothing.
                        if (row[0].Vorgabe != attributeList[key])
                        {
                            match = true;
                            row[0].Vorgabe = attributeList[key];
                        }
                    }
                    else
                    {
                        match = true;
                        PMplusDefDs.AttributeRow newAtt = DefDs.Attribute.NewAttributeRow();
                        newAtt.Bezeichnung = key;
                        newAtt.Vorgabe = attributeList[key];
                        // New rows take the same optionsId parameter that the lookup above uses.
                        newAtt.OptionsId = optionsId;
                        DefDs.Attribute.AddAttributeRow(newAtt);
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateAttribute()
        {
            bool err = false;

            try
            {
                // Commits only the Attribute table, which holds the rows MatchAttribute changed or
                // added.
                DefDs.Attribute.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectAttribute()
        {
            bool err = false;

            try
            {
                DefDs.Attribute.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedAttribute(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Attribute.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteAttribute(string attributeBez, int optionsId, ref bool exists)
        {
            bool err = false;

            try
            {
                List<string> IList = new List<string>();
                IList.Add(attributeBez);
                // Delegates with a one-element list and passes exists through.
                err = DeleteAttribute(IList, optionsId, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteAttribute(List<string> attributeList, int optionsId, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (string bez in attributeList)
                {
                    // Deletes the first attribute with each name inside the given option only.
                    PMplusDefDs.AttributeRow[] row = (PMplusDefDs.AttributeRow[])DefDs.Attribute.Select("Bezeichnung = '" + bez + "' and OptionsId = " + optionsId.ToString());
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectPlotterDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                PlotterDV = new DataView(DefDs.Plotter);
                if (filter != String.Empty)
                    PlotterDV.RowFilter = filter;
                // The sort key is the Option column.
                if (sort)
                    PlotterDV.Sort = "Option";
            }
            catch { PlotterDV = null; err = true; }

            return err;
        }

        public bool SelectActivePlotterDV(string filter)
        {
            bool err = false;

            try
            {
                // Only the caller's filter narrows this view; an empty filter shows every plotter.
                ActivePlotterDV = new DataView(DefDs.Plotter);
                if (filter != String.Empty)
                    ActivePlotterDV.RowFilter = filter;
            }
            catch { ActivePlotterDV = null; err = true; }

            return err;
        }

        public bool SelectPlotterList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns every plotter row.
                if (filter == String.Empty)
                    PlotterList = (PMplusDefDs.PlotterRow[])DefDs.Plotter.Select();
                else
                    PlotterList = (PMplusDefDs.PlotterRow[])DefDs.Plotter.Select(filter);
            }
            catch { PlotterList = null; err = true; }

            return err;
        }

        public bool SelectPlotter(int id)
        {
            return SelectSinglePlotter("PlotterId = " + id.ToString());
        }

        public bool SelectPlotter(string designation)
        {
            return SelectSinglePlotter("Bezeichnung = '" + designation + "'");
        }

        /// <summary>
        /// Unlike the other single-row lookups this one is public, so callers may pass any filter
        /// expression directly.
        /// </summary>
        public bool SelectSinglePlotter(string filter)
        {
            bool err = false;

            try
            {
                PMplusDefDs.PlotterRow[] plotter = (PMplusDefDs.PlotterRow[])DefDs.Plotter.Select(filter);
                if (plotter.Length != 0)
                {
                    Plotter = plotter[0];
                }
                else
                    Plotter = null;
            }
            catch { Plotter = null; err = true; }

            return err;
        }

        public bool AddPlotter(string plotterBez, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                string filter = "Bezeichnung = '" + plotterBez + "'";
                // Duplicates are checked by name. New plotters start with zero offsets and Aktiv
                // set to 1, and become the current Plotter.
                if (DefDs.Plotter.Select(filter).Length == 0)
                {
                    PMplusDefDs.PlotterRow newRow = DefDs.Plotter.NewPlotterRow();
                    newRow.Bezeichnung = plotterBez;
                    newRow.OffsetX = 0.0;
                    newRow.OffsetY = 0.0;
                    newRow.Aktiv = 1;
                    DefDs.Plotter.AddPlotterRow(newRow);
                    Plotter = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdatePlotter()
        {
            bool err = false;

            try
            {
                DefDs.Plotter.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectPlotter()
        {
            bool err = false;

            try
            {
                DefDs.Plotter.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedPlotter(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Plotter.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeletePlotter(string plotterBez, ref bool exists)
        {
            bool err = false;

            try
            {
                List<string> IList = new List<string>();
                IList.Add(plotterBez);
                // Delegates with a one-element list and passes exists through.
                err = DeletePlotter(IList, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeletePlotter(List<string> plotterList, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (string bez in plotterList)
                {
                    // Only the first plotter with each name is marked deleted.
                    PMplusDefDs.PlotterRow[] row = (PMplusDefDs.PlotterRow[])DefDs.Plotter.Select("Bezeichnung = '" + bez + "'");
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectAuswahlList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns the rows of every Typ together.
                if (filter == String.Empty)
                    AuswahlList = (PMplusDefDs.AuswahlRow[])DefDs.Auswahl.Select();
                else
                    AuswahlList = (PMplusDefDs.AuswahlRow[])DefDs.Auswahl.Select(filter);
            }
            catch { AuswahlList = null; err = true; }

            return err;
        }

        public void SelectMassstabDV(string filter, bool sort)
        {
            // The scale view is the Auswahl rows with Typ 'MStab'; it is null when the filter is
            // invalid.
            MassstabDV = SelectAuswahlDV("MStab", filter, sort);
        }

        public SortedList<int, string> GetMassstabSortedList(string filter, bool sort)
        {
            // Keys the MStab rows by Bezeichnung parsed as an integer, so the list ascends by
            // number whatever sort says, and MassstabDV is refreshed along the way. For example,
            // the texts 1000, 500 and 1000 give keys 500 and 1000, and the repeat is skipped. A
            // text that is not a whole number, or a null view, gives a null list.
            SortedList<int, string> list = new SortedList<int, string>();
            try
            {
                MassstabDV = SelectAuswahlDV("MStab", filter, sort);
                for (int i = 0; i < MassstabDV.Count; i++)
                {
                    string value = MassstabDV[i]["Bezeichnung"].ToString();
                    int key = Convert.ToInt32(value);
                    if (!list.ContainsKey(key))
                        list.Add(key, value);
                }
            }
            catch { list = null; }

            return list;
        }

        public void SelectKoordAbstandDV(string filter, bool sort)
        {
            // Same as SelectMassstabDV but for Typ 'KAbst'.
            KoordAbstandDV = SelectAuswahlDV("KAbst", filter, sort);
        }

        private DataView SelectAuswahlDV(string typ, string filter, bool sort)
        {
            // Typ is quoted text and joined with the caller's filter by 'and'. RowFilter throws on
            // an invalid expression, which makes the result null. The view itself is created
            // before the try.
            DataView dv = new DataView(DefDs.Auswahl);
            try
            {
                if (filter != String.Empty)
                    dv.RowFilter = "Typ = '" + typ + "' and " + filter;
                else
                    dv.RowFilter = "Typ = '" + typ + "'";
                if (sort)
                    dv.Sort = "Bezeichnung";
            }
            catch { dv = null; }

            return dv;
        }

        public bool SelectAuswahl(string designation, string typ)
        {
            // Entries are identified by text and Typ together, because the same text may exist
            // under several types.
            return SelectSingleAuswahl("Bezeichnung = '" + designation.ToString() + "' and Typ = '" + typ + "'");
        }

        public bool SelectAuswahl(int id)
        {
            // Lookup by key alone; AuswahlId is unique across all types.
            return SelectSingleAuswahl("AuswahlId = " + id.ToString());
        }

        private bool SelectSingleAuswahl(string filter)
        {
            bool err = false;

            try
            {
                PMplusDefDs.AuswahlRow[] auswahl = (PMplusDefDs.AuswahlRow[])DefDs.Auswahl.Select(filter);
                if (auswahl.Length != 0)
                    Auswahl = auswahl[0];
                else
                    Auswahl = null;
            }
            catch { Auswahl = null; err = true; }

            return err;
        }

        public bool AddAuswahl(string auswahlStr, string typ, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                // The duplicate check is per type, so the same text may exist once under MStab and
                // once under KAbst.
                string filter = "Bezeichnung = '" + auswahlStr + "' and Typ = '" + typ + "'";
                if (DefDs.Auswahl.Select(filter).Length == 0)
                {
                    PMplusDefDs.AuswahlRow newRow = DefDs.Auswahl.NewAuswahlRow();
                    newRow.Bezeichnung = auswahlStr;
                    newRow.Typ = typ;
                    DefDs.Auswahl.AddAuswahlRow(newRow);
                    Auswahl = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateAuswahl()
        {
            bool err = false;

            try
            {
                // Commits only Auswahl, which holds the entries of every Typ.
                DefDs.Auswahl.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectAuswahl()
        {
            bool err = false;

            try
            {
                DefDs.Auswahl.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedAuswahl(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Auswahl.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteMassstaebe(string auswahlStr, string typ, ref bool exists)
        {
            bool err = false;

            try
            {
                List<string> IList = new List<string>();
                IList.Add(auswahlStr);
                // Deletes one entry of whichever type typ names through DeleteAuswahl.
                err = DeleteAuswahl(IList, typ, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteAuswahl(List<string> auswahlList, string typ, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (string bez in auswahlList)
                {
                    // The first entry with each text inside the given type is marked deleted.
                    PMplusDefDs.AuswahlRow[] row = (PMplusDefDs.AuswahlRow[])DefDs.Auswahl.Select("Bezeichnung = '" + bez + "' and Typ = '" + typ + "'");
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectTypenList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns every type row.
                if (filter == String.Empty)
                    TypenList = (PMplusDefDs.TypenRow[])DefDs.Typen.Select();
                else
                    TypenList = (PMplusDefDs.TypenRow[])DefDs.Typen.Select(filter);
            }
            catch { TypenList = null; err = true; }

            return err;
        }

        public bool SelectTypenDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                TypenDV = new DataView(DefDs.Typen);
                if (filter != String.Empty)
                    TypenDV.RowFilter = filter;
                // Sorted by the Typ column, the one SelectTypen(string) matches against.
                if (sort)
                    TypenDV.Sort = "Typ";
            }
            catch { TypenDV = null; err = true; }

            return err;
        }

        public string GetTypenVerzeichnis()
        {
            // Uses the current Typen row; with none selected the result is an empty string.
            return GetTypenVerzeichnis(Typen);
        }

        public string GetTypenVerzeichnis(PMplusDefDs.TypenRow typ)
        {
            string res = string.Empty;

            if (typ != null)
            {
                try
                {
                    // Verzeichnis falls back to Typ when null. For example, a type Plan without a
                    // directory gives Plan.
                    if (typ.IsVerzeichnisNull())
                        res = typ.Typ;
                    else
                        res = typ.Verzeichnis;
                }
                catch { res = typ.Verzeichnis; }
            }
            return res;
        }

        public bool SelectTypen(int id)
        {
            return SelectSingleTypen("TypenId = " + id.ToString());
        }

        public bool SelectTypen(string designation)
        {
            return SelectSingleTypen("Typ = '" + designation + "'");
        }

        private bool SelectSingleTypen(string filter)
        {
            bool err = false;

            try
            {
                PMplusDefDs.TypenRow[] typen = (PMplusDefDs.TypenRow[])DefDs.Typen.Select(filter);
                if (typen.Length != 0)
                {
                    Typen = typen[0];
                    // Writing Typ into a null Verzeichnis edits the row, so afterwards
                    // IsModifiedTypen reports true until the table is committed or rejected.
                    if (Typen.IsVerzeichnisNull())
                        Typen.Verzeichnis = Typen.Typ;
                }
                else
                    Typen = null;
            }
            catch { Typen = null; err = true; }

            return err;
        }

        public Dictionary<int, string[]> GetTypenDictionary()
        {
            Dictionary<int, string[]> dic = new Dictionary<int, string[]>();
            try
            {
                // Each value array holds Typ, the directory with Typ as fallback, and Info or an
                // empty string, in that order. An empty Typen table gives null rather than an
                // empty dictionary.
                PMplusDefDs.TypenRow[] typen = (PMplusDefDs.TypenRow[])DefDs.Typen.Select();
                if (typen.Length != 0)
                {
                    foreach (PMplusDefDs.TypenRow row in typen)
                    {
                        string[] valueList = new string[3];
                        valueList[0] = row.Typ;
                        if (!row.IsVerzeichnisNull())
                            valueList[1] = row.Verzeichnis;
                        else
                            valueList[1] = row.Typ;

                        if (!row.IsInfoNull())
                            valueList[2] = row.Info;
                        else
                            valueList[2] = string.Empty;

                        dic.Add(row.TypenId, valueList);
                    }   
                }
                else
                    dic = null;
            }
            catch { dic = null; }

            return dic;
        }

        public bool UpdateTypen()
        {
            bool err = false;

            try
            {
                // Commits only Typen, including directory values filled in by SelectTypen.
                DefDs.Typen.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectTypen()
        {
            bool err = false;

            try
            {
                DefDs.Typen.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedTypen(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.Typen.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool SelectVorlageZeichnungenList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns every template drawing.
                if (filter == String.Empty)
                    VorlageZeichnungenList = (PMplusDefDs.VorlageZeichnungenRow[])DefDs.VorlageZeichnungen.Select();
                else
                    VorlageZeichnungenList = (PMplusDefDs.VorlageZeichnungenRow[])DefDs.VorlageZeichnungen.Select(filter);
            }
            catch { VorlageZeichnungenList = null; err = true; }

            return err;
        }

        public bool SelectVorlageZeichnungenDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                VorlageZeichnungenDV = new DataView(DefDs.VorlageZeichnungen);
                if (filter != String.Empty)
                    VorlageZeichnungenDV.RowFilter = filter;
                if (sort)
                    VorlageZeichnungenDV.Sort = "Zeichnung";
            }
            catch { VorlageZeichnungenDV = null; err = true; }

            return err;
        }

        public bool SelectVorlageZeichnungen(int id)
        {
            return SelectSingleVorlageZeichnungen("ZeichnungsId = " + id.ToString());
        }

        public bool SelectVorlageZeichnungen(string designation)
        {
            return SelectSingleVorlageZeichnungen("Zeichnung = '" + designation + "'"); 
        }

        private bool SelectSingleVorlageZeichnungen(string filter)
        {
            bool err = false;

            try
            {
                // The first match becomes the current drawing, and its layouts are loaded through
                // the child relation. No match clears both fields.
                PMplusDefDs.VorlageZeichnungenRow[] vorlageZeichnungen = (PMplusDefDs.VorlageZeichnungenRow[])DefDs.VorlageZeichnungen.Select(filter);
                if (vorlageZeichnungen.Length != 0)
                {
                    VorlageZeichnungen = vorlageZeichnungen[0];
                    VorlageLayoutsList = VorlageZeichnungen.GetVorlageLayoutsRows();
                }
                else
                {
                    VorlageZeichnungen = null;
                    VorlageLayoutsList = null;
                }
            }
            catch { VorlageLayoutsList = null; VorlageZeichnungen = null; err = true; }

            return err;
        }

        public bool AddVorlageZeichnungen(string vorlageZeichnungenBez, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                string filter = "Zeichnung = '" + vorlageZeichnungenBez + "'";
                // Duplicate check by drawing name; a new drawing becomes VorlageZeichnungen.
                if (DefDs.VorlageZeichnungen.Select(filter).Length == 0)
                {
                    PMplusDefDs.VorlageZeichnungenRow newRow = DefDs.VorlageZeichnungen.NewVorlageZeichnungenRow();
                    newRow.Zeichnung = vorlageZeichnungenBez;
                    DefDs.VorlageZeichnungen.AddVorlageZeichnungenRow(newRow);
                    VorlageZeichnungen = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateVorlageZeichnungen()
        {
            bool err = false;

            try
            {
                // Commits only VorlageZeichnungen; layouts added for a drawing need
                // UpdateVorlageLayouts.
                DefDs.VorlageZeichnungen.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectVorlageZeichnungen()
        {
            bool err = false;

            try
            {
                DefDs.VorlageZeichnungen.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedVorlageZeichnungen(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.VorlageZeichnungen.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteVorlageZeichnungen(int id, ref bool exists)
        {
            List<int> idList = new List<int>();
            idList.Add(id);

            // Wraps the single id in a list and delegates to the list overload.
            return DeleteVorlageZeichnungen(idList, ref exists);
        }

        public bool DeleteVorlageZeichnungen(List<int> idList, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (int id in idList)
                {
                    // Same guards as DeleteOptionen: a table of at most one row, or an id equal to
                    // the current drawing, ends the call with true.
                    if (DefDs.VorlageZeichnungen.Rows.Count <= 1)
                        return true;
                    else if ((VorlageZeichnungen != null) && (VorlageZeichnungen.ZeichnungsId == id))
                        return true;
                    else
                    {
                        PMplusDefDs.VorlageZeichnungenRow[] row = (PMplusDefDs.VorlageZeichnungenRow[])DefDs.VorlageZeichnungen.Select("ZeichnungsId = " + id);
                        if (row.Length != 0)
                        {
                            row[0].Delete();
                            exists = true;
                        }
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        public bool SelectVorlageLayoutsList(string filter)
        {
            bool err = false;

            try
            {
                // Empty filter returns the layouts of every drawing.
                if (filter == String.Empty)
                    VorlageLayoutsList = (PMplusDefDs.VorlageLayoutsRow[])DefDs.VorlageLayouts.Select();
                else
                    VorlageLayoutsList = (PMplusDefDs.VorlageLayoutsRow[])DefDs.VorlageLayouts.Select(filter);
            }
            catch { VorlageLayoutsList = null; err = true; }

            return err;
        }

        public bool SelectVorlageLayoutsDV(string filter, bool sort)
        {
            bool err = false;

            try
            {
                VorlageLayoutsDV = new DataView(DefDs.VorlageLayouts);
                if (filter != String.Empty)
                    VorlageLayoutsDV.RowFilter = filter;
                // Sorted by the Layout column.
                if (sort)
                    VorlageLayoutsDV.Sort = "Layout";
            }
            catch { VorlageLayoutsDV = null; err = true; }

            return err;
        }

        public bool SelectVorlageLayouts(int zeichnungsId, int id)
        {
            // Layouts belong to a drawing, so both overloads filter by ZeichnungsId as well.
            return SelectSingleVorlageLayouts("ZeichnungsId = " + zeichnungsId.ToString() + " and LayoutId = " + id.ToString());
        }

        public bool SelectVorlageLayouts(int zeichnungsId, string designation)
        {
            return SelectSingleVorlageLayouts("ZeichnungsId = " + zeichnungsId.ToString() + " and Layout = '" + designation + "'"); 
        }

        private bool SelectSingleVorlageLayouts(string filter)
        {
            bool err = false;

            try
            {
                PMplusDefDs.VorlageLayoutsRow[] vorlageLayouts = (PMplusDefDs.VorlageLayoutsRow[])DefDs.VorlageLayouts.Select(filter);
                // The first match becomes VorlageLayouts; no match sets it to null without
                // reporting an error.
                if (vorlageLayouts.Length != 0)
                    VorlageLayouts = vorlageLayouts[0];
                else
                    VorlageLayouts = null;
            }
            catch { VorlageLayouts = null; err = true; }

            return err;
        }

        /// <summary>
        /// The duplicate check is limited to the given drawing. The new row gets its Layout and
        /// ZeichnungsId set here.
        /// </summary>
        public bool AddVorlageLayouts(int zeichnungsId, string vorlageLayoutsBez, ref bool exists)
        {
            bool err = false;

            try
            {
                exists = false;
                string filter = "ZeichnungsId = " + zeichnungsId.ToString() + " and Layout = '" + vorlageLayoutsBez + "'";
                if (DefDs.VorlageLayouts.Select(filter).Length == 0)
                {
                    PMplusDefDs.VorlageLayoutsRow newRow = DefDs.VorlageLayouts.NewVorlageLayoutsRow();
                    newRow.Layout = vorlageLayoutsBez;
                    newRow.ZeichnungsId = zeichnungsId;
                    DefDs.VorlageLayouts.AddVorlageLayoutsRow(newRow);
                    VorlageLayouts = newRow;
                }
                else
                    exists = true;
            }
            catch { err = true; }

            return err;
        }

        public bool UpdateVorlageLayouts()
        {
            bool err = false;

            try
            {
                // Commits only VorlageLayouts; a drawing added by AddVorlageZeichnungen also needs
                // UpdateVorlageZeichnungen.
                DefDs.VorlageLayouts.AcceptChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool RejectVorlageLayouts()
        {
            bool err = false;

            try
            {
                DefDs.VorlageLayouts.RejectChanges();
            }
            catch { err = true; }

            return err;
        }

        public bool IsModifiedVorlageLayouts(ref bool modified)
        {
            bool err = false;

            modified = false;
            try
            {
                if (DefDs.VorlageLayouts.GetChanges() != null)
                    modified = true;
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteVorlageLayouts(string vorlageLayoutsBez, int zeichnungsId, ref bool exists)
        {
            bool err = false;

            try
            {
                List<string> IList = new List<string>();
                IList.Add(vorlageLayoutsBez);
                // Delegates with a one-element list and passes exists through.
                err = DeleteVorlageLayouts(IList, zeichnungsId, ref exists);
            }
            catch { err = true; }

            return err;
        }

        public bool DeleteVorlageLayouts(List<string> vorlageLayoutsList, int zeichnungsId, ref bool exists)
        {
            bool err = false;

            exists = false;
            try
            {
                foreach (string bez in vorlageLayoutsList)
                {
                    // Deletes the first layout with each name inside the given drawing only.
                    // Layouts with the same name in other drawings stay.
                    PMplusDefDs.VorlageLayoutsRow[] row = (PMplusDefDs.VorlageLayoutsRow[])DefDs.VorlageLayouts.Select("Layout = '" + bez + "' and ZeichnungsId = " + zeichnungsId.ToString());
                    if (row.Length != 0)
                    {
                        exists = true;
                        row[0].Delete();
                    }
                }
            }
            catch { err = true; }

            return err;
        }

        #endregion
    }
}
