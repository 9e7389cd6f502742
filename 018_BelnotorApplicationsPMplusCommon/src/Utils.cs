namespace Belnotor.Applications.PMplus.Common
{
    using System;

    /// <summary>
    /// Hilfsfunktionen für Berechnungen (MapTools) und Versionsvergleich (Versions)
    /// </summary>
    public class Utils
    {
        /// <summary>
        /// Länge der Strecke zwischen zwei Punkten
        /// </summary>
        public double GetLengthByPoints(double x1, double y1, double x2, double y2)
        {
            return Math.Sqrt((x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1));
        }

        /// <summary>
        /// Versionstext, der als Text verglichen wie die Version sortiert: vier Teile, jeder auf
        /// fünf Stellen mit Nullen aufgefüllt ("3.0" ergibt "00003.00000.00000.00000").
        /// </summary>
        public static string GetUnifiedVersionText(string version)
        {
            string[] parts = (version + ".0.0.0").Split('.');
            return string.Join(".", Array.ConvertAll(new[] { parts[0], parts[1], parts[2], parts[3] }, p => p.Trim().PadLeft(5, '0')));
        }
    }
}
