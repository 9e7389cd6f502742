// Stands in for AutoCAD's/BricsCAD's COM interop: blocks, layouts with plot settings, layers, line types, text styles, dictionaries.
using System.Globalization;
using System.IO;

namespace Autodesk.AutoCAD.Interop.Common
{
    public class AcadBlockClass : AcadObjectClass, AcadBlock
    {
        public AcadBlockClass() : this("Block") { }
        internal AcadBlockClass(string kind) : base(kind) { }
        public override string ObjectName => "AcDbBlockTableRecord";
        public string Name { get => G("Name", ""); set => P["Name"] = value; }
        public string Path { get => G("Path", ""); set => P["Path"] = value; }
        public object Origin { get => Pt("Origin"); set => SetPt("Origin", value); }
        public bool IsXRef => G("IsXRef", false);
        public AcadLayout Layout => Doc.LayoutsTable.Children.OfType<AcadLayoutClass>().FirstOrDefault(l => l.Block == this);
        public bool IsLayout => Layout != null;
        public int Count => Children.Count;
        public IEnumerator GetEnumerator() => Children.ToList().GetEnumerator();
        public AcadEntity Item(object Index)
        {
            if (Index is string h) return Children.FirstOrDefault(c => c.Handle == h) as AcadEntity ?? throw Fail("Key not found");
            int i = Convert.ToInt32(Index);
            if (i < 0 || i >= Children.Count) throw Fail("Index out of range");
            return (AcadEntity)Children[i];
        }

        T Add<T>(T e, Action<T> set) where T : AcadEntityClass
        {
            e.Doc = Doc;
            e.P["Layer"] = Convert.ToString(Doc.GetVariable("CLAYER"));
            set(e);
            Doc.Register(e, this, true);
            return e;
        }

        public AcadAttribute AddAttribute(double Height, AcAttributeMode Mode, string Prompt, object InsertionPoint, string Tag, string Value) =>
            Add(new AcadAttributeClass(), a =>
            {
                int m = (int)Mode;
                a.Height = Height; a.PromptString = Prompt; a.InsertionPoint = InsertionPoint; a.TextAlignmentPoint = InsertionPoint;
                a.TagString = Tag; a.TextString = Value;
                a.Invisible = (m & 1) != 0; a.Constant = (m & 2) != 0; a.Verify = (m & 4) != 0; a.Preset = (m & 8) != 0;
                a.LockPosition = (m & 16) != 0; a.MTextAttribute = (m & 32) != 0;
                a.StyleName = Convert.ToString(Doc.GetVariable("TEXTSTYLE"));
            });
        public AcadCircle AddCircle(object Center, double Radius) => Add(new AcadCircleClass(), c => { c.Center = Center; c.Radius = Radius; });
        /// <summary>
        /// The HatchObjectType argument is ignored in this stub, unlike AutoCAD, where it chooses
        /// between a pattern hatch and a gradient hatch.
        /// </summary>
        public AcadHatch AddHatch(int PatternType, string PatternName, bool Associativity, object HatchObjectType = null) =>
            Add(new AcadHatchClass(), h => { h.P["PatternType"] = PatternType; h.P["PatternName"] = PatternName; h.AssociativeHatch = Associativity; });
        public AcadLWPolyline AddLightWeightPolyline(object VerticesList) => Add(new AcadLWPolylineClass(), p => p.Coordinates = VerticesList);
        public AcadLine AddLine(object StartPoint, object EndPoint) => Add(new AcadLineClass(), l => { l.StartPoint = StartPoint; l.EndPoint = EndPoint; });
        public AcadMLine AddMLine(object VertexList) => Add(new AcadMLineClass(), m =>
        {
            m.Coordinates = VertexList; m.P["StyleName"] = Convert.ToString(Doc.GetVariable("CMLSTYLE")); m.MLineScale = Convert.ToDouble(Doc.GetVariable("CMLSCALE"));
        });
        public AcadMText AddMText(object InsertionPoint, double Width, string Text) => Add(new AcadMTextClass(), t =>
        {
            t.InsertionPoint = InsertionPoint; t.Width = Width; t.TextString = Text;
            t.Height = Convert.ToDouble(Doc.GetVariable("TEXTSIZE")); t.StyleName = Convert.ToString(Doc.GetVariable("TEXTSTYLE"));
        });
        public AcadTable AddTable(object InsertionPoint, int NumRows, int NumColumns, double RowHeight, double ColWidth) => Add(new AcadTableEntityClass(), t =>
        {
            t.InsertionPoint = InsertionPoint; t.P["Rows"] = NumRows; t.P["Columns"] = NumColumns;
            t.P["RowHeights"] = Enumerable.Repeat(RowHeight, NumRows).ToArray(); t.P["ColumnWidths"] = Enumerable.Repeat(ColWidth, NumColumns).ToArray();
        });
        public AcadText AddText(string TextString, object InsertionPoint, double Height) => Add(new AcadTextClass(), t =>
        {
            t.TextString = TextString; t.InsertionPoint = InsertionPoint; t.TextAlignmentPoint = InsertionPoint; t.Height = Height;
            t.StyleName = Convert.ToString(Doc.GetVariable("TEXTSTYLE"));
        });
        public AcadPoint AddPoint(object Point) => Add(new AcadPointClass(), p => p.Coordinates = Point);

