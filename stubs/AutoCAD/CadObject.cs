// Stands in for AutoCAD's/BricsCAD's COM interop: the base of every drawing object (handle, owner, property store, xdata, extension dictionary).
using System.Globalization;
using System.Runtime.InteropServices;

namespace Autodesk.AutoCAD.Interop.Common
{
    /// <summary>A drawing object: its values live in a property store that the drawing file writes out as it is.</summary>
    public class AcadObjectClass : AcadObject
    {
        internal AcadDocumentClass Doc;
        internal AcadObjectClass Owner;
        internal readonly List<AcadObjectClass> Children = new List<AcadObjectClass>();
        internal readonly Dictionary<string, object> P = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
        internal AcadDictionaryClass ExtDict;
        internal string Kind;
        internal int Id;

        internal AcadObjectClass(string kind) { Kind = kind; }

        public string Handle => Id.ToString("X");
        public virtual string ObjectName => Kind;
        public AcadDocument Document => Doc;
        /// <summary>
        /// The object ID is the same number that the handle shows in hex, unlike AutoCAD, where an
        /// object ID is a session value apart from the handle.
        /// </summary>
        public int ObjectID32 => Id;
        public int OwnerID32 => Owner == null ? 0 : Owner.Id;

        internal T G<T>(string key, T def = default(T)) => P.TryGetValue(key, out var v) && v != null ? (T)v : def;
        internal double[] Pt(string key) => (double[])G<double[]>(key, new double[3]).Clone();
        internal void SetPt(string key, object value) => P[key] = Geo.Point(value);

        public virtual void Delete()
        {
            if (Owner != null) Owner.Children.Remove(this);
            Doc?.Forget(this);
            foreach (var c in Children.ToList()) c.Delete();
        }

        public AcadDictionary GetExtensionDictionary()
        {
            if (ExtDict == null)
            {
                ExtDict = new AcadDictionaryClass();
                ExtDict.P["Ext"] = true;
                Doc.Register(ExtDict, this, false);
            }
            return ExtDict;
        }

        // XData is kept as pairs (group code, value); the group of an application starts with code 1001 and its name.
        internal readonly List<KeyValuePair<short, object>> XData = new List<KeyValuePair<short, object>>();

        public void SetXData(object XDataType, object XDataValue)
        {
            var types = ((IEnumerable)XDataType).Cast<object>().Select(Convert.ToInt16).ToArray();
            var values = ((IEnumerable)XDataValue).Cast<object>().ToArray();
            for (int i = 0; i < types.Length; i++)
            {
                if (types[i] != 1001) continue;
                string app = Convert.ToString(values[i]);
                int end = i + 1; while (end < types.Length && types[end] != 1001) end++;
                RemoveXData(app);
                for (int k = i; k < end; k++) XData.Add(new KeyValuePair<short, object>(types[k], types[k] >= 1010 && types[k] < 1020 ? Geo.Point(values[k]) : values[k]));
            }
        }

        public void GetXData(string AppName, out object XDataType, out object XDataValue)
        {
            var found = new List<KeyValuePair<short, object>>();
            bool inApp = false;
            foreach (var kv in XData)
            {
                if (kv.Key == 1001) inApp = AppName == "" || string.Equals(Convert.ToString(kv.Value), AppName, StringComparison.OrdinalIgnoreCase);
                if (inApp) found.Add(kv);
            }
            // Like the CAD program: no data for the application gives empty variants.
            XDataType = found.Count == 0 ? null : (object)found.Select(kv => kv.Key).ToArray();
            XDataValue = found.Count == 0 ? null : (object)found.Select(kv => kv.Value).ToArray();
        }

        internal bool HasXDataApp(string app) => XData.Any(kv => kv.Key == 1001 && Geo.Like(Convert.ToString(kv.Value), app));

        void RemoveXData(string app)
        {
            int i = XData.FindIndex(kv => kv.Key == 1001 && string.Equals(Convert.ToString(kv.Value), app, StringComparison.OrdinalIgnoreCase));
            if (i < 0) return;
            int end = i + 1; while (end < XData.Count && XData[end].Key != 1001) end++;
            XData.RemoveRange(i, end - i);
        }

        /// <summary>A copy with the same values and children, not yet placed in a drawing.</summary>
        internal virtual AcadObjectClass Clone()
        {
            var c = Drawing.Create(Kind);
            foreach (var kv in P) c.P[kv.Key] = kv.Value is double[] d ? d.Clone() : kv.Value;
            c.XData.AddRange(XData);
            foreach (var ch in Children) c.Children.Add(ch.Clone());
            return c;
        }

        internal static Exception Fail(string message) => new COMException(message, unchecked((int)0x80020009));
    }

    /// <summary>A named collection (symbol table) of drawing objects.</summary>
    public class AcadSymbolTableClass<T> : AcadObjectClass, IEnumerable where T : class
    {
        internal AcadSymbolTableClass(string kind) : base(kind) { }
        public int Count => Children.Count;
        public IEnumerator GetEnumerator() => Children.ToList().GetEnumerator();
        internal AcadObjectClass Find(string name) => Children.FirstOrDefault(c => string.Equals(c.G<string>("Name"), name, StringComparison.OrdinalIgnoreCase));
        public T Item(object Index)
        {
            if (Index is string s) return Find(s) as T ?? throw Fail("Key not found: " + s);
            int i = Convert.ToInt32(Index, CultureInfo.InvariantCulture);
            if (i < 0 || i >= Children.Count) throw Fail("Index out of range");
            return Children[i] as T;
        }
        internal T AddNamed(string kind, string name)
        {
            if (Find(name) is T existing) return existing;
            var o = Drawing.Create(kind);
            o.P["Name"] = name;
            Doc.Register(o, this, true);
            return o as T;
        }
    }
}
