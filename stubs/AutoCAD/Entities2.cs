// Stands in for AutoCAD's/BricsCAD's COM interop: block references, hatches, paper-space viewports and tables.
namespace Autodesk.AutoCAD.Interop.Common
{
    public class AcadBlockReferenceClass : AcadEntityClass, AcadBlockReference
    {
        public AcadBlockReferenceClass() : base("AcDbBlockReference", "INSERT") { }
        public string Name { get => G("Name", ""); set => P["Name"] = value; }
        public object InsertionPoint { get => Pt("InsertionPoint"); set => SetPt("InsertionPoint", value); }
        public double Rotation { get => G("Rotation", 0.0); set => P["Rotation"] = value; }
        public double XScaleFactor { get => G("XScaleFactor", 1.0); set => P["XScaleFactor"] = value; }
        public double YScaleFactor { get => G("YScaleFactor", 1.0); set => P["YScaleFactor"] = value; }
        public double ZScaleFactor { get => G("ZScaleFactor", 1.0); set => P["ZScaleFactor"] = value; }

        internal AcadBlockClass Definition => Doc?.FindBlock(Name);

        /// <summary>Maps a point of the block definition into the space of the reference.</summary>
        internal double[] Map(double[] p)
        {
            var o = Definition?.Pt("Origin") ?? new double[3];
            var ins = Pt("InsertionPoint");
            var q = new[] { ins[0] + (p[0] - o[0]) * XScaleFactor, ins[1] + (p[1] - o[1]) * YScaleFactor, ins[2] + (p[2] - o[2]) * ZScaleFactor };
            return Geo.Rotate(q, ins, Rotation);
        }

        IEnumerable<AcadEntityClass> DefEntities() => Definition?.Children.OfType<AcadEntityClass>().Where(e => !(e is AcadAttributeClass)) ?? new AcadEntityClass[0];

        internal override IEnumerable<double[]> Pts()
        {
            var pts = DefEntities().SelectMany(e => e.Pts()).Select(Map).Concat(Children.OfType<AcadEntityClass>().SelectMany(a => a.Pts())).ToList();
            if (pts.Count == 0) pts.Add(Pt("InsertionPoint"));
            return pts;
        }
        internal override IEnumerable<List<double[]>> Chains() => DefEntities().SelectMany(e => e.Chains()).Select(c => c.Select(Map).ToList());

        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["InsertionPoint"] = f(Pt("InsertionPoint")); Rotation += rot;
            XScaleFactor *= scale; YScaleFactor *= scale; ZScaleFactor *= scale;
            foreach (var a in Children.OfType<AcadEntityClass>()) a.Transform(f, rot, scale);
        }

        public object GetAttributes() => Children.OfType<AcadAttributeClass>().Cast<object>().ToArray();

        public object Explode()
        {
            var made = new List<object>();
            if (Definition == null) return made.ToArray();
            foreach (var e in Definition.Children.OfType<AcadEntityClass>())
            {
                var c = (AcadEntityClass)e.Clone();
                // The copies are scaled by XScaleFactor alone (their points go through Map with
                // all three factors), so with unequal factors circles and arcs stay round; AutoCAD
                // gives ellipses there.
                c.Transform(Map, Rotation, XScaleFactor);
                Doc.Register(c, Owner, true);
                made.Add(c);
            }
            return made.ToArray();
        }