        /// <summary>
        /// The Password argument is ignored in this stub, unlike AutoCAD, which uses it to open a
        /// password-protected drawing file given as the block name.
        /// </summary>
        public AcadBlockReference InsertBlock(object InsertionPoint, string Name, double Xscale, double Yscale, double ZScale, double Rotation, object Password = null)
        {
            string blockName = Name;
            if (Name.IndexOfAny(new[] { '\\', '/' }) >= 0 || Name.EndsWith(".dwg", StringComparison.OrdinalIgnoreCase))
            {
                // A drawing file: its model space becomes (or redefines) the block named like the file.
                string file = File.Exists(Name) ? Name : Name + ".dwg";
                if (!File.Exists(file)) throw Fail("File not found: " + Name);
                blockName = System.IO.Path.GetFileNameWithoutExtension(file);
                Doc.DefineBlockFromFile(blockName, file);
            }
            if (Doc.FindBlock(blockName) == null) throw Fail("Block not found: " + blockName);
            var r = Add(new AcadBlockReferenceClass(), b =>
            {
                b.Name = Doc.FindBlock(blockName).Name; b.InsertionPoint = InsertionPoint;
                b.XScaleFactor = Xscale; b.YScaleFactor = Yscale; b.ZScaleFactor = ZScale; b.Rotation = Rotation;
            });
            r.AddAttributes();
            return r;
        }
    }

    public class AcadModelSpaceClass : AcadBlockClass, AcadModelSpace
    {
        public AcadModelSpaceClass() : base("ModelSpace") { }
    }

    public class AcadPaperSpaceClass : AcadBlockClass, AcadPaperSpace
    {
        public AcadPaperSpaceClass() : base("PaperSpace") { }
        public AcadPViewport AddPViewport(object Center, double Width, double Height)
        {
            var v = new AcadPViewportClass { Center = Center, Width = Width, Height = Height };
            v.ViewCenter = Doc.GetVariable("VIEWCTR");
            v.P["Layer"] = Convert.ToString(Doc.GetVariable("CLAYER"));
            Doc.Register(v, this, true);
            return v;
        }
    }

    /// <summary>Plot settings. Paper sizes are read from the canonical media name, e.g. ISO_full_bleed_A3_(420.00_x_297.00_MM).</summary>
    public class AcadPlotConfigurationClass : AcadObjectClass, AcadPlotConfiguration
    {
        public AcadPlotConfigurationClass() : this("AcDbPlotSettings") { }
        internal AcadPlotConfigurationClass(string kind) : base(kind) { }
        public string Name { get => G("Name", ""); set => P["Name"] = value; }
        public string CanonicalMediaName { get => G("CanonicalMediaName", Devices.Media[0]); set => P["CanonicalMediaName"] = value; }
        public string ConfigName { get => G("ConfigName", Devices.Names[0]); set => P["ConfigName"] = value; }
        public int PaperUnits { get => G("PaperUnits", 1); set => P["PaperUnits"] = value; }
        public AcPlotRotation PlotRotation { get => (AcPlotRotation)G("PlotRotation", 0); set => P["PlotRotation"] = (int)value; }
        public string StyleSheet { get => G("StyleSheet", ""); set => P["StyleSheet"] = value; }
        public bool PlotWithPlotStyles { get => G("PlotWithPlotStyles", true); set => P["PlotWithPlotStyles"] = value; }
        public AcPlotScale StandardScale { get => (AcPlotScale)G("StandardScale", 0); set => P["StandardScale"] = (int)value; }
        public virtual bool ModelType => G("ModelType", false);

