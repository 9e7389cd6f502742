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
            // The CAD program started from its install folder: the add-in starts its programs (PMplus.DataQuery.exe) by their bare names.
            string typedDir = Environment.CurrentDirectory;
            Environment.CurrentDirectory = Path.GetDirectoryName(typeof(Program).Assembly.Location);
            Console.WriteLine("Drawing: " + (cad.ActiveDocument.FullName != "" ? cad.ActiveDocument.FullName : cad.ActiveDocument.Name));

            // The CAD program loads PMplus.dll and creates its IApplication: the add-in's start sequence runs in New.
            addin = new Belnotor.Applications.PMplus.IApplication();
            Console.WriteLine("PM+ started. Commands: PM_<name> [args], list, save <file>, send <CAD command>, dialog [close|click <button>|set <control> <value>|key <control> <key>], quit");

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
                    else if (cmd.Equals("save", StringComparison.OrdinalIgnoreCase)) Save(parts.Length > 1 ? Path.Combine(typedDir, parts[1]) : null);
                    else if (cmd.Equals("dialog", StringComparison.OrdinalIgnoreCase)) Console.WriteLine("No dialog is open.");
                    // the CAD program's own command line, e.g. the command PM_AddLayouts hands back for a template
                    else if (cmd.Equals("send", StringComparison.OrdinalIgnoreCase)) cad.ActiveDocument.SendCommand(string.Join("\r", parts.Skip(1)) + "\r"); // a blank ends an answer, as on its command line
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
                try { values[i] = Value(args[i], t); }
                catch { return false; }
            }
            return true;
        }

        /// <summary>An argument as the parameter's type: a list or an array (or a point given as an Object) from "a,b,c".</summary>
        static object Value(string arg, Type t)
        {
            // a point the CAD program hands as an Object: x,y,z as a Double()
            if (t == typeof(object) && arg.Contains(",") && arg.Split(',').All(a => double.TryParse(a, NumberStyles.Float, CultureInfo.InvariantCulture, out _))) t = typeof(double[]);
            var element = t.IsArray ? t.GetElementType() : t.IsGenericType && t.GetGenericTypeDefinition() == typeof(System.Collections.Generic.List<>) ? t.GetGenericArguments()[0] : null;
            if (element == null) return t == typeof(string) ? arg : Convert.ChangeType(arg, t, CultureInfo.InvariantCulture);
            var items = arg.Split(',').Select(a => Value(a, element)).ToArray();
            var array = Array.CreateInstance(element, items.Length);
            Array.Copy(items, array, items.Length);
            return t.IsArray ? array : Activator.CreateInstance(t, array);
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

        static bool actionPending;
        static Form active;

        /// <summary>
        /// Runs inside the message loop of an open dialog: the top dialog is activated as on a desktop, each time it shows
        /// and when a box over it closes; a "dialog" line is posted to it, so that a box its action opens gets the next
        /// lines; at the end of the input the dialog is cancelled, as a user leaving would.
        /// </summary>
        static void DialogTick()
        {
            var form = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Visible && f.Modal);
            if (form == null || actionPending) return;
            if (form != active)
            {
                active = form;
                form.VisibleChanged -= Hidden;
                form.VisibleChanged += Hidden;
                // Posted, as the dialog lines are: a box that the activation opens gets its own loop and the next lines.
                actionPending = true;
                form.BeginInvoke((Action)(() => { actionPending = false; Invoke(form, "OnActivated", EventArgs.Empty); }));
                return;
            }
            string line = input.TakeDialogLine();
            if (line == null)
            {
                if (input.Drained) { Console.WriteLine("[dialog " + form.Text + ": end of input, cancelled]"); form.DialogResult = DialogResult.Cancel; form.Close(); }
                return;
            }
            actionPending = true;
            form.BeginInvoke((Action)(() =>
            {
                actionPending = false;
                try { DialogAction(form, Split(line).Skip(1).ToArray()); }
                catch (Exception ex) { Console.WriteLine("Error: " + (ex is TargetInvocationException && ex.InnerException != null ? ex.InnerException : ex).Message); }
            }));
        }

        static void Hidden(object form, EventArgs e)
        {
            if (!((Form)form).Visible && active == form) active = null;
        }

        static void DialogAction(Form form, string[] parts)
        {
            string verb = parts.Length > 0 ? parts[0].ToLowerInvariant() : "";
            Control ctl = parts.Length > 1 ? Find(form, parts[1]) : null;
            string value = parts.Length > 2 ? parts[2] : "";
            switch (verb)
            {
                case "close":
                    form.DialogResult = DialogResult.Cancel;
                    form.Close();
                    break;
                case "click":
                    // a button inside a control of its name, as the listing shows it (006 ExtendedFilterButton's cmdFilter)
                    if (ctl != null && !(ctl is IButtonControl)) ctl = All(ctl).FirstOrDefault(x => x is IButtonControl && x.Name.Equals(parts[1], StringComparison.OrdinalIgnoreCase)) ?? ctl;
                    if (ctl is IButtonControl b && ctl.Enabled) b.PerformClick(); else Console.WriteLine("No enabled button " + (parts.Length > 1 ? parts[1] : ""));
                    break;
                case "key":
                    // a key pressed in the control (Delete, Enter, F2, ...)
                    if (ctl == null) { Console.WriteLine("No control " + (parts.Length > 1 ? parts[1] : "")); break; }
                    ctl.Focus();
                    Invoke(ctl, "OnKeyDown", new KeyEventArgs((Keys)Enum.Parse(typeof(Keys), value, true)));
                    break;
                case "set":
                    if (ctl == null) { Console.WriteLine("No control " + (parts.Length > 1 ? parts[1] : "")); break; }
                    if (ctl is CheckBox c) c.Checked = value == "1" || value.Equals("true", StringComparison.OrdinalIgnoreCase);
                    else if (ctl is RadioButton r) r.Checked = true;
                    else if (ctl is ListControl lc && Index(lc is ComboBox cb ? cb.Items : ((ListBox)lc).Items, lc.GetItemText, value) is int i &&
                             (i >= 0 || !(ctl is ComboBox box) || box.DropDownStyle == ComboBoxStyle.DropDownList))
                    {
                        lc.SelectedIndex = i >= 0 ? i : throw new ArgumentException("No item \"" + value + "\"");
                        if (ctl.Text != value && ctl is ComboBox typed && typed.DropDownStyle != ComboBoxStyle.DropDownList) ctl.Text = value; // chosen again after typing
                    }
                    else if (ctl is ListView lv) { var item = lv.Items.Cast<ListViewItem>().First(x => x.Text == value); lv.SelectedItems.Clear(); item.Selected = item.Focused = true; if (lv.CheckBoxes && parts.Length > 3) item.Checked = parts[3] == "1"; }
                    else if (ctl is TreeView tv) tv.SelectedNode = Nodes(tv.Nodes).First(n => n.Text == value || n.FullPath == value);
                    else if (ctl is TabControl tc) tc.SelectedTab = tc.TabPages.Cast<TabPage>().First(t => t.Text.Replace("&", "") == value.Replace("&", ""));
                    else if (ctl is DataGridView g) { SetCell(g, int.Parse(value), parts.Length > 3 ? parts[3] : null, parts.Length > 4 ? parts[4] : null); break; }
                    else ctl.Text = value;
                    // as a user choosing or typing and leaving the field: Leave, Validating, Validated
                    form.ActiveControl = ctl;
                    Invoke(ctl, "OnLeave", EventArgs.Empty);
                    var cancel = new System.ComponentModel.CancelEventArgs();
                    Invoke(ctl, "OnValidating", cancel);
                    if (!cancel.Cancel) Invoke(ctl, "OnValidated", EventArgs.Empty);
                    break;
                default:
                    Console.WriteLine("Dialog \"" + form.Text + "\" (" + form.Name + "):");
                    var message = form.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (message != null) Console.WriteLine("  " + message.GetValue(form));
                    foreach (var c2 in All(form).Where(x => x.Visible || x is TabPage))
                        if (Describe(c2) is string d) Console.WriteLine("  " + c2.Name + "  " + c2.GetType().Name + "  " + d + (c2.Enabled ? "" : "  (disabled)"));
                    break;
            }
        }

        /// <summary>The index of the item with that text, -1 for none (a combo box that can be typed into then takes the text).</summary>
        static int Index(System.Collections.IList items, Func<object, string> text, string value)
        {
            for (int i = 0; i < items.Count; i++) if (text(items[i]) == value) return i;
            return -1;
        }

        /// <summary>Chooses a grid row, or a cell (row index, column by name, header or index) and types a value into it.</summary>
        static void SetCell(DataGridView g, int row, string column, string value)
        {
            if (column == null) { g.EndEdit(); g.ClearSelection(); g.Rows[row].Selected = true; return; } // the row, as by its header
            var col = g.Columns.Cast<DataGridViewColumn>().FirstOrDefault(c => c.Name == column || c.HeaderText == column) ?? g.Columns[int.Parse(column)];
            var cell = g.Rows[row].Cells[col.Index];
            g.CurrentCell = cell;
            if (value == null) return;
            if (cell is DataGridViewCheckBoxCell) cell.Value = value == "1" || value.Equals("true", StringComparison.OrdinalIgnoreCase);
            else if ((g.IsCurrentCellInEditMode || g.BeginEdit(true)) && g.EditingControl != null) g.EditingControl.Text = value; // a grid that edits on enter is in edit mode already
            else cell.Value = value;
            g.EndEdit();
            if (g.DataSource != null) g.BindingContext[g.DataSource, g.DataMember].EndCurrentEdit();
        }

        /// <summary>What the listing shows of a control: its text, and the items a user can choose; null for a control it leaves out.</summary>
        static string Describe(Control c)
        {
            string items = null;
            if (c is ComboBox cb) items = string.Join(" | ", cb.Items.Cast<object>().Select(cb.GetItemText));
            else if (c is ListBox lb) items = string.Join(" | ", lb.Items.Cast<object>().Select(lb.GetItemText));
            else if (c is ListView lv) items = string.Join(" | ", lv.Items.Cast<ListViewItem>().Select(i => (i.Selected ? "*" : "") + i.Text));
            else if (c is TreeView tv) items = string.Join(" | ", Nodes(tv.Nodes).Select(n => (n.IsSelected ? "*" : "") + n.FullPath));
            else if (c is TabControl tc) items = string.Join(" | ", tc.TabPages.Cast<TabPage>().Select(t => (t == tc.SelectedTab ? "*" : "") + t.Text));
            else if (c is DataGridView g) items = string.Join(" | ", g.Columns.Cast<DataGridViewColumn>().Select(col => col.Name)) + string.Concat(
                g.Rows.Cast<DataGridViewRow>().Where(r => !r.IsNewRow).Select(r => "\n    " + r.Index + ": " + string.Join(" | ", r.Cells.Cast<DataGridViewCell>().Select(x => x.FormattedValue))));
            else if (!(c is ButtonBase || c is TextBoxBase || c is Label || c is ListControl)) return null;
            return "\"" + c.Text + "\"" + (items != null ? "  [" + items + "]" : "");
        }

        static void Invoke(Control c, string method, EventArgs e) =>
            c.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance, null, new[] { e.GetType() }, null).Invoke(c, new object[] { e });

        static System.Collections.Generic.IEnumerable<TreeNode> Nodes(TreeNodeCollection nodes) =>
            nodes.Cast<TreeNode>().SelectMany(n => new[] { n }.Concat(Nodes(n.Nodes)));

        static System.Collections.Generic.IEnumerable<Control> All(Control c) =>
            c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));

        /// <summary>A control of the dialog by its name or its text (the &amp; of a mnemonic may be left out, and the end of the text: "Weiter").</summary>
        static Control Find(Form form, string key) =>
            All(form).FirstOrDefault(c => c.Name.Equals(key, StringComparison.OrdinalIgnoreCase)) ??
            All(form).FirstOrDefault(c => c.Visible && c.Text.Replace("&", "").Equals(key.Replace("&", ""), StringComparison.OrdinalIgnoreCase)) ??
            All(form).FirstOrDefault(c => c.Visible && c is ButtonBase && c.Text.Replace("&", "").StartsWith(key.Replace("&", ""), StringComparison.OrdinalIgnoreCase));
    }
}
