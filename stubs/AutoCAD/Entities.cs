// Stands in for AutoCAD's/BricsCAD's COM interop: the entities of a drawing with their geometry.
using System.Globalization;

namespace Autodesk.AutoCAD.Interop.Common
{
    /// <summary>Colour as the CAD program keeps it: by layer, by block, an index colour or RGB.</summary>
    public class AcadAcCmColor
    {
        public AcColorMethod ColorMethod { get; set; } = AcColorMethod.acColorMethodByLayer;
        int index = 256;
        public int Red { get; private set; }
        public int Green { get; private set; }
        public int Blue { get; private set; }
        public int ColorIndex
        {
            get => ColorMethod == AcColorMethod.acColorMethodByLayer ? 256 : ColorMethod == AcColorMethod.acColorMethodByBlock ? 0 : index;
            set { index = value; ColorMethod = value == 256 ? AcColorMethod.acColorMethodByLayer : value == 0 ? AcColorMethod.acColorMethodByBlock : AcColorMethod.acColorMethodByACI; }
        }
        public void SetRGB(int Red, int Green, int Blue) { this.Red = Red; this.Green = Green; this.Blue = Blue; ColorMethod = AcColorMethod.acColorMethodByRGB; }
        internal AcadAcCmColor Copy() => (AcadAcCmColor)MemberwiseClone();
        public override string ToString() => string.Join(",", (int)ColorMethod, index, Red, Green, Blue);
        internal static AcadAcCmColor Parse(string s)
        {
            var n = s.Split(',').Select(int.Parse).ToArray();
            return new AcadAcCmColor { ColorMethod = (AcColorMethod)n[0], index = n[1], Red = n[2], Green = n[3], Blue = n[4] };
        }
    }

    public class AcadEntityClass : AcadObjectClass, AcadEntity
    {
        internal readonly string DxfName;
        internal AcadEntityClass(string kind, string dxf) : base(kind) { DxfName = dxf; }

        public string EntityName => Kind;
        public string Layer
        {
            get => G("Layer", "0");
            set => P["Layer"] = ((AcadLayerClass)Doc.LayersTable.Find(value) ?? throw Fail("Layer not found: " + value)).Name;
        }
        public string Linetype { get => G("Linetype", "ByLayer"); set => P["Linetype"] = value; }
        public double LinetypeScale { get => G("LinetypeScale", 1.0); set => P["LinetypeScale"] = value; }
        public int Lineweight { get => G("Lineweight", -1); set => P["Lineweight"] = value; }
        public string Material { get => G("Material", "ByLayer"); set => P["Material"] = value; }
        public string PlotStyleName { get => G("PlotStyleName", "ByLayer"); set => P["PlotStyleName"] = value; }
        public bool Visible { get => G("Visible", true); set => P["Visible"] = value; }
        public string EntityTransparency { get => G("EntityTransparency", "ByLayer"); set => P["EntityTransparency"] = value; }
        public AcadAcCmColor TrueColor { get => G("TrueColor", new AcadAcCmColor()).Copy(); set => P["TrueColor"] = value.Copy(); }
        public ACAD_COLOR Color
        {
            get => (ACAD_COLOR)TrueColor.ColorIndex;
            set => P["TrueColor"] = new AcadAcCmColor { ColorIndex = (int)value };
        }
        public bool Highlighted => G("Highlighted", false);
        /// <summary>
        /// Highlight only stores the flag here, while AutoCAD also shows the entity highlighted in
        /// the drawing window.
        /// </summary>
        public void Highlight(bool HighlightFlag) => P["Highlighted"] = HighlightFlag;
        /// <summary>
        /// Update has an empty body in this stub; in AutoCAD it regenerates the entity so that its
        /// changes show on screen.
        /// </summary>
        public void Update() { }

        /// <summary>Characteristic points (outline) of the entity in its block's coordinates.</summary>
        internal virtual IEnumerable<double[]> Pts() => new double[0][];
        /// <summary>Outline as point chains for intersections.</summary>
        internal virtual IEnumerable<List<double[]>> Chains() { yield return Pts().ToList(); }
        /// <summary>Maps every point with f; rot and scale are the rotation angle and factor that go with it.</summary>
        internal virtual void Transform(Func<double[], double[]> f, double rot, double scale) { }

        public object Copy()
        {
            var c = (AcadEntityClass)Clone();
            Doc.Register(c, Owner, true);
            return c;
        }

        public void Move(object FromPoint, object ToPoint)
        {
            double[] a = Geo.Point(FromPoint), b = Geo.Point(ToPoint);
            Transform(p => new[] { p[0] + b[0] - a[0], p[1] + b[1] - a[1], p[2] + b[2] - a[2] }, 0, 1);
        }