        public void CopyFrom(AcadPlotConfiguration pPlotConfig)
        {
            // All plot settings are taken over: one the source leaves at its default goes back to the default here too.
            foreach (var k in P.Keys.Where(k => k != "Name" && k != "Block" && k != "TabOrder" && k != "ModelType").ToList()) P.Remove(k);
            foreach (var kv in ((AcadObjectClass)pPlotConfig).P)
                if (kv.Key != "Name" && kv.Key != "Block" && kv.Key != "TabOrder" && kv.Key != "ModelType") P[kv.Key] = kv.Value;
        }
        /// <summary>
        /// Gives the fixed ISO list of Devices.Media whatever ConfigName is set to, unlike AutoCAD,
        /// which lists the papers of the plot device the configuration names.
        /// </summary>
        public object GetCanonicalMediaNames() => Devices.Media.ToArray();
        public void GetCustomScale(out double Numerator, out double Denominator) { Numerator = G("ScaleNumerator", 1.0); Denominator = G("ScaleDenominator", 1.0); }
        public void SetCustomScale(double Numerator, double Denominator)
        {
            if (Numerator <= 0 || Denominator <= 0) throw Fail("Invalid scale");
            P["ScaleNumerator"] = Numerator; P["ScaleDenominator"] = Denominator;
        }
        /// <summary>
        /// Only turns underscores into blanks in this stub, unlike AutoCAD, which looks the
        /// localized name up in the plot device's media list.
        /// </summary>
        public string GetLocaleMediaName(string Name) => Name.Replace('_', ' ');
        public void GetPaperMargins(out object LowerLeft, out object UpperRight)
        {
            // Margins are the fixed Devices.Margin here (zero for full-bleed names), unlike
            // AutoCAD, which reads them from the plot device's configuration for the chosen paper.
            double m = CanonicalMediaName.Contains("full_bleed") ? 0 : Devices.Margin;
            LowerLeft = new[] { m, m }; UpperRight = new[] { m, m };
        }
        public void GetPaperSize(out double Width, out double Height)
        {
            // Unlike AutoCAD, which takes the paper size from the plot device, the stub parses it
            // out of the media name and fails on any name without a (width_x_height_unit) part.
            var m = System.Text.RegularExpressions.Regex.Match(CanonicalMediaName, @"\((\d+(?:\.\d+)?)_x_(\d+(?:\.\d+)?)_(MM|Inches)\)");
            if (!m.Success) throw Fail("Unknown paper: " + CanonicalMediaName);
            double f = m.Groups[3].Value == "MM" ? (PaperUnits == 0 ? 1 / 25.4 : 1) : (PaperUnits == 0 ? 1 : 25.4);
            Width = double.Parse(m.Groups[1].Value, CultureInfo.InvariantCulture) * f;
            Height = double.Parse(m.Groups[2].Value, CultureInfo.InvariantCulture) * f;
        }
        /// <summary>
        /// A fixed two-entry list in this stub, unlike AutoCAD, which lists the plot devices
        /// configured on the machine.
        /// </summary>
        public object GetPlotDeviceNames() => Devices.Names.ToArray();
        /// <summary>
        /// A fixed list of three tables here, unlike AutoCAD, which lists the plot style table
        /// files it finds in its plot styles folder.
        /// </summary>
        public object GetPlotStyleTableNames() => Devices.StyleTables.ToArray();
        /// <summary>
        /// Does nothing in this stub, unlike AutoCAD, where it reloads the plot device, paper and
        /// plot style table information.
        /// </summary>
        public void RefreshPlotDeviceInfo() { }
    }

