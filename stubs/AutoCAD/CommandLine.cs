// Stands in for AutoCAD's/BricsCAD's COM interop: the commands that SendCommand runs. Input the string lacks is read from Console.In.
using System.Globalization;

namespace Autodesk.AutoCAD.Interop.Common
{
    internal static class CommandLine
    {
        internal static void Run(AcadDocumentClass doc, string command)
        {
            // Each return ends an answer; text after the last return is taken as one more answer.
            var parts = command.Replace("\n", "\r").Split('\r').ToList();
            if (parts[parts.Count - 1] == "") parts.RemoveAt(parts.Count - 1);
            var tokens = new Queue<string>(parts);
            Func<string, string> next = prompt =>
            {
                if (tokens.Count > 0) return tokens.Dequeue().Trim();
                Console.Write(prompt);
                return (Console.In.ReadLine() ?? "").Trim();
            };
            while (tokens.Count > 0)
            {
                string name = tokens.Dequeue().Trim();
                if (name == "") continue;
                Console.WriteLine("Command: " + name);
                string cmd = name.TrimStart('_', '.', '-').ToUpperInvariant();
                switch (cmd)
                {
                    case "LAYOUT": Layout(doc, next); break;
                    // MENULOAD reads the menu file name as an answer here, where AutoCAD opens a
                    // dialog box.
                    case "MENULOAD": doc.App.MenuGroups.Load(next("Menu file: ").Trim('"')); break;
                    case "VPLAYER": VpLayer(doc, next); break;
                    case "ROTATE": Rotate(doc, next); break;
                    // This only prints the device names, where AutoCAD opens the Plotters folder
                    // in a window.
                    case "PLOTTERMANAGER": Console.WriteLine("Plotters: " + string.Join(", ", Devices.Names)); break;
                    default:
                        if (doc.GetVariable(cmd) == null && !doc.App.IsAppVariable(cmd)) { Console.WriteLine("Unknown command \"" + name + "\"."); break; }
                        string value = next("Enter new value for " + cmd + ": ");
                        if (value != "") doc.SetVariable(cmd, value.Trim('"'));
                        break;
                }
            }
        }

        static string Option(string token) => token.TrimStart('_').ToUpperInvariant();

        static void Layout(AcadDocumentClass doc, Func<string, string> next)
        {
            // Only New, Template, Delete and Set are handled; AutoCAD's Copy, Rename, SAveas and ?
            // options throw here.
            string opt = Option(next("Layout option [New/Template/Delete/Set]: "));
            if (opt == "S" || opt == "SET") { string n = next("Layout to make current: "); if (n != "") doc.ActiveLayout = doc.LayoutsTable.Item(n); }
            else if (opt == "N" || opt == "NEW") doc.LayoutsTable.Add(next("Name of new layout: "));
            else if (opt == "D" || opt == "DELETE") ((AcadObjectClass)doc.LayoutsTable.Item(next("Layout to delete: "))).Delete();
            else if (opt == "T" || opt == "TEMPLATE")
            {
                string file = next("Template file: ").Trim('"');
                var src = new AcadDocumentClass(doc.App, System.IO.Path.GetFileName(file));
                Drawing.Load(src, file);
                string names = next("Layout(s) to insert: ");
                foreach (var l in src.LayoutsTable.Children.OfType<AcadLayoutClass>().Where(l => !l.ModelType && (names == "*" || Geo.Like(l.Name, names))))
                    CopyLayout(doc, src, l);
            }
            else throw AcadObjectClass.Fail("Invalid option: " + opt);
        }