        public void Rotate(object BasePoint, double RotationAngle)
        {
            var c = Geo.Point(BasePoint);
            Transform(p => Geo.Rotate(p, c, RotationAngle), RotationAngle, 1);
        }

        public void ScaleEntity(object BasePoint, double ScaleFactor)
        {
            var c = Geo.Point(BasePoint);
            Transform(p => new[] { c[0] + (p[0] - c[0]) * ScaleFactor, c[1] + (p[1] - c[1]) * ScaleFactor, c[2] + (p[2] - c[2]) * ScaleFactor }, 0, ScaleFactor);
        }

        /// <summary>
        /// The box is taken from the extremes of Pts(), so text and multiline text get an estimated
        /// box (0.8 × height per character) instead of AutoCAD's extents from the font's glyphs; an
        /// entity with no points throws here.
        /// </summary>
        public void GetBoundingBox(out object MinPoint, out object MaxPoint)
        {
            var pts = Pts().ToList();
            if (pts.Count == 0) throw Fail("No extents");
            MinPoint = new[] { pts.Min(p => p[0]), pts.Min(p => p[1]), pts.Min(p => p[2]) };
            MaxPoint = new[] { pts.Max(p => p[0]), pts.Max(p => p[1]), pts.Max(p => p[2]) };
        }

        /// <summary>
        /// The option argument is ignored and only the segments of Chains() are crossed, so neither
        /// entity is ever extended, unlike AutoCAD, which extends one or both for the extend
        /// options; curves take part only as their point chains.
        /// </summary>
        public object IntersectWith(object IntersectObject, AcExtendOption option)
        {
            var other = (AcadEntityClass)IntersectObject;
            var found = new List<double>();
            foreach (var a in Chains()) foreach (var b in other.Chains())
                for (int i = 0; i + 1 < a.Count; i++) for (int j = 0; j + 1 < b.Count; j++)
                {
                    var x = Geo.Cross(a[i], a[i + 1], b[j], b[j + 1]);
                    if (x == null) continue;
                    bool seen = false;
                    for (int k = 0; k < found.Count; k += 3) if (Math.Abs(found[k] - x[0]) < 1e-9 && Math.Abs(found[k + 1] - x[1]) < 1e-9) seen = true;
                    if (!seen) found.AddRange(x);
                }
            return found.ToArray();
        }
    }

