// Stands in for AutoCAD's/BricsCAD's COM interop: the stand-in's own plain text drawing file (save, open, plot files).
using System.Globalization;
using System.IO;
using System.Text;

namespace Autodesk.AutoCAD.Interop.Common
{
    /// <summary>
    /// One line per item, fields separated by tabs:
    /// VAR name value · INFO key value · OBJ handle kind owner key=value… · XDATA handle code=value… · XREC handle code=value….
    /// A value is typed by its prefix: s: text, d: double, i: integer, h: short, b: 0/1, p: numbers (points, coordinates), c: colour, n: nothing.
    /// </summary>
    internal static class Drawing
    {
        const string Header = "PMCAD-DRAWING 1";

        internal static AcadObjectClass Create(string kind)
        {
            switch (kind)
            {
                case "Block": return new AcadBlockClass();
                case "ModelSpace": return new AcadModelSpaceClass();
                case "PaperSpace": return new AcadPaperSpaceClass();
                case "AcDbLayout": return new AcadLayoutClass();
                case "AcDbPlotSettings": return new AcadPlotConfigurationClass();
                case "AcDbLayerTableRecord": return new AcadLayerClass();
                case "AcDbLinetypeTableRecord": return new AcadLineTypeClass();
                case "AcDbTextStyleTableRecord": return new AcadTextStyleClass();
                case "AcDbViewportTableRecord": return new AcadViewportClass();
                case "AcDbDictionary": return new AcadDictionaryClass();
                case "AcDbXrecord": return new AcadXRecordClass();
                case "AcDbSortentsTable": return new AcadSortentsTableClass();
                case "AcDbLine": return new AcadLineClass();
                case "AcDbCircle": return new AcadCircleClass();
                case "AcDbArc": return new AcadArcClass();
                case "AcDbPoint": return new AcadPointClass();
                case "AcDbPolyline": return new AcadLWPolylineClass();
                case "AcDbMline": return new AcadMLineClass();
                case "AcDbText": return new AcadTextClass();
                case "AcDbMText": return new AcadMTextClass();
                case "AcDbAttributeDefinition": return new AcadAttributeClass();
                case "AcDbAttribute": return new AcadAttributeReferenceClass();
                case "AcDbBlockReference": return new AcadBlockReferenceClass();
                case "AcDbHatch": return new AcadHatchClass();
                case "AcDbViewport": return new AcadPViewportClass();
                case "AcDbTable": return new AcadTableEntityClass();
                default: throw AcadObjectClass.Fail("Unknown object type: " + kind);
            }
        }

        static string Esc(string s) => s.Replace("\\", "\\\\").Replace("\t", "\\t").Replace("\n", "\\n").Replace("\r", "\\r");
        static string Unesc(string s)
        {
            var b = new StringBuilder();
            for (int i = 0; i < s.Length; i++)
            {
                if (s[i] != '\\' || i + 1 == s.Length) { b.Append(s[i]); continue; }
                char c = s[++i];
                b.Append(c == 't' ? '\t' : c == 'n' ? '\n' : c == 'r' ? '\r' : c);
            }
            return b.ToString();
        }

        static string Enc(object v)
        {
            var ci = CultureInfo.InvariantCulture;
            switch (v)
            {
                case null: return "n:";
                case string s: return "s:" + Esc(s);
                case double d: return "d:" + Geo.Num(d);
                case float f: return "d:" + Geo.Num(f);
                case short h: return "h:" + h.ToString(ci);
                case int i: return "i:" + i.ToString(ci);
                case bool b: return b ? "b:1" : "b:0";
                case double[] p: return "p:" + string.Join(",", p.Select(Geo.Num));
                case AcadAcCmColor c: return "c:" + c;
                case IEnumerable e: return "p:" + string.Join(",", Geo.Numbers(e).Select(Geo.Num));
                default: return "s:" + Esc(Convert.ToString(v, ci));
            }
        }

        static object Dec(string s)
        {
            var ci = CultureInfo.InvariantCulture;
            string v = s.Substring(2);
            switch (s[0])
            {
                case 's': return Unesc(v);
                case 'd': return double.Parse(v, ci);
                case 'h': return short.Parse(v, ci);
                case 'i': return int.Parse(v, ci);
                case 'b': return v == "1";
                case 'p': return v == "" ? new double[0] : v.Split(',').Select(x => double.Parse(x, ci)).ToArray();
                case 'c': return AcadAcCmColor.Parse(v);
                default: return null;
            }
        }

        static string Pairs(IEnumerable<KeyValuePair<short, object>> data) => string.Join("\t", data.Select(kv => kv.Key + "=" + Enc(kv.Value)));

        static void Write(TextWriter w, AcadObjectClass o, string owner)
        {
            w.WriteLine(string.Join("\t", new[] { "OBJ", o.Handle, o.Kind, owner }.Concat(o.P.Select(kv => kv.Key + "=" + Enc(kv.Value)))));
            if (o.XData.Count > 0) w.WriteLine("XDATA\t" + o.Handle + "\t" + Pairs(o.XData));
            if (o is AcadXRecordClass x && x.Data.Count > 0) w.WriteLine("XREC\t" + o.Handle + "\t" + Pairs(x.Data));
            foreach (var c in o.Children) Write(w, c, o.Handle);
            if (o.ExtDict != null) Write(w, o.ExtDict, o.Handle);
        }

