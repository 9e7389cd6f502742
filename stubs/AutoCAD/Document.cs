// Stands in for AutoCAD's/BricsCAD's COM interop: a drawing document kept in memory.
using System.Globalization;
using System.IO;

#if BRICSCAD
namespace BricscadApp
#else
namespace Autodesk.AutoCAD.Interop
#endif
{
    public class AcadDocumentClass : AcadObjectClass, AcadDocument
    {
        internal readonly AcadApplicationClass App;
        readonly Dictionary<string, AcadObjectClass> byHandle = new Dictionary<string, AcadObjectClass>(StringComparer.OrdinalIgnoreCase);
        internal int NextId = 1;
        internal readonly Dictionary<string, object> Vars = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        internal readonly AcadSummaryInfoClass Info = new AcadSummaryInfoClass();
        internal AcadBlocksClass BlocksTable; internal AcadLayersClass LayersTable; internal AcadLineTypesClass LinetypesTable;
        internal AcadTextStylesClass TextStylesTable; internal AcadLayoutsClass LayoutsTable; internal AcadDictionariesClass DictionariesTable;
        internal AcadPlotConfigurationsClass PlotConfigTable; internal AcadViewportsClass ViewportsTable;
        internal readonly List<AcadSelectionSetClass> Sets = new List<AcadSelectionSetClass>();
        AcadLayoutClass activeLayout, lastPaperLayout;
        AcadPViewport activePViewport;
        string fullName = "";
        string name;

        /// <summary>A new drawing with the standard tables and the layouts "Model" and "Layout1".</summary>
        internal AcadDocumentClass(AcadApplicationClass app, string name) : base("AcDbDatabase")
        {
            App = app; this.name = name; Doc = this;
            BlocksTable = Table(new AcadBlocksClass()); LayersTable = Table(new AcadLayersClass()); LinetypesTable = Table(new AcadLineTypesClass());
            TextStylesTable = Table(new AcadTextStylesClass()); LayoutsTable = Table(new AcadLayoutsClass()); DictionariesTable = Table(new AcadDictionariesClass());
            PlotConfigTable = Table(new AcadPlotConfigurationsClass()); ViewportsTable = Table(new AcadViewportsClass());
            var ms = new AcadModelSpaceClass(); ms.P["Name"] = "*Model_Space"; Register(ms, BlocksTable, true);
            var model = new AcadLayoutClass(); model.P["Name"] = "Model"; model.P["Block"] = ms.Handle; Register(model, LayoutsTable, true);
            LayoutsTable.Add("Layout1");
            LayersTable.Add("0");
            foreach (var lt in new[] { "ByBlock", "ByLayer", "Continuous" }) LinetypesTable.Add(lt);
            TextStylesTable.Add("Standard");
            ViewportsTable.AddNamed("AcDbViewportTableRecord", "*Active");
            foreach (var kv in new Dictionary<string, object> {
                ["CLAYER"] = "0", ["TEXTSTYLE"] = "Standard", ["TEXTSIZE"] = 2.5, ["CMLSTYLE"] = "STANDARD", ["CMLSCALE"] = 1.0,
                ["MEASUREMENT"] = (short)1, ["LUNITS"] = (short)2, ["LUPREC"] = (short)4, ["AUNITS"] = (short)0, ["ANGDIR"] = (short)0, ["AUPREC"] = (short)0,
                ["SNAPMODE"] = (short)0, ["SNAPUNIT"] = new[] { 10.0, 10.0 }, ["REGENMODE"] = (short)1, ["BACKGROUNDPLOT"] = (short)2,
                ["VIEWCTR"] = new[] { 0.0, 0.0, 0.0 }, ["VIEWSIZE"] = 297.0, ["SCREENSIZE"] = new[] { 1600.0, 900.0 }, ["TILEMODE"] = (short)1,
                ["INSUNITS"] = (short)4, ["INSBASE"] = new[] { 0.0, 0.0, 0.0 } }) Vars[kv.Key] = kv.Value;
            activeLayout = (AcadLayoutClass)LayoutsTable.Item("Model");
            lastPaperLayout = (AcadLayoutClass)LayoutsTable.Item("Layout1");
        }

        T Table<T>(T t) where T : AcadObjectClass { Register(t, this, true); return t; }

        internal void Register(AcadObjectClass o, AcadObjectClass owner, bool child)
        {
            o.Doc = this; o.Owner = owner;
            if (o.Id == 0) o.Id = NextId++;
            byHandle[o.Handle] = o;
            if (child) owner.Children.Add(o);
            foreach (var c in o.Children) Register(c, o, false);
        }
        internal void Forget(AcadObjectClass o) => byHandle.Remove(o.Handle);
        internal AcadObjectClass Find(string handle) => handle != null && byHandle.TryGetValue(handle, out var o) ? o : null;
        internal IEnumerable<AcadObjectClass> All => byHandle.Values;
        internal AcadBlockClass FindBlock(string name) => BlocksTable.Find(name) as AcadBlockClass;

        // --- the database
        public AcadModelSpace ModelSpace => (AcadModelSpace)BlocksTable.Find("*Model_Space");
        public AcadPaperSpace PaperSpace => (AcadPaperSpace)(activeLayout.ModelType ? LayoutsTable.Children.Contains(lastPaperLayout) ? lastPaperLayout
            : LayoutsTable.Children.OfType<AcadLayoutClass>().First(l => !l.ModelType) : activeLayout).Block;
        public AcadBlocks Blocks => BlocksTable;
        public AcadLayers Layers => LayersTable;
        public AcadLayouts Layouts => LayoutsTable;
        public AcadLineTypes Linetypes => LinetypesTable;
        public AcadTextStyles TextStyles => TextStylesTable;
        public AcadDictionaries Dictionaries => DictionariesTable;
        public AcadPlotConfigurations PlotConfigurations => PlotConfigTable;
        public AcadViewports Viewports => ViewportsTable;
        public AcadSummaryInfo SummaryInfo => Info;

        public AcadObject HandleToObject(string Handle) => Find(Handle) ?? throw Fail("Unknown handle: " + Handle);
        public AcadObject ObjectIdToObject32(int ObjectID) => HandleToObject(ObjectID.ToString("X"));

        /// <summary>Copies objects into Owner (a block), or beside the originals; returns the copies.</summary>
        public object CopyObjects(object Objects, object Owner = null, object IdPairs = null)
        {
            var made = new List<object>();
            foreach (AcadObjectClass o in (IEnumerable)Objects)
            {
                var c = o.Clone();
                var target = Owner as AcadObjectClass ?? o.Owner;
                target.Doc.Register(c, target, true);
                made.Add(c);
            }
            return made.ToArray();
        }

        // --- the document
        public AcadApplication Application => App;
        public string Name => name;
        public string FullName => fullName;
        public string Path => fullName == "" ? "" : System.IO.Path.GetDirectoryName(fullName);
        public AcadPlot Plot => new AcadPlotClass(this);
        public AcadSelectionSets SelectionSets => new AcadSelectionSetsClass(this);
        public AcadUtility Utility => new AcadUtilityClass(this);

        public AcadLayout ActiveLayout
        {
            get => activeLayout;
            set
            {
                activeLayout = (AcadLayoutClass)value;
                if (!activeLayout.ModelType) lastPaperLayout = activeLayout;
                Vars["TILEMODE"] = (short)(activeLayout.ModelType ? 1 : 0);
                activePViewport = null; MSpace = false;
            }
        }
        /// <summary>Model space when the Model layout is current (TILEMODE 1), else paper space; MSpace is the model space of a paper-space viewport.</summary>
        public AcActiveSpace ActiveSpace
        {
            get => activeLayout.ModelType ? AcActiveSpace.acModelSpace : AcActiveSpace.acPaperSpace;
            set
            {
                if (!LayoutsTable.Children.Contains(lastPaperLayout)) lastPaperLayout = LayoutsTable.Children.OfType<AcadLayoutClass>().First(l => !l.ModelType);
                ActiveLayout = value == AcActiveSpace.acModelSpace ? (AcadLayout)LayoutsTable.Item("Model") : lastPaperLayout;
            }
        }
        public bool MSpace { get; set; }
        public AcadPViewport ActivePViewport
        {
            get => activePViewport ?? (activeLayout.ModelType ? null : CurrentSpaceOfLayout.OfType<AcadPViewportClass>().FirstOrDefault()) ?? throw Fail("No active viewport");
            set => activePViewport = value;
        }
        /// <summary>The paper-space viewport whose view zooming and VIEWCTR/VIEWSIZE work on (model space of a layout), or null.</summary>
        internal AcadPViewportClass ZoomViewport => !activeLayout.ModelType && MSpace
            ? (AcadPViewportClass)activePViewport ?? CurrentSpaceOfLayout.OfType<AcadPViewportClass>().FirstOrDefault() : null;

        public object GetVariable(string Name)
        {
            string n = Name.ToUpperInvariant();
            var vp = ZoomViewport;
            if (n == "VIEWCTR" && vp != null) return vp.ViewCenter;
            if (n == "VIEWSIZE" && vp != null) return vp.Height / vp.CustomScale;
            if (n == "CTAB") return activeLayout.Name;
            if (n == "EXTMIN" || n == "EXTMAX")
            {
                // Extents of the current layout's space; an empty space gives the CAD program's inverted extents.
                var pts = ((AcadBlockClass)activeLayout.Block).Children.OfType<AcadEntityClass>().SelectMany(e => e.Pts()).ToList();
                if (pts.Count == 0) return n == "EXTMIN" ? new[] { 1e20, 1e20, 1e20 } : new[] { -1e20, -1e20, -1e20 };
                Func<int, double> pick = k => n == "EXTMIN" ? pts.Min(p => p[k]) : pts.Max(p => p[k]);
                return new[] { pick(0), pick(1), pick(2) };
            }
            if (n == "DWGNAME") return name;
            if (n == "DWGPREFIX") return Path == "" ? "" : Path + System.IO.Path.DirectorySeparatorChar;
            if (n == "CVPORT") return (short)(vp != null ? 3 : activeLayout.ModelType ? 2 : 1);
            if (App.IsAppVariable(n)) return n == "FILEDIA" ? (object)short.Parse(App.GetSetting("Var." + n, "1")) : App.GetSetting("Var." + n, "");
            return Vars.TryGetValue(n, out var v) ? (v is double[] d ? d.Clone() : v) : null;
        }

        public void SetVariable(string Name, object Value)
        {
            string n = Name.ToUpperInvariant();
            var vp = ZoomViewport;
            if (n == "VIEWCTR" && vp != null) { vp.ViewCenter = Value; return; }
            if (n == "CTAB") { ActiveLayout = LayoutsTable.Item(Convert.ToString(Value)); return; }
            if (App.IsAppVariable(n)) { App.SetSetting("Var." + n, Convert.ToString(Value, CultureInfo.InvariantCulture)); return; }
            if (!Vars.TryGetValue(n, out var old)) throw Fail("Unknown system variable: " + Name);
            Vars[n] = old is short ? Convert.ToInt16(Value) : old is double ? Convert.ToDouble(Value)
                : old is double[] ? Geo.Numbers(Value).Take(((double[])old).Length).ToArray() : (object)Convert.ToString(Value);
        }

        public void SendCommand(string Command) => CommandLine.Run(this, Command);

        public void Regen(AcRegenType WhichViewports) { }

        public void Close(object SaveChanges = null, object FileName = null)
        {
            if (SaveChanges is bool save && save) SaveAs(FileName is string f && f != "" ? f : fullName);
            App.Docs.Remove(this);
            if (App.Active == this) App.Active = App.Docs.FirstOrDefault();
        }

        public void Save() => SaveAs(fullName);

        public void SaveAs(string FullFileName, object SaveAsType = null, object vSecurityParams = null)
        {
            if (string.IsNullOrEmpty(FullFileName)) throw Fail("No file name");
            Drawing.Save(this, FullFileName, null);
            SetFileName(FullFileName);
        }

        internal void SetFileName(string file) { fullName = System.IO.Path.GetFullPath(file); name = System.IO.Path.GetFileName(file); }

        /// <summary>Writes the selected entities (or the whole drawing) in the stand-in's drawing format to FileName.Extension.</summary>
        public void Export(string FileName, string Extension, AcadSelectionSet SelectionSet)
        {
            string file = FileName + "." + Extension.TrimStart('.').ToLowerInvariant();
            Drawing.Save(this, file, SelectionSet == null ? null : ((AcadSelectionSetClass)SelectionSet).Items);
        }

        public void Wblock(string FileName, AcadSelectionSet SelectionSet) =>
            Drawing.Save(this, FileName, ((AcadSelectionSetClass)SelectionSet).Items);

        /// <summary>Reads a drawing file into a block named blockName (its model space), as insert of a file does.</summary>
        internal void DefineBlockFromFile(string blockName, string file)
        {
            var src = new AcadDocumentClass(App, System.IO.Path.GetFileName(file));
            Drawing.Load(src, file);
            var block = FindBlock(blockName) as AcadBlockClass ?? (AcadBlockClass)BlocksTable.Add(new double[3], blockName);
            foreach (var e in block.Children.ToList()) e.Delete();
            foreach (var b in src.BlocksTable.Children.OfType<AcadBlockClass>().Where(b => !b.IsLayout && FindBlock(b.Name) == null))
                Register(b.Clone(), BlocksTable, true);
            foreach (var l in src.LayersTable.Children.OfType<AcadLayerClass>().Where(l => LayersTable.Find(l.Name) == null))
                Register(l.Clone(), LayersTable, true);
            foreach (var e in ((AcadBlockClass)src.ModelSpace).Children) Register(e.Clone(), block, true);
            block.P["Origin"] = Geo.Point(src.Vars["INSBASE"]);
        }

        internal IEnumerable<AcadEntityClass> CurrentSpaceOfLayout => ((AcadBlockClass)activeLayout.Block).Children.OfType<AcadEntityClass>();

        /// <summary>The entities of the current space (the active layout's block).</summary>
        internal IEnumerable<AcadEntityClass> CurrentSpace =>
            ((AcadBlockClass)(activeLayout.ModelType || MSpace ? (AcadBlock)ModelSpace : activeLayout.Block)).Children.OfType<AcadEntityClass>();
    }
}