    public class AcadLineClass : AcadEntityClass, AcadLine
    {
        public AcadLineClass() : base("AcDbLine", "LINE") { }
        public object StartPoint { get => Pt("StartPoint"); set => SetPt("StartPoint", value); }
        public object EndPoint { get => Pt("EndPoint"); set => SetPt("EndPoint", value); }
        internal override IEnumerable<double[]> Pts() => new[] { Pt("StartPoint"), Pt("EndPoint") };
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) { P["StartPoint"] = f(Pt("StartPoint")); P["EndPoint"] = f(Pt("EndPoint")); }
    }

    public class AcadCircleClass : AcadEntityClass, AcadCircle
    {
        public AcadCircleClass() : base("AcDbCircle", "CIRCLE") { }
        public object Center { get => Pt("Center"); set => SetPt("Center", value); }
        public double Radius { get => G("Radius", 0.0); set => P["Radius"] = value; }
        internal override IEnumerable<double[]> Pts() => Geo.ArcPoints(Pt("Center"), Radius, Radius, 0, 0, 2 * Math.PI);
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) { P["Center"] = f(Pt("Center")); Radius *= scale; }
    }

    /// <summary>An arc (from a drawing file; the callers add none): counter-clockwise from StartAngle to EndAngle.</summary>
    public class AcadArcClass : AcadEntityClass, AcadArc
    {
        public AcadArcClass() : base("AcDbArc", "ARC") { }
        public object Center { get => Pt("Center"); set => SetPt("Center", value); }
        public double Radius { get => G("Radius", 0.0); set => P["Radius"] = value; }
        public double StartAngle { get => G("StartAngle", 0.0); set => P["StartAngle"] = value; }
        public double EndAngle { get => G("EndAngle", 0.0); set => P["EndAngle"] = value; }
        public object StartPoint => Geo.Rotate(new[] { Pt("Center")[0] + Radius, Pt("Center")[1], Pt("Center")[2] }, Pt("Center"), StartAngle);
        public object EndPoint => Geo.Rotate(new[] { Pt("Center")[0] + Radius, Pt("Center")[1], Pt("Center")[2] }, Pt("Center"), EndAngle);
        internal override IEnumerable<double[]> Pts() => Geo.ArcPoints(Pt("Center"), Radius, Radius, 0, StartAngle, EndAngle);
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["Center"] = f(Pt("Center")); Radius *= scale; StartAngle += rot; EndAngle += rot;
        }
    }

    public class AcadPointClass : AcadEntityClass, AcadPoint
    {
        public AcadPointClass() : base("AcDbPoint", "POINT") { }
        public object Coordinates { get => Pt("Coordinates"); set => SetPt("Coordinates", value); }
        internal override IEnumerable<double[]> Pts() => new[] { Pt("Coordinates") };
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) => P["Coordinates"] = f(Pt("Coordinates"));
    }

    /// <summary>Entities whose shape is a vertex list (dim = 2 for light-weight polylines, 3 for multilines).</summary>
    public class AcadVertexEntityClass : AcadEntityClass
    {
        readonly int dim;
        internal AcadVertexEntityClass(string kind, string dxf, int dim) : base(kind, dxf) { this.dim = dim; }
        public object Coordinates { get => G("Coordinates", new double[0]).Clone(); set => P["Coordinates"] = Geo.Numbers(value); }
        public bool Closed { get => G("Closed", false); set => P["Closed"] = value; }
        internal List<double[]> Vertices()
        {
            var c = G("Coordinates", new double[0]);
            var l = new List<double[]>();
            for (int i = 0; i + dim - 1 < c.Length; i += dim) l.Add(new[] { c[i], c[i + 1], dim == 3 ? c[i + 2] : 0 });
            return l;
        }
        internal override IEnumerable<double[]> Pts() => Vertices();
        internal override IEnumerable<List<double[]>> Chains()
        {
            var v = Vertices();
            if (Closed && v.Count > 2) v.Add(v[0]);
            yield return v;
        }
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["Coordinates"] = Vertices().Select(f).SelectMany(p => dim == 3 ? p : new[] { p[0], p[1] }).ToArray();
        }
    }

    public class AcadLWPolylineClass : AcadVertexEntityClass, AcadLWPolyline
    {
        public AcadLWPolylineClass() : base("AcDbPolyline", "LWPOLYLINE", 2) { }
        public double ConstantWidth { get => G("ConstantWidth", 0.0); set => P["ConstantWidth"] = value; }
        /// <summary>
        /// The area is a shoelace sum over straight edges, closing back to the first vertex; this
        /// stub keeps no bulges, while AutoCAD's area also follows arc segments.
        /// </summary>
        public double Area
        {
            get
            {
                var v = Vertices(); double a = 0;
                for (int i = 0; i < v.Count; i++) { var p = v[i]; var q = v[(i + 1) % v.Count]; a += p[0] * q[1] - q[0] * p[1]; }
                return Math.Abs(a) / 2;
            }
        }
        /// <summary>
        /// Both ends of every segment get ConstantWidth; AutoCAD returns each segment's own start
        /// and end width.
        /// </summary>
        public void GetWidth(int Index, out double StartWidth, out double EndWidth)
        {
            if (Index < 0 || Index >= Vertices().Count) throw Fail("Index out of range");
            StartWidth = EndWidth = ConstantWidth;
        }
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) { base.Transform(f, rot, scale); ConstantWidth *= scale; }
    }

    public class AcadMLineClass : AcadVertexEntityClass, AcadMLine
    {
        public AcadMLineClass() : base("AcDbMline", "MLINE", 3) { }
        public double MLineScale { get => G("MLineScale", 1.0); set => P["MLineScale"] = value; }
        public string StyleName => G("StyleName", "STANDARD");
        internal override void Transform(Func<double[], double[]> f, double rot, double scale) { base.Transform(f, rot, scale); MLineScale *= scale; }
    }

    public class AcadTextClass : AcadEntityClass, AcadText
    {
        public AcadTextClass() : this("AcDbText", "TEXT") { }
        internal AcadTextClass(string kind, string dxf) : base(kind, dxf) { }
        public AcAlignment Alignment { get => (AcAlignment)G("Alignment", 0); set => P["Alignment"] = (int)value; }
        public double Height { get => G("Height", 2.5); set => P["Height"] = value; }
        public object InsertionPoint { get => Pt("InsertionPoint"); set => SetPt("InsertionPoint", value); }
        public object TextAlignmentPoint { get => Pt("TextAlignmentPoint"); set => SetPt("TextAlignmentPoint", value); }
        public double Rotation { get => G("Rotation", 0.0); set => P["Rotation"] = value; }
        public string StyleName { get => G("StyleName", "Standard"); set => P["StyleName"] = value; }
        public string TextString { get => G("TextString", ""); set => P["TextString"] = value; }
        internal override IEnumerable<double[]> Pts() => TextBox(Pt((int)Alignment == 0 ? "InsertionPoint" : "TextAlignmentPoint"), TextString, Height, Rotation, (int)Alignment);

        /// <summary>Corners of a text's box: width taken as 0.8 × height per character, placed by the alignment (TL..BR = 6..14, 0 = left baseline).</summary>
        internal static IEnumerable<double[]> TextBox(double[] at, string text, double h, double rot, int align)
        {
            double w = Math.Max(1, (text ?? "").Length) * h * 0.8;
            int col = align >= 6 ? (align - 6) % 3 : 0, row = align >= 6 ? (align - 6) / 3 : 2;
            double x0 = at[0] - col * w / 2, y0 = at[1] - (2 - row) * h / 2;
            return new[] { new[] { x0, y0, at[2] }, new[] { x0 + w, y0, at[2] }, new[] { x0 + w, y0 + h, at[2] }, new[] { x0, y0 + h, at[2] } }
                .Select(p => Geo.Rotate(p, at, rot));
        }
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["InsertionPoint"] = f(Pt("InsertionPoint")); P["TextAlignmentPoint"] = f(Pt("TextAlignmentPoint"));
            Rotation += rot; Height *= scale;
        }
    }

    /// <summary>Attribute definition (in a block) and attribute (on a block reference) in one class.</summary>
    public class AcadAttributeClass : AcadTextClass, AcadAttribute, AcadAttributeReference
    {
        public AcadAttributeClass() : this("AcDbAttributeDefinition", "ATTDEF") { }
        internal AcadAttributeClass(string kind, string dxf) : base(kind, dxf) { }
        public bool Constant { get => G("Constant", false); set => P["Constant"] = value; }
        public bool Invisible { get => G("Invisible", false); set => P["Invisible"] = value; }
        public bool LockPosition { get => G("LockPosition", false); set => P["LockPosition"] = value; }
        public bool MTextAttribute { get => G("MTextAttribute", false); set => P["MTextAttribute"] = value; }
        public double MTextBoundaryWidth { get => G("MTextBoundaryWidth", 0.0); set => P["MTextBoundaryWidth"] = value; }
        public bool Preset { get => G("Preset", false); set => P["Preset"] = value; }
        public bool Verify { get => G("Verify", false); set => P["Verify"] = value; }
        public string PromptString { get => G("PromptString", ""); set => P["PromptString"] = value; }
        public string TagString { get => G("TagString", ""); set => P["TagString"] = value.ToUpperInvariant(); }
    }

    public class AcadAttributeReferenceClass : AcadAttributeClass
    {
        public AcadAttributeReferenceClass() : base("AcDbAttribute", "ATTRIB") { }
    }

    public class AcadMTextClass : AcadEntityClass, AcadMText
    {
        public AcadMTextClass() : base("AcDbMText", "MTEXT") { }
        public AcAttachmentPoint AttachmentPoint { get => (AcAttachmentPoint)G("AttachmentPoint", 1); set => P["AttachmentPoint"] = (int)value; }
        public double Height { get => G("Height", 2.5); set => P["Height"] = value; }
        public object InsertionPoint { get => Pt("InsertionPoint"); set => SetPt("InsertionPoint", value); }
        public double Rotation { get => G("Rotation", 0.0); set => P["Rotation"] = value; }
        public string StyleName { get => G("StyleName", "Standard"); set => P["StyleName"] = value; }
        public string TextString { get => G("TextString", ""); set => P["TextString"] = value; }
        public double Width { get => G("Width", 0.0); set => P["Width"] = value; }
        internal override IEnumerable<double[]> Pts()
        {
            var at = Pt("InsertionPoint");
            int a = (int)AttachmentPoint - 1, col = a % 3, row = a / 3;
            int lines = TextString.Split(new[] { "\\P", "\n" }, StringSplitOptions.None).Length;
            double w = Width > 0 ? Width : TextString.Length * Height * 0.8, h = lines * Height * 1.5;
            double x0 = at[0] - col * w / 2, y1 = at[1] + row * h / 2;
            return new[] { new[] { x0, y1 - h, at[2] }, new[] { x0 + w, y1 - h, at[2] }, new[] { x0 + w, y1, at[2] }, new[] { x0, y1, at[2] } }
                .Select(p => Geo.Rotate(p, at, Rotation));
        }
        internal override void Transform(Func<double[], double[]> f, double rot, double scale)
        {
            P["InsertionPoint"] = f(Pt("InsertionPoint")); Rotation += rot; Height *= scale; Width *= scale;
        }
    }
}