    /// <summary>The plotters, papers and plot style tables the stand-in knows: the ones a plain installation ships.</summary>
    internal static class Devices
    {
        internal static readonly string[] Names = { "None", "DWG To PDF.pc3" };
        internal static readonly string[] StyleTables = { "acad.ctb", "monochrome.ctb", "Grayscale.ctb" };
        internal const double Margin = 5;
        static readonly int[] Iso = { 1189, 841, 594, 420, 297, 210 };
        internal static readonly string[] Media = Enumerable.Range(0, 5).Reverse().SelectMany(i =>
        {
            string a = "A" + i, s = Iso[i + 1] + ".00_x_" + Iso[i] + ".00_MM", t = Iso[i] + ".00_x_" + Iso[i + 1] + ".00_MM";
            return new[] { "ISO_" + a + "_(" + s + ")", "ISO_" + a + "_(" + t + ")", "ISO_full_bleed_" + a + "_(" + s + ")", "ISO_full_bleed_" + a + "_(" + t + ")" };
        }).ToArray();
    }

    public class AcadLayoutClass : AcadPlotConfigurationClass, AcadLayout
    {
        public AcadLayoutClass() : base("AcDbLayout") { }
        public AcadBlock Block => Doc.Find(G("Block", "")) as AcadBlock;
        public int TabOrder { get => G("TabOrder", 0); set => P["TabOrder"] = value; }
        public override bool ModelType => Block is AcadModelSpace;
        public override void Delete()
        {
            if (ModelType) throw Fail("The model layout cannot be deleted");
            if (Doc.ActiveLayout == this) Doc.ActiveSpace = AcActiveSpace.acModelSpace;
            (Block as AcadObjectClass)?.Delete();
            base.Delete();
        }
    }

    public class AcadLayerClass : AcadObjectClass, AcadLayer
    {
        public AcadLayerClass() : base("AcDbLayerTableRecord") { }
        public string Name { get => G("Name", ""); set => P["Name"] = value; }
        public string Description { get => G("Description", ""); set => P["Description"] = value; }
        public bool Freeze { get => G("Freeze", false); set => P["Freeze"] = value; }
        public bool LayerOn { get => G("LayerOn", true); set => P["LayerOn"] = value; }
        public bool Lock { get => G("Lock", false); set => P["Lock"] = value; }
        public string Linetype { get => G("Linetype", "Continuous"); set => P["Linetype"] = value; }
        public AcadAcCmColor TrueColor { get => G("TrueColor", new AcadAcCmColor { ColorIndex = 7 }).Copy(); set => P["TrueColor"] = value.Copy(); }
        public bool ViewportDefault { get => G("ViewportDefault", false); set => P["ViewportDefault"] = value; }
    }

    public class AcadLineTypeClass : AcadObjectClass, AcadLineType
    {
        public AcadLineTypeClass() : base("AcDbLinetypeTableRecord") { }
        public string Name { get => G("Name", ""); set => P["Name"] = value; }
    }

    public class AcadTextStyleClass : AcadObjectClass, AcadTextStyle
    {
        public AcadTextStyleClass() : base("AcDbTextStyleTableRecord") { }
        public string Name => G("Name", "");
    }

    /// <summary>The view table entry "*Active": its centre is the drawing's VIEWCTR.</summary>
    public class AcadViewportClass : AcadObjectClass, AcadViewport
    {
        public AcadViewportClass() : base("AcDbViewportTableRecord") { }
        public string Name => G("Name", "");
        public object Center { get => Doc.GetVariable("VIEWCTR"); set => Doc.SetVariable("VIEWCTR", Geo.Point(value)); }
    }

    public class AcadXRecordClass : AcadObjectClass, AcadXRecord
    {
        public AcadXRecordClass() : base("AcDbXrecord") { }
        internal readonly List<KeyValuePair<short, object>> Data = new List<KeyValuePair<short, object>>();
        public void GetXRecordData(out object XRecordDataType, out object XRecordDataValue)
        {
            XRecordDataType = Data.Select(kv => kv.Key).ToArray();
            XRecordDataValue = Data.Select(kv => kv.Value).ToArray();
        }
        public void SetXRecordData(object XRecordDataType, object XRecordDataValue)
        {
            var t = ((IEnumerable)XRecordDataType).Cast<object>().Select(Convert.ToInt16).ToArray();
            var v = ((IEnumerable)XRecordDataValue).Cast<object>().ToArray();
            Data.Clear();
            for (int i = 0; i < t.Length; i++) Data.Add(new KeyValuePair<short, object>(t[i], v[i]));
        }
        internal override AcadObjectClass Clone() { var c = (AcadXRecordClass)base.Clone(); c.Data.AddRange(Data); return c; }
    }

