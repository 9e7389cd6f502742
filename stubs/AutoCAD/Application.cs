// Stands in for AutoCAD's/BricsCAD's COM interop: the application, its documents, preferences and menu groups.
using System.IO;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;

#if BRICSCAD
namespace BricscadApp
#else
namespace Autodesk.AutoCAD.Interop
#endif
{
#if BRICSCAD
    [ProgId("BricscadApp.AcadApplication")]
#else
    [ProgId("AutoCAD.Application")]
#endif
    public class AcadApplicationClass : AcadApplication
    {
#if BRICSCAD
        internal const string Product = "BricsCAD";
#else
        internal const string Product = "AutoCAD";
#endif
        internal readonly List<AcadDocumentClass> Docs = new List<AcadDocumentClass>();
        internal AcadDocumentClass Active;

        /// <summary>The settings file of the stand-in (support path, profile, menu groups, persistent variables), shared by all programs of the user.</summary>
        public static string SettingsFile =>
            Environment.GetEnvironmentVariable("PMPLUS_CAD_SETTINGS") ??
            System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".cadstandin", Product + ".settings");

        /// <summary>Starts the stand-in with one new, empty drawing.</summary>
        public AcadApplicationClass()
        {
            Active = new AcadDocumentClass(this, "Drawing1.dwg");
            Docs.Add(Active);
        }

        /// <summary>The settings as the file holds them now (another program may have changed them).</summary>
        internal Dictionary<string, string> Settings
        {
            get
            {
                var d = new Dictionary<string, string>(StringComparer.OrdinalIgnoreCase);
                if (File.Exists(SettingsFile))
                    foreach (var line in File.ReadAllLines(SettingsFile))
                    {
                        int i = line.IndexOf('=');
                        if (i > 0) d[line.Substring(0, i)] = line.Substring(i + 1);
                    }
                return d;
            }
        }

        internal string GetSetting(string key, string def) => Settings.TryGetValue(key, out var v) ? v : def;
        internal void SetSetting(string key, string value)
        {
            var d = Settings;
            if (value == null) d.Remove(key); else d[key] = value;
            Directory.CreateDirectory(System.IO.Path.GetDirectoryName(SettingsFile));
            File.WriteAllLines(SettingsFile, d.Select(kv => kv.Key + "=" + kv.Value));
        }
        /// <summary>Variables the CAD program keeps in the user's profile rather than in the drawing.</summary>
        internal bool IsAppVariable(string name) => name == "TRUSTEDPATHS" || name == "FILEDIA";

        /// <summary>A file as given, else looked up in the drawing's folder and the support path.</summary>
        internal string FindSupportFile(string file)
        {
            if (File.Exists(file)) return file;
            var dirs = new[] { Active?.Path ?? "" }.Concat(Preferences.Files.SupportPath.Split(';'));
            return dirs.Where(d => d != "").Select(d => System.IO.Path.Combine(d, file)).FirstOrDefault(File.Exists);
        }

        public AcadDocument ActiveDocument { get => Active; set => Active = (AcadDocumentClass)value; }
        public AcadDocuments Documents => new AcadDocumentsClass(this);
        public AcadPreferences Preferences => new AcadPreferencesClass(this);
        public AcadMenuGroups MenuGroups => new AcadMenuGroupsClass(this);
        public bool Visible { get; set; }
        public AcadState GetAcadState() => new AcadStateClass();
        public void Update() { }
        public void ZoomExtents()
        {
            var pts = Active.CurrentSpace.SelectMany(e => e.Pts()).ToList();
            if (pts.Count > 0) ZoomWindow(new[] { pts.Min(p => p[0]), pts.Min(p => p[1]) }, new[] { pts.Max(p => p[0]), pts.Max(p => p[1]) });
        }
        /// <summary>Centres the view (or the active paper-space viewport's view) on the window and fits it in.</summary>
        public void ZoomWindow(object LowerLeft, object UpperRight)
        {
            double[] a = Geo.Point(LowerLeft), b = Geo.Point(UpperRight);
            var c = new[] { (a[0] + b[0]) / 2, (a[1] + b[1]) / 2, 0 };
            double w = Math.Abs(b[0] - a[0]), h = Math.Abs(b[1] - a[1]);
            var vp = Active.ZoomViewport;
            if (vp != null)
            {
                vp.ViewCenter = c;
                vp.CustomScale = Math.Min(w > 0 ? vp.Width / w : double.MaxValue, h > 0 ? vp.Height / h : double.MaxValue);
                return;
            }
            var screen = (double[])Active.GetVariable("SCREENSIZE");
            Active.SetVariable("VIEWCTR", c);
            Active.SetVariable("VIEWSIZE", Math.Max(h, w * screen[1] / screen[0]));
        }
    }

    public class AcadStateClass : AcadState { public bool IsQuiescent => true; }

    public class AcadDocumentsClass : AcadDocuments
    {
        readonly AcadApplicationClass app;
        internal AcadDocumentsClass(AcadApplicationClass app) { this.app = app; }
        public int Count => app.Docs.Count;
        public IEnumerator GetEnumerator() => app.Docs.ToList().GetEnumerator();
        /// <summary>Opens a drawing file of the stand-in's format and makes it the active document.</summary>
        public AcadDocument Open(string Name, object ReadOnly = null, object Password = null)
        {
            if (!File.Exists(Name)) throw AcadObjectClass.Fail("File not found: " + Name);
            var d = new AcadDocumentClass(app, System.IO.Path.GetFileName(Name));
            Drawing.Load(d, Name);
            d.SetFileName(Name);
            app.Docs.Add(d);
            app.Active = d;
            return d;
        }
        /// <summary>A new, empty drawing (the host's "new").</summary>
        public AcadDocument Add(string TemplateName = null)
        {
            var d = new AcadDocumentClass(app, "Drawing" + (app.Docs.Count + 1) + ".dwg");
            if (!string.IsNullOrEmpty(TemplateName)) Drawing.Load(d, TemplateName);
            app.Docs.Add(d);
            app.Active = d;
            return d;
        }
    }

    public class AcadPreferencesClass : AcadPreferences
    {
        readonly AcadApplicationClass app;
        internal AcadPreferencesClass(AcadApplicationClass app) { this.app = app; }
        public AcadPreferencesDisplay Display => new AcadPreferencesDisplayClass(app);
        public AcadPreferencesOutput Output => new AcadPreferencesOutputClass(app);
        public AcadPreferencesFiles Files => new AcadPreferencesFilesClass(app);
        public AcadPreferencesProfiles Profiles => new AcadPreferencesProfilesClass(app);
    }
    public class AcadPreferencesDisplayClass : AcadPreferencesDisplay
    {
        readonly AcadApplicationClass app;
        internal AcadPreferencesDisplayClass(AcadApplicationClass app) { this.app = app; }
        public bool LayoutCreateViewport { get => app.GetSetting("LayoutCreateViewport", "True") == "True"; set => app.SetSetting("LayoutCreateViewport", value.ToString()); }
    }
    public class AcadPreferencesOutputClass : AcadPreferencesOutput
    {
        readonly AcadApplicationClass app;
        internal AcadPreferencesOutputClass(AcadApplicationClass app) { this.app = app; }
        public AcPlotPolicy PlotPolicy { get => (AcPlotPolicy)int.Parse(app.GetSetting("PlotPolicy", "1")); set => app.SetSetting("PlotPolicy", ((int)value).ToString()); }
    }
    public class AcadPreferencesFilesClass : AcadPreferencesFiles
    {
        readonly AcadApplicationClass app;
        internal AcadPreferencesFilesClass(AcadApplicationClass app) { this.app = app; }
        public string SupportPath { get => app.GetSetting("SupportPath", ""); set => app.SetSetting("SupportPath", value); }
    }
    public class AcadPreferencesProfilesClass : AcadPreferencesProfiles
    {
        readonly AcadApplicationClass app;
        internal AcadPreferencesProfilesClass(AcadApplicationClass app) { this.app = app; }
        public string ActiveProfile { get => app.GetSetting("ActiveProfile", "<<Unnamed Profile>>"); set => app.SetSetting("ActiveProfile", value); }
        /// <summary>Writes the profile's settings to a text file (the stand-in's .arg).</summary>
        public void ExportProfile(string ProfileName, string RegFile)
        {
            if (ProfileName != ActiveProfile) throw AcadObjectClass.Fail("Unknown profile: " + ProfileName);
            File.WriteAllLines(RegFile, new[] { "[Profile " + ProfileName + "]" }.Concat(app.Settings.Select(kv => kv.Key + "=" + kv.Value)));
        }
    }

    public class AcadMenuGroupClass : AcadMenuGroup
    {
        readonly AcadApplicationClass app;
        internal AcadMenuGroupClass(AcadApplicationClass app, string name, string file) { this.app = app; Name = name; MenuFileName = file; }
        public string Name { get; }
        public string MenuFileName { get; }
        public void Unload() => app.SetSetting("MenuGroup." + Name, null);
    }

    /// <summary>The loaded menu groups, kept in the settings file as MenuGroup.&lt;name&gt;=&lt;file&gt;.</summary>
    public class AcadMenuGroupsClass : AcadMenuGroups
    {
        readonly AcadApplicationClass app;
        internal AcadMenuGroupsClass(AcadApplicationClass app) { this.app = app; }
        List<AcadMenuGroup> Groups => app.Settings.Where(kv => kv.Key.StartsWith("MenuGroup.")).Select(kv => (AcadMenuGroup)new AcadMenuGroupClass(app, kv.Key.Substring(10), kv.Value)).ToList();
        public IEnumerator GetEnumerator() => Groups.GetEnumerator();
        public AcadMenuGroup Item(object Index) => Index is string s
            ? Groups.FirstOrDefault(g => string.Equals(g.Name, s, StringComparison.OrdinalIgnoreCase)) ?? throw AcadObjectClass.Fail("Key not found: " + s)
            : Groups[Convert.ToInt32(Index)];
        /// <summary>Loads a menu file: the group's name is the MenuGroup name written in the file, else the file's name.</summary>
        public AcadMenuGroup Load(string MenuFileName, object BaseMenu = null)
        {
            if (!File.Exists(MenuFileName)) throw AcadObjectClass.Fail("File not found: " + MenuFileName);
            var m = Regex.Match(File.ReadAllText(MenuFileName), "<MenuGroup[^>]*\\sName=\"([^\"]+)\"");
            string name = m.Success ? m.Groups[1].Value : System.IO.Path.GetFileNameWithoutExtension(MenuFileName);
            if (Groups.Any(g => string.Equals(g.Name, name, StringComparison.OrdinalIgnoreCase))) throw AcadObjectClass.Fail("Menu group already loaded: " + name);
            app.SetSetting("MenuGroup." + name, System.IO.Path.GetFullPath(MenuFileName));
            return Item(name);
        }
    }
}