        /// <summary>Adds the attributes of the definition with their default values, as the CAD program does on insert.</summary>
        internal void AddAttributes()
        {
            foreach (var def in Definition.Children.OfType<AcadAttributeClass>().Where(a => !a.Constant).ToList())
            {
                var a = new AcadAttributeReferenceClass();
                foreach (var kv in def.P) a.P[kv.Key] = kv.Value is double[] d ? d.Clone() : kv.Value;
                a.P.Remove("PromptString");
                a.Transform(Map, Rotation, XScaleFactor);
                Doc.Register(a, this, true);
            }
        }
    }

    public class AcadHatchClass : AcadEntityClass, AcadHatch
    {
        public AcadHatchClass() : base("AcDbHatch", "HATCH") { }
        public string PatternName => G("PatternName", "SOLID");
        public double PatternAngle { get => G("PatternAngle", 0.0); set => P["PatternAngle"] = value; }
        public double PatternScale { get => G("PatternScale", 1.0); set => P["PatternScale"] = value; }
        public double PatternSpace { get => G("PatternSpace", 1.0); set => P["PatternSpace"] = value; }
        public bool PatternDouble { get => G("PatternDouble", false); set => P["PatternDouble"] = value; }
        public int HatchStyle { get => G("HatchStyle", 0); set => P["HatchStyle"] = value; }
        /// <summary>
        /// AssociativeHatch is only stored: each loop keeps the outline copied when it was
        /// appended, so moving the boundary objects later leaves the hatch as it was, whereas
        /// AutoCAD updates an associative hatch.
        /// </summary>
        public bool AssociativeHatch { get => G("AssociativeHatch", false); set => P["AssociativeHatch"] = value; }
        public AcadAcCmColor BackgroundColor { get => G("BackgroundColor", new AcadAcCmColor { ColorIndex = 257 }).Copy(); set => P["BackgroundColor"] = value.Copy(); }
        public int NumberOfLoops => G("NumberOfLoops", 0);

        // Each loop keeps its outline (Loop<i>: x,y,z,...) and the handles of its boundary objects (LoopRefs<i>).
        void AppendLoop(object ObjectArray)
        {
            var ents = ((IEnumerable)ObjectArray).Cast<AcadEntityClass>().ToList();
            int i = NumberOfLoops;
            P["Loop" + i] = ents.SelectMany(e => e.Chains()).SelectMany(c => c).SelectMany(p => p).ToArray();
            P["LoopRefs" + i] = string.Join(",", ents.Select(e => e.Handle));
            P["NumberOfLoops"] = i + 1;
        }
        public void AppendOuterLoop(object ObjectArray) => AppendLoop(ObjectArray);
        public void AppendInnerLoop(object ObjectArray)
        {
            if (NumberOfLoops == 0) throw Fail("The outer loop must come first");
            AppendLoop(ObjectArray);
        }
        public void GetLoopAt(int Index, out object Loop)
        {
            if (Index < 0 || Index >= NumberOfLoops) throw Fail("Index out of range");
            Loop = G("LoopRefs" + Index, "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(h => Doc.Find(h)).Where(o => o != null).Cast<object>().ToArray();
        }
        List<double[]> Loop(int i)
        {
            var c = G("Loop" + i, new double[0]);
            return Enumerable.Range(0, c.Length / 3).Select(k => new[] { c[3 * k], c[3 * k + 1], c[3 * k + 2] }).ToList();
        }
        internal override IEnumerable<double[]> Pts() => Enumerable.Range(0, NumberOfLoops).SelectMany(Loop);
        internal override IEnumerable<List<double[]>> Chains() => Enumerable.Range(0, NumberOfLoops).Select(Loop);
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            for (int i = 0; i < NumberOfLoops; i++) P["Loop" + i] = Loop(i).Select(f).SelectMany(p => p).ToArray();
            PatternAngle += rot; PatternScale *= scale;
        }
    }

    public class AcadPViewportClass : AcadEntityClass, AcadPViewport
    {
        public AcadPViewportClass() : base("AcDbViewport", "VIEWPORT") { }
        public object Center { get => Pt("Center"); set => SetPt("Center", value); }
        public double Width { get => G("Width", 0.0); set => P["Width"] = value; }
        public double Height { get => G("Height", 0.0); set => P["Height"] = value; }
        public double CustomScale { get => G("CustomScale", 1.0); set => P["CustomScale"] = value; }
        public double TwistAngle { get => G("TwistAngle", 0.0); set => P["TwistAngle"] = value; }
        public bool ViewportOn { get => G("ViewportOn", false); set => P["ViewportOn"] = value; }
        /// <summary>The model-space point shown in the middle of the viewport.</summary>
        public object ViewCenter { get => Pt("ViewCenter"); set => SetPt("ViewCenter", value); }
        public void Display(bool bStatus) => ViewportOn = bStatus;
        internal override IEnumerable<double[]> Pts()
        {
            var c = Pt("Center"); double w = Width / 2, h = Height / 2;
            return new[] { new[] { c[0] - w, c[1] - h, c[2] }, new[] { c[0] + w, c[1] - h, c[2] }, new[] { c[0] + w, c[1] + h, c[2] }, new[] { c[0] - w, c[1] + h, c[2] } };
        }
        internal override IEnumerable<List<double[]>> Chains() { var l = Pts().ToList(); l.Add(l[0]); yield return l; }
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) { P["Center"] = f(Pt("Center")); Width *= scale; Height *= scale; }
    }

    /// <summary>A table: cells are kept as "Cell.r.c" values with their style as "Style.r.c", "TextHeight.r.c", ….</summary>
    public class AcadTableEntityClass : AcadEntityClass, AcadTable
    {
        public AcadTableEntityClass() : base("AcDbTable", "ACAD_TABLE") { }
        public object InsertionPoint { get => Pt("InsertionPoint"); set => SetPt("InsertionPoint", value); }
        public int Rows => G("Rows", 0);
        public int Columns => G("Columns", 0);
        double[] RowHeights => G("RowHeights", new double[0]);
        double[] ColumnWidths => G("ColumnWidths", new double[0]);
        void Check(int row, int col) { if (row < 0 || row >= Rows || col < 0 || col >= Columns) throw Fail("Cell out of range"); }
        void SetCell(string what, int row, int col, object v) { Check(row, col); P[what + "." + row + "." + col] = v; }
        public object GetCellValue(int row, int col) { Check(row, col); return G<object>("Cell." + row + "." + col); }

        public void SetCellValue(int row, int col, object val) => SetCell("Cell", row, col, val);
        public void SetCellAlignment(int row, int col, int cellAlignment) => SetCell("Alignment", row, col, cellAlignment);
        public void SetCellContentColor(int row, int col, AcadAcCmColor pColor) => SetCell("Color", row, col, pColor.Copy());
        public void SetCellDataType(int row, int col, AcValueDataType dataType, AcValueUnitType unitType) { SetCell("DataType", row, col, (int)dataType); SetCell("UnitType", row, col, (int)unitType); }
        public void SetCellTextHeight(int row, int col, double TextHeight) => SetCell("TextHeight", row, col, TextHeight);
        public void SetCellTextStyle(int row, int col, string bstrName) => SetCell("TextStyle", row, col, bstrName);
        public void SetColumnWidth(int col, double Width) { Check(0, col); var w = ColumnWidths; w[col] = Width; P["ColumnWidths"] = w; }
        public void SetRowHeight(int row, double Height) { Check(row, 0); var h = RowHeights; h[row] = Height; P["RowHeights"] = h; }

        public void DeleteRows(int row, int rows)
        {
            if (rows < 1 || row < 0 || row + rows > Rows) throw Fail("Rows out of range");
            var cells = P.Where(kv => kv.Key.Count(ch => ch == '.') == 2).ToList();
            foreach (var kv in cells) P.Remove(kv.Key);
            foreach (var kv in cells)
            {
                var part = kv.Key.Split('.'); int r = int.Parse(part[1]);
                if (r < row) P[kv.Key] = kv.Value;
                else if (r >= row + rows) P[part[0] + "." + (r - rows) + "." + part[2]] = kv.Value;
            }
            P["RowHeights"] = RowHeights.Where((h, i) => i < row || i >= row + rows).ToArray();
            P["Rows"] = Rows - rows;
        }

        internal override IEnumerable<double[]> Pts()
        {
            var p = Pt("InsertionPoint"); double w = ColumnWidths.Sum(), h = RowHeights.Sum();
            return new[] { p, new[] { p[0] + w, p[1], p[2] }, new[] { p[0] + w, p[1] - h, p[2] }, new[] { p[0], p[1] - h, p[2] } };
        }
        internal override IEnumerable<List<double[]>> Chains() { var l = Pts().ToList(); l.Add(l[0]); yield return l; }
        /// <summary>
        /// rot is ignored, so Rotate only turns the insertion point about the base and the table's
        /// outline stays axis-aligned; AutoCAD turns the table itself.
        /// </summary>
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["InsertionPoint"] = f(Pt("InsertionPoint"));
            P["RowHeights"] = RowHeights.Select(h => h * scale).ToArray(); P["ColumnWidths"] = ColumnWidths.Select(w => w * scale).ToArray();
        }
    }
}