    /// <summary>Draw order of a block: it reorders the block's entity list (first drawn first).</summary>
    public class AcadSortentsTableClass : AcadObjectClass, AcadSortentsTable
    {
        public AcadSortentsTableClass() : base("AcDbSortentsTable") { }
        List<AcadObjectClass> Space => Owner.Owner.Children;
        /// <summary>
        /// Reordering here changes the block's own entity list, so Item and enumeration of the
        /// block follow the new order, unlike AutoCAD, which keeps draw order in the sortents table
        /// and leaves the block's entity order as it was.
        /// </summary>
        void MoveTo(object Objects, bool top)
        {
            var objs = ((IEnumerable)Objects).Cast<AcadObjectClass>().Where(o => Space.Contains(o)).ToList();
            foreach (var o in objs) Space.Remove(o);
            if (top) Space.AddRange(objs); else Space.InsertRange(0, objs);
        }
        public void MoveToBottom(object Objects) => MoveTo(Objects, false);
        public void MoveToTop(object Objects) => MoveTo(Objects, true);
    }

    public class AcadDictionaryClass : AcadObjectClass, AcadDictionary
    {
        public AcadDictionaryClass() : base("AcDbDictionary") { }
        public int Count => Children.Count;
        public IEnumerator GetEnumerator() => Children.ToList().GetEnumerator();
        AcadObjectClass Find(string key) => Children.FirstOrDefault(c => string.Equals(c.G<string>("Key"), key, StringComparison.OrdinalIgnoreCase));
        public AcadObject GetObject(string Name) => Find(Name) ?? throw Fail("Key not found: " + Name);
        public AcadObject Item(object Index) => Index is string s ? GetObject(s) : Children[Convert.ToInt32(Index)];
        public AcadObject AddObject(string Keyword, string ObjectName)
        {
            if (Find(Keyword) != null) throw Fail("Duplicate key: " + Keyword);
            var o = Drawing.Create(ObjectName);
            o.P["Key"] = Keyword;
            Doc.Register(o, this, true);
            return o;
        }
        public AcadXRecord AddXRecord(string Keyword) => (AcadXRecord)(Find(Keyword) ?? AddObject(Keyword, "AcDbXrecord"));
        public AcadObject Remove(string Name)
        {
            var o = (AcadObjectClass)GetObject(Name);
            o.Delete();
            return o;
        }
    }

