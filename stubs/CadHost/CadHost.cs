// Stands in for the CAD program (AutoCAD/BricsCAD) as the add-in's host: it starts the CAD stand-in with a new or given
// drawing, creates the add-in's IApplication as the CAD program does when it loads PMplus.dll, and runs the commands a
// user types by name, printing each result. Prompts of the CAD stand-in (points, corners, objects) read the next lines.
using System;
using System.Collections.Concurrent;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using Autodesk.AutoCAD.Interop;
using Autodesk.AutoCAD.Interop.Common;

namespace CadHost
{
    /// <summary>
    /// Console input as a queue of lines, read by a background thread. The main loop takes commands from it, the CAD
    /// stand-in's prompts take their answers from it (Console.In), and while a dialog is open a timer takes the lines
    /// meant for the dialog ("dialog ...") from its head. At the end of the input, open dialogs are cancelled.
    /// </summary>
    class InputQueue : TextReader
    {
        readonly BlockingCollection<string> lines = new BlockingCollection<string>();
        public volatile bool Ended;

        public InputQueue(TextReader from)
        {
            new Thread(() =>
            {
                string l;
                while ((l = from.ReadLine()) != null) lines.Add(l);
                Ended = true;
                lines.CompleteAdding();
            }) { IsBackground = true }.Start();
        }

        /// <summary>True once the input has ended and every line of it was taken.</summary>
        public bool Drained => Ended && lines.Count == 0;

        public override string ReadLine()
        {
            try { return lines.Take(); } catch (InvalidOperationException) { return null; }
        }

        /// <summary>The next line if it is one for an open dialog.</summary>
        public string TakeDialogLine()
        {
            foreach (var l in lines)
            {
                if (l.TrimStart().StartsWith("dialog", StringComparison.OrdinalIgnoreCase) && lines.TryTake(out var t)) return t;
                break;
            }
            return null;
        }
    }

    static class Program
    {
        static InputQueue input;
        static AcadApplicationClass cad;
        static object addin;

        [STAThread]
        static int Main(string[] args)
        {
            input = new InputQueue(Console.In);
            Console.SetIn(input);
            var dialogTimer = new System.Windows.Forms.Timer { Interval = 100 };
            dialogTimer.Tick += (s, e) => DialogTick();
            dialogTimer.Start();

            cad = new AcadApplicationClass();
            if (args.Length > 0 && File.Exists(args[0])) cad.Documents.Open(Path.GetFullPath(args[0]));
            else if (args.Length > 0) Console.WriteLine("Drawing " + args[0] + " not found, starting with a new drawing.");
            Autodesk.AutoCAD.ApplicationServices.Application.AcadApplication = cad;
            Console.WriteLine("Drawing: " + (cad.ActiveDocument.FullName != "" ? cad.ActiveDocument.FullName : cad.ActiveDocument.Name));

            // The CAD program loads PMplus.dll and creates its IApplication: the add-in's start sequence runs in New.
            addin = new Belnotor.Applications.PMplus.IApplication();
            Console.WriteLine("PM+ started. Commands: PM_<name> [args], list, save <file>, dialog [close|click <button>|set <control> <value>], quit");

            string line;
            while (Prompt() && (line = input.ReadLine()) != null)
            {
                if (Console.IsInputRedirected) Console.WriteLine(line);
                var parts = Split(line);
                if (parts.Length == 0) continue;
                string cmd = parts[0];
                if (cmd.Equals("quit", StringComparison.OrdinalIgnoreCase) || cmd.Equals("exit", StringComparison.OrdinalIgnoreCase)) break;
                try
                {
                    if (cmd.Equals("list", StringComparison.OrdinalIgnoreCase)) List();
                    else if (cmd.Equals("save", StringComparison.OrdinalIgnoreCase)) Save(parts.Length > 1 ? parts[1] : null);
                    else if (cmd.Equals("dialog", StringComparison.OrdinalIgnoreCase)) Console.WriteLine("No dialog is open.");
                    else Run(cmd, parts.Skip(1).ToArray());
                }
                catch (Exception ex)
                {
                    Console.WriteLine("Error: " + (ex is TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex).Message);
                }
            }
            dialogTimer.Stop();
            return 0;
        }

        static bool Prompt()
        {
            Console.Write("Command: ");
            Console.Out.Flush();
            return true;
        }

        static string[] Split(string line) =>
            System.Text.RegularExpressions.Regex.Matches(line, "\"([^\"]*)\"|(\\S+)").Cast<System.Text.RegularExpressions.Match>()
                .Select(m => m.Groups[1].Success ? m.Groups[1].Value : m.Groups[2].Value).ToArray();

