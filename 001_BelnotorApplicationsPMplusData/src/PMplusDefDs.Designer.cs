namespace Belnotor.Applications.PMplus.Data {
    /// <summary>
    ///Represents a strongly typed in-memory cache of data.
    ///</summary>
    [global::System.Serializable()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    [global::System.ComponentModel.ToolboxItem(true)]
    [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")]
    [global::System.Xml.Serialization.XmlRootAttribute("PMplusDefDs")]
    [global::System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")]
    public partial class PMplusDefDs : global::System.Data.DataSet {
        /// <summary>
        ///Represents the strongly named DataTable class.
        ///</summary>
        [global::System.Serializable()]
        [global::System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")]
        public partial class OptionenDataTable : global::System.Data.TypedTableBase<OptionenRow> {
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public OptionenRow AddOptionenRow(string Option, System.DateTime Datum, int Ausrichtung, string Plotter, string Papierformat, string Plotstil, double MStab, double MStabUeb, double FMarke_HorzLaenge, double FMarke_VertAbst, double FMarke_VertLaenge, double FMarke_HorzAbstL, double FMarke_HorzAbstR, string FMarke_Layer, double FMarke_Linienbreite, string Layer, double Breite, int Hoehe, double Linienbreite, double RandabstandL, double RandabstandR, double RandabstandO, double RandabstandU, double RandabstandOUeb, double RandabstandRUeb, string PlanBez, string PlanLayer, string PlanBezLayer, double PlanBezGroesse, short PlanBezPos, double PlanBezPosX, int PlanBezPosY, bool PlanBezAnzeige, bool PlanUmrandAnzeige, bool PlanTextAnzeige, double PlanUmrandung, string PlanUmrandLayer, string Datumsformat, BloeckeRow parentBloeckeRowByStempelOptionen, short StempelEP, double StempelEPX, double StempelEPY, BloeckeRow parentBloeckeRowByNordOptionen, short NordpfeilEP, double NordpfeilEPX, double NordpfeilEPY, bool PM_Stempel, string KoordSymbLayer, double KoordSymbAbstand, double KoordSymbFaktor, double KoordLinienLaenge, string KoordTextLayer, double KoordTextHoe, short KoordTextStart, short KoordTextNK, double KoordTextAL, double KoordTextAU, string KarteLayoutname, short KarteNummerierung, bool KarteInhalt, double KarteUeberlappung, short KartePosition, string Beschreibung, System.DateTime Aktualisierung, short LegendeEP, double LegendeEPX, double LegendeEPY, string KoordSymb) {
                OptionenRow rowOptionenRow = ((OptionenRow)(this.NewRow()));
                object[] columnValuesArray = new object[] {
                        null,
                        Option,
                        Datum,
                        Ausrichtung,
                        Plotter,
                        Papierformat,
                        Plotstil,
                        MStab,
                        MStabUeb,
                        FMarke_HorzLaenge,
                        FMarke_VertAbst,
                        FMarke_VertLaenge,
                        FMarke_HorzAbstL,
                        FMarke_HorzAbstR,
                        FMarke_Layer,
                        FMarke_Linienbreite,
                        Layer,
                        Breite,
                        Hoehe,
                        Linienbreite,
                        RandabstandL,
                        RandabstandR,
                        RandabstandO,
                        RandabstandU,
                        RandabstandOUeb,
                        RandabstandRUeb,
                        PlanBez,
                        PlanLayer,
                        PlanBezLayer,
                        PlanBezGroesse,
                        PlanBezPos,
                        PlanBezPosX,
                        PlanBezPosY,
                        PlanBezAnzeige,
                        PlanUmrandAnzeige,
                        PlanTextAnzeige,
                        PlanUmrandung,
                        PlanUmrandLayer,
                        Datumsformat,
                        null,
                        StempelEP,
                        StempelEPX,
                        StempelEPY,
                        null,
                        NordpfeilEP,
                        NordpfeilEPX,
                        NordpfeilEPY,
                        PM_Stempel,
                        KoordSymbLayer,
                        KoordSymbAbstand,
                        KoordSymbFaktor,
                        KoordLinienLaenge,
                        KoordTextLayer,
                        KoordTextHoe,
                        KoordTextStart,
                        KoordTextNK,
                        KoordTextAL,
                        KoordTextAU,
                        KarteLayoutname,
                        KarteNummerierung,
                        KarteInhalt,
                        KarteUeberlappung,
                        KartePosition,
                        Beschreibung,
                        Aktualisierung,
                        LegendeEP,
                        LegendeEPX,
                        LegendeEPY,
                        KoordSymb};
                if ((parentBloeckeRowByStempelOptionen != null)) {
                    columnValuesArray[39] = parentBloeckeRowByStempelOptionen[0];
                }
                if ((parentBloeckeRowByNordOptionen != null)) {
                    columnValuesArray[43] = parentBloeckeRowByNordOptionen[0];
                }
                rowOptionenRow.ItemArray = columnValuesArray;
                this.Rows.Add(rowOptionenRow);
                return rowOptionenRow;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public OptionenRow FindByOptionsId(int OptionsId) {
                return ((OptionenRow)(this.Rows.Find(new object[] {
                            OptionsId})));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public override global::System.Data.DataTable Clone() {
                OptionenDataTable cln = ((OptionenDataTable)(base.Clone()));
                cln.InitVars();
                return cln;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override global::System.Data.DataTable CreateInstance() {
                return new OptionenDataTable();
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            internal void InitVars() {
                this.columnOptionsId = base.Columns["OptionsId"];
                this.columnOption = base.Columns["Option"];
                this.columnDatum = base.Columns["Datum"];
                this.columnAusrichtung = base.Columns["Ausrichtung"];
                this.columnPlotter = base.Columns["Plotter"];
                this.columnPapierformat = base.Columns["Papierformat"];
                this.columnPlotstil = base.Columns["Plotstil"];
                this.columnMStab = base.Columns["MStab"];
                this.columnMStabUeb = base.Columns["MStabUeb"];
                this.columnFMarke_HorzLaenge = base.Columns["FMarke_HorzLaenge"];
                this.columnFMarke_VertAbst = base.Columns["FMarke_VertAbst"];
                this.columnFMarke_VertLaenge = base.Columns["FMarke_VertLaenge"];
                this.columnFMarke_HorzAbstL = base.Columns["FMarke_HorzAbstL"];
                this.columnFMarke_HorzAbstR = base.Columns["FMarke_HorzAbstR"];
                this.columnFMarke_Layer = base.Columns["FMarke_Layer"];
                this.columnFMarke_Linienbreite = base.Columns["FMarke_Linienbreite"];
                this.columnLayer = base.Columns["Layer"];
                this.columnBreite = base.Columns["Breite"];
                this.columnHoehe = base.Columns["Hoehe"];
                this.columnLinienbreite = base.Columns["Linienbreite"];
                this.columnRandabstandL = base.Columns["RandabstandL"];
                this.columnRandabstandR = base.Columns["RandabstandR"];
                this.columnRandabstandO = base.Columns["RandabstandO"];
                this.columnRandabstandU = base.Columns["RandabstandU"];
                this.columnRandabstandOUeb = base.Columns["RandabstandOUeb"];
                this.columnRandabstandRUeb = base.Columns["RandabstandRUeb"];
                this.columnPlanBez = base.Columns["PlanBez"];
                this.columnPlanLayer = base.Columns["PlanLayer"];
                this.columnPlanBezLayer = base.Columns["PlanBezLayer"];
                this.columnPlanBezGroesse = base.Columns["PlanBezGroesse"];
                this.columnPlanBezPos = base.Columns["PlanBezPos"];
                this.columnPlanBezPosX = base.Columns["PlanBezPosX"];
                this.columnPlanBezPosY = base.Columns["PlanBezPosY"];
                this.columnPlanBezAnzeige = base.Columns["PlanBezAnzeige"];
                this.columnPlanUmrandAnzeige = base.Columns["PlanUmrandAnzeige"];
                this.columnPlanTextAnzeige = base.Columns["PlanTextAnzeige"];
                this.columnPlanUmrandung = base.Columns["PlanUmrandung"];
                this.columnPlanUmrandLayer = base.Columns["PlanUmrandLayer"];
                this.columnDatumsformat = base.Columns["Datumsformat"];
                this.columnStempel = base.Columns["Stempel"];
                this.columnStempelEP = base.Columns["StempelEP"];
                this.columnStempelEPX = base.Columns["StempelEPX"];
                this.columnStempelEPY = base.Columns["StempelEPY"];
                this.columnNordpfeil = base.Columns["Nordpfeil"];
                this.columnNordpfeilEP = base.Columns["NordpfeilEP"];
                this.columnNordpfeilEPX = base.Columns["NordpfeilEPX"];
                this.columnNordpfeilEPY = base.Columns["NordpfeilEPY"];
                this.columnPM_Stempel = base.Columns["PM_Stempel"];
                this.columnKoordSymbLayer = base.Columns["KoordSymbLayer"];
                this.columnKoordSymbAbstand = base.Columns["KoordSymbAbstand"];
                this.columnKoordSymbFaktor = base.Columns["KoordSymbFaktor"];
                this.columnKoordLinienLaenge = base.Columns["KoordLinienLaenge"];
                this.columnKoordTextLayer = base.Columns["KoordTextLayer"];
                this.columnKoordTextHoe = base.Columns["KoordTextHoe"];
                this.columnKoordTextStart = base.Columns["KoordTextStart"];
                this.columnKoordTextNK = base.Columns["KoordTextNK"];
                this.columnKoordTextAL = base.Columns["KoordTextAL"];
                this.columnKoordTextAU = base.Columns["KoordTextAU"];
                this.columnKarteLayoutname = base.Columns["KarteLayoutname"];
                this.columnKarteNummerierung = base.Columns["KarteNummerierung"];
                this.columnKarteInhalt = base.Columns["KarteInhalt"];
                this.columnKarteUeberlappung = base.Columns["KarteUeberlappung"];
                this.columnKartePosition = base.Columns["KartePosition"];
                this.columnBeschreibung = base.Columns["Beschreibung"];
                this.columnAktualisierung = base.Columns["Aktualisierung"];
                this.columnLegendeEP = base.Columns["LegendeEP"];
                this.columnLegendeEPX = base.Columns["LegendeEPX"];
                this.columnLegendeEPY = base.Columns["LegendeEPY"];
                this.columnKoordSymb = base.Columns["KoordSymb"];
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            private void InitClass() {
                this.columnOptionsId = new global::System.Data.DataColumn("OptionsId", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOptionsId);
                this.columnOption = new global::System.Data.DataColumn("Option", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnOption);
                this.columnDatum = new global::System.Data.DataColumn("Datum", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDatum);
                this.columnAusrichtung = new global::System.Data.DataColumn("Ausrichtung", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAusrichtung);
                this.columnPlotter = new global::System.Data.DataColumn("Plotter", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlotter);
                this.columnPapierformat = new global::System.Data.DataColumn("Papierformat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPapierformat);
                this.columnPlotstil = new global::System.Data.DataColumn("Plotstil", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlotstil);
                this.columnMStab = new global::System.Data.DataColumn("MStab", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMStab);
                this.columnMStabUeb = new global::System.Data.DataColumn("MStabUeb", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnMStabUeb);
                this.columnFMarke_HorzLaenge = new global::System.Data.DataColumn("FMarke_HorzLaenge", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_HorzLaenge);
                this.columnFMarke_VertAbst = new global::System.Data.DataColumn("FMarke_VertAbst", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_VertAbst);
                this.columnFMarke_VertLaenge = new global::System.Data.DataColumn("FMarke_VertLaenge", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_VertLaenge);
                this.columnFMarke_HorzAbstL = new global::System.Data.DataColumn("FMarke_HorzAbstL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_HorzAbstL);
                this.columnFMarke_HorzAbstR = new global::System.Data.DataColumn("FMarke_HorzAbstR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_HorzAbstR);
                this.columnFMarke_Layer = new global::System.Data.DataColumn("FMarke_Layer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_Layer);
                this.columnFMarke_Linienbreite = new global::System.Data.DataColumn("FMarke_Linienbreite", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnFMarke_Linienbreite);
                this.columnLayer = new global::System.Data.DataColumn("Layer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLayer);
                this.columnBreite = new global::System.Data.DataColumn("Breite", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBreite);
                this.columnHoehe = new global::System.Data.DataColumn("Hoehe", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnHoehe);
                this.columnLinienbreite = new global::System.Data.DataColumn("Linienbreite", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLinienbreite);
                this.columnRandabstandL = new global::System.Data.DataColumn("RandabstandL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandL);
                this.columnRandabstandR = new global::System.Data.DataColumn("RandabstandR", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandR);
                this.columnRandabstandO = new global::System.Data.DataColumn("RandabstandO", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandO);
                this.columnRandabstandU = new global::System.Data.DataColumn("RandabstandU", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandU);
                this.columnRandabstandOUeb = new global::System.Data.DataColumn("RandabstandOUeb", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandOUeb);
                this.columnRandabstandRUeb = new global::System.Data.DataColumn("RandabstandRUeb", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnRandabstandRUeb);
                this.columnPlanBez = new global::System.Data.DataColumn("PlanBez", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBez);
                this.columnPlanLayer = new global::System.Data.DataColumn("PlanLayer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanLayer);
                this.columnPlanBezLayer = new global::System.Data.DataColumn("PlanBezLayer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezLayer);
                this.columnPlanBezGroesse = new global::System.Data.DataColumn("PlanBezGroesse", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezGroesse);
                this.columnPlanBezPos = new global::System.Data.DataColumn("PlanBezPos", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezPos);
                this.columnPlanBezPosX = new global::System.Data.DataColumn("PlanBezPosX", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezPosX);
                this.columnPlanBezPosY = new global::System.Data.DataColumn("PlanBezPosY", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezPosY);
                this.columnPlanBezAnzeige = new global::System.Data.DataColumn("PlanBezAnzeige", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanBezAnzeige);
                this.columnPlanUmrandAnzeige = new global::System.Data.DataColumn("PlanUmrandAnzeige", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanUmrandAnzeige);
                this.columnPlanTextAnzeige = new global::System.Data.DataColumn("PlanTextAnzeige", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanTextAnzeige);
                this.columnPlanUmrandung = new global::System.Data.DataColumn("PlanUmrandung", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanUmrandung);
                this.columnPlanUmrandLayer = new global::System.Data.DataColumn("PlanUmrandLayer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPlanUmrandLayer);
                this.columnDatumsformat = new global::System.Data.DataColumn("Datumsformat", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnDatumsformat);
                this.columnStempel = new global::System.Data.DataColumn("Stempel", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnStempel);
                this.columnStempelEP = new global::System.Data.DataColumn("StempelEP", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnStempelEP);
                this.columnStempelEPX = new global::System.Data.DataColumn("StempelEPX", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnStempelEPX);
                this.columnStempelEPY = new global::System.Data.DataColumn("StempelEPY", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnStempelEPY);
                this.columnNordpfeil = new global::System.Data.DataColumn("Nordpfeil", typeof(int), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNordpfeil);
                this.columnNordpfeilEP = new global::System.Data.DataColumn("NordpfeilEP", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNordpfeilEP);
                this.columnNordpfeilEPX = new global::System.Data.DataColumn("NordpfeilEPX", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNordpfeilEPX);
                this.columnNordpfeilEPY = new global::System.Data.DataColumn("NordpfeilEPY", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnNordpfeilEPY);
                this.columnPM_Stempel = new global::System.Data.DataColumn("PM_Stempel", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnPM_Stempel);
                this.columnKoordSymbLayer = new global::System.Data.DataColumn("KoordSymbLayer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordSymbLayer);
                this.columnKoordSymbAbstand = new global::System.Data.DataColumn("KoordSymbAbstand", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordSymbAbstand);
                this.columnKoordSymbFaktor = new global::System.Data.DataColumn("KoordSymbFaktor", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordSymbFaktor);
                this.columnKoordLinienLaenge = new global::System.Data.DataColumn("KoordLinienLaenge", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordLinienLaenge);
                this.columnKoordTextLayer = new global::System.Data.DataColumn("KoordTextLayer", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextLayer);
                this.columnKoordTextHoe = new global::System.Data.DataColumn("KoordTextHoe", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextHoe);
                this.columnKoordTextStart = new global::System.Data.DataColumn("KoordTextStart", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextStart);
                this.columnKoordTextNK = new global::System.Data.DataColumn("KoordTextNK", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextNK);
                this.columnKoordTextAL = new global::System.Data.DataColumn("KoordTextAL", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextAL);
                this.columnKoordTextAU = new global::System.Data.DataColumn("KoordTextAU", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordTextAU);
                this.columnKarteLayoutname = new global::System.Data.DataColumn("KarteLayoutname", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKarteLayoutname);
                this.columnKarteNummerierung = new global::System.Data.DataColumn("KarteNummerierung", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKarteNummerierung);
                this.columnKarteInhalt = new global::System.Data.DataColumn("KarteInhalt", typeof(bool), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKarteInhalt);
                this.columnKarteUeberlappung = new global::System.Data.DataColumn("KarteUeberlappung", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKarteUeberlappung);
                this.columnKartePosition = new global::System.Data.DataColumn("KartePosition", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKartePosition);
                this.columnBeschreibung = new global::System.Data.DataColumn("Beschreibung", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnBeschreibung);
                this.columnAktualisierung = new global::System.Data.DataColumn("Aktualisierung", typeof(global::System.DateTime), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnAktualisierung);
                this.columnLegendeEP = new global::System.Data.DataColumn("LegendeEP", typeof(short), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLegendeEP);
                this.columnLegendeEPX = new global::System.Data.DataColumn("LegendeEPX", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLegendeEPX);
                this.columnLegendeEPY = new global::System.Data.DataColumn("LegendeEPY", typeof(double), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnLegendeEPY);
                this.columnKoordSymb = new global::System.Data.DataColumn("KoordSymb", typeof(string), null, global::System.Data.MappingType.Element);
                base.Columns.Add(this.columnKoordSymb);
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint1", new global::System.Data.DataColumn[] {
                                this.columnOptionsId}, true));
                this.Constraints.Add(new global::System.Data.UniqueConstraint("Constraint2", new global::System.Data.DataColumn[] {
                                this.columnOption}, false));
                this.columnOptionsId.AutoIncrement = true;
                this.columnOptionsId.AutoIncrementSeed = 1;
                this.columnOptionsId.AllowDBNull = false;
                this.columnOptionsId.Unique = true;
                this.columnOption.AllowDBNull = false;
                this.columnOption.Unique = true;
                this.columnOption.MaxLength = 125;
                this.columnPlotter.MaxLength = 125;
                this.columnPapierformat.MaxLength = 50;
                this.columnPlotstil.MaxLength = 125;
                this.columnFMarke_Layer.MaxLength = 200;
                this.columnLayer.MaxLength = 200;
                this.columnPlanBez.MaxLength = 50;
                this.columnPlanLayer.MaxLength = 200;
                this.columnPlanBezLayer.MaxLength = 50;
                this.columnPlanTextAnzeige.Caption = "PlanUmrandAnzeige";
                this.columnPlanUmrandLayer.MaxLength = 50;
                this.columnDatumsformat.MaxLength = 50;
                this.columnStempelEP.DefaultValue = ((short)(0));
                this.columnNordpfeilEP.DefaultValue = ((short)(0));
                this.columnKoordSymbLayer.MaxLength = 200;
                this.columnKoordTextLayer.MaxLength = 200;
                this.columnKarteLayoutname.MaxLength = 50;
                this.columnBeschreibung.MaxLength = 1000;
                this.columnLegendeEP.DefaultValue = ((short)(0));
                this.columnLegendeEPX.DefaultValue = ((double)(0));
                this.columnLegendeEPY.DefaultValue = ((double)(0));
                this.columnKoordSymb.MaxLength = 255;
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public OptionenRow NewOptionenRow() {
                return ((OptionenRow)(this.NewRow()));
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override global::System.Data.DataRow NewRowFromBuilder(global::System.Data.DataRowBuilder builder) {
                return new OptionenRow(builder);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override global::System.Type GetRowType() {
                return typeof(OptionenRow);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override void OnRowChanged(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanged(e);
                if ((this.OptionenRowChanged != null)) {
                    this.OptionenRowChanged(this, new OptionenRowChangeEvent(((OptionenRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override void OnRowChanging(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowChanging(e);
                if ((this.OptionenRowChanging != null)) {
                    this.OptionenRowChanging(this, new OptionenRowChangeEvent(((OptionenRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override void OnRowDeleted(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleted(e);
                if ((this.OptionenRowDeleted != null)) {
                    this.OptionenRowDeleted(this, new OptionenRowChangeEvent(((OptionenRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            protected override void OnRowDeleting(global::System.Data.DataRowChangeEventArgs e) {
                base.OnRowDeleting(e);
                if ((this.OptionenRowDeleting != null)) {
                    this.OptionenRowDeleting(this, new OptionenRowChangeEvent(((OptionenRow)(e.Row)), e.Action));
                }
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public void RemoveOptionenRow(OptionenRow row) {
                this.Rows.Remove(row);
            }
            
            [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
            [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")]
            public static global::System.Xml.Schema.XmlSchemaComplexType GetTypedTableSchema(global::System.Xml.Schema.XmlSchemaSet xs) {
                global::System.Xml.Schema.XmlSchemaComplexType type = new global::System.Xml.Schema.XmlSchemaComplexType();
                global::System.Xml.Schema.XmlSchemaSequence sequence = new global::System.Xml.Schema.XmlSchemaSequence();
                PMplusDefDs ds = new PMplusDefDs();
                global::System.Xml.Schema.XmlSchemaAny any1 = new global::System.Xml.Schema.XmlSchemaAny();
                any1.Namespace = "http://www.w3.org/2001/XMLSchema";
                any1.MinOccurs = new decimal(0);
                any1.MaxOccurs = decimal.MaxValue;
                any1.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any1);
                global::System.Xml.Schema.XmlSchemaAny any2 = new global::System.Xml.Schema.XmlSchemaAny();
                any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1";
                any2.MinOccurs = new decimal(1);
                any2.ProcessContents = global::System.Xml.Schema.XmlSchemaContentProcessing.Lax;
                sequence.Items.Add(any2);
                global::System.Xml.Schema.XmlSchemaAttribute attribute1 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute1.Name = "namespace";
                attribute1.FixedValue = ds.Namespace;
                type.Attributes.Add(attribute1);
                global::System.Xml.Schema.XmlSchemaAttribute attribute2 = new global::System.Xml.Schema.XmlSchemaAttribute();
                attribute2.Name = "tableTypeName";
                attribute2.FixedValue = "OptionenDataTable";
                type.Attributes.Add(attribute2);
                type.Particle = sequence;
                global::System.Xml.Schema.XmlSchema dsSchema = ds.GetSchemaSerializable();
                if (xs.Contains(dsSchema.TargetNamespace)) {
                    global::System.IO.MemoryStream s1 = new global::System.IO.MemoryStream();
                    global::System.IO.MemoryStream s2 = new global::System.IO.MemoryStream();
                    try {
                        global::System.Xml.Schema.XmlSchema schema = null;
                        dsSchema.Write(s1);
                        for (global::System.Collections.IEnumerator schemas = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator(); schemas.MoveNext(); ) {
                            schema = ((global::System.Xml.Schema.XmlSchema)(schemas.Current));
                            s2.SetLength(0);
                            schema.Write(s2);
                            if ((s1.Length == s2.Length)) {
                                s1.Position = 0;
                                s2.Position = 0;
                                for (; ((s1.Position != s1.Length) 
                                            && (s1.ReadByte() == s2.ReadByte())); ) {
                                    ;
                                }
                                if ((s1.Position == s1.Length)) {
                                    return type;
                                }
                            }
                        }
                    }
                    finally {
                        if ((s1 != null)) {
                            s1.Close();
                        }
                        if ((s2 != null)) {
                            s2.Close();
                        }
                    }
                }
                xs.Add(dsSchema);
                return type;
            }
        }
    }
}