    public class AcadBlocksClass : AcadSymbolTableClass<AcadBlock>, AcadBlocks
    {
        public AcadBlocksClass() : base("Blocks") { }
        public AcadBlock Add(object InsertionPoint, string Name)
        {
            if (Find(Name) is AcadBlock existing) return existing;
            var b = AddNamed("Block", Name);
            ((AcadBlockClass)b).Origin = InsertionPoint;
            return b;
        }
    }
    public class AcadLayersClass : AcadSymbolTableClass<AcadLayer>, AcadLayers
    {
        public AcadLayersClass() : base("Layers") { }
        public AcadLayer Add(string Name) => string.IsNullOrEmpty(Name) ? throw Fail("Invalid input") : AddNamed("AcDbLayerTableRecord", Name);
    }
    public class AcadLineTypesClass : AcadSymbolTableClass<AcadLineType>, AcadLineTypes
    {
        public AcadLineTypesClass() : base("Linetypes") { }
        public AcadLineType Add(string Name) => AddNamed("AcDbLinetypeTableRecord", Name);
        /// <summary>Loads a line type from a .lin file (found beside the drawing, in the support path or as given): "*NAME,description" lines.</summary>
        public void Load(string Name, string FileName)
        {
            if (Find(Name) != null) throw Fail("Duplicate record name: " + Name);
            string file = Doc.App.FindSupportFile(FileName);
            if (file != null && !File.ReadLines(file).Any(l => l.StartsWith("*") && string.Equals(l.Substring(1).Split(',')[0].Trim(), Name, StringComparison.OrdinalIgnoreCase)))
                throw Fail("Line type " + Name + " not in " + FileName);
            // When no acad.lin file is found, any line type name is accepted here without a check,
            // unlike AutoCAD, which fails for a name the file does not define.
            if (file == null && !string.Equals(FileName, "acad.lin", StringComparison.OrdinalIgnoreCase)) throw Fail("File not found: " + FileName);
            ((AcadObjectClass)Add(Name)).P["File"] = FileName;
        }
    }
    public class AcadTextStylesClass : AcadSymbolTableClass<AcadTextStyle>, AcadTextStyles
    {
        public AcadTextStylesClass() : base("TextStyles") { }
        public AcadTextStyle Add(string Name) => AddNamed("AcDbTextStyleTableRecord", Name);
    }
    public class AcadDictionariesClass : AcadSymbolTableClass<AcadObject>, AcadDictionaries
    {
        public AcadDictionariesClass() : base("Dictionaries") { }
        public AcadObject Add(string Name) => AddNamed("AcDbDictionary", Name);
    }
    public class AcadViewportsClass : AcadSymbolTableClass<AcadViewport>, AcadViewports
    {
        public AcadViewportsClass() : base("Viewports") { }
    }
    public class AcadPlotConfigurationsClass : AcadSymbolTableClass<AcadPlotConfiguration>, AcadPlotConfigurations
    {
        public AcadPlotConfigurationsClass() : base("PlotConfigurations") { }
        public AcadPlotConfiguration Add(string Name, object ModelType = null)
        {
            var c = AddNamed("AcDbPlotSettings", Name);
            ((AcadObjectClass)c).P["ModelType"] = ModelType != null && !(ModelType is System.Reflection.Missing) && Convert.ToBoolean(ModelType);
            return c;
        }
    }
    public class AcadLayoutsClass : AcadSymbolTableClass<AcadLayout>, AcadLayouts
    {
        public AcadLayoutsClass() : base("Layouts") { }
        public AcadLayout Add(string Name)
        {
            if (string.IsNullOrWhiteSpace(Name)) throw Fail("Invalid layout name");
            if (Find(Name) != null) throw Fail("Duplicate layout name: " + Name);
            var block = new AcadPaperSpaceClass();
            string name = "*Paper_Space";
            for (int n = 0; Doc.FindBlock(name) != null; n++) name = "*Paper_Space" + n;
            block.P["Name"] = name;
            Doc.Register(block, Doc.BlocksTable, true);
            var l = AddNamed("AcDbLayout", Name);
            ((AcadLayoutClass)l).P["Block"] = block.Handle;
            l.TabOrder = Children.Count - 1;
            return l;
        }
    }

    public class AcadSummaryInfoClass : AcadSummaryInfo
    {
        internal readonly List<KeyValuePair<string, string>> Custom = new List<KeyValuePair<string, string>>();
        int Find(string key) => Custom.FindIndex(kv => string.Equals(kv.Key, key, StringComparison.OrdinalIgnoreCase));
        public int NumCustomInfo() => Custom.Count;
        public void AddCustomInfo(string key, string Value)
        {
            if (Find(key) >= 0) throw AcadObjectClass.Fail("Duplicate key: " + key);
            Custom.Add(new KeyValuePair<string, string>(key, Value));
        }
        public void GetCustomByIndex(int Index, out string pKey, out string pValue)
        {
            if (Index < 0 || Index >= Custom.Count) throw AcadObjectClass.Fail("Index out of range");
            pKey = Custom[Index].Key; pValue = Custom[Index].Value;
        }
        public void SetCustomByKey(string key, string Value)
        {
            int i = Find(key);
            if (i < 0) throw AcadObjectClass.Fail("Key not found: " + key);
            Custom[i] = new KeyValuePair<string, string>(Custom[i].Key, Value);
        }
        public void RemoveCustomByKey(string key)
        {
            int i = Find(key);
            if (i < 0) throw AcadObjectClass.Fail("Key not found: " + key);
            Custom.RemoveAt(i);
        }
    }
}
