' Declares one enumeration that gives every license point a fixed integer number, so other code
' can refer to a point by name instead of by number. The members fall into two groups: the LEO_
' names first, then the module names under the heading for the new licensing. Every member has an
' explicit value and declaration order plays no part. The numbers of the two groups interleave, so
' a member's group cannot be worked out from its value. The underlying type is the default
' Integer.
Option Explicit On
Option Strict On

''' <summary>
''' Being Friend, the module and its nested enum are visible only inside this assembly. Module
''' members can be used without the module prefix, so code can write BaModulesEnum directly.
''' </summary>
Friend Module basLicenseConst

    ' Konstanten

    ' Beinhaltet alle Lizenzpunkte
    Enum BaModulesEnum
        ''' <summary>
        ''' Inside the LEO_ group the values mostly fall as the list goes down, but not strictly.
        ''' The group's range overlaps the second group, so numeric range checks cannot be used to
        ''' select "all LEO_ points".
        ''' </summary>
        LEO_SanGraphics_multiPipe_View = 510
        LEO_SanGraphics_singlePipe_View = 509
        LEO_SanGraphics_Edit = 508
        LEO_PipeGraphics_multiPipe_View = 507
        LEO_PipeGraphics_singlePipe_View = 506
        LEO_PipeGraphics_Edit = 505
        LEO_PipeGraphicsExe = 504
        LEO_KanDATA_ZUS = 503
        LEO_KanDATA_REG = 502
        LEO_KanDATA_HYD = 501
        ''' <summary>
        ''' LEO_KanDATA_Edit = 511 comes after 501 here, although its number is above the 502–510
        ''' run just before it. Where a member sits in the list makes no difference to its value.
        ''' </summary>
        LEO_KanDATA_Edit = 511
        LEO_KanDATA = 264
        LEO_QuaCos_WW_Ing = 457
        LEO_QuaCos_WW = 383
        ''' <summary>
        ''' LEO_Interface_Mobile_WW_Node = 516 belongs to this group, while its numeric neighbour
        ''' 517 (Mobile_Import_Schacht) is declared in the second group further down.
        ''' </summary>
        LEO_Interface_Mobile_WW_Node = 516
        LEO_TVCD_COMP = 262
        LEO_TVCD = 253
        LEO_ISYTest7 = 254
        LEO_CredibilityTest_WW = 228
        LEO_ShapeGen_EN = 468
        LEO_ShapeGen_FE = 467
        LEO_ShapeGen_GA = 466
        LEO_ShapeGen_WA = 465
        LEO_ShapeGen_WW = 252
        LEO_Query_Manager_DML_V = 415
        LEO_Query_Manager_DML = 259
        LEO_Query_Manager_SQL_V = 416
        LEO_Query_Manager_SQL = 258
        LEO_Report_V = 419
        LEO_Report_D = 257
        LEO_PISA_Edit = 513
        LEO_PISA_DIGIKAN = 248
        LEO_PISA = 256
        LEO_NodeGraphics_SPE = 411
        LEO_NodeGraphics = 410
        LEO_Interface_PMF_EXP_WW = 520
        LEO_Interface_PMF_EXP_WA = 521
        LEO_Interface_PMF_EXP_GA = 522
        LEO_DocMan_SPE = 409
        LEO_DocMan = 408
        LEO_BPC_ROSY_TextFree = 526
        LEO_BPC_ROSY_Layout = 525
        LEO_BPC_ROSY_Edit = 524
        LEO_BPC_ROSY = 523
        LEO_VerDATA_Gas_Edit = 514
        LEO_VerDATA_Gas = 387
        LEO_VerDATA_Wasser_Edit = 515
        LEO_VerDATA_Wasser = 386
        LEO_Spectator_EN = 402
        LEO_Spectator_FE = 401
        LEO_Spectator_WW = 400
        LEO_Spectator_GA = 390
        LEO_Spectator_WA = 389
        ''' <summary>
        ''' LEO_Common = 224 sits inside the 221–225 block that LEO_BPC_WW, LEO_BSM, LEO_BPC_Common
        ''' and LEO_GVM also use.
        ''' </summary>
        LEO_Common = 224
        LEO_BPL_LT = 255
        LEO_BPC_WW_ZUS = 412
        LEO_BPC_WW_Edit = 428
        LEO_BPC_WW_Area = 440
        LEO_BPC_WW_SAN = 413
        LEO_BPC_WW_PLL = 414
        LEO_BPC_WW_Layout = 433
        LEO_BPC_WW_TextFree = 438
        LEO_BPC_WW = 221
        LEO_BPC_WA_Edit = 427
        LEO_BPC_WA_Layout = 432
        LEO_BPC_WA_TextFree = 437
        LEO_BPC_WA_PLL = 442
        LEO_BPC_WA = 375
        LEO_BPC_GrSVG = 458
        LEO_BPC_GrMicroStation = 439 ' neu
        LEO_BPC_GrGeoMedia_SQL = 382
        LEO_BPC_GrGeoMedia_Access = 381
        LEO_BPC_GrAutoCAD = 378
        LEO_BPC_GrArcGIS_SDE = 380
        LEO_BPC_GrArcGIS_PGDB = 379
        LEO_BPC_GEO_TextFree = 436
        LEO_BPC_GEO_Layout = 431
        LEO_BPC_GEO_Edit = 426
        LEO_BPC_GEO = 388
        LEO_BPC_GA_TextFree = 435
        LEO_BPC_GA_Layout = 430
        LEO_BPC_GA_Edit = 425
        LEO_BPC_GA_PLL = 441
        LEO_BPC_GA = 376
        LEO_BPC_FE_TextFree = 434
        LEO_BPC_FE_Layout = 429
        LEO_BPC_FE_Edit = 424
        LEO_BPC_FE = 377
        ''' <summary>
        ''' The sub-points of each BPC area take their own numbers rather than offsets from their
        ''' area's base value. For example, LEO_BPC_FE is 377 while its Edit, Layout and TextFree
        ''' points are 424, 429 and 434.
        ''' </summary>
        LEO_BPC_Common = 223
        LEO_BSM_Spectator = 459
        LEO_BSM_CopyAndCompareDb_Graphics = 443
        LEO_BSM_CopyAndCompareDb = 230
        LEO_BSM = 222
        LEO_Model_V = 420
        LEO_Model_6 = 456
        LEO_Model_D = 421
        LEO_KanDATA_Einleiter = 454
        LEO_KanDATA_Mat = 455
        LEO_KanDATA_DIGIKAN = 384
        LEO_Interface_KIS_IMP = 226
        LEO_Interface_ISYBAU_IMP_ZUS = 449
        LEO_Interface_ISYBAU_IMP_Stamm = 445
        LEO_Interface_ISYBAU_IMP_REG = 453
        LEO_Interface_ISYBAU_IMP_HYD = 451
        LEO_Interface_ISYBAU_IMP_Geo = 447
        LEO_Interface_ISYBAU_IMP = 246
        LEO_Interface_ISYBAU_EXP_ZUS = 448
        LEO_Interface_ISYBAU_EXP_Stamm = 444
        LEO_Interface_ISYBAU_EXP_REG = 452
        LEO_Interface_ISYBAU_EXP_HYD = 450
        LEO_Interface_ISYBAU_EXP_Geo = 446
        LEO_Interface_ISYBAU_EXP = 247
        LEO_Interface_DIGIKAN_IMP = 245
        LEO_Interface_Citra_IMP = 227
        LEO_Interface_BaSYS6_IMP = 250
        LEO_Interface_ASCII_Import_LT = 527
        LEO_GVM_Edit = 512
        LEO_GVM = 225
        LEO_GeoTools_EN = 464
        LEO_GeoTools_FE = 463
        LEO_GeoTools_GA = 462
        LEO_GeoTools_WA = 461
        LEO_GeoTools_WW = 460
        LEO_ZBW_ISYBAUHYD = 271
        LEO_ZBW_ISYBAU0601 = 269
        LEO_ZBW_ISYBAU0196 = 268
        LEO_ZBW_ATV149 = 270
        LEO_BPL_GA = 234
        LEO_BPL_WW = 232
        LEO_BPL_WA = 233
        LEO_AbwasserWartung = 274
        LEO_ABW_STANDARD = 242
        LEO_ABW_PROFESSIONAL = 243
        LEO_ABW_LT = 241
        LEO_ABW_ENTERPRISE = 244
        ' Neue Lizenzierung: Module entweder standalone oder subordinated
        BaSYS_View_Abwasser_Grund = 34
        BaSYS_View_Abwasser_Anschlussleitungen = 76
        BaSYS_View_Wasser = 55
        BaSYS_View_Indirekeinleiter = 77
        BaSYS_View_Flurstuecken = 78
        BaSYS_View_Grund = 79
        BaSYS_TVCD = 123
        BaSYS_Visor_ALK = 131
        ALK_Datenbank = 128
        BaSYS_Visor_Grund = 122
        BaSYS_Visor_Abwasser = 125
        BaSYS_Visor_WasserGas = 126
        BaSYS_Visor_Sonstige = 127
        BaSYS_Manager = 38
        BaSYS_Tools_Datenabgleich = 85
        BaSYS_Tools_Feldbezeichnung = 86
        BaSYS_Tools_Auswahllisten = 87
        BaSYS_Tools_Sonstiges = 88
        BaSYS_World = 102
        BaSYS_GemGISView = 169

        ''' <summary>
        ''' The BaSYS_Plan_ entries are spread across the range, for example 33, 54, 129 and 157.
        ''' Their declaration order does not follow their numbers.
        ''' </summary>
        BaSYS_Plan_ALK = 129
        BaSYS_Plan_Abwasser_Grund = 33
        BaSYS_Plan_Wasser_Grund = 91
        BaSYS_Plan_Abwasser_Laengsschnitt = 74
        BaSYS_Plan_Abwasser_Anschlussleitungen = 75
        BaSYS_Plan_Layouttools = 143
        BaSYS_Plan_Abwasser_Plot = 115
        BaSYS_Plan_GeoObjekte_Grund = 106
        BaSYS_Plan_Wasser_Laengsschnitt = 152
        BaSYS_Plan_Wasser_Plot = 157
        BaSYS_Plan_WasserHyd_Grund = 155
        BaSYS_Plan_WasserHyd_Laengsschnitt = 153
        BaSYS_Plan_WasserHyd_Plot = 156
        BaSYS_Plan_Gas_Grund = 105
        BaSYS_Plan_Flurstuecke_Grund = 109
        BaSYS_Plan_Indirekteinleiter_Grund = 107
        BaSYS_Plan_Baum_Grund = 108
        BaSYS_Plan_Abwasser_Schadensplan = 54
        BaSYS_Plan_Layouttools_LAK = 146
        BaSYS_Plan_Layouttools_TextFree = 147

        ''' <summary>
        ''' The ShapeGen_ values 164–170 are separate from the LEO_ShapeGen_ values (252 and
        ''' 465–468), so the two spellings are distinct license points with distinct numbers.
        ''' </summary>
        ShapeGen_Abwasser = 164
        ShapeGen_Wasser = 165
        ShapeGen_Gas = 166
        ShapeGen_Indirekteinleiter = 167
        ShapeGen_Grund = 170
        ShapeGen_Baum = 168

        '<--Abwasserwartung
        Kandata_KS = 220
        KanDATA_LT = 84
        Kandata_RG = 219
        KAOS_Basis = 193
        KAOS_Time_Control = 194
        KAOS_Addon = 195
        KAOS_Project_Management = 196
        KAOS_Contract = 197
        KAOS_Budget = 198
        KAOS_Facilities = 199
        KAOS_Phone_Manager = 200
        KAOS_Distribution_Pilot = 201
        KAOS_Factura = 202
        KAOS_Maintenance_Contract = 203
        KAOS_OLAP = 204
        KAOS_Geopoint = 205
        KAOS_Portal = 206
        KAOS_eShop_Small = 207
        KAOS_eShop_Business = 208
        KAOS_Tracing = 209
        KAOS_Support = 210
        KAOS_eSupport = 211
        KAOS_Interface_MSProject = 212
        KAOS_Interface_DTAus = 213
        KAOS_Interface_ELO = 214
        Berichte_LT = 89

        ISYBAU_Import_KS = 215
        ISYBAU_Export_KS = 216
        ISYBAU_Export_RG = 218

        Arbeitsblatt_Tools = 49

        ''' <summary>
        ''' ISYBAU = 120 does not lie in the range of its import and export entries (56–73, 215–218,
        ''' 422–423), so these entries cannot be found from it by arithmetic.
        ''' </summary>
        ISYBAU = 120
        ISYBAU_Eingabe = 5
        ISYBAU_Import_H = 58
        ISYBAU_Import_LK = 59
        ISYBAU_Import_LH = 60
        ISYBAU_Export_LH = 57
        ISYBAU_Export_H = 61
        ISYBAU_Export_K = 62
        ISYBAU_Export_LK = 63
        ISYBAU_Export_S = 64
        ISYBAU_Export_ST = 65
        ISYBAU_Export_SY = 66
        ISYBAU_Export_EY = 67
        ISYBAU_Export_Z = 68
        ISYBAU_Import_EY = 73
        ISYBAU_Import_ST = 71
        ISYBAU_Import_SY = 72
        ISYBAU_Import_Z = 70

        KanDIS_Export = 119
        Koordinaten_Import_Wasser = 159
        Stratbau = 158
        WLDGE_Import = 113
        StraDATA = 11
        Folika_Import = 112
        Projektvergleich = 111
        Magellan_Export = 118
        InDATA = 12
        FlussDATA = 13
        GasDATA = 110
        GasDATA_Wartung = 275
        ''' <summary>
        ''' LEO_VerData = 385 is declared in this group, although 384 (LEO_KanDATA_DIGIKAN) and 386
        ''' (LEO_VerDATA_Wasser) are in the LEO_ group. This shows that the number alone does not
        ''' reveal the group.
        ''' </summary>
        LEO_VerData = 385
        GemGIS = 116
        GemGIS_Easy = 160
        GemGIS_View = 161
        KanDIGIT_Import = 19
        LAU_Import = 97
        BaumDATA = 101
        ObjektDATA = 103
        UniWERT = 104
        FlurDATA = 10
        Leitungsgrafik_LT = 80
        Leitungsgrafik = 35
        Laengsschnitt_LT = 36
        Netzgrafik_Abwasser_Grund = 37
        Netzgrafik_Wasser = 83
        Netzgrafik_Abwasser_Anschlussleitungen = 81
        Netzgrafik_Flurstuecken = 82
        KanZEIT = 29
        ''' <summary>
        ''' BPlan_Layout_Export and BPlan_Layout_Import use 519 and 518, next to the
        ''' LEO_Interface_PMF_EXP_ values 520–522 of the first group.
        ''' </summary>
        BPlan_Layout_Export = 519
        BPlan_Layout_Import = 518
        AquaDATA_Wartung = 273
        AquaDATA = 9
        AquaDATA_LT = 90
        AquaFIN = 149
        SamWA = 50
        KanDATA_Wartung = 272 ' Kanaldatenbank im Wartungsmodus (mit Stratbau)
        KanDATA = 4 ' Kanaldatenbank
        ISYKonv = 96 ' ISY-2000-Datenbank in ISYBAU-Format konvertieren
        ISYTVCD_Ing = 99
        ISYTVCD_Player = 100
        BaSYS_SchulungsCD = 163
        ISYBAU_Zustandsbewertung = 30 ' ISY-Zustandsbewertung
        Styx_Import = 145
        ResPublica = 144
        BaSYS_PlotManager = 162
        ISYBAU_Export = 16 ' Export ISYBAU-Format
        KDB42_Import = 20
        Koordinaten_Import = 21
        ASCII_Import = 22
        ASCII_Export = 23
        KRZN_Import = 24
        KRZN_Export = 25
        GiALB_Import = 26
        NetDATA_Import = 27
        ISYWasser_Import = 28
        HYSTEM_Export = 14
        HYSTEM_Import = 15
        Vermoegensbewertung = 31
        Wasserspiegellagen = 32
        Arbeitsblatt_Tools_A111 = 92
        Arbeitsblatt_Tools_A117 = 93
        Arbeitsblatt_Tools_A128 = 94
        Arbeitsblatt_Tools_A138 = 95
        Projektverwaltung = 40
        Projekte_Uebertragen = 41
        Strukturanpassung = 43
        Berichtsmanager = 46
        Dokumentenverwaltung = 47
        ReNAT = 48
        Betrieb_und_Wartung = 8
        ''' <summary>
        ''' Mobile_Import_Schacht = 517 comes straight after 516, which is used by
        ''' LEO_Interface_Mobile_WW_Node in the first group.
        ''' </summary>
        Mobile_Import_Schacht = 517
        ISYTest = 18
        ISYBAU_Import_K = 17
        ATV_Zustandsbewertung = 124
        ISYBAU_HydZustandsbewertung = 121 ' ISY Hydraulische Zustandsbewertung
        ISYBAU_Zustandsbewertung0601 = 235
        ArealDATA = 151
        ISYBAU_Import_S = 56
        ISYBAU_Import_RG = 217
        ISYBAU_Import_V = 422
        ISYBAU_Export_V = 423
        KanDATA_Material = 240
        ''' <summary>
        ''' DUMMY_1 to DUMMY_4 take the contiguous numbers 236–239, so those values are already in
        ''' use.
        ''' </summary>
        DUMMY_1 = 236
        DUMMY_2 = 237
        DUMMY_3 = 238
        DUMMY_4 = 239
        ''' <summary>
        ''' The AP_ entries use 132–141 without a gap, and AP_Komplett stands apart at 150. A check
        ''' that walks from 132 to 141 would therefore not include AP_Komplett.
        ''' </summary>
        AP_ALK = 133
        AP_Bauleitplanung = 132
        AP_Gruenflaechen = 134
        AP_Altlasten = 135
        AP_Bauleitplanung_LT = 136
        AP_Gruenflaechen_LT = 137
        AP_Altlasten_LT = 138
        AP_Deponieplanung = 139
        AP_Deponieplanung_LT = 140
        AP_Vermessung = 141
        AP_Komplett = 150

    End Enum

End Module