        /// <summary>Calls the add-in's public member of that name whose parameters take the arguments, and prints the result.</summary>
        static void Run(string name, string[] args)
        {
            var type = addin.GetType();
            var method = type.GetMethods(BindingFlags.Public | BindingFlags.Instance)
                .Where(m => m.Name.Equals(name, StringComparison.OrdinalIgnoreCase) && m.GetParameters().Length == args.Length)
                .OrderBy(m => m.GetParameters().Count(p => p.ParameterType == typeof(string)))
                .FirstOrDefault(m => TryArgs(m, args, out _));
            object result;
            if (method != null)
            {
                TryArgs(method, args, out var values);
                result = method.Invoke(addin, values);
            }
            else
            {
                var prop = type.GetProperty(name, BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase);
                if (prop == null || args.Length > 0) { Console.WriteLine("Unknown command \"" + name + "\"."); return; }
                result = prop.GetValue(addin);
            }
            Console.WriteLine(name + ": " + Show(result));
        }

        static bool TryArgs(MethodInfo m, string[] args, out object[] values)
        {
            var ps = m.GetParameters();
            values = new object[ps.Length];
            for (int i = 0; i < ps.Length; i++)
            {
                var t = ps[i].ParameterType.IsByRef ? ps[i].ParameterType.GetElementType() : ps[i].ParameterType;
                try { values[i] = t == typeof(string) ? args[i] : Convert.ChangeType(args[i], t, CultureInfo.InvariantCulture); }
                catch { return false; }
            }
            return true;
        }

        static string Show(object o) =>
            o == null ? "(nothing)" : o is string s ? s :
            o is System.Collections.IEnumerable e ? "[" + string.Join(", ", e.Cast<object>().Select(Show)) + "]" : o.ToString();

        /// <summary>Layouts and their objects, model space first.</summary>
        static void List()
        {
            var doc = cad.ActiveDocument;
            Console.WriteLine("Drawing " + (doc.FullName != "" ? doc.FullName : doc.Name));
            foreach (AcadLayout layout in doc.Layouts.Cast<AcadLayout>().OrderBy(l => l.TabOrder))
            {
                Console.WriteLine("Layout " + layout.Name + " (" + layout.Block.Count + " objects)");
                foreach (AcadEntity ent in layout.Block)
                    Console.WriteLine("  " + ent.Handle + "  " + ent.ObjectName + "  layer " + ent.Layer);
            }
        }

        static void Save(string file)
        {
            var doc = cad.ActiveDocument;
            if (file == null) doc.Save(); else doc.SaveAs(Path.GetFullPath(file));
            Console.WriteLine("Saved " + doc.FullName);
        }

        /// <summary>
        /// Runs inside the message loop of an open dialog: a "dialog" line acts on the top dialog; at the end of the input
        /// the dialog is cancelled, as a user leaving would.
        /// </summary>
        static void DialogTick()
        {
            var form = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible && f.Modal);
            if (form == null) return;
            string line = input.TakeDialogLine();
            if (line == null)
            {
                if (input.Drained) { Console.WriteLine("[dialog " + form.Text + ": end of input, cancelled]"); form.DialogResult = DialogResult.Cancel; form.Close(); }
                return;
            }
            var parts = Split(line).Skip(1).ToArray();
            string verb = parts.Length > 0 ? parts[0].ToLowerInvariant() : "";
            Control ctl = parts.Length > 1 ? Find(form, parts[1]) : null;
            switch (verb)
            {
                case "close":
                    form.DialogResult = DialogResult.Cancel;
                    form.Close();
                    break;
                case "click":
                    if (ctl is IButtonControl b) b.PerformClick(); else Console.WriteLine("No button " + (parts.Length > 1 ? parts[1] : ""));
                    break;
                case "set":
                    if (ctl is CheckBox c) c.Checked = parts.Length > 2 && (parts[2] == "1" || parts[2].Equals("true", StringComparison.OrdinalIgnoreCase));
                    else if (ctl != null) ctl.Text = parts.Length > 2 ? parts[2] : "";
                    else Console.WriteLine("No control " + (parts.Length > 1 ? parts[1] : ""));
                    break;
                default:
                    Console.WriteLine("Dialog \"" + form.Text + "\" (" + form.Name + "):");
                    foreach (var c2 in All(form).Where(x => x.Visible && (x is ButtonBase || x is TextBoxBase || x is ComboBox || x is Label)))
                        Console.WriteLine("  " + c2.Name + "  " + c2.GetType().Name + "  \"" + c2.Text + "\"");
                    break;
            }
        }

        static System.Collections.Generic.IEnumerable<Control> All(Control c) =>
            c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));

        /// <summary>A control of the dialog by its name or its text (the &amp; of a mnemonic may be left out).</summary>
        static Control Find(Form form, string key) =>
            All(form).FirstOrDefault(c => c.Name.Equals(key, StringComparison.OrdinalIgnoreCase)) ??
            All(form).FirstOrDefault(c => c.Visible && c.Text.Replace("&", "").Equals(key.Replace("&", ""), StringComparison.OrdinalIgnoreCase));
    }
}
