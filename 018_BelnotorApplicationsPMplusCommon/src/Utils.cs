namespace Belnotor.Applications.PMplus.Common
{
    using System;

    /// <summary>
    /// Hilfsfunktionen für Berechnungen (MapTools)
    /// </summary>
    internal class Utils
    {
        /// <summary>
        /// Länge der Strecke zwischen zwei Punkten
        /// </summary>
        public double GetLengthByPoints(double x1, double y1, double x2, double y2)
        {
            return Math.Sqrt((x2 - x1) * (x2 - x1) + (y2 - y1) * (y2 - y1));
        }
    }
}