        /// <summary>Saves the drawing, or only the given entities (as the model space of a new drawing, as WBLOCK does).</summary>
        internal static void Save(AcadDocumentClass doc, string file, IEnumerable<AcadEntityClass> only)
        {
            if (only != null)
            {
                var part = new AcadDocumentClass(doc.App, Path.GetFileName(file));
                foreach (var b in doc.BlocksTable.Children.OfType<AcadBlockClass>().Where(b => !b.IsLayout)) part.Register(b.Clone(), part.BlocksTable, true);
                foreach (var l in doc.LayersTable.Children.OfType<AcadLayerClass>().Where(l => l.Name != "0")) part.Register(l.Clone(), part.LayersTable, true);
                foreach (var e in only) part.Register(e.Clone(), (AcadBlockClass)part.ModelSpace, true);
                doc = part;
            }
            // The drawing is written as UTF-8 text without a byte order mark, in the line format
            // described above; AutoCAD's SaveAs writes a DWG or DXF file instead.
            using (var w = new StreamWriter(file, false, new UTF8Encoding(false)))
            {
                w.WriteLine(Header);
                foreach (var kv in doc.Vars.Where(kv => !kv.Key.StartsWith("PLOT.")).Concat(new[] { new KeyValuePair<string, object>("CTAB", doc.ActiveLayout.Name) }))
                    w.WriteLine("VAR\t" + kv.Key + "\t" + Enc(kv.Value));
                foreach (var kv in doc.Info.Custom) w.WriteLine("INFO\t" + Esc(kv.Key) + "\t" + Esc(kv.Value));
                foreach (var t in doc.Children) Write(w, t, "0");
            }
        }

        /// <summary>Reads a drawing file into a new document (which holds the standard objects under the same handles).</summary>
        internal static void Load(AcadDocumentClass doc, string file)
        {
            var lines = File.ReadAllLines(file);
            if (lines.Length == 0 || lines[0] != Header) throw AcadObjectClass.Fail("Not a drawing file of the stand-in: " + file);
            var seen = new HashSet<AcadObjectClass>();
            string ctab = null;
            foreach (var line in lines.Skip(1))
            {
                var f = line.Split('\t');
                switch (f[0])
                {
                    case "VAR": if (f[1] == "CTAB") ctab = (string)Dec(f[2]); else doc.Vars[f[1]] = Dec(f[2]); break;
                    case "INFO": doc.Info.Custom.Add(new KeyValuePair<string, string>(Unesc(f[1]), Unesc(f[2]))); break;
                    case "OBJ":
                        var o = doc.Find(f[1]);
                        if (o == null)
                        {
                            o = Create(f[2]);
                            o.Id = int.Parse(f[1], NumberStyles.HexNumber);
                            var owner = f[3] == "0" ? doc : doc.Find(f[3]) ?? throw AcadObjectClass.Fail("Owner " + f[3] + " not found, line: " + line);
                            bool ext = f.Skip(4).Contains("Ext=b:1");
                            doc.Register(o, owner, !ext);
                            if (ext) owner.ExtDict = (AcadDictionaryClass)o;
                        }
                        o.P.Clear();
                        foreach (var kv in f.Skip(4)) { int i = kv.IndexOf('='); o.P[kv.Substring(0, i)] = Dec(kv.Substring(i + 1)); }
                        seen.Add(o);
                        doc.NextId = Math.Max(doc.NextId, o.Id + 1);
                        break;
                    case "XDATA":
                    case "XREC":
                        var target = doc.Find(f[1]);
                        var list = f[0] == "XDATA" ? target.XData : ((AcadXRecordClass)target).Data;
                        foreach (var kv in f.Skip(2)) { int i = kv.IndexOf('='); list.Add(new KeyValuePair<short, object>(short.Parse(kv.Substring(0, i)), Dec(kv.Substring(i + 1)))); }
                        break;
                }
            }
            // Standard objects missing from a table that the file lists are removed (a hand-written file may list none).
            var listed = new HashSet<AcadObjectClass>(seen.Select(o => o.Owner));
            foreach (var o in doc.All.Where(o => !seen.Contains(o) && listed.Contains(o.Owner) && o.Owner.Owner is AcadDocumentClass).ToList()) o.Delete();
            if (ctab != null) doc.ActiveLayout = doc.LayoutsTable.Item(ctab);
        }

        /// <summary>A plot file: the layout's plot settings, then its objects.</summary>
        internal static void SavePlot(AcadDocumentClass doc, AcadLayoutClass layout, string file, string device)
        {
            layout.GetPaperSize(out double w, out double h);
            layout.GetCustomScale(out double num, out double den);
            using (var wr = new StreamWriter(file, false, new UTF8Encoding(false)))
            {
                // The plot file is text that lists the layout's plot settings and then its
                // objects, with no rendering; AutoCAD sends the plot to the configured device or
                // writes that device's output to the file.
                wr.WriteLine("PMCAD-PLOT 1");
                wr.WriteLine("LAYOUT\t" + layout.Name + "\tDEVICE\t" + (device ?? layout.ConfigName) + "\tMEDIA\t" + layout.CanonicalMediaName +
                    "\tSIZE\t" + Geo.Num(w) + "x" + Geo.Num(h) + "\tSCALE\t" + Geo.Num(num) + ":" + Geo.Num(den) + "\tSTYLESHEET\t" + layout.StyleSheet + "\tCOPIES\t" + new AcadPlotClass(doc).NumberOfCopies);
                foreach (var e in ((AcadBlockClass)layout.Block).Children) Write(wr, e, layout.Block.Handle);
            }
        }
    }
}
