namespace Belnotor.Applications.PMplus.Common
{
    using System;
    using System.Collections.Generic;

    /// <summary>
    /// Klasse zur Verwaltung und Erzeugung von Kartennamen 
    /// und Koordinatenwerten für Nachbarkarten
    /// </summary>
    public class MapTools
    {
        #region private Field-Definitionen

        /// <summary>
        /// Aktuelle X-Koordinate
        /// </summary>
        private double m_xValue = 0;
        /// <summary>
        /// Aktuelle Y-Koordinate
        /// </summary>
        private double m_yValue = 0;
        /// <summary>
        /// Feld für Splitnamen
        /// </summary>
        private string[,] m_splitChars;
        /// <summary>
        /// Feld für Koordinatenwerte der Nachbarkarten
        /// </summary>
        private Dictionary<string, double[]> m_cValues;
        /// <summary>
        /// Fehler beim Einlesen der Patternmode-Kartenbezeichnung
        /// </summary>
        private bool m_readErrors = false;

        #endregion

        #region private Standardwerte

        /// <summary>
        /// Standard-Position des Anzeigebereiches bezogen auf 10er-Stelle in X- und Y-Richtung
        /// </summary>
        private int m_position = 5;
        /// <summary>
        /// Groesse des Anzeigebereiches [1,4]
        /// </summary>
        private int m_anzeige = 2;
        /// <summary>
        /// Anzahl der Teilungen für Sub-Karte
        /// </summary>
        private int m_teilung = 2;
        /// <summary>
        /// Anzahl der Teilungen für Sub-Karte in X-Richtung
        /// </summary>
        private int m_teilungX = 2;
        /// <summary>
        /// Anzahl der Teilungen für Sub-Karte in Y-Richtung
        /// </summary>
        private int m_teilungY = 2;
        /// <summary>
        /// Position in der 10er-Stelle in X-Richtung
        /// </summary>
        private int m_positionX = 1;
        /// <summary>
        /// Position in der 10er-Stelle in Y-Richtung
        /// </summary>
        private int m_positionY = 1;
        /// <summary>
        /// Anhang zm Bezeichnung (#, !, ")
        /// </summary>
        private string m_zeichen = string.Empty;
        /// <summary>
        /// Richtung für Nachbarkarten (NW, N, NO, W, O, SW, S, SO)
        /// </summary>
        private string m_richtung = string.Empty;
        /// <summary>
        /// Prefix-Text für Kartenbezeichnung
        /// </summary>
        private string m_prefix = string.Empty;

        #endregion

        #region Konstruktoren

