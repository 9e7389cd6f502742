// Stands in for AutoCAD's/BricsCAD's COM interop: plotting, user prompts (read from the host's command line: Console.In) and selection sets.
using System.Globalization;
using System.IO;
using System.Runtime.InteropServices;

#if BRICSCAD
namespace BricscadApp
#else
namespace Autodesk.AutoCAD.Interop
#endif
{
    /// <summary>Plotting writes a plot file: the plotted layout's settings and its drawing in the stand-in's format.</summary>
    public class AcadPlotClass : AcadPlot
    {
        readonly AcadDocumentClass doc;
        internal AcadPlotClass(AcadDocumentClass doc) { this.doc = doc; }
        string V(string k, string def) => doc.Vars.TryGetValue("PLOT." + k, out var v) ? (string)v : def;
        public bool BatchPlotProgress { get => V("Progress", "False") == "True"; set => doc.Vars["PLOT.Progress"] = value.ToString(); }
        public bool QuietErrorMode { get => V("Quiet", "False") == "True"; set => doc.Vars["PLOT.Quiet"] = value.ToString(); }
        public int NumberOfCopies { get => int.Parse(V("Copies", "1")); set => doc.Vars["PLOT.Copies"] = value.ToString(); }
        public void SetLayoutsToPlot(object layoutList) => doc.Vars["PLOT.Layouts"] = string.Join("\n", ((IEnumerable)layoutList).Cast<object>());
        public void StartBatchMode(int entryCount) => doc.Vars["PLOT.Batch"] = entryCount.ToString();
        IEnumerable<AcadLayoutClass> Layouts()
        {
            var names = V("Layouts", null);
            var list = names == null ? new[] { (AcadLayoutClass)doc.ActiveLayout } : names.Split('\n').Select(n => (AcadLayoutClass)doc.LayoutsTable.Item(n)).ToArray();
            doc.Vars.Remove("PLOT.Layouts");
            return list;
        }
        public bool PlotToFile(string plotFile, object plotConfig = null)
        {
            foreach (var l in Layouts()) Drawing.SavePlot(doc, l, plotFile, plotConfig as string);
            return true;
        }
        public bool PlotToDevice(object plotConfig = null)
        {
            foreach (var l in Layouts())
            {
                string device = plotConfig as string ?? l.ConfigName;
                if (device == "None") throw AcadObjectClass.Fail("No plot device for layout " + l.Name);
                string file = System.IO.Path.Combine(doc.Path == "" ? Directory.GetCurrentDirectory() : doc.Path,
                    System.IO.Path.GetFileNameWithoutExtension(doc.Name) + "-" + l.Name + ".plt");
                Drawing.SavePlot(doc, l, file, device);
            }
            return true;
        }
        public bool DisplayPlotPreview(AcPreviewMode Preview)
        {
            var l = (AcadLayoutClass)doc.ActiveLayout;
            l.GetPaperSize(out double w, out double h);
            Console.WriteLine("Plot preview: layout {0}, {1}, {2} x {3}, {4} objects", l.Name, l.CanonicalMediaName, w, h, ((AcadBlockClass)l.Block).Count);
            return true;
        }
    }

    /// <summary>Prompts: the prompt goes to Console.Out, the answer is a line of Console.In ("x,y[,z]", a handle; an empty line is no answer).</summary>
    public class AcadUtilityClass : AcadUtility
    {
        readonly AcadDocumentClass doc;
        internal AcadUtilityClass(AcadDocumentClass doc) { this.doc = doc; }

        internal static string Ask(object prompt, string def)
        {
            Console.Write((prompt as string) ?? def);
            Console.Out.Flush();
            string answer = Console.In.ReadLine();
            Console.WriteLine();
            if (string.IsNullOrWhiteSpace(answer)) throw new COMExceptionNone();
            return answer.Trim();
        }
        internal static double[] ParsePoint(string s)
        {
            try { return Geo.Point(s); }
            catch (FormatException) { throw AcadObjectClass.Fail("Not a point: " + s); }
        }

        public double AngleFromXAxis(object StartPoint, object EndPoint)
        {
            double[] a = Geo.Point(StartPoint), b = Geo.Point(EndPoint);
            double r = Math.Atan2(b[1] - a[1], b[0] - a[0]);
            return r < 0 ? r + 2 * Math.PI : r;
        }
        public object PolarPoint(object Point, double Angle, double Distance)
        {
            var p = Geo.Point(Point);
            return new[] { p[0] + Distance * Math.Cos(Angle), p[1] + Distance * Math.Sin(Angle), p[2] };
        }
        public object GetPoint(object Point = null, object Prompt = null) => ParsePoint(Ask(Prompt, "Point: "));
        public object GetCorner(object Point, object Prompt = null) => ParsePoint(Ask(Prompt, "Other corner: "));
        public void GetEntity(out object Object, out object PickedPoint, object Prompt = null)
        {
            string h = Ask(Prompt, "Select object: ");
            var e = doc.Find(h) as AcadEntityClass ?? throw AcadObjectClass.Fail("No object with handle " + h);
            Object = e;
            PickedPoint = e.Pts().FirstOrDefault() ?? new double[3];
        }
    }

    /// <summary>What the CAD program throws when the user gives no answer (Enter or Esc).</summary>
    public class COMExceptionNone : COMException
    {
        public COMExceptionNone() : base("User input is empty", unchecked((int)0x80020009)) { }
    }

    public class AcadSelectionSetsClass : AcadSelectionSets
    {
        readonly AcadDocumentClass doc;
        internal AcadSelectionSetsClass(AcadDocumentClass doc) { this.doc = doc; }
        public int Count => doc.Sets.Count;
        public IEnumerator GetEnumerator() => doc.Sets.ToList().GetEnumerator();
        public AcadSelectionSet Add(string Name)
        {
            if (doc.Sets.Any(s => string.Equals(s.Name, Name, StringComparison.OrdinalIgnoreCase))) throw AcadObjectClass.Fail("Duplicate selection set: " + Name);
            var set = new AcadSelectionSetClass(doc, Name);
            doc.Sets.Add(set);
            return set;
        }
        public AcadSelectionSet Item(object Index) => Index is string s
            ? doc.Sets.FirstOrDefault(x => string.Equals(x.Name, s, StringComparison.OrdinalIgnoreCase)) ?? throw AcadObjectClass.Fail("Key not found: " + s)
            : doc.Sets[Convert.ToInt32(Index)];
    }

    public class AcadSelectionSetClass : AcadSelectionSet
    {
        readonly AcadDocumentClass doc;
        internal readonly List<AcadEntityClass> Items = new List<AcadEntityClass>();
        internal AcadSelectionSetClass(AcadDocumentClass doc, string name) { this.doc = doc; Name = name; }
        public string Name { get; }
        public int Count => Items.Count;
        public IEnumerator GetEnumerator() => Items.ToList().GetEnumerator();
        public AcadEntity Item(object Index) => Items[Convert.ToInt32(Index)];
        public void Clear() => Items.Clear();
        public void Delete() { Items.Clear(); doc.Sets.Remove(this); }
        public void AddItems(object pSelSet) { foreach (AcadEntityClass e in (IEnumerable)pSelSet) Take(e); }
        void Take(AcadEntityClass e) { if (!Items.Contains(e)) Items.Add(e); }

        void Take(IEnumerable<AcadEntityClass> from, Func<AcadEntityClass, bool> test, object FilterType, object FilterData)
        {
            var filter = Filter.Make(FilterType, FilterData);
            foreach (var e in from.ToList()) if (test(e) && filter(e)) Take(e);
        }

        /// <summary>Window (0), crossing (1), last (4), all (5); window and crossing look at the current space, all at every layout.</summary>
        public void Select(AcSelect Mode, object Point1 = null, object Point2 = null, object FilterType = null, object FilterData = null)
        {
            int mode = (int)Mode;
            if (mode == 5) { Take(doc.LayoutsTable.Children.OfType<AcadLayoutClass>().SelectMany(l => ((AcadBlockClass)l.Block).Children.OfType<AcadEntityClass>()), e => true, FilterType, FilterData); return; }
            if (mode == 4) { Take(doc.CurrentSpace.Reverse().Take(1), e => true, FilterType, FilterData); return; }
            if (mode != 0 && mode != 1) throw AcadObjectClass.Fail("Selection mode not supported: " + mode);
            double[] a = Geo.Point(Point1), b = Geo.Point(Point2);
            var poly = new List<double[]> { new[] { Math.Min(a[0], b[0]), Math.Min(a[1], b[1]) }, new[] { Math.Max(a[0], b[0]), Math.Min(a[1], b[1]) },
                new[] { Math.Max(a[0], b[0]), Math.Max(a[1], b[1]) }, new[] { Math.Min(a[0], b[0]), Math.Max(a[1], b[1]) } };
            Take(doc.CurrentSpace, e => Filter.InPolygon(e, poly, mode == 1), FilterType, FilterData);
        }

        public void SelectByPolygon(AcSelect Mode, object PointsList, object FilterType = null, object FilterData = null)
        {
            var n = Geo.Numbers(PointsList);
            var poly = Enumerable.Range(0, n.Length / 3).Select(i => new[] { n[3 * i], n[3 * i + 1] }).ToList();
            Take(doc.CurrentSpace, e => Filter.InPolygon(e, poly, Mode == AcSelect.acSelectionSetCrossingPolygon), FilterType, FilterData);
        }

        /// <summary>Picks the topmost entity of the current space whose outline passes the point (within 1% of the view height) or whose closed outline holds it.</summary>
        public void SelectAtPoint(object Point, object FilterType = null, object FilterData = null)
        {
            var p = Geo.Point(Point);
            double tol = Convert.ToDouble(doc.GetVariable("VIEWSIZE")) / 100;
            var filter = Filter.Make(FilterType, FilterData);
            var hit = doc.CurrentSpace.Reverse().FirstOrDefault(e => filter(e) && Filter.Near(e, p, tol));
            if (hit != null) Take(hit);
        }

        /// <summary>Asks for handles (separated by blanks) or two corners "x,y x,y" (a window) on the command line; an empty line selects nothing.</summary>
        public void SelectOnScreen(object FilterType = null, object FilterData = null)
        {
            string answer;
            try { answer = AcadUtilityClass.Ask(null, "Select objects: "); } catch (COMExceptionNone) { return; }
            var parts = answer.Split(new[] { ' ', ';' }, StringSplitOptions.RemoveEmptyEntries);
            if (parts.Length == 2 && parts.All(t => t.Contains(",")))
            {
                Select(0, AcadUtilityClass.ParsePoint(parts[0]), AcadUtilityClass.ParsePoint(parts[1]), FilterType, FilterData);
                return;
            }
            Take(parts.Select(h => doc.Find(h) as AcadEntityClass ?? throw AcadObjectClass.Fail("No object with handle " + h)), e => true, FilterType, FilterData);
        }
    }

    /// <summary>Selection filters: pairs of DXF group codes and values (0 type, 2 block name, 8 layer, 410 layout, 67 space, 62 colour, 6 line type, 7 text style, 1001 xdata application, -4 &lt;OR/&lt;AND/&lt;NOT groups).</summary>
    internal static class Filter
    {
        internal static Func<AcadEntityClass, bool> Make(object types, object values)
        {
            if (types == null || values == null || types is System.Reflection.Missing) return e => true;
            var t = ((IEnumerable)types).Cast<object>().Select(Convert.ToInt32).ToArray();
            var v = ((IEnumerable)values).Cast<object>().ToArray();
            int i = 0;
            var all = Group(t, v, ref i, "AND");
            return all;
        }

        static Func<AcadEntityClass, bool> Group(int[] t, object[] v, ref int i, string op)
        {
            var tests = new List<Func<AcadEntityClass, bool>>();
            while (i < t.Length)
            {
                int code = t[i]; object val = v[i]; i++;
                if (code == -4)
                {
                    string s = Convert.ToString(val).Trim().ToUpperInvariant();
                    if (s.StartsWith("<")) tests.Add(Group(t, v, ref i, s.Substring(1)));
                    else break;
                    continue;
                }
                tests.Add(e => Test(e, code, val));
            }
            switch (op)
            {
                case "OR": return e => tests.Any(f => f(e));
                case "NOT": return e => !tests.All(f => f(e));
                case "XOR": return e => tests.Count(f => f(e)) == 1;
                default: return e => tests.All(f => f(e));
            }
        }

        static bool Test(AcadEntityClass e, int code, object val)
        {
            string s = Convert.ToString(val, CultureInfo.InvariantCulture);
            var layout = (e.Owner as AcadBlockClass)?.Layout;
            switch (code)
            {
                case 0: return Geo.Like(e.DxfName, s);
                case 2: return e is AcadBlockReferenceClass r && Geo.Like(r.Name, s);
                case 8: return Geo.Like(e.Layer, s);
                case 6: return Geo.Like(e.Linetype, s);
                case 7: return Geo.Like(e.G("StyleName", ""), s);
                case 62: return (int)e.Color == Convert.ToInt32(val);
                case 67: return (layout != null && !layout.ModelType ? 1 : 0) == Convert.ToInt32(val);
                case 410: return layout != null && Geo.Like(layout.Name, s);
                case 1001: return e.HasXDataApp(s);
                default: return e.XData.Any(kv => kv.Key == code && Geo.Like(Convert.ToString(kv.Value, CultureInfo.InvariantCulture), s));
            }
        }

        /// <summary>Window: every outline point inside; crossing: any point inside or an edge crossing the polygon.</summary>
        internal static bool InPolygon(AcadEntityClass e, List<double[]> poly, bool crossing)
        {
            var pts = e.Pts().ToList();
            if (pts.Count == 0) return false;
            if (!crossing) return pts.All(p => Geo.InPolygon(p, poly));
            if (pts.Any(p => Geo.InPolygon(p, poly))) return true;
            var ring = poly.Select(p => new[] { p[0], p[1], 0.0 }).ToList(); ring.Add(ring[0]);
            foreach (var c in e.Chains())
                for (int i = 0; i + 1 < c.Count; i++) for (int j = 0; j + 1 < ring.Count; j++)
                    if (Geo.Cross(c[i], c[i + 1], ring[j], ring[j + 1]) != null) return true;
            return Geo.InPolygon(ring[0], e.Chains().FirstOrDefault() ?? new List<double[]>());
        }

        internal static bool Near(AcadEntityClass e, double[] p, double tol)
        {
            foreach (var c in e.Chains())
            {
                if (c.Count == 1 && Geo.Dist(c[0], p) <= tol) return true;
                for (int i = 0; i + 1 < c.Count; i++)
                {
                    double[] a = c[i], b = c[i + 1];
                    double dx = b[0] - a[0], dy = b[1] - a[1], len = dx * dx + dy * dy;
                    double t = len == 0 ? 0 : Math.Max(0, Math.Min(1, ((p[0] - a[0]) * dx + (p[1] - a[1]) * dy) / len));
                    if (Geo.Dist(new[] { a[0] + t * dx, a[1] + t * dy }, p) <= tol) return true;
                }
                if (c.Count > 2 && Geo.Dist(c[0], c[c.Count - 1]) < 1e-9 && Geo.InPolygon(p, c)) return true;
            }
            return false;
        }
    }
}
