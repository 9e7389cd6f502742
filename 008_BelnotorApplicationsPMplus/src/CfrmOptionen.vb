' Drives the options dialog: it creates one frmOptionen, gives it a back reference, and copies
' settings between the form's controls and basMain.Def.Optionen. The constructor fills the lookup
' lists and data bindings once. OpenForm then loads the configuration list, selects the active
' configuration, copies it into the controls through FillData and shows the form modally;
' SaveFormData copies the controls back through SaveData before Def and configuration data are
' written. Methods with error handlers mostly report failure by returning True after a message
' box, so False means success. Legend rows come from the "Legenden" table of Def.DefDs, filtered
' to the current OptionsId.
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data

Public Class CfrmOptionen

    ''' <summary>
    ''' Set to True only by OpenKonfigList just before it closes the form, so code holding this
    ''' instance can tell after the modal dialog returns that the user asked for configuration
    ''' management. Nothing in this class sets it back to False.
    ''' </summary>
    Public OpenKonfig As Boolean

    Private mdateFormats As New Dictionary(Of String, String)
    ''' <summary>
    ''' The first call to FillSelectedData only sets this flag and loads nothing; every later call
    ''' rejects legend changes, selects the configuration named in cboKonfigurationen and refills
    ''' the controls.
    ''' </summary>
    Private minitData As Boolean = False
    ''' <summary>
    ''' Created once in the constructor and reused by every OpenForm call, so control contents and
    ''' list items persist between openings of the dialog.
    ''' </summary>
    Private mfrmOptionen As frmOptionen

    Public Sub New()

        ' The form must exist and hold its back reference before any Fill method runs, because
        ' every Fill method writes into its controls. The lists are filled before the bindings are
        ' added so bound list controls already have entries. An error at any step shows a message,
        ' but construction still completes with a partly filled form.
        On Error GoTo L0

        'Form erzeugen
        'new on Designer erstellen
        mfrmOptionen = New frmOptionen
        ' Gives the form's event handlers a way to call the public methods of this controller.
        mfrmOptionen.m_cfrmOptionen = Me

        'Form-Resourcen füllen
        basRessourcen.GetFormResStrings(mfrmOptionen)

        basMain.Def.UpdateLegenden()

        ' Controls füllen
        FillBlockListe()
        FillPlotterListe()
        FillPlotstilListe()
        FillLayerListe()
        FillDatumListe()
        FillAbstand()
        FillMassstab()
        FillInsertPointCbo()

        'Databindings aufbauen
        mfrmOptionen.txtLegendenEPX.DataBindings.Add("Text", mfrmOptionen.legendenBindingSource, "LegendeEPX")
        ' These bindings follow the current row of legendenBindingSource, so moving through the
        ' legend grid shows that row's insert point. lsbLegendenPosition is bound per row here,
        ' whereas lsbLegendePosition holds the single value stored in Optionen.LegendeEP.
        mfrmOptionen.txtLegendenEPY.DataBindings.Add("Text", mfrmOptionen.legendenBindingSource, "LegendeEPY")
        mfrmOptionen.lsbLegendenPosition.DataBindings.Add("SelectedValue", mfrmOptionen.legendenBindingSource, "LegendeEP")
        ' The checkbox caption is built at run time from AppTitle.
        mfrmOptionen.chkPM_Stempel.Text = "Nur " & AppTitle & "-Blöcke"
        Exit Sub

L0:
        ' Reached for any error in the steps above; the remaining fills and bindings are skipped.
        MsgBox("Fehler beim Formularaufbau!", MsgBoxStyle.Critical, AppTitle)

    End Sub

    'Funktionen Member-CFrmOptionen
    '============================================================================
    Public Function OpenForm() As Boolean
        ' -1 tells the overload to leave the currently selected tab page unchanged.
        OpenForm = OpenForm(-1)
    End Function

    ''' <summary>
    ''' Anzeige der Form mit optionaler Vorgabe des Tabpage-Index
    ''' </summary>
    ''' <returns></returns>
    Public Function OpenForm(ByVal tabPageNr As Integer) As Boolean

        ' Order of steps: the configuration list is refreshed, and Def is switched to the active
        ' configuration. A True result from SelectOptionen returns True without showing the
        ' dialog. Then the combo and controls are filled, and the tab and viewport options are set
        ' before ShowDialog blocks. For example, OpenForm(2) selects the third tab page. An index
        ' with no matching page raises an error, which jumps to L0, so the dialog is not shown and
        ' True is returned.
        On Error GoTo L0

        '------------------------------------------------------------------
        'aktuelle Daten einlesen und anzeigen
        FillKonfigListe()
        If basMain.Def.SelectOptionen(basMain.Config.AktKonfigId) Then Return True

        ' Selects the combo entry matching the Option name of the loaded options row; the list
        ' itself was filled by FillKonfigListe just before.
        basCommon.SelectCboItembyValue(mfrmOptionen.cboKonfigurationen, basMain.Def.Optionen.Option)

        FillData()

        If tabPageNr > -1 Then mfrmOptionen.tabOpt.SelectedTab = mfrmOptionen.tabOpt.TabPages(tabPageNr)

        ' Brings control visibility in line with whichever viewport tab is selected before the
        ' dialog appears.
        ShowViewportOptions()

        mfrmOptionen.ShowDialog()
        '---------------------------------------------------------------


        Exit Function

L0:
        OpenForm = True
        MsgBox("Fehler beim Formular-Start!", MsgBoxStyle.Critical, AppTitle)

    End Function

    Public Function ClosedForm() As Boolean

        ' Legend changes are rejected first. If the user browsed to another configuration in the
        ' combo, Def.Optionen no longer matches Config.AktKonfigId, so the active one is selected
        ' again; the result of that selection then replaces the RejectLegenden result. After a
        ' save the two ids already match, because SaveData(True) sets AktKonfig to the saved
        ' OptionsId, and no reload happens.
        On Error GoTo L0

        ClosedForm = basMain.Def.RejectLegenden()

        If basMain.Config.AktKonfigId = basMain.Def.Optionen.OptionsId Then
            Exit Function
        Else
            ClosedForm = basMain.Def.SelectOptionen(basMain.Config.AktKonfigId)
        End If

        Exit Function