        /// <summary>
        /// Konstruktor
        /// </summary>
        public MapTools()
        {
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="xValue">X-Koordinate</param>
        /// <param name="yValue">Y-Koordinate</param>
        /// <param name="patternMapName">Patternmode-Kartenbezeichnung</param>
        public MapTools(double xValue, double yValue, string patternMapName)
        {
            // The coordinates are stored before the pattern is parsed. ReadMapInfos(string) first
            // resets the pattern to the defaults and leaves X/Y unchanged, since no neighbour
            // dictionary exists yet.
            this.m_xValue = xValue;
            this.m_yValue = yValue;
            // True means the pattern could not be read. GetMapName(double, double, bool) then
            // builds no name.
            this.m_readErrors = this.ReadMapInfos(patternMapName);
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="prefix">Prefix-Text für Kartenbezeichnung</param>
        /// <param name="position">Standard-Position des Anzeigebereiches bezogen auf 10er-Stelle in X- und Y-Richtung</param>
        /// <param name="anzeige">Groesse des Anzeigebereiches [1,4]</param>
        /// <param name="teilung">Anzahl der Teilungen für Sub-Karte</param>
        /// <param name="zeichen">Anhang zm Bezeichnung (#, !, ")</param>
        /// <param name="richtung">Richtung für Nachbarkarten (NW, N, NO, W, O, SW, S, SO)</param>
        public MapTools(string prefix, int position, int anzeige, int teilung, string zeichen, string richtung)
        {
            this.m_prefix = prefix;
            this.m_position = position;
            this.m_anzeige = anzeige;
            this.m_teilung = teilung;
            this.m_zeichen = zeichen;
            this.m_richtung = richtung;
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="cValues">Hashtable mit 8 Koordinaten für Nachbarkarten</param>
        public MapTools(Dictionary<string, double[]> cValues)
        {
            // Only the neighbour coordinates are set. The pattern fields keep their initial
            // defaults until a pattern is read.
            this.CoordinatesValues = cValues;
        }

        #endregion

        #region Pattern Properties

        /// <summary>
        /// Standard-Position des Anzeigebereiches bezogen auf 10er-Stelle in X- und Y-Richtung
        /// </summary>
        public int Position
        {
            get
            {
                return this.m_position;
            }
            set
            {
                this.m_position = value;
            }
        }

        /// <summary>
        /// Groesse des Anzeigebereiches [1,4]
        /// </summary>
        public int Anzeige
        {
            get
            {
                return this.m_anzeige;
            }
            set
            {
                this.m_anzeige = value;
            }
        }

        /// <summary>
        /// Anzahl der Teilungen für Sub-Karte
        /// </summary>
        public int Teilung
        {
            get
            {
                return this.m_teilung;
            }
            set
            {
                this.m_teilung = value;
            }
        }

        /// <summary>
        /// Anhang zm Bezeichnung (#, !, ")
        /// </summary>
        public string Zeichen
        {
            get
            {
                return this.m_zeichen;
            }
            set
            {
                this.m_zeichen = value;
            }
        }

        /// <summary>
        /// Richtung für Nachbarkarten (NW, N, NO, W, O, SW, S, SO)
        /// </summary>
        public string Richtung
        {
            get
            {
                return this.m_richtung;
            }
            set
            {
                this.m_richtung = value;
            }
        }

        /// <summary>
        /// Prefix-Text für Kartenbezeichnung
        /// </summary>
        public string Prefix
        {
            get
            {
                return this.m_prefix;
            }
            set
            {
                this.m_prefix = value;
            }
        }

        /// <summary>
        /// Gibt die aktualle X-Koordinate an
        /// </summary>
        public double XValue
        {
            get
            {
                return this.m_xValue;
            }
            set
            {
                this.m_xValue = value;
            }
        }

        /// <summary>
        /// Gibt die aktualle Y-Koordinate an
        /// </summary>
        public double YValue
        {
            get
            {
                return this.m_yValue;
            }
            set
            {
                this.m_yValue = value;
            }
        }

        /// <summary>
        /// Legt die 8 Nachbarkoordinaten fest
        /// </summary>
        public Dictionary<string, double[]> CoordinatesValues
        {
            get
            {
                return this.m_cValues;
            }
            set
            {
                this.m_cValues = value;
            }
        }

        /// <summary>
        /// Setzt die Standardwerte für die Patternmode-Einstellungen
        /// </summary>
        public void SetStandardValues()
        {
            // Prefix and the current X/Y values are not reset, so a prefix read earlier survives
            // this call.
            this.m_position = 5;
            this.m_anzeige = 2;
            this.m_teilung = 2;
            this.m_zeichen = string.Empty;
            this.m_richtung = string.Empty;
        }

        #endregion

        #region Methoden

        /// <summary>
        /// Ermittelt ob der übergebene Textstring ein Kartenname in 
        /// Patternform ist (...&1_2_2_ )
        /// </summary>
        /// <param name="patternString">Testtext auf Patternmode</param>
        /// <returns>Ergebnis des Patterntestes (true/false)</returns>
        public bool IsStringMapPattern(string patternString)
        {
            bool retOk = false;

            // A null argument throws here and is not caught.
            int posVal = patternString.IndexOf("&");
            if (posVal > -1)
            {
                string patternVal = patternString.Substring(posVal);
                // keine &e statt &1 im Kartennamen!
                if (patternVal.Substring(0, 1) == "&")
                {
                    // At least three underscores after '&' are needed before a full parse is
                    // tried. For example, "AB&_5_2_2" qualifies.
                    int pos = patternVal.IndexOf("_");
                    if (pos > -1)
                    {
                        pos = patternVal.IndexOf("_", pos + 1);
                        if (pos > -1)
                        {
                            pos = patternVal.IndexOf("_", pos + 1);
                            if (pos > -1)
                            {
                                // The three values are set to -1 so that any part the parser never
                                // reaches stays -1 and fails the check below. This overwrites the
                                // pattern currently held by this instance.
                                this.m_position = -1;
                                this.m_anzeige = -1;
                                this.m_teilung = -1;
                                // The parse runs without a reset to defaults, which would hide
                                // missing parts, and without reading neighbour coordinates.
                                // ReadMapInfos returns true on error, hence the negation.
                                if (!this.ReadMapInfos(patternString, false, false))
                                {
                                    // Position muss größer/gleich 0 ssein!
                                    if (this.m_position > -1&&
                                        this.m_anzeige > 0 &&
                                        this.m_teilung > 0)
                                    {
                                        // Position 0 counts as valid, but size and division must
                                        // be at least 1. GetIntValue returns 0 for non-numeric
                                        // text, so such text fails for size and division but still
                                        // passes for position.
                                        retOk = true;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            return retOk;
        }

        /// <summary>
        /// Liest die Patternmode-Kartenbezeichnung in die Teile Position, 
        /// Anzeige, Teilung und Richtung
        /// </summary>
        /// <param name="currentMapName">Patternmode-Kartenbezeichnung</param>
        /// <returns>true = fehlerhafte Patternmode-Kartenbezeichnung</returns>
        public bool ReadMapInfos(string currentMapName)
        {
            // The public overloads return true on failure. This one resets to the defaults and
            // never reads neighbour coordinates.
            return this.ReadMapInfos(currentMapName, false, true);
        }

        /// <summary>
        /// Liest die Patternmode-Kartenbezeichnung in die Teile Position, 
        /// Anzeige, Teilung und Richtung; ggf. Neuberechnung der Koordinaten
        /// </summary>
        /// <param name="currentMapName">Patternmode-Kartenbezeichnung</param>
        /// <param name="readMapCoordinates">true - Neuberechnung der Koordinaten</param>
        /// <returns>true - fehlerhafte Patternmode-Kartenbezeichnung</returns>
        public bool ReadMapInfos(string currentMapName, bool readMapCoordinates)
        {
            // This overload resets to the defaults. With readMapCoordinates set, X/Y are then
            // taken from the neighbour dictionary.
            return this.ReadMapInfos(currentMapName, readMapCoordinates, true);
        }

        /// <summary>
        /// Liest die Patternmode-Kartenbezeichnung in die Teile Position, 
        /// Anzeige, Teilung und Richtung; ggf. Neuberechnung der Koordinaten
        /// </summary>
        /// <param name="currentMapName">Patternmode-Kartenbezeichnung</param>
        /// <param name="readMapCoordinates">true - Neuberechnung der Koordinaten</param>
        /// <param name="standardValues">true - Standardwerte verwenden</param>
        /// <returns>true - fehlerhafte Patternmode-Kartenbezeichnung</returns>
        private bool ReadMapInfos(string currentMapName, bool readMapCoordinates, bool standardValues)
        {
            // The format is prefix, '&', ignored text, then "_position_size_division", optionally
            // followed by "_suffix_direction", as GetKartenBezeichnung writes it. For example,
            // "AB&_5_2_2_##_NO" gives prefix "AB", position 5, size 2, division 2, suffix "#" and
            // direction "NO". Any exception is reported as true.
            bool retVal = false;

            try
            {
                if (standardValues)
                {
                    // Standard-Pattern
                    this.SetStandardValues();
                }

                // A '_' is appended so every part, including the last, ends with an underscore. An
                // empty name makes Substring throw and is reported as an error.
                if (currentMapName.Substring(currentMapName.Length - 1) != "_")
                {
                    currentMapName += "_";
                }
                if (currentMapName != string.Empty)
                {
                    // The prefix is taken only when '&' is at index 2 or later. With "A&..." the
                    // previous prefix is kept.
                    if (currentMapName.IndexOf("&") > 1)
                    {
                        this.m_prefix = currentMapName.Substring(0, currentMapName.IndexOf("&"));
                    }

                    // Default-Werte setzen
                    int linkerTeil = currentMapName.IndexOf("_");
                    int recherterTeil = -1;
                    if (linkerTeil > -1)
                    {
                        // Text between '&' and the first '_' is skipped. The position is the part
                        // between the first and second underscore.
                        recherterTeil = linkerTeil + 1;
                        linkerTeil = currentMapName.IndexOf("_", recherterTeil);
                        // Numbers below 1 fall back to the default for that part: position 5, size
                        // 2, division 2. Non-numeric text yields 0.
                        if (linkerTeil > 1)
                        {
                            // Position Starten
                            m_position = GetIntValue(currentMapName.Substring(recherterTeil, (linkerTeil - recherterTeil)), 1, 5);
                            recherterTeil = linkerTeil + 1;
                            linkerTeil = currentMapName.IndexOf("_", recherterTeil);
                            if (linkerTeil > 1)
                            {
                                // Anzeige
                                m_anzeige = GetIntValue(currentMapName.Substring(recherterTeil, (linkerTeil - recherterTeil)), 1, 2);
                                recherterTeil = linkerTeil + 1;
                                linkerTeil = currentMapName.IndexOf("_", recherterTeil);
                                if (linkerTeil > 1)
                                {
                                    // Unterteilung
                                    m_teilung = GetIntValue(currentMapName.Substring(recherterTeil, (linkerTeil - recherterTeil)), 1, 2);
                                    recherterTeil = linkerTeil + 1;
                                    linkerTeil = currentMapName.IndexOf("_", recherterTeil);
                                    if (linkerTeil > 1)
                                    {
                                        // Namenszeichen
                                        m_zeichen = currentMapName.Substring(recherterTeil, (linkerTeil - recherterTeil));
                                        recherterTeil = linkerTeil + 1;
                                        if (currentMapName.Length > recherterTeil)
                                        {
                                            // Everything after the suffix is the direction. It is
                                            // cut to two characters, and the terminating '_' is
                                            // removed, so "NO_" becomes "NO" and "N_" becomes "N".
                                            // A lone "_" means no direction.
                                            m_richtung = currentMapName.Substring(recherterTeil);
                                            if (m_richtung != string.Empty)
                                            {
                                                if (m_richtung == "_")
                                                {
                                                    m_richtung = string.Empty;
                                                }
                                                else
                                                {
                                                    if (m_richtung.Length > 2)
                                                    {
                                                        m_richtung = m_richtung.Substring(0, 2);
                                                    }

                                                    if (m_richtung.Substring(1, 1) == "_")
                                                    {
                                                        // nur 1-stellige Richtungsangabe - 2. Ziffer ist eine "_"
                                                        m_richtung = m_richtung.Substring(0, 1);
                                                    }
                                                }
                                            }

                                        }
                                    }
                                    else if (currentMapName.Length > recherterTeil)
                                    {
                                        // kein weiteres, abschliessendes '_'
                                        m_zeichen = currentMapName.Substring(recherterTeil);
                                    }

                                    // Zeichen normalisieren
                                    if (m_zeichen == "#")
                                    {
                                        // '#' works as an escape. A single '#' is the placeholder
                                        // for an empty suffix, written when a direction follows.
                                        // "##" stands for a literal '#'. GetKartenBezeichnung
                                        // applies the reverse mapping.
                                        m_zeichen = string.Empty;
                                    }
                                    else if (m_zeichen == "##")
                                    {
                                        m_zeichen = "#";
                                    }
                                }
                            }
                        }
                    }
                }

                // X/Y are replaced by the neighbour entry for the parsed direction, or by "C" when
                // there is none. A missing key leaves X/Y unchanged. An array with fewer than two
                // values throws and is reported as an error.
                if (readMapCoordinates)
                {
                    if (m_cValues != null)
                    {
                        string activeKey = "C";
                        if (m_richtung != string.Empty)
                        {
                            activeKey = m_richtung;
                        }

                        if (m_cValues.ContainsKey(activeKey))
                        {
                            double[] cWerte = m_cValues[activeKey];
                            m_xValue = cWerte[0];
                            m_yValue = cWerte[1];
                        }
                    }
                }
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }

        /// <summary>
        /// Liest Integer-Wert 
        /// </summary>
        /// <param name="strValue">String-Wert, der als Integer gelesen werden soll</param>
        /// <param name="minValue">Minimaler Wert (Standard-Wert, falls Integerwert kleiner Minimalwert)</param>
        /// <param name="stdValue">Standard-Wert (falls Integerwert kleiner Minimalwert)</param>
        /// <returns>Integer-Wert</returns>
        private int GetIntValue(string strValue, int minValue, int stdValue)
        {
            // Convert.ToInt32 returns 0 for null and throws on non-numeric or out-of-range text.
            // Those cases return 0, not stdValue. With minValue 1 and stdValue 5: "0" gives 5, "x"
            // gives 0, and "7" gives 7.
            int retValue = 0;

            try
            {
                retValue = Convert.ToInt32(strValue);

                if (retValue < minValue)
                {
                    // Standard-Wert verwenden
                    retValue = stdValue;
                }
            }
            catch
            {
                retValue = 0;
            }
            return retValue;
        }

        /// <summary>
        /// KartenbezeichnungsTeile aneinandersetzen
        /// </summary>
        /// <param name="prefix">prefix-Zeichenkette mit "&" auch gegeben oder nicht</param>
        /// <returns>Kartenbezeichnung</returns>
        public string GetKartenBezeichnung(bool prefix)
        {
            // This is the inverse of ReadMapInfos. For example, position 5, size 2, division 2, no
            // suffix and direction "NO" give "_5_2_2_#_NO". With prefix "AB" and prefix set to
            // true, the result is "AB&_5_2_2_#_NO".
            string retValue = string.Empty;

            try
            {
                string rtStr = string.Empty;
                string zeichen = m_zeichen;
                if (m_richtung != string.Empty)
                {
                    if (m_zeichen != string.Empty)
                    {
                        // A literal '#' is written as "##" so that it is not read back as the
                        // empty placeholder.
                        if (m_zeichen == "#")
                        {
                            zeichen = "##";
                        }
                      
                        rtStr = "_" + zeichen + "_" + m_richtung;
                    }
                    else
                    {
                      // With a direction but no suffix, '#' fills the suffix slot so that
                      // ReadMapInfos finds the direction in its place.
                      rtStr = "_#_" + m_richtung;
                    }
                }
                else if (m_zeichen != string.Empty)
                {
                    if (m_zeichen == "#")
                    {
                        zeichen = "##";
                    }

                    rtStr = "_" + zeichen;
                }
                retValue = "_" + m_position.ToString() + "_" + m_anzeige.ToString() + "_" + m_teilung.ToString() + rtStr;
                if (prefix)
                {
                    retValue = m_prefix + "&" + retValue;
                }
            }
            catch
            {
                retValue = string.Empty;
            }
            return retValue;
        }

        /// <summary>
        /// Liefert den jeweiligen Kartennamen anhand der Modellbeschreibung 
        /// für die gegebenen X- und Y-Werte nach den zuvor eingelesenen
        /// Patternmode - Einstellungen
        /// </summary>
        /// <param name="mapWidth">Kartenbreite</param>
        /// <param name="mapHeight">KartenHöhe</param>
        /// <param name="mapPrefix">prefix-Zeichenkette mit "&" auch gegeben oder nicht</param>
        /// <returns>Kartenbezeichnung</returns>
        public string GetMapName (double mapWidth, double mapHeight, bool mapPrefix)
        {
            string retValue = string.Empty;

            try 
            {
                // After a failed pattern read, nothing is computed and the result is empty.
                if (!m_readErrors)
                {
                    // Both axes start with the full division. Only an even division above 1 can be
                    // halved.
                    m_teilungX = m_teilung;
                    m_teilungY = m_teilung;

                    double splitValue = m_teilung * 0.5;
                    if (m_teilung > 1 && splitValue == Math.Round(splitValue, 0))
                    {
                        // The width/height ratio, rounded to one decimal, picks the axis to halve
                        // so that sub-sheets stay about square. For example, division 4, width 500
                        // and height 1000 give ratio 0.5, so X gets 2 parts and Y gets 4, each 250
                        // x 250. Any other ratio keeps the same division on both axes.
                        double rValue = Math.Round(mapWidth / mapHeight, 1);
                        if (rValue == 0.5)
                        {
                            m_teilungX = Convert.ToInt32(m_teilung * 0.5);
                        }
                        if (rValue == 2)
                        {
                            m_teilungY = Convert.ToInt32(m_teilung * 0.5);
                        }
                    }
                    // An empty model key keeps the pattern and the split counts set above. A
                    // non-empty key would reread the pattern and reset both counts to m_teilung.
                    retValue = GetMapName(string.Empty, mapPrefix);
                }

            } 
            catch 
            {
                retValue = string.Empty;
            }

            return retValue;
        }

        /// <summary>
        /// Liefert den jeweiligen Kartennamen anhand der Modellbeschreibung 
        /// für die gegebenen X- und Y-Werte nach den zuvor eingelesenen
        /// Patternmode - Einstellungen
        /// </summary>
        /// <param name="modelKey">Modellbeschreibung für Patternmode</param>
        /// <param name="mapPrefix">prefix-Zeichenkette mit "&" auch gegeben oder nicht</param>
        /// <returns>Kartenbezeichnung</returns>
        private string GetMapName(string modelKey, bool mapPrefix)
        {
            string retValue = string.Empty;

            try
            {
                // The start digit indices must come from the current X/Y before digits are cut out
                // below.
                GetStartPositions();

                if (modelKey != string.Empty)
                {
                    // Patternbeschreibung für das angegebene Modell einlesen
                    m_readErrors = ReadMapInfos(modelKey);

                    m_teilungX = m_teilung;
                    m_teilungY = m_teilung;
                }

                if (!m_readErrors)
                {
                    m_splitChars = new string[m_teilungX, m_teilungY];

                    // String-Hilfsvariable
                    int doubleChar = 0;

                    // ASCII-Start-Wert der Großbuchstaben
                    int charValue = 65;

                    // Letters fill the grid row by row, starting at the top. For 2 x 2 the cells
                    // are [0,0]="A", [1,0]="B", [0,1]="C" and [1,1]="D". After "Z" the letters
                    // restart with a counter, so the 27th cell is "A1".
                    if (m_teilungX > 1 || m_teilungY > 1)
                    {
                        // Sub-Karten-Split splitChars füllen
                        for (int jValue = 0; jValue < m_teilungY; jValue++)
                        {
                            for (int iValue = 0; iValue < m_teilungX; iValue++)
                            {
                                char c = (char)charValue;
                                string strValue = c.ToString();
                                if (doubleChar > 0)
                                {
                                    strValue += doubleChar.ToString();
                                }

                                // Buchstaben zuweisen
                                m_splitChars[iValue, jValue] = strValue;
                                charValue++;

                                // Nach Z reicht nicht  
                                if (charValue == 91)
                                {
                                    doubleChar++;
                                    charValue = 65;
                                }
                            }
                        }
                    }

                    // Koordinatenanteil x-Richtung
                    string xCoord = string.Empty;

                    // Kommazahl-Anteil x-Richtung
                    double xSplit = 0;
                    // For example, X 3456789.2 with start index 2 and size 2 gives "56" and a
                    // split value of 78.92.
                    GetCoordValue(m_xValue, m_positionX, ref xCoord, ref xSplit);

                    // Koordinatenanteil y-Richtung
                    string yCoord = string.Empty;

                    // Kommazahl-Anteil y-Richtung
                    double ySplit = 0;
                    GetCoordValue(m_yValue, m_positionY, ref yCoord, ref ySplit);

                    // KartenBezeichnung-Anfang
                    retValue = xCoord + yCoord;

                    // The suffix and the sub-sheet letter are appended only when at least one axis
                    // is divided. With division 1 the name is just the X digits followed by the Y
                    // digits.
                    if (m_teilungX > 1 || m_teilungY > 1)
                    {
                        // SubSplit-x
                        int xMark = 0;
                        if (m_teilungX > 1)
                        {
                            xMark = GetSplitMark(xSplit, m_teilungX);
                        }

                        // SubSplit-y
                        int yMark = 0;
                        if (m_teilungY > 1)
                        {
                            // Example for the mirroring: a split value of 78.92 with 2 bands gives
                            // band 1, which becomes row 0, the "A"/"B" row.
                            yMark = GetSplitMark(ySplit, m_teilungY);
                            if (yMark > -1)
                            {
                                // Werteverlauf y-Richtung ist entgegengesetzt (also Split spiegeln)!
                                yMark = m_teilungY - 1 - yMark;
                            }
                        }

                        // KartenSplitBezeichnung
                        string kartenBezSplit = string.Empty;
                        // A split value of 100 or more gives -1 from GetSplitMark. No letter is
                        // added then, but the suffix still is.
                        if (xMark > -1 && yMark > -1)
                        {
                            // X- und Y-Split erkannt
                            kartenBezSplit = m_splitChars[xMark, yMark];
                        }

                        // Endziffer der Kartenbezeichnung
                        retValue += m_zeichen + kartenBezSplit;
                    }
                }

                // The prefix is joined directly, without the '&' used by GetKartenBezeichnung.
                if (mapPrefix)
                {
                    retValue = m_prefix + retValue;
                }
            }
            catch
            {
                retValue = string.Empty;
            }
            return retValue;
        }

        /// <summary>
        /// Ermittelt die KartenNamen für die Nachbarkarten
        /// </summary>
        /// <param name="modelKey">Modellbeschreibung für Patternmode</param>
        /// <param name="mapWidth">Kartenbreite</param>
        /// <param name="mapHeight">Kartenhöhe</param>
        /// <param name="mapPrefix">prefix-Zeichenkette mit "&" auch gegeben oder nicht</param>
        /// <returns>Kartenbezeichnungen der 8 Nachbarkarten</returns>
        public Dictionary<string, string> GetMapNames(string modelKey, double mapWidth, double mapHeight, bool mapPrefix)
        {
            // Needs neighbour coordinates from GenerateAdjacentCoordinates or from the dictionary
            // constructor. Returns an empty dictionary when they are missing or modelKey cannot be
            // read, and null if naming throws.
            Dictionary<string, string> retValue = new Dictionary<string, string>();

            try
            {
                if (m_cValues != null)
                {
                    // Resets the pattern to the defaults and reads modelKey. Coordinates are set
                    // per entry below.
                    if (!this.ReadMapInfos(modelKey))
                    {
                        foreach (string key in m_cValues.Keys)
                        {
                            if (key != "C")
                            {
                                // The key becomes the direction, with "C" stored as none. After
                                // the loop, direction and X/Y hold the values of the last
                                // enumerated entry.
                                m_richtung = key;
                            }
                            else
                            {
                                m_richtung = string.Empty;
                            }

                            if (m_cValues.ContainsKey(key))
                            {
                                double[] cWerte = m_cValues[key];
                                m_xValue = cWerte[0];
                                m_yValue = cWerte[1];
                                // The public overload is used so the aspect-ratio split applies to
                                // every neighbour.
                                string kartenName = this.GetMapName(mapWidth, mapHeight, mapPrefix);
                                retValue.Add(key, kartenName);
                            }
                        }
                    }
                }
            }
            catch
            {
                retValue = null;
            }

            return retValue;
        }

        /// <summary>
        /// Ermittelt die Startpositions für die Koordinaten, an denen der 
        /// Kartennamen-Anteil gebildet werden soll
        /// </summary>
        /// <returns>true - Fehler</returns>
        private bool GetStartPositions()
        {
            // Start index = number of integer digits minus m_position, floored at 0. For example,
            // X 3456789.2 rounds to 3456789 (7 digits), so position 5 gives index 2, the
            // ten-thousands digit. A minus sign counts as a character. A value outside the int
            // range throws and keeps the previous index.
            bool retVal = false;

            try
            {
                int xLength = Convert.ToInt32(m_xValue).ToString().Length;
                m_positionX = xLength - m_position;
                if (m_positionX < 0)
                {
                    m_positionX = 0;
                }

                int yLength = Convert.ToInt32(m_yValue).ToString().Length;
                m_positionY = yLength - m_position;
                if (m_positionY < 0)
                {
                    m_positionY = 0;
                }

            }
            catch
            {
            }

            return retVal;
        }

        /// <summary>
        /// Ermittelt die Koordinaten neben einem Koordinatenwert 
        /// in einem bestimmten Abstand
        /// </summary>
        /// <param name="xParent">X-Ursprungskoarbinate</param>
        /// <param name="yParent">Y-Ursprungskoarbinate</param>
        /// <param name="xNext">X-ZielKoarbinate</param>
        /// <param name="yNext">Y-ZielKoarbinate</param>
        /// <param name="extSide">Länge des gewünschten Seitenabstandes</param>
        /// <returns>true - Fehler</returns>
        private bool GetBesideMapValues(double xParent, double yParent, double xNext, double yNext, double extSide)
        {
            // The result goes into m_xValue and m_yValue, not into the arguments. True only when
            // an exception was caught.
            bool retVal = false;

            try
            {
                Utils utils = new Utils();

                // Gesamtlänge der Verbindungsgeraden
                double fLen = utils.GetLengthByPoints(xParent, yParent, xNext, yNext);

                // Länge-X der Verbindungsgeraden
                double fixLen = xNext - xParent;

                // Länge-Y der Verbindungsgeraden
                double fiyLen = yNext - yParent;

                // Seitenverhältnis X
                double faX = fixLen / fLen;

                // Seitenverhältnis Y
                double faY = fiyLen / fLen;

                // Seitenverhältnis X * gewünschter Seitenversatz
                double linkA = faX * extSide;

                // Seitenverhältnis Y * gewünschter Seitenversatz
                double linkB = faY * extSide;

                if (fixLen < 0)
                {
                    // Seitenversatz in X-Richtung negativ
                    linkA *= -1;
                }

                if (fiyLen < 0)
                {
                    // Seitenversatz in Y-Richtung negativ
                    linkB *= -1;
                }

                if (extSide < 0)
                {
                    linkA *= -1;
                    linkB *= -1;
                }

                // Seitenverhältnis X ergibt Neue X-Koordinate
                this.m_xValue = xParent + linkA;

                // Seitenverhältnis Y ergibt Neue Y-Koordinate
                this.m_yValue = yParent + linkB;
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }

        /// <summary>
        /// Ermittelt die Buchstabenzuordnung anhand von Split-Wert und Splitanzahl
        /// </summary>
        /// <param name="splitV">Kommazahl-Anteil der Koordinate</param>
        /// <param name="splitCount">Anzahl der Splitstufen</param>
        /// <returns>Kommazahl-Anteil in Buchstabenzuordnung</returns>
        private int GetSplitMark(double splitV, int splitCount)
        {
            // The bands are equal shares of 0 to 100. With 4 bands the bounds are 25, 50, 75 and
            // 100, so 78.92 gives 3 and 10 gives 0. Only the first band whose bound exceeds the
            // value counts. A value of 100 or more returns -1.
            int retVal = -1;
            try
            {
                // Splitwert, in %
                double level = 100 / (double)splitCount;

                // Summe der Splitstufen
                double levelStep = 0;
                for (int marks = 0; marks < splitCount; marks++)
                {
                    // Stufengrenze
                    levelStep += level;
                    if (splitV < levelStep)
                    {
                        if (retVal == -1)
                        {
                            // Split-Kartenzielstufe zuordnen
                            retVal = marks;
                        }
                    }
                }
            }
            catch
            {
                retVal = -1;
            }

            return retVal;
        }

        /// <summary>
        /// Ermittelt die KartenbezeichnungsTeile x- und y-Koordinaten
        /// </summary>
        /// <param name="coord">x- und y-Koordinate</param>
        /// <param name="position">Startposition für Kartenbezeichnung</param>
        /// <param name="coordValue">KartennamenAnteil</param>
        /// <param name="splitValue">KartennamenAnteil in Kommastelle</param>
        /// <returns>true - Fehler</returns>
        private bool GetCoordValue(double coord, int position, ref string coordValue, ref double splitValue)
        {
            // Works on the digits with decimal separators removed, so the decimal digits continue
            // the integer digits. For 3456789.2 with start index 2 and size 2: digits "34567892",
            // name part "56", next two digits 78, and the rest "92" scaled to 0.92. The split
            // value 78.92 is the percentage position within the sheet.
            bool retV1 = false;

            try
            {
                // Stellen-Ende
                int posValue = position + m_anzeige + 1;

                // String-Koordinate
                string strCoord = coord.ToString();

                // Char-0 erzeugen/einlesen
                char c = Convert.ToChar("0");

                // Kommastellen entfernen und Anzahl der Stellen mit 0 auffüllen
                strCoord = strCoord.Replace(",", "");
                // Both ',' and '.' are removed so the result does not depend on the culture's
                // decimal separator.
                strCoord = strCoord.Replace(".", "");
                strCoord = strCoord.PadRight(posValue + 2, c);

                // KartenbezeichungsAnfang -> Position ist berücksichtigt
                coordValue = strCoord.Substring(position, m_anzeige);

                // SubkartenSplitAnteil (die nächsten beiden Ziffern)
                splitValue = Convert.ToDouble(strCoord.Substring(position + m_anzeige, 2));

                // 0-ert-Anteil
                string nullText = strCoord.Substring(position + m_anzeige + 2);
                double nullvalue = Convert.ToDouble(nullText);

                // Nur Nullen als dezimaler 0-Anteil in der normalen Kommazahl!
                // splitValue ist Int-Wert => kein Komma
                for (int digits = 0; digits < nullText.Length; digits++)
                {
                    // Divides once per digit, e.g. 92 becomes 9.2, then 0.92.
                    nullvalue = nullvalue / 10;
                }

                // 0-ert-Anteil aufaddieren
                splitValue = splitValue + nullvalue;
            }
            catch
            {
                retV1 = true;
            }
            return retV1;
        }

        /// <summary>
        /// Berechnet die Koordinaten für die Nachbarkarten
        /// </summary>
        /// <param name="xValue">Koordinatenwert X</param>
        /// <param name="yValue">Koordinatenwert Y</param>
        /// <param name="mapWidth">Kartenbreite</param>
        /// <param name="mapHeight">Kartenhöhe</param>
        /// <param name="mapAngle">Kartenwinkel</param>
        /// <param name="clockwise">Uhrzeigersinn</param>
        /// <returns>true - Fehler</returns>
        public bool GenerateAdjacentCoordinates(double xValue, double yValue, double mapWidth, double mapHeight, double mapAngle, bool clockwise)
        {
            // Replaces the neighbour dictionary with nine entries: "C" plus O, W, N, NO, NW, S, SO
            // and SW. East and west move by mapWidth along mapAngle; north and south move by
            // mapHeight at right angles. Corners start from the north or south point.
            bool retVal = false;

            try
            {
                double newX = xValue;
                double newY = yValue;

                double newX2 = xValue;
                double newY2 = yValue;

                double newX3 = xValue;
                double newY3 = yValue;

                double angle = mapAngle;
                double angle3 = mapAngle;
                // GetPolarPointValues mirrors the angle when clockwise is set, so the right-angle
                // offset changes sign too. In both modes N lies 90 degrees counter-clockwise of O
                // in the coordinate frame. Example: centre (5000, 2000), width 1000, height 500,
                // angle 0, counter-clockwise gives O (6000, 2000), W (4000, 2000), N (5000, 2500),
                // NO (6000, 2500), S (5000, 1500) and SW (4000, 1500).
                if (clockwise)
                {
                    angle = mapAngle - (Math.PI / 2);
                    angle3 = mapAngle + (Math.PI / 2);
                }
                else
                {
                    angle = mapAngle + (Math.PI / 2);
                    angle3 = mapAngle - (Math.PI / 2);
                }

                // A fresh dictionary is required on every call, because Add throws on a key that
                // already exists.
                this.m_cValues = new Dictionary<string, double[]>();
                this.m_cValues.Add("C", new double[] { xValue, yValue });
                
                // Neue KartenKoordinaten value - Osten
                newX = xValue;
                newY = yValue;
                GetPolarPointValues(mapWidth, mapAngle, clockwise, ref newX, ref newY);
                this.m_cValues.Add("O", new double[] { newX, newY });

                // Neue KartenKoordinaten value - Westen
                newX = xValue;
                newY = yValue;
                GetPolarPointValues(mapWidth, mapAngle + Math.PI, clockwise, ref newX, ref newY);
                this.m_cValues.Add("W", new double[] { newX, newY });

                // Neue KartenKoordinaten value - Norden
                GetPolarPointValues(mapHeight, angle, clockwise, ref newX2, ref newY2);
                // newX2/newY2 now hold the north point. NO and NW are derived from it, so it must
                // stay unchanged until then.
                this.m_cValues.Add("N", new double[] { newX2, newY2 });

                // Neue KartenKoordinaten value - Nord-Osten
                newX = newX2;
                newY = newY2;
                GetPolarPointValues(mapWidth, mapAngle, clockwise, ref newX, ref newY);
                this.m_cValues.Add("NO", new double[] { newX, newY });

                // Neue KartenKoordinaten value - Nord-Westen
                newX = newX2;
                newY = newY2;
                GetPolarPointValues(mapWidth, mapAngle + Math.PI, clockwise, ref newX, ref newY);
                this.m_cValues.Add("NW", new double[] { newX, newY });

                // Neue KartenKoordinaten value - Süden
                GetPolarPointValues(mapHeight, angle3, clockwise, ref newX3, ref newY3);
                this.m_cValues.Add("S", new double[] { newX3, newY3 });

                // Neue KartenKoordinaten value - Süden-Osten
                newX = newX3;
                newY = newY3;
                GetPolarPointValues(mapWidth, mapAngle, clockwise, ref newX, ref newY);
                this.m_cValues.Add("SO", new double[] { newX, newY });

                // Neue KartenKoordinaten value - Süden-Westen
                newX = newX3;
                newY = newY3;
                GetPolarPointValues(mapWidth, mapAngle + Math.PI, clockwise, ref newX, ref newY);
                this.m_cValues.Add("SW", new double[] { newX, newY });
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }

        /// <summary>
        /// Ermittelt die X- und Y-Koordinate für einen Polarkoordinaten-Wert und
        /// berechnet daraus die neuen Position 
        /// </summary>
        /// <param name="length">PolarLänge</param>
        /// <param name="angle">Winkel</param>
        /// <param name="clockwise">Uhrzeigersinn</param>
        /// <param name="xValue">X-Koordinate</param>
        /// <param name="yValue">Y-Koordinate</param>
        /// <returns>true - Fehler</returns>
        public bool GetPolarPointValues(double length, double angle, bool clockwise, ref double xValue, ref double yValue)
        {
            // Moves (xValue, yValue) in place by length in direction angle. The angle is in
            // radians, counter-clockwise from +X, and mirrored when clockwise is true.
            bool retVal = false;

            try
            {
                // angle: nach links drehen (-> bezogen auf die dargestellte Karte)
                // angle = 0 für X-Geschäftszeilenrichtung
                // angle = pi/2 (90 Grad) für Y-Geschäftszeilenrichtung
                // angle = pi (180 Grad) für -X-Geschäftszeilenrichtung
                // angle = 3pi/2 (270 Grad) für -Y-Geschäftszeilenrichtung

                // angle ins Spektrum von 2x(pi) bringen!
                for (; (angle >= (2 * Math.PI)); )
                {
                    // Brings the angle into [0, 2π) so the exact axis checks and quadrant tests
                    // below hold.
                    angle = angle - (2 * Math.PI);
                }
                for (; (angle < 0); )
                {
                    angle = angle + (2 * Math.PI);
                }

                // Richtungswechsel
                if (clockwise)
                {
                    // Mirrors the direction, e.g. π/2 becomes 3π/2. An angle of 0 becomes 2π and
                    // takes the general branch.
                    angle = 2 * Math.PI - angle;
                }

                // X- und Y-Koordinate ermitteln
                double deltaX = 0;
                double deltaY = 0;
                // The four axis directions are matched exactly so the move is exactly along one
                // axis. Math.Cos(Math.PI / 2) is about 6e-17, not 0.
                if (angle == 0)
                {
                    deltaX = length;
                    deltaY = 0;
                }
                else if (angle == Math.PI / 2)
                {
                    deltaX = 0;
                    deltaY = length;
                }
                else if (angle == Math.PI)
                {
                    deltaX = -length;
                    deltaY = 0;
                }
                else if (angle == 3 * Math.PI / 2)
                {
                    deltaX = 0;
                    deltaY = -length;
                }
                else
                {
                    // Magnitudes come first and signs follow from the quadrant. X is negative
                    // between π/2 and 3π/2; Y is negative above π.
                    deltaX = Math.Abs(length * Math.Cos(angle));
                    deltaY = Math.Abs(length * Math.Sin(angle));

                    if (angle > Math.PI / 2 && angle < 3 * Math.PI / 2)
                    {
                        deltaX *= -1;
                    }
                    if (angle > Math.PI)
                    {
                        deltaY *= -1;
                    }
                }

                // Position berechnen
                xValue = xValue + deltaX;
                yValue = yValue + deltaY;
            }
            catch
            {
                retVal = true;
            }
            return retVal;
        }
        #endregion
    }
}
