/*
 * Checks the data layer's XML round trips against real files. These cover configuration,
 * definitions with option sets, blocks and plotters, legend property settings, form and column
 * layout, and data connections with their SQL filters. Each test gets its own temporary home
 * folder from the constructor. InitApp has IApplication create the data files there before a test
 * reads or writes them. Values written to a file are read back into a fresh object to prove they
 * were stored and not just held in memory. Most calls return false on success, which is why so
 * many assertions expect false.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using Belnotor.Applications.PMplus.Common;
using Xunit;

namespace Belnotor.Applications.PMplus.Data.Tests
{
    /// <summary>
    /// Each test runs on a fresh home folder, as the add-in would on a first start: HOME points
    /// to a temp folder, and XDG_CONFIG_HOME to its .config (Mono reads HOME only at start-up;
    /// %AppData% is XDG_CONFIG_HOME). %ProgramData% is /usr/share under Mono, written as the
    /// install would.
    /// </summary>
    public class DataTests : IDisposable
    {
        private readonly string m_home;
        /// <summary>
        /// Field initialisers run before the constructor body, so the old values are captured
        /// before HOME is changed.
        /// </summary>
        private readonly string m_oldHome = Environment.GetEnvironmentVariable("HOME");
        private readonly string m_oldCwd = Environment.CurrentDirectory;

        public DataTests()
        {
            // A GUID keeps the folders of separate tests and runs apart.
            m_home = Path.Combine(Path.GetTempPath(), "pmdata" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(m_home);
            Environment.SetEnvironmentVariable("HOME", m_home);
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(m_home, ".config"));
        }

        public void Dispose()
        {
            // One test makes m_home the working folder, so the working folder is restored before
            // m_home is deleted.
            Environment.CurrentDirectory = m_oldCwd;
            Environment.SetEnvironmentVariable("HOME", m_oldHome);
            // Setting null removes the variable instead of restoring an earlier value.
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", null);
            // Recursive, so every file the test wrote is removed.
            Directory.Delete(m_home, true);
        }

        private IApplication InitApp(DefData def, ConfigData cfg)
        {
            IApplication app = new IApplication();
            // False means the data files were set up without error.
            Assert.False(app.InitDataFiles(def, cfg));
            return app;
        }

        [Fact]
        public void InitDataFiles_CreatesConfigFiles_AndChangedValuesReadBack()
        {
            ConfigData cfg = new ConfigData();
            IApplication app = InitApp(new DefData(), cfg);

            // The user file lies under the test's own home folder.
            Assert.StartsWith(m_home, app.ConfigUserDataFile);
            Assert.True(File.Exists(app.ConfigDataFile));
            Assert.True(File.Exists(app.ConfigUserDataFile));
            Assert.True(File.Exists(app.DefDataFile));

            cfg.Language = "UK";
            cfg.Firm = "Vermessung Muster";
            Assert.False(cfg.WriteUserConfigXml(app.ConfigUserDataFile));
            // the machine-wide file is left as InitDataFiles made it; a copy in the home folder
            string sysFile = Path.Combine(m_home, "PMplusConfig.xml");
            Assert.False(cfg.WriteConfigXml(sysFile));

            ConfigData back = new ConfigData();
            // Reads all three files into one fresh object, so the values must come from what was
            // written above.
            Assert.False(back.ReadUserConfigXml(app.ConfigUserDataFile));
            Assert.False(back.ReadConfigXml(app.ConfigDataFile));
            Assert.False(back.ReadConfigXml(sysFile));
            Assert.Equal("UK", back.Language);
            Assert.Equal("Vermessung Muster", back.Firm);
        }

        [Fact]
        public void DefData_OptionsBlocksPlotters_AreSavedAndReadBack()
        {
            DefData def = new DefData();
            IApplication app = InitApp(def, new ConfigData());
            Assert.False(def.ReadDefXml(app.DefDataFile));
            // The default file holds 8 types.
            Assert.Equal(8, def.DefDs.Typen.Count);

            bool exists = false;
            // The default file contains an option set named "Standard".
            Assert.False(def.SelectOptionen("Standard"));
            Assert.False(def.AddOptionen("Kopie", ref exists));
            Assert.False(def.AddBloecke("Stempel A", (int)DefData.BlockTyp.Stempel, ref exists));
            Assert.False(def.AddPlotter("PDF", ref exists));
            Assert.False(def.SelectOptionen("Kopie"));
            def.Optionen.MStab = 500;
            // The id is kept so the copy can be found by id after reading back.
            int copyId = def.Optionen.OptionsId;
            Assert.False(def.WriteDefXml(app.DefDataFile));

            DefData back = new DefData();
            Assert.False(back.ReadDefXml(app.DefDataFile));
            Assert.False(back.SelectOptionen(copyId));
            Assert.Equal(500, back.Optionen.MStab);
            // The block added above is the only one of type Stempel.
            Assert.Equal(new[] { "Stempel A" }, back.GetBlockDictionaryByTypenId((int)DefData.BlockTyp.Stempel, string.Empty, true).Values);
            Assert.False(back.SelectPlotter("PDF"));
            Assert.NotNull(back.Plotter);

            // The option set in use cannot be deleted, another one can.
            Assert.True(back.DeleteOptionen(copyId, ref exists));
            // Once Standard is selected, the copy can be deleted, and exists is true afterwards.
            Assert.False(back.SelectOptionen("Standard"));
            Assert.False(back.DeleteOptionen(copyId, ref exists));
            Assert.True(exists);
            Assert.False(back.WriteDefXml(app.DefDataFile));
            // The file written after the deletion still reads without error.
            Assert.False(new DefData().ReadDefXml(app.DefDataFile) );
        }

        [Fact]
        public void DefData_OldVersion_GetsMissingTypesAndCurrentVersion()
        {
            string file = Path.Combine(m_home, "old.xml");
            // An older file with a single type, one option set and version 3.0.0.
            File.WriteAllText(file, "<PMplusDefDs xmlns=\"http://tempuri.org/PMplusDefDs.xsd\">"
                + "<Typen><TypenId>2</TypenId><Typ>Stempel</Typ></Typen>"
                + "<Optionen><OptionsId>1</OptionsId><Option>Alt</Option></Optionen>"
                + "<Version><Version>3.0.0</Version></Version></PMplusDefDs>");

            Assert.False(new DefData().ReadDefXml(file));

            DefData back = new DefData();
            Assert.False(back.ReadDefXml(file));
            // After reading, the missing types have been added up to 8 and the version reads
            // 3.1.0.
            Assert.Equal(8, back.DefDs.Typen.Count);
            Assert.Equal("3.1.0", back.DefDs.Version[0].Version);
        }

        [Fact]
        public void ValidateCurrentOptionId_AcceptsOnlyExistingIds()
        {
            DefData def = new DefData();
            IApplication app = InitApp(def, new ConfigData());
            def.ReadDefXml(app.DefDataFile);

            // False means "1" is a valid id; an unknown number, an empty string and a non-number
            // are all refused.
            Assert.False(def.ValidateCurrentOptionId("1"));
            Assert.True(def.ValidateCurrentOptionId("99"));
            Assert.True(def.ValidateCurrentOptionId(string.Empty));
            Assert.True(def.ValidateCurrentOptionId("x"));
        }

        [Fact]
        public void PropertyData_LegendSettings_AreWrittenAndFound()
        {
            ConfigData cfg = new ConfigData();
            InitApp(new DefData(), cfg);
            // The legend file path is taken from cfg after InitDataFiles.
            string file = cfg.LegendSettingsFile;

            PropertyData prp = new PropertyData();
            // Reading a file that does not exist yet creates it, as the next assertion checks.
            Assert.False(prp.ReadDefXml(file));
            Assert.True(File.Exists(file));
            // The key is noted so the test can check that it survives the round trip.
            string key = prp.PropertySettingKey;

            int contextId = -1;
            // The new context's id comes back through contextId.
            Assert.False(prp.AddPropertyContext("Kontext 1", "DOC1", "plan.dwg", ref contextId));
            var items = new Dictionary<string, Dictionary<EntityProperties.EntityPropertyType, object>>
            {
                ["H1"] = new Dictionary<EntityProperties.EntityPropertyType, object>
                {
                    [EntityProperties.EntityPropertyType.ObjectType] = "Line",
                    [EntityProperties.EntityPropertyType.Layer] = "Wege",
                },
            };
            // Returns the ids of the added items; ids[0] belongs to H1.
            List<int> ids = prp.AddPropertyItems(contextId, null, items, false);
            int optionId = -1, sectionId = -1;
            Assert.False(prp.AddPropertyOptions("Option 1", ref optionId));
            // The section row is tied to the option just created.
            Assert.False(prp.AddPropertySectionRow("Abschnitt 1", optionId, ref sectionId));
            Assert.False(prp.WriteDefXml(file));

            PropertyData back = new PropertyData();
            Assert.False(back.ReadDefXml(file));
            Assert.Equal(key, back.PropertySettingKey);
            // Lookups by name in a fresh object must return the ids that were handed out when the
            // rows were added.
            Assert.Equal(contextId, back.GetContextId("Kontext 1", "DOC1"));
            Assert.Equal(ids[0], back.GetItemId(contextId, "H1"));
            // The Layer property set for H1 is stored in its item row.
            Assert.Equal("Wege", back.GetPropertyItemDataRows(contextId)[ids[0]].Layer);
            Assert.Equal("Option 1", back.GetPropertyOptions()[optionId]);
            Assert.Equal(sectionId, back.GetPropertySectionId("Abschnitt 1"));
        }

        [Fact]
        public void PropertyData_DisplayItemsTable_ClearedMTextStoresText()
        {
            ConfigData cfg = new ConfigData();
            InitApp(new DefData(), cfg);
            PropertyData prp = new PropertyData();
            Assert.False(prp.ReadDefXml(cfg.LegendSettingsFile));
            int contextId = -1;
            Assert.False(prp.AddPropertyContext("Kontext 1", "DOC1", "plan.dwg", ref contextId));
            List<string> layers = new List<string>(), styles = new List<string>();
            var captions = new Dictionary<string, List<object>> { ["Titel"] = new List<object> { 1, "MText" } };
            var table = prp.GetDataTableByDisplayItems(contextId, captions, ref layers, ref styles);
            // The row built for the caption starts with MText set.
            Assert.True((bool)table.Rows[0]["MText"]);

            table.Rows[0]["MText"] = false;
            // Saving the edited table writes the change back to the context's items.
            Assert.False(prp.SaveByDisplayItemsByDataTable(contextId, table));
            Assert.False((bool)prp.GetDataTableByDisplayItems(contextId, captions, ref layers, ref styles).Rows[0]["MText"]);
            // With MText cleared, the item is stored with the object type "Text".
            Assert.Equal("Text", prp.PropertyDs.PropertyItems[0].ObjectType);
        }

        [Fact]
        public void ControlData_FormAndColumnSettings_AreRestored()
        {
            IApplication app = InitApp(new DefData(), new ConfigData());
            ControlData ctl = new ControlData();
            // Loads the settings file that InitDataFiles made.
            Assert.False(ctl.ReadSettingsXml(app.ControlSettingsFile));

            // The layout is keyed first by object group and then by column index.
            var layout = new Dictionary<EntityProperties.CadObjectGroup, Dictionary<int, DataGridViewColumnItem>>
            {
                [EntityProperties.CadObjectGroup.Line] = new Dictionary<int, DataGridViewColumnItem>
                {
                    [0] = new DataGridViewColumnItem { ColumnWidth = 120, ColumnPosition = 1, ColumnVisible = false, ColumnSortorder = 2 },
                },
            };
            bool exists = false;
            Assert.False(ctl.AddFormulare("frmLegend", ref exists));
            // The width is set on the form entry that Formular holds after the add.
            ctl.Formular.Breite = 800;
            // The layout is stored under the form and grid names that are used to read it back.
            Assert.False(ctl.SavePropertyLayout(layout, "frmLegend", "dgvItems"));
            Assert.False(ctl.WriteSettingsXml(app.ControlSettingsFile));

            ControlData back = new ControlData();
            Assert.False(back.ReadSettingsXml(app.ControlSettingsFile));
            var read = back.ReadPropertyLayout("frmLegend", "dgvItems");
            Assert.Equal(800, back.Formular.Breite);
            DataGridViewColumnItem col = read[EntityProperties.CadObjectGroup.Line][0];
            Assert.Equal(120, col.ColumnWidth);
            Assert.Equal(1, col.ColumnPosition);
            Assert.False(col.ColumnVisible);
            Assert.Equal(2, col.ColumnSortorder);
            // A group that was never saved comes back as an empty dictionary rather than a missing
            // key.
            Assert.Empty(read[EntityProperties.CadObjectGroup.Symbol]);
        }

        private DataConnection NewConnection(string dir)
        {
            // Connection files go to dir; "DE" is the language key.
            DataConnection conn = new DataConnection(dir, "DE");
            conn.ConfigData = new Dictionary<int, ConnectionItem> { [1] = new ConnectionItem(1, "", "/daten/kataster.mdb", "Flurstuecke") };
            bool upd = false;
            // The two fields passed 1 end up in the filter and the one passed 0 does not:
            // Gemarkung and Flur appear in FilterString, and EIGENTUEMER appears in
            // GetOutputAttribs.
            conn.EditFieldItem(1, -1, 1, "Gemarkung", "GEMARKUNG", "nvarchar", 0, "=", ref upd);
            conn.EditFieldItem(1, -1, 1, "Flur", "FLUR", "int", 0, "=", ref upd);
            conn.EditFieldItem(1, -1, 0, "Eigentuemer", "EIGENTUEMER", "nvarchar", 0, "=", ref upd);
            return conn;
        }

        [Fact]
        public void DataConnection_FilterFromAttributeValues_IsBuiltAndSaved()
        {
            // The user's connection folder, which lies under the test's home folder.
            string dir = new IApplication().GetConnectionUserPath();
            DataConnection conn = NewConnection(dir);

            // Builds the filter template: text fields are quoted and numbers are not, and each
            // value is a bracketed placeholder named after its attribute.
            Assert.False(conn.GenerateSqlFilterString(1, -1));
            Assert.Equal("Gemarkung='[GEMARKUNG]' AND Flur=[FLUR]", conn.ConfigData[1].FilterString);

            conn.SetFieldValues(new Dictionary<string, string> { ["GEMARKUNG"] = "Nord's", ["FLUR"] = "7" });
            // Fills the placeholders with the values set above. The quote in "Nord's" is doubled,
            // giving 'Nord''s', so the SQL literal stays intact.
            Assert.False(conn.FillSqlFilterString(1));
            Assert.Equal("Gemarkung='Nord''s' AND Flur=7", conn.ConfigData[1].FilterQuery);

            Assert.False(conn.WriteDataConnection(conn.QueryDataFile()));
            DataConnection back = new DataConnection(dir, "DE");
            Assert.False(back.ReadDataConnection(conn.QueryDataFile()));
            Assert.Equal("Flurstuecke", back.ConfigData[1].Table);
            // Only the field that is not used in the filter is an output attribute.
            Assert.Equal(new[] { "EIGENTUEMER" }, back.GetOutputAttribs().Keys);
            // Three fields were added, so the highest id is 3.
            Assert.Equal(3, back.MaxFieldId);
        }

        [Fact]
        public void DataConnection_StartQueryData_StartsDataQueryWithItsArguments()
        {
            // PMplus.DataQuery.exe is another part; a script of that name in the working folder
            // notes the arguments it is started with.
            string dir = new IApplication().GetConnectionUserPath();
            // The file is named .exe, but it is a shell script run through its #! line.
            string exe = Path.Combine(m_home, "PMplus.DataQuery.exe");
            // The script writes all of its arguments to args.txt in the home folder.
            File.WriteAllText(exe, "#!/bin/sh\necho \"$@\" > \"" + Path.Combine(m_home, "args.txt") + "\"\n");
            // Made executable so that the process start can run it.
            System.Diagnostics.Process.Start("chmod", "+x " + exe).WaitForExit();
            // The script must be found in the working folder; Dispose restores the old one.
            Environment.CurrentDirectory = m_home;

            DataConnection conn = NewConnection(dir);
            conn.StartQueryData(1);

            // The expected arguments include the language key DE and the connection folder as both
            // p/ and d/.
            Assert.Equal("c/-1 a/q l/DE p/" + dir + " d/" + dir, File.ReadAllText(Path.Combine(m_home, "args.txt")).Trim());
            // Starting the query also writes the query data file.
            Assert.True(File.Exists(conn.QueryDataFile()));
        }
    }
}
