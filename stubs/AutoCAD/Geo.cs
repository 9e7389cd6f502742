// Stands in for AutoCAD's/BricsCAD's COM interop: plain plane geometry the drawing objects compute with.
using System.Globalization;
using System.Text.RegularExpressions;

namespace Autodesk.AutoCAD.Interop.Common
{
    internal static class Geo
    {
        /// <summary>A point variant (Double() of 2 or 3, or a list of numbers) as x, y, z.</summary>
        internal static double[] Point(object value)
        {
            var n = Numbers(value);
            return new[] { n.Length > 0 ? n[0] : 0, n.Length > 1 ? n[1] : 0, n.Length > 2 ? n[2] : 0 };
        }

        internal static double[] Numbers(object value)
        {
            if (value == null) return new double[0];
            if (value is string s) return s.Split(',').Select(t => double.Parse(t.Trim(), CultureInfo.InvariantCulture)).ToArray();
            if (value is IEnumerable e) return e.Cast<object>().Select(o => Convert.ToDouble(o, CultureInfo.InvariantCulture)).ToArray();
            return new[] { Convert.ToDouble(value, CultureInfo.InvariantCulture) };
        }

        internal static double[] Rotate(double[] p, double[] c, double a)
        {
            double dx = p[0] - c[0], dy = p[1] - c[1], cos = Math.Cos(a), sin = Math.Sin(a);
            return new[] { c[0] + dx * cos - dy * sin, c[1] + dx * sin + dy * cos, p[2] };
        }

        internal static double Dist(double[] a, double[] b) => Math.Sqrt((a[0] - b[0]) * (a[0] - b[0]) + (a[1] - b[1]) * (a[1] - b[1]));

        /// <summary>Points on a circle arc from a1 to a2 (radians, counter-clockwise), for extents and intersections.</summary>
        internal static IEnumerable<double[]> ArcPoints(double[] c, double rx, double ry, double rot, double a1, double a2, int n = 72)
        {
            if (a2 <= a1) a2 += 2 * Math.PI;
            for (int i = 0; i <= n; i++)
            {
                double a = a1 + (a2 - a1) * i / n;
                yield return Rotate(new[] { c[0] + rx * Math.Cos(a), c[1] + ry * Math.Sin(a), c[2] }, c, rot);
            }
        }

        /// <summary>The crossing point of segments a-b and c-d, or null.</summary>
        internal static double[] Cross(double[] a, double[] b, double[] c, double[] d)
        {
            double rx = b[0] - a[0], ry = b[1] - a[1], sx = d[0] - c[0], sy = d[1] - c[1];
            double den = rx * sy - ry * sx;
            if (Math.Abs(den) < 1e-12) return null;
            double t = ((c[0] - a[0]) * sy - (c[1] - a[1]) * sx) / den;
            double u = ((c[0] - a[0]) * ry - (c[1] - a[1]) * rx) / den;
            if (t < -1e-9 || t > 1 + 1e-9 || u < -1e-9 || u > 1 + 1e-9) return null;
            return new[] { a[0] + t * rx, a[1] + t * ry, a[2] };
        }

        internal static bool InPolygon(double[] p, IList<double[]> poly)
        {
            bool inside = false;
            for (int i = 0, j = poly.Count - 1; i < poly.Count; j = i++)
                if ((poly[i][1] > p[1]) != (poly[j][1] > p[1]) &&
                    p[0] < (poly[j][0] - poly[i][0]) * (p[1] - poly[i][1]) / (poly[j][1] - poly[i][1]) + poly[i][0]) inside = !inside;
            return inside;
        }

        /// <summary>Wildcard match as in selection filters: comma separated patterns with * and ?, case-insensitive.</summary>
        internal static bool Like(string value, string pattern)
        {
            if (pattern == null) return true;
            value = value ?? "";
            foreach (var part in pattern.Split(','))
            {
                string rx = "^" + Regex.Escape(part.Trim()).Replace("\\*", ".*").Replace("\\?", ".") + "$";
                if (Regex.IsMatch(value, rx, RegexOptions.IgnoreCase)) return true;
            }
            return false;
        }

        internal static string Num(double d) => d.ToString("R", CultureInfo.InvariantCulture);
    }
}