        /// <summary>Adds a layout like l of another drawing: plot settings, paper-space objects and the blocks they use.</summary>
        internal static AcadLayoutClass CopyLayout(AcadDocumentClass doc, AcadDocumentClass src, AcadLayoutClass l)
        {
            var nl = (AcadLayoutClass)doc.LayoutsTable.Add(l.Name);
            nl.CopyFrom(l);
            foreach (var b in src.BlocksTable.Children.OfType<AcadBlockClass>().Where(b => !b.IsLayout && doc.FindBlock(b.Name) == null))
                doc.Register(b.Clone(), doc.BlocksTable, true);
            foreach (var layer in src.LayersTable.Children.OfType<AcadLayerClass>().Where(x => doc.LayersTable.Find(x.Name) == null))
                doc.Register(layer.Clone(), doc.LayersTable, true);
            foreach (var e in ((AcadBlockClass)l.Block).Children) doc.Register(e.Clone(), (AcadBlockClass)nl.Block, true);
            return nl;
        }

        /// <summary>Objects given as handles, separated by blanks or as (handent "h") expressions, until an empty answer.</summary>
        static IEnumerable<AcadEntityClass> Pick(AcadDocumentClass doc, Func<string, string> next)
        {
            var found = new List<AcadEntityClass>();
            for (string t = next("Select objects: "); t != ""; t = next("Select objects: "))
            {
                var m = System.Text.RegularExpressions.Regex.Matches(t, "handent\\s+\"([^\"]+)\"");
                var handles = m.Count > 0 ? m.Cast<System.Text.RegularExpressions.Match>().Select(x => x.Groups[1].Value) : t.Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries);
                foreach (var h in handles) found.Add(doc.Find(h) as AcadEntityClass ?? throw AcadObjectClass.Fail("No object with handle " + h));
            }
            return found;
        }

        /// <summary>VPLAYER: _F (freeze) / _T (thaw) layers in the viewports picked by _S (handles), _A (all of the layout) or _C (the active one).</summary>
        static void VpLayer(AcadDocumentClass doc, Func<string, string> next)
        {
            for (string opt = Option(next("Enter an option [Freeze/Thaw]: ")); opt != ""; opt = Option(next("Enter an option [Freeze/Thaw]: ")))
            {
                // Only Freeze and Thaw are handled; AutoCAD's other VPLAYER options, such as Reset
                // and Newfrz, throw here.
                if (opt != "F" && opt != "T") throw AcadObjectClass.Fail("Invalid option: " + opt);
                var layers = next("Layer(s): ").Split(',').Select(s => s.Trim().Trim('"')).Where(s => s != "").ToList();
                string how = Option(next("Viewports [All/Select/Current]: "));
                var vps = how == "S" ? Pick(doc, next).OfType<AcadPViewportClass>()
                    : how == "A" ? doc.CurrentSpaceOfLayout.OfType<AcadPViewportClass>()
                    : new[] { (AcadPViewportClass)doc.ActivePViewport };
                foreach (var vp in vps.ToList())
                {
                    var frozen = vp.G("FrozenLayers", "").Split(',').Where(s => s != "").ToList();
                    foreach (var l in layers)
                    {
                        frozen.RemoveAll(x => string.Equals(x, l, StringComparison.OrdinalIgnoreCase));
                        if (opt == "F") frozen.Add(l);
                    }
                    vp.P["FrozenLayers"] = string.Join(",", frozen);
                }
            }
        }

        /// <summary>ROTATE: objects, base point, angle in degrees; an empty answer cancels.</summary>
        static void Rotate(AcadDocumentClass doc, Func<string, string> next)
        {
            var ents = Pick(doc, next).ToList();
            string basePoint = ents.Count == 0 ? "" : next("Base point: ");
            string angle = basePoint == "" ? "" : next("Rotation angle: ");
            if (angle == "") return;
            // The angle is always taken as degrees, unlike AutoCAD, which reads it in the current
            // angular units and also offers Copy and Reference at this prompt.
            foreach (var e in ents) e.Rotate(AcadUtilityClass.ParsePoint(basePoint), double.Parse(angle, CultureInfo.InvariantCulture) * Math.PI / 180);
        }
    }
}