L0:
        MsgBox("Fehler beim Lesen der aktuellen Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Public Function SaveFormData(ByVal closeForm As Boolean) As Boolean

        ' SaveData(True) copies every control into Def.Optionen and makes this configuration the
        ' active one; if it fails, True is returned and nothing is written or closed. With
        ' closeForm False the data is written but the dialog stays open.
        On Error GoTo L0

        'Daten zwischenspeichern
        If SaveData(True) Then Return True

        'DefDaten aktualisieren
        SaveFormData = basMain.Def.UpdateOptionen
        SaveFormData = basMain.Def.UpdateLegenden Or SaveFormData
        ' Runs after SaveData has set Config.AktKonfig, so the configuration chosen by the save is
        ' the one written with the user data.
        SaveFormData = basMain.WriteConfigUserData Or SaveFormData
        ' Each result is combined with the ones before, so a failure in any step is
        ' returned. The order still matters:
        ' Optionen and Legenden are updated in Def before anything is written out.
        SaveFormData = basMain.WriteDefData Or SaveFormData

        'Form schließen
        If closeForm Then mfrmOptionen.Close()

        Exit Function

L0:
        ' An error in any step lands here; every later step, including closing the form, is
        ' skipped.
        SaveFormData = True
        MsgBox("Fehler beim Speichern der Daten!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Public Function CancelForm() As Boolean

        On Error GoTo L0

        ' Closes without calling SaveData, so edits in the controls are not copied into
        ' Def.Optionen.
        mfrmOptionen.Close()

        Exit Function

L0:
        CancelForm = True
        MsgBox("Fehler beim Schließen der Formulars!", MsgBoxStyle.Critical, AppTitle)

    End Function

    Public Function ShowHLP() As Boolean
        ' Opens the options entry of the help documents.
        ShowHelp(Common.frmPdfViewer.DocItem.options)
    End Function

    Public Function ShowViewportOptions() As Boolean
        ' The two viewport tab pages share this logic: "pagPV" shows fraRand, cboMStab and all
        ' four margin boxes, while "pagOV" shows fraRandUeb, cboMStabUeb, width and height, and
        ' only the right and top margin boxes. A tab with any other name leaves visibility
        ' unchanged.
        Select Case mfrmOptionen.tabPView.SelectedTab.Name
            Case "pagPV"
                mfrmOptionen.fraRand.Visible = True
                mfrmOptionen.fraRandUeb.Visible = False
                mfrmOptionen.cboMStab.Visible = True
                mfrmOptionen.cboMStabUeb.Visible = False
                mfrmOptionen.txtBreite.Visible = False
                mfrmOptionen.txtHoehe.Visible = False
                mfrmOptionen.txtRandAbL.Visible = True
                mfrmOptionen.txtRandAbR.Visible = True
                mfrmOptionen.txtRandAbO.Visible = True
                mfrmOptionen.txtRandAbU.Visible = True
                mfrmOptionen.txtRandAbRUeb.Visible = False
                mfrmOptionen.txtRandAbOUeb.Visible = False
            Case "pagOV"
                mfrmOptionen.fraRand.Visible = False
                mfrmOptionen.fraRandUeb.Visible = True
                mfrmOptionen.cboMStab.Visible = False
                mfrmOptionen.cboMStabUeb.Visible = True
                mfrmOptionen.txtBreite.Visible = True
                mfrmOptionen.txtHoehe.Visible = True
                mfrmOptionen.txtRandAbL.Visible = False
                mfrmOptionen.txtRandAbR.Visible = False
                mfrmOptionen.txtRandAbO.Visible = False
                mfrmOptionen.txtRandAbU.Visible = False
                mfrmOptionen.txtRandAbRUeb.Visible = True
                mfrmOptionen.txtRandAbOUeb.Visible = True
        End Select
    End Function

    Public Function OpenKonfigList() As Boolean

        On Error GoTo L0

        '------------------------------------------------------------------
        OpenKonfig = True
        mfrmOptionen.Close()
        '---------------------------------------------------------------

        Exit Function

L0:
        OpenKonfigList = True
        MsgBox("Fehler Konfigurations-Verwaltung!", MsgBoxStyle.Critical, AppTitle)

    End Function

    Private Function FillData() As Boolean

        ' Def.InitOptionen and ValidateCurrentConfig run before any control is set. The values
        ' then go into the controls tab by tab. An error anywhere jumps to L0, leaving the later
        ' controls showing the previously displayed configuration.
        On Error GoTo L0

        basMain.Def.InitOptionen()
        ValidateCurrentConfig()

        '------------------------------------------------------------------
        '[Allgemein] anzeigen
        'Stempelfelder
        mfrmOptionen.txtFMarke_HorzLaenge.Text = basMain.Def.Optionen.FMarke_HorzLaenge
        mfrmOptionen.txtFMarke_VertAbst.Text = basMain.Def.Optionen.FMarke_VertAbst
        mfrmOptionen.txtFMarke_VertLaenge.Text = basMain.Def.Optionen.FMarke_VertLaenge
        mfrmOptionen.txtFMarke_HorzAbstL.Text = basMain.Def.Optionen.FMarke_HorzAbstL
        mfrmOptionen.txtFMarke_HorzAbstR.Text = basMain.Def.Optionen.FMarke_HorzAbstR
        mfrmOptionen.cboFMarke_Layer.Text = basMain.Def.Optionen.FMarke_Layer
        mfrmOptionen.txtFMarke_Linienbreite.Text = basMain.Def.Optionen.FMarke_Linienbreite

        'Maßstab-CBO-Pläne
        mfrmOptionen.cboMStab.SetValue(basMain.Def.Optionen.MStab, ExtendedComboBox.ValueType.Integer)

        'Maßstab-CBO-Übersichtsplan
        mfrmOptionen.cboMStabUeb.SetValue(basMain.Def.Optionen.MStabUeb, ExtendedComboBox.ValueType.Integer)

        ' A stored value other than 0 or 1 checks neither button, so the radio state of the
        ' previously shown configuration remains.
        Select Case basMain.Def.Optionen.Ausrichtung
            Case 0 : mfrmOptionen._optAusrichtung_0.Checked = True
            Case 1 : mfrmOptionen._optAusrichtung_1.Checked = True
        End Select
        '------------------------------------------------------------------
        '[Plandaten] anzeigen
        'Pläne ohne Rahmen
        basCommon.SelectCboItembyValue(mfrmOptionen.cboPlotter, basMain.Def.Optionen.Plotter)
        basCommon.SelectCboItembyValue(mfrmOptionen.cboPlotstil, basMain.Def.Optionen.Plotstil)
        mfrmOptionen.cboLayer.Text = basMain.Def.Optionen.Layer
        mfrmOptionen.txtBreite.Text = basMain.Def.Optionen.Breite
        mfrmOptionen.txtHoehe.Text = basMain.Def.Optionen.Hoehe
        mfrmOptionen.txtLBreite.Text = basMain.Def.Optionen.Linienbreite
        mfrmOptionen.txtRandAbL.Text = basMain.Def.Optionen.RandabstandL
        mfrmOptionen.txtRandAbR.Text = basMain.Def.Optionen.RandabstandR
        mfrmOptionen.txtRandAbO.Text = basMain.Def.Optionen.RandabstandO
        mfrmOptionen.txtRandAbU.Text = basMain.Def.Optionen.RandabstandU
        mfrmOptionen.txtRandAbRUeb.Text = basMain.Def.Optionen.RandabstandRUeb
        mfrmOptionen.txtRandAbOUeb.Text = basMain.Def.Optionen.RandabstandOUeb

        'Pläne mit Rahmen
        mfrmOptionen.cboPlanLayer.Text = basMain.Def.Optionen.PlanLayer
        mfrmOptionen.txtPlanBez.Text = basMain.Def.Optionen.PlanBez
        mfrmOptionen.cboPlanBezLayer.Text = basMain.Def.Optionen.PlanBezLayer
        mfrmOptionen.txtPlanBezGroesse.Text = basMain.Def.Optionen.PlanBezGroesse
        mfrmOptionen.txtPlanBezPosX.Text = basMain.Def.Optionen.PlanBezPosX
        mfrmOptionen.txtPlanBezPosY.Text = basMain.Def.Optionen.PlanBezPosY
        mfrmOptionen.chkPlanTxtAnzeige.Checked = basMain.Def.Optionen.PlanBezAnzeige

        ' As with Ausrichtung, values other than 0 or 1 leave the earlier radio state in place.
        Select Case basMain.Def.Optionen.PlanBezPos
            Case 0 : mfrmOptionen._optPlanPos_0.Checked = True
            Case 1 : mfrmOptionen._optPlanPos_1.Checked = True
        End Select

        mfrmOptionen.chkPlanUmrandAnzeige.Checked = basMain.Def.Optionen.PlanUmrandAnzeige
        mfrmOptionen.chkPlanTextAnzeige.Checked = basMain.Def.Optionen.PlanTextAnzeige
        mfrmOptionen.txtPlanUmrandung.Text = basMain.Def.Optionen.PlanUmrandung
        mfrmOptionen.cboPlanUmrandLayer.Text = basMain.Def.Optionen.PlanUmrandLayer

        '------------------------------------------------------------------
        '[Texte/Symbole] anzeigen
        'Zeichnungsdatum
        mfrmOptionen.cboDateFormat.SetValue(basMain.Def.Optionen.Datumsformat)

        ' The stored value is used directly as the list index; 0 to 2 match the three entries
        ' built in FillInsertPointCbo. A value above 2 or below -1 raises an error and ends the
        ' fill at L0.
        mfrmOptionen.lsbStempelPosition.SelectedIndex = basMain.Def.Optionen.StempelEP
        mfrmOptionen.txtStempelEPX.Text = basMain.Def.Optionen.StempelEPX
        mfrmOptionen.txtStempelEPY.Text = basMain.Def.Optionen.StempelEPY
        mfrmOptionen.cboStempel.SelectedValue = basMain.Def.Optionen.Stempel

        mfrmOptionen.lsbNordPosition.SelectedIndex = basMain.Def.Optionen.NordpfeilEP
        mfrmOptionen.txtNordpfeilEPX.Text = basMain.Def.Optionen.NordpfeilEPX
        mfrmOptionen.txtNordpfeilEPY.Text = basMain.Def.Optionen.NordpfeilEPY
        mfrmOptionen.cboNordpfeil.SelectedValue = basMain.Def.Optionen.Nordpfeil

        ' IIf returns Object, so the chosen CheckState is converted back with CInt.
        mfrmOptionen.chkPM_Stempel.CheckState = CInt(IIf(basMain.Def.Optionen.PM_Stempel, CheckState.Checked, CheckState.Unchecked))

        'Legenden-Einfügepunkt
        mfrmOptionen.lsbLegendePosition.SelectedIndex = basMain.Def.Optionen.LegendeEP

        mfrmOptionen.txtLegendeEPX.Text = basMain.Def.Optionen.LegendeEPX
        mfrmOptionen.txtLegendeEPY.Text = basMain.Def.Optionen.LegendeEPY

        ' Only the designer-defined columns are shown; binding does not add a column for every
        ' field of the Legenden table.
        mfrmOptionen.dgvLegenden.AutoGenerateColumns = False
        ' The grid, bound to the source by the designer, is bound again below once the source
        ' holds the table.
        mfrmOptionen.dgvLegenden.DataSource = Nothing
        ' The grid is unbound while the source gets a new DataSource, DataMember and Filter, then
        ' bound again.
        mfrmOptionen.legendenBindingSource.DataSource = basMain.Def.DefDs
        mfrmOptionen.legendenBindingSource.DataMember = "Legenden"
        ' Limits the grid to legend rows of the shown configuration; for OptionsId 5 the filter is
        ' "OptionsId = 5". The filter is rebuilt each time FillData runs for another
        ' configuration.
        mfrmOptionen.legendenBindingSource.Filter = "OptionsId = " & basMain.Def.Optionen.OptionsId.ToString
        mfrmOptionen.dgvLegenden.DataSource = mfrmOptionen.legendenBindingSource

        ' Column 0 holds the legend block (LegendenId); column 1 holds the OptionsId that
        ' LegendenRowValidating fills in. The block list is loaded again here, as in
        ' FillBlockListe, after the grid was rebound.
        Dim clmType As ExtendedDataGridViewComboBoxColumn = CType(mfrmOptionen.dgvLegenden.Columns(0), ExtendedDataGridViewComboBoxColumn)
        clmType.DataPropertyName = "LegendenId"
        basCommon.FillBlockComboBox(clmType, DefData.BlockTyp.Legende)

        '------------------------------------------------------------------
        '[Daten und Koordinaten] anzeigen
        'Koordinatenauflösung
        mfrmOptionen.cboDistance.Text = basMain.Def.Optionen.KoordSymbAbstand
        mfrmOptionen.txtSymbFactor.Text = basMain.Def.Optionen.KoordSymbFaktor
        mfrmOptionen.txtLineLength.Text = basMain.Def.Optionen.KoordLinienLaenge
        mfrmOptionen.cboSymbLayer.Text = basMain.Def.Optionen.KoordSymbLayer

        'Koordinatenbezeichnung
        mfrmOptionen.txtTxtHoehe.Text = basMain.Def.Optionen.KoordTextHoe
        mfrmOptionen.txtStartPos.Text = basMain.Def.Optionen.KoordTextStart
        mfrmOptionen.txtRound.Text = basMain.Def.Optionen.KoordTextNK
        mfrmOptionen.txtDisHor.Text = basMain.Def.Optionen.KoordTextAL
        mfrmOptionen.txtDisVer.Text = basMain.Def.Optionen.KoordTextAU
        mfrmOptionen.cboTxtLayer.Text = basMain.Def.Optionen.KoordTextLayer

        '------------------------------------------------------------------
        '[Kartenbezeichnung] anzeigen
        mfrmOptionen.txtKartenBez.Text = basMain.Def.Optionen.KarteLayoutname

        ' Any value other than 0 selects vertical numbering.
        If basMain.Def.Optionen.KarteNummerierung = 0 Then
            mfrmOptionen.optNumHorizontal.Checked = True
        Else
            mfrmOptionen.optNumVertikal.Checked = True
        End If

        mfrmOptionen.txtUeberlappung.Text = basMain.Def.Optionen.KarteUeberlappung
        mfrmOptionen.chkKartenLeer.Checked = basMain.Def.Optionen.KarteInhalt

        ' An unknown position falls back to the first option, matching the Else branch in SaveData
        ' only for 0 to 2.
        Select Case basMain.Def.Optionen.KartePosition
            Case 0 : mfrmOptionen.optKartenPos0.Checked = True
            Case 1 : mfrmOptionen.optKartenPos1.Checked = True
            Case 2 : mfrmOptionen.optKartenPos2.Checked = True
            Case Else : mfrmOptionen.optKartenPos0.Checked = True
        End Select

        basCommon.SelectCboItembyValue(mfrmOptionen.cboFormat, basMain.Def.Optionen.Papierformat)

        '------------------------------------------------------------------
        'Positionen-Images aufbauen
        SetPlanBezPos()

        Exit Function

L0:
        FillData = True
        MsgBox("Fehler beim Lesen der Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Private Function SaveData(ByVal curConfig As Boolean) As Boolean

        ' Mirror of FillData. Each control is written into Def.Optionen in turn. Numeric
        ' conversions such as CDbl, CInt(CDbl(...)) and Convert.ToInt16 raise on empty or
        ' non-numeric text and jump to L0; fields written before the failing one stay changed in
        ' Def.Optionen. On success the method stamps Aktualisierung with the current time and,
        ' when curConfig is True, sets Config.AktKonfig to this OptionsId.
        On Error GoTo L0

        '------------------------------------------------------------------
        '[Allgemein] speichern
        'Stempelfelder
        basMain.Def.Optionen.FMarke_HorzLaenge = mfrmOptionen.txtFMarke_HorzLaenge.Text
        basMain.Def.Optionen.FMarke_VertAbst = mfrmOptionen.txtFMarke_VertAbst.Text
        basMain.Def.Optionen.FMarke_VertLaenge = mfrmOptionen.txtFMarke_VertLaenge.Text
        basMain.Def.Optionen.FMarke_HorzAbstL = mfrmOptionen.txtFMarke_HorzAbstL.Text
        basMain.Def.Optionen.FMarke_HorzAbstR = mfrmOptionen.txtFMarke_HorzAbstR.Text
        basMain.Def.Optionen.FMarke_Layer = mfrmOptionen.cboFMarke_Layer.Text
        basMain.Def.Optionen.FMarke_Linienbreite = mfrmOptionen.txtFMarke_Linienbreite.Text

        'Maßstab-CBO-Pläne
        basMain.Def.Optionen.MStab = mfrmOptionen.cboMStab.GetDoubleValue()
        basMain.Def.Optionen.MStabUeb = mfrmOptionen.cboMStabUeb.GetDoubleValue()

        ' If neither option is checked, Ausrichtung keeps its previous value.
        If mfrmOptionen._optAusrichtung_0.Checked Then basMain.Def.Optionen.Ausrichtung = 0
        If mfrmOptionen._optAusrichtung_1.Checked Then basMain.Def.Optionen.Ausrichtung = 1

        '------------------------------------------------------------------
        '[Plandaten] speichern
        'Pläne ohne Rahmen
        basMain.Def.Optionen.Plotter = mfrmOptionen.cboPlotter.Text
        basMain.Def.Optionen.Plotstil = mfrmOptionen.cboPlotstil.Text
        basMain.Def.Optionen.Layer = mfrmOptionen.cboLayer.Text
        basMain.Def.Optionen.Breite = mfrmOptionen.txtBreite.Text
        ' Height text is parsed as Double and rounded to an integer with CInt: "12.6" becomes 13,
        ' and "12.5" becomes 12 because CInt rounds to even.
        basMain.Def.Optionen.Hoehe = CInt(CDbl(mfrmOptionen.txtHoehe.Text))
        basMain.Def.Optionen.Linienbreite = mfrmOptionen.txtLBreite.Text
        basMain.Def.Optionen.RandabstandL = mfrmOptionen.txtRandAbL.Text
        basMain.Def.Optionen.RandabstandR = mfrmOptionen.txtRandAbR.Text
        basMain.Def.Optionen.RandabstandO = mfrmOptionen.txtRandAbO.Text
        basMain.Def.Optionen.RandabstandU = mfrmOptionen.txtRandAbU.Text
        basMain.Def.Optionen.RandabstandRUeb = mfrmOptionen.txtRandAbRUeb.Text
        basMain.Def.Optionen.RandabstandOUeb = mfrmOptionen.txtRandAbOUeb.Text
        'Pläne mit Rahmen
        basMain.Def.Optionen.PlanLayer = mfrmOptionen.cboPlanLayer.Text
        basMain.Def.Optionen.PlanBez = mfrmOptionen.txtPlanBez.Text
        basMain.Def.Optionen.PlanBezLayer = mfrmOptionen.cboPlanBezLayer.Text
        basMain.Def.Optionen.PlanBezGroesse = mfrmOptionen.txtPlanBezGroesse.Text
        basMain.Def.Optionen.PlanBezPosX = mfrmOptionen.txtPlanBezPosX.Text
        basMain.Def.Optionen.PlanBezPosY = CInt(CDbl(mfrmOptionen.txtPlanBezPosY.Text))
        basMain.Def.Optionen.PlanBezAnzeige = mfrmOptionen.chkPlanTxtAnzeige.Checked

        If mfrmOptionen._optPlanPos_0.Checked Then basMain.Def.Optionen.PlanBezPos = 0
        If mfrmOptionen._optPlanPos_1.Checked Then basMain.Def.Optionen.PlanBezPos = 1

        basMain.Def.Optionen.PlanUmrandAnzeige = mfrmOptionen.chkPlanUmrandAnzeige.Checked
        basMain.Def.Optionen.PlanTextAnzeige = mfrmOptionen.chkPlanTextAnzeige.Checked
        basMain.Def.Optionen.PlanUmrandung = mfrmOptionen.txtPlanUmrandung.Text
        basMain.Def.Optionen.PlanUmrandLayer = mfrmOptionen.cboPlanUmrandLayer.Text
        '------------------------------------------------------------------
        '[Texte/Symbole] speichern
        'Zeichnungsdatum
        basMain.Def.Optionen.Datumsformat = mfrmOptionen.cboDateFormat.GetValue()

        ' With no entry selected, SelectedIndex is -1 and is stored as -1.
        basMain.Def.Optionen.StempelEP = CShort(mfrmOptionen.lsbStempelPosition.SelectedIndex)
        basMain.Def.Optionen.StempelEPX = mfrmOptionen.txtStempelEPX.Text
        basMain.Def.Optionen.StempelEPY = mfrmOptionen.txtStempelEPY.Text
        ' If no item is selected, SelectedValue is Nothing and CInt yields 0.
        basMain.Def.Optionen.Stempel = CInt(mfrmOptionen.cboStempel.SelectedValue)

        basMain.Def.Optionen.NordpfeilEP = CShort(mfrmOptionen.lsbNordPosition.SelectedIndex)
        basMain.Def.Optionen.NordpfeilEPX = mfrmOptionen.txtNordpfeilEPX.Text
        basMain.Def.Optionen.NordpfeilEPY = mfrmOptionen.txtNordpfeilEPY.Text
        basMain.Def.Optionen.Nordpfeil = CInt(mfrmOptionen.cboNordpfeil.SelectedValue)

        'Legenden-Einfügepunkt
        basMain.Def.Optionen.LegendeEPX = mfrmOptionen.txtLegendeEPX.Text
        basMain.Def.Optionen.LegendeEPY = mfrmOptionen.txtLegendeEPY.Text
        basMain.Def.Optionen.LegendeEP = CShort(mfrmOptionen.lsbLegendePosition.SelectedIndex)

        If mfrmOptionen.chkPM_Stempel.CheckState = CheckState.Checked Then
            basMain.Def.Optionen.PM_Stempel = True
        Else
            basMain.Def.Optionen.PM_Stempel = False
        End If

        '------------------------------------------------------------------
        '[Daten und Koordinaten] speichern
        'Koordinatenauflösung
        basMain.Def.Optionen.KoordSymbAbstand = mfrmOptionen.cboDistance.Text
        basMain.Def.Optionen.KoordSymbFaktor = mfrmOptionen.txtSymbFactor.Text
        basMain.Def.Optionen.KoordLinienLaenge = mfrmOptionen.txtLineLength.Text
        basMain.Def.Optionen.KoordSymbLayer = mfrmOptionen.cboSymbLayer.Text

        'Koordinatenbezeichnung
        basMain.Def.Optionen.KoordTextHoe = CDbl(mfrmOptionen.txtTxtHoehe.Text)
        ' Convert.ToInt16 accepts whole numbers only: "2.5" raises a format error and "40000" an
        ' overflow, both landing in L0.
        basMain.Def.Optionen.KoordTextStart = Convert.ToInt16(mfrmOptionen.txtStartPos.Text)
        basMain.Def.Optionen.KoordTextNK = Convert.ToInt16(mfrmOptionen.txtRound.Text)
        basMain.Def.Optionen.KoordTextAL = CDbl(mfrmOptionen.txtDisHor.Text)
        basMain.Def.Optionen.KoordTextAU = CDbl(mfrmOptionen.txtDisVer.Text)
        basMain.Def.Optionen.KoordTextLayer = mfrmOptionen.cboTxtLayer.Text
        '------------------------------------------------------------------
        '[Kartenbezeichnung] speichern
        basMain.Def.Optionen.KarteLayoutname = mfrmOptionen.txtKartenBez.Text

        ' Any state other than horizontal checked is stored as 1, mirroring FillData.
        If mfrmOptionen.optNumHorizontal.Checked = True Then
            basMain.Def.Optionen.KarteNummerierung = 0
        Else
            basMain.Def.Optionen.KarteNummerierung = 1
        End If

        basMain.Def.Optionen.KarteUeberlappung = mfrmOptionen.txtUeberlappung.Text
        basMain.Def.Optionen.KarteInhalt = mfrmOptionen.chkKartenLeer.Checked

        ' The last option is also the result when no option is checked.
        If mfrmOptionen.optKartenPos0.Checked Then
            basMain.Def.Optionen.KartePosition = 0
        ElseIf mfrmOptionen.optKartenPos1.Checked Then
            basMain.Def.Optionen.KartePosition = 1
        Else
            basMain.Def.Optionen.KartePosition = 2
        End If

        basMain.Def.Optionen.Papierformat = mfrmOptionen.cboFormat.Text

        '------------------------------------------------------------------
        'Aktualisierungsdatum speichern
        basMain.Def.Optionen.Aktualisierung = Date.Now

        'aktuelle Konfiguration setzen
        If curConfig Then basMain.Config.AktKonfig = CStr(basMain.Def.Optionen.OptionsId)

        Exit Function

L0:
        SaveData = True
        MsgBox("Fehler beim Speichern der Konfiguration!", MsgBoxStyle.Critical, AppTitle)
    End Function

    Public Function FillSelectedData() As Boolean

        ' The first call is skipped and only marks initialisation. After that, legend edits are
        ' rejected, the configuration is selected by its name from the combo text, and FillData
        ' overwrites the controls. Edits made to the previously shown configuration are not copied
        ' into Def before this.
        On Error GoTo L0

        If minitData = True Then
            basMain.Def.RejectLegenden()
            If basMain.Def.SelectOptionen(mfrmOptionen.cboKonfigurationen.Text) Then Exit Function
            FillData()
        Else
            minitData = True
            Exit Function
        End If


        Exit Function

L0:
        FillSelectedData = True
        MsgBox("Fehler beim Lesen der gewählten Konfiguration!", MsgBoxStyle.Critical, AppTitle)

    End Function


    Private Function FillAbstand() As Boolean

        On Error Resume Next
        ' Errors are ignored, so this fill always returns False.
        basMain.Def.SelectKoordAbstandDV(String.Empty, False)
    End Function

    Private Function FillMassstab() As Boolean

        On Error Resume Next
        ' Both scale combos get the same list of values.
        basCommon.FillMStabComboBox(mfrmOptionen.cboMStab, True)
        basCommon.FillMStabComboBox(mfrmOptionen.cboMStabUeb, True)
    End Function

    Private Function FillInsertPointCbo() As Boolean

        On Error Resume Next

        ' The keys 0 to 2 become the list indexes that FillData and SaveData store as StempelEP,
        ' NordpfeilEP and LegendeEP, and that SetEpImage turns into "picIns" control names. The
        ' values are resource keys handed to Resource.GetResDictValues before the dictionary
        ' becomes a table.
        Dim dictInsertPoint As New Dictionary(Of Integer, String)
        dictInsertPoint.Add(0, "3102")      'oben
        dictInsertPoint.Add(1, "3100")      'mitte
        dictInsertPoint.Add(2, "3101")      'unten

        Dim res As New Resource(String.Empty)
        res.GetResDictValues(dictInsertPoint)
        res = Nothing

        'Tablle erzeugen
        Dim dt As DataTable = DataTools.ConvertDictInDataTable(dictInsertPoint, "insertpoint", 0)

        'Combos füllen
        DataTools.FillListControlByDataTable(dt, mfrmOptionen.lsbStempelPosition, True)
        DataTools.FillListControlByDataTable(dt, mfrmOptionen.lsbNordPosition, True)
        DataTools.FillListControlByDataTable(dt, mfrmOptionen.lsbLegendenPosition, True)
        DataTools.FillListControlByDataTable(dt, mfrmOptionen.lsbLegendePosition, True)
    End Function

    Public Function SetPlanBezPos() As Boolean

        On Error GoTo L0

        ' With the first position option, the X/Y fields are disabled and greyed with the Control
        ' colour; otherwise they are enabled with the Window colour. SaveData still reads both
        ' fields either way.
        If mfrmOptionen._optPlanPos_0.Checked Then
            mfrmOptionen.txtPlanBezPosX.Enabled = False
            mfrmOptionen.txtPlanBezPosY.Enabled = False
            mfrmOptionen.txtPlanBezPosX.BackColor = SystemColors.Control
            mfrmOptionen.txtPlanBezPosY.BackColor = SystemColors.Control
            mfrmOptionen.lblPosX.Enabled = False
            mfrmOptionen.lblPosY.Enabled = False
        Else
            mfrmOptionen.txtPlanBezPosX.Enabled = True
            mfrmOptionen.txtPlanBezPosY.Enabled = True
            mfrmOptionen.txtPlanBezPosX.BackColor = SystemColors.Window
            mfrmOptionen.txtPlanBezPosY.BackColor = SystemColors.Window
            mfrmOptionen.lblPosX.Enabled = True
            mfrmOptionen.lblPosY.Enabled = True
        End If

        Exit Function

L0:
        SetPlanBezPos = True
    End Function


    Private Function FillBlockListe() As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' Loads the stamp and north arrow combos and the legend grid's block column; FillData
        ' reloads the grid column after every rebind.
        basCommon.FillBlockComboBox(mfrmOptionen.cboStempel, DefData.BlockTyp.Stempel)
        basCommon.FillBlockComboBox(mfrmOptionen.cboNordpfeil, DefData.BlockTyp.Nordpfeil)

        Dim clmType As ExtendedDataGridViewComboBoxColumn = CType(mfrmOptionen.dgvLegenden.Columns(0), ExtendedDataGridViewComboBoxColumn)
        clmType.DataPropertyName = "LegendenId"

        basCommon.FillBlockComboBox(clmType, DefData.BlockTyp.Legende)

        Return ErrorOccured

L0:
        FillBlockListe = True
        MsgBox("Fehler bei der Listenerstellung der Blocklisten!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Private Function FillKonfigListe() As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' Def.OptionenList is filled by SelectOptionenList. The combo is cleared even when that
        ' fails, so no entries from an earlier call remain. The Option names added here are what
        ' FillSelectedData later passes to SelectOptionen.
        ErrorOccured = basMain.Def.SelectOptionenList("")

        mfrmOptionen.cboKonfigurationen.Items.Clear()

        If ErrorOccured Then Return ErrorOccured

        For Each objRow As Belnotor.Applications.PMplus.Data.PMplusDefDs.OptionenRow In basMain.Def.OptionenList
            mfrmOptionen.cboKonfigurationen.Items.Add(objRow.Option)
        Next

        Return ErrorOccured

L0:
        FillKonfigListe = True
        MsgBox("Fehler bei der Listenerstellung der Konfigurationen!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Private Function FillPlotterListe() As Boolean
        FillPlotterListe = FillPlotterListeToComboBox(mfrmOptionen.cboPlotter)
    End Function

    Private Function FillPlotstilListe() As Boolean
        FillPlotstilListe = FillPlotstilListeToComboBox(mfrmOptionen.cboPlotstil)
    End Function

    Private Function FillLayerListe() As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' Every layer combo receives the same layer names; each combo is cleared first so a second
        ' fill does not duplicate entries.
        Dim layerList As List(Of String) = basMain.AcadObj.ActiveLayerList

        mfrmOptionen.cboLayer.Items.Clear()
        mfrmOptionen.cboFMarke_Layer.Items.Clear()
        mfrmOptionen.cboPlanLayer.Items.Clear()
        mfrmOptionen.cboPlanBezLayer.Items.Clear()
        mfrmOptionen.cboPlanUmrandLayer.Items.Clear()
        mfrmOptionen.cboSymbLayer.Items.Clear()
        mfrmOptionen.cboTxtLayer.Items.Clear()

        For Each curLayer As String In layerList
            mfrmOptionen.cboLayer.Items.Add(curLayer)
            mfrmOptionen.cboFMarke_Layer.Items.Add(curLayer)
            mfrmOptionen.cboPlanLayer.Items.Add(curLayer)
            mfrmOptionen.cboPlanBezLayer.Items.Add(curLayer)
            mfrmOptionen.cboPlanUmrandLayer.Items.Add(curLayer)
            mfrmOptionen.cboSymbLayer.Items.Add(curLayer)
            mfrmOptionen.cboTxtLayer.Items.Add(curLayer)
        Next

        Return ErrorOccured

L0:
        FillLayerListe = True
        MsgBox("Fehler bei der Listenerstellung der Layer!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Public Function FillFormatListe() As Boolean
        ' The format list depends on the plotter name currently in cboPlotter, so it must be
        ' refilled whenever the plotter changes.
        Return FillFormatListeToComboBox(mfrmOptionen.cboFormat, mfrmOptionen.cboPlotter.Text, mfrmOptionen.lblFormat)
    End Function


    Public Function EnabledKillButtons() As Boolean

    End Function

    Public Function ShowFraLegenden() As Boolean

        ' Chooses between the two insert-point frames by moving the hidden one to x 800 and the
        ' shown one to x 16. fraLegInsertPoint is shown only when the grid has more than one row,
        ' the current row index is at least 1 and its block cell is not empty. Otherwise
        ' fraLegInsertPointSingle is shown. For example, with three rows and row 2 current with a
        ' block, fraLegInsertPoint appears; with row 0 current, the single frame appears. Returns
        ' True only on an exception.
        Dim ErrorOccured As Boolean = False

        Try
            Dim insertPointLast As Boolean = True

            ' insertPointLast starts True and becomes False only for a current row index above 0,
            ' so row 0 and no current row both count as True.
            If mfrmOptionen.dgvLegenden.CurrentRow Is Nothing Then
                insertPointLast = True
            ElseIf mfrmOptionen.dgvLegenden.CurrentRow.Index > 0 Then
                insertPointLast = False
            End If

            If mfrmOptionen.dgvLegenden.RowCount > 1 Then

                mfrmOptionen.fraLegInsertPoint.Visible = True
                mfrmOptionen.fraLegInsertPoint.Location = New Point(16, 144)
                mfrmOptionen.fraLegInsertPointSingle.Visible = False
                mfrmOptionen.fraLegInsertPointSingle.Location = New Point(800, 144)

                ' Or evaluates both sides; GetFormattedLegCellValue catches its own errors, so
                ' calling it with no current row is harmless.
                If GetFormattedLegCellValue() = String.Empty Or insertPointLast Then
                    mfrmOptionen.fraLegInsertPoint.Visible = False
                    mfrmOptionen.fraLegInsertPoint.Location = New Point(800, 144)
                    mfrmOptionen.fraLegInsertPointSingle.Visible = True
                    mfrmOptionen.fraLegInsertPointSingle.Location = New Point(16, 144)

                End If

            Else

                mfrmOptionen.fraLegInsertPoint.Visible = False
                mfrmOptionen.fraLegInsertPoint.Location = New Point(800, 144)
                mfrmOptionen.fraLegInsertPointSingle.Visible = True
                mfrmOptionen.fraLegInsertPointSingle.Location = New Point(16, 144)

            End If

        Catch ex As Exception
            Return True
        End Try
    End Function

    Private Function GetFormattedLegCellValue() As String

        Dim StVal As String = String.Empty
        Try
            ' With no current row, CurrentRow is Nothing and the resulting exception yields an
            ' empty string, the same result as an empty block cell.
            StVal = mfrmOptionen.dgvLegenden(0, mfrmOptionen.dgvLegenden.CurrentRow.Index).FormattedValue.ToString
        Catch ex As Exception
            StVal = String.Empty
        End Try
        Return StVal
    End Function

    Public Function EnabledKillButtonLegenden(ByVal rowInx As Integer) As Boolean

        On Error Resume Next

    End Function
    Public Function EnabledKillButtonLegenden(ByVal mode As Boolean) As Boolean

        On Error Resume Next

    End Function

    Public Function LegendenRowValidating(ByVal rowInx As Integer) As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' Column 0 is the block and column 1 the OptionsId. A row with a block but no OptionsId
        ' gets the shown configuration's id, so the new legend belongs to it and still passes the
        ' binding source filter; with OptionsId 5, an empty cell becomes 5.
        Dim blockTypeVal As String = mfrmOptionen.dgvLegenden(0, rowInx).FormattedValue.ToString
        Dim optionsIdVal As String = mfrmOptionen.dgvLegenden(1, rowInx).FormattedValue.ToString

        If blockTypeVal <> String.Empty And optionsIdVal = String.Empty Then
            mfrmOptionen.dgvLegenden(1, rowInx).Value = basMain.Def.Optionen.OptionsId
        End If

        EnabledKillButtonLegenden(rowInx)

        Return ErrorOccured

L0:
        LegendenRowValidating = True
        MsgBox("Fehler bei Setzen der Optionsvorgabe!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Public Function LegendenRowDelete() As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' A row is removed only when a cell is current; removing a bound row through the grid also
        ' removes it from the bound Legenden data.
        If mfrmOptionen.dgvLegenden.CurrentCell IsNot Nothing Then mfrmOptionen.dgvLegenden.Rows.Remove(mfrmOptionen.dgvLegenden.CurrentRow)
        If mfrmOptionen.dgvLegenden.Rows.Count = 1 Then EnabledKillButtonLegenden(False)

        Return ErrorOccured

L0:
        LegendenRowDelete = True
        MsgBox("Fehler beim Löschen der Legendenvorlage!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Public Function LegendenRowAdd() As Boolean

        On Error GoTo L0

        Dim ErrorOccured As Boolean = False

        ' Jumps to the first cell of the last row and starts editing with its content selected.
        ' With no rows, index -1 raises an error and ends in L0.
        mfrmOptionen.dgvLegenden.CurrentCell = mfrmOptionen.dgvLegenden.Rows.Item(mfrmOptionen.dgvLegenden.RowCount - 1).Cells.Item(0)
        mfrmOptionen.dgvLegenden.BeginEdit(True)

        Return ErrorOccured

L0:
        LegendenRowAdd = True
        MsgBox("Fehler beim Hinzufügen der Legendenvorlage!", MsgBoxStyle.Critical, AppTitle)
        Return ErrorOccured

    End Function

    Public Function BlockIdBySelectionForm(ByVal blockType As Integer) As Boolean

        ' Reads the currently chosen block id for the type, opens the block selection form with
        ' it, and writes the returned id back only when it differs. For example, stamp 12 chosen
        ' and 15 returned sets the combo to 15, while 12 returned changes nothing. For legends
        ' without a current cell, a positive id adds a legend row through Def.AddLegenden. A
        ' legend cell holding DBNull makes CInt raise, so True is returned before the selection
        ' form opens.
        Dim ErrorOccured As Boolean = False

        Try
            Dim blockId As Integer = -1
            Select Case blockType
                Case DefData.BlockTyp.Stempel
                    blockId = CInt(mfrmOptionen.cboStempel.SelectedValue)
                Case DefData.BlockTyp.Nordpfeil
                    blockId = CInt(mfrmOptionen.cboNordpfeil.SelectedValue)
                Case DefData.BlockTyp.Legende
                    If mfrmOptionen.dgvLegenden.CurrentCell IsNot Nothing Then
                        blockId = CInt(mfrmOptionen.dgvLegenden.CurrentCell.Value)
                    End If
            End Select

            ' OpenForm is expected to return only after the selection is made, because
            ' SelectedBlockId is read right after it.
            Dim curSelectionboxForm As New CfrmBlockSelection(blockType, blockId)
            curSelectionboxForm.OpenForm()
            Dim Retblock As Integer = curSelectionboxForm.SelectedBlockId
            If blockId <> Retblock Then
                Select Case blockType
                    Case DefData.BlockTyp.Stempel
                        mfrmOptionen.cboStempel.SelectedValue = Retblock
                    Case DefData.BlockTyp.Nordpfeil
                        mfrmOptionen.cboNordpfeil.SelectedValue = Retblock
                    Case DefData.BlockTyp.Legende
                        If mfrmOptionen.dgvLegenden.CurrentCell IsNot Nothing Then
                            mfrmOptionen.dgvLegenden.CurrentCell.Value = Retblock
                        Else
                            If Retblock > 0 Then
                                Dim mayNew As Boolean = False
                                basMain.Def.AddLegenden(Retblock, basMain.Def.Optionen.OptionsId, False, mayNew)
                            End If
                        End If

                End Select
            End If

        Catch ex As Exception
            Return True
        End Try
    End Function

    Public Function SelectMapDesignation() As Boolean

        Dim ErrorOccured As Boolean = False

        ' Opens frmKartenbezeichnung modally with the current layout name; an empty MapName on
        ' return leaves txtKartenBez unchanged.
        Try
            Dim curSelectionboxForm As New frmKartenbezeichnung
            curSelectionboxForm.ShowMaps = False
            curSelectionboxForm.FillCurrentInfos(mfrmOptionen.txtKartenBez.Text, False, True)
            curSelectionboxForm.ShowDialog()
            If curSelectionboxForm.MapName <> String.Empty Then
                mfrmOptionen.txtKartenBez.Text = curSelectionboxForm.MapName
            End If
        Catch ex As Exception
            Return True
        End Try
    End Function

    Private Function FillDatumListe() As Boolean

    End Function

    Public Function SetEpImage(ByVal PicBx As PictureBox, ByVal LstBx As ListBox) As Boolean

        Dim ErrorOccured As Boolean = False

        Try
            ' The image source is the form control named "picIns" followed by the list index, e.g.
            ' index 1 reads "picIns1". Controls(name) searches only the form's direct children. A
            ' missing control, or index -1 giving "picIns-1", leaves curImage as Nothing, and the
            ' resulting exception returns True.
            Dim curImage As PictureBox = CType(mfrmOptionen.Controls("picIns" & LstBx.SelectedIndex.ToString), PictureBox)
            PicBx.Image = curImage.Image
        Catch ex As Exception
            Return True
        End Try
    End Function
End Class
