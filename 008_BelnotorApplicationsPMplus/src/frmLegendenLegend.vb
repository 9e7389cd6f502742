' Manages the legend editor for a CAD drawing. It builds the items dialog, binds its grid to the
' PropertyItems table of a PropertyData set, and keeps a row filter and a column layout for each
' of six object groups (pages). On construction, InitLegFormData links the drawing to a document
' id, picks or creates a property context for it, and wires up the sub-dialogs. The active context
' row m_contRow then scopes every later read and write of property sources and items. Items are
' read from the drawing either by object type and layer (ReadCadByObjectTypes) or from a host
' selection (GetLegItemsByCad), stored through PropertyData, and given figures by DrawFigures.
' Most methods return True on failure, and changes reach the settings file only through
' WriteDefXml after AcceptChanges.
Imports System.IO

Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.CAD
Imports Belnotor.Applications.PMplus.Data


Public Class CfrmLegenden

#Region "Declaration Section"

#Region "Eigene Konstante"

''' <summary>
''' Selection modes. AutoSelection, SelectEntities and GroupSelection map, in that order, to
''' drop-down items 0, 1 and 2 of the selection split button in both SetSelectionByMnu overloads.
''' None marks that the items dialog closed without a selection being chosen, which ShowLegItemsForm
''' checks after ShowDialog returns.
''' </summary>
Public Enum LegItemsAction
    None = 0        'Ebene nicht vorhanden
    AutoSelection   'Selektion nach Ebene
    SelectEntities  'Selektion von Objekten
    GroupSelection  'Gruppenselektion
    TextField       'Bezeichnung
End Enum

#End Region

#Region "Eigene Klassen"

''' <summary>
''' Filter state for one page of the items grid. DvFilter is built by GetDvFilter from the context
''' id and the page's entity type names. QrFilter holds the query text from the grid's context menu.
''' ActiveFilter remembers whether that query was switched on, so GetPageDataFilter can restore the
''' toggle when the page is shown again.
''' </summary>
Private Class PageDataGridViewFilters
    Private m_prpData As PropertyData
    Private m_cadObjType As EntityProperties.CadObjectType = EntityProperties.CadObjectType.None
    Private m_caption As String = String.Empty
    ''' <summary>
    ''' Type names produced by CCadObjectTypes.GetEntityTypeName; the circle page holds four of
    ''' them, every other page holds one.
    ''' </summary>
    Private m_objTypes As List(Of String)
    Private m_dvFilter As String = String.Empty
    Private m_qrFilter As String = String.Empty
    Private m_actFilter As Boolean = False

    Public Sub New()

    End Sub

    Public Sub New(objTypes As List(Of String), prpData As PropertyData, cadObjType As EntityProperties.CadObjectType, caption As String)
        m_objTypes = objTypes
        m_prpData = prpData
        m_cadObjType = cadObjType
        m_caption = caption
    End Sub

    Public Property PrpData() As PropertyData
        Get
            Return m_prpData
        End Get
        Set(value As PropertyData)
            m_prpData = value
        End Set
    End Property

    Public Property ObjectTypes() As List(Of String)
        Get
            Return m_objTypes
        End Get
        Set(value As List(Of String))
            m_objTypes = value
        End Set
    End Property

    Public Property CadObjectType() As EntityProperties.CadObjectType
        Get
            Return m_cadObjType
        End Get
        Set(value As EntityProperties.CadObjectType)
            m_cadObjType = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(value As String)
            m_caption = value
        End Set
    End Property

    Public Property ActiveFilter() As Boolean
        Get
            Return m_actFilter
        End Get
        Set(value As Boolean)
            m_actFilter = value
        End Set
    End Property


    Public Property DvFilter() As String
        Get
            Return m_dvFilter
        End Get
        Set(value As String)
            m_dvFilter = value
        End Set
    End Property

    Public Property QrFilter() As String
        Get
            Return m_qrFilter
        End Get
        Set(value As String)
            m_qrFilter = value
        End Set
    End Property


    ''' <summary>
    ''' Combines both filters for the binding source. With DvFilter "X" and QrFilter "Y" the result
    ''' is "(X) AND (Y)". With an empty QrFilter it is DvFilter alone, so the page restriction
    ''' applies whether or not a query exists.
    ''' </summary>
    Public ReadOnly Property DgvFilter() As String
        Get
            Dim retVal As String = String.Empty

            If m_qrFilter <> String.Empty Then
                retVal = "(" & m_dvFilter & ") AND (" & m_qrFilter & ")"
            Else
                retVal = m_dvFilter
            End If

            Return retVal
        End Get
    End Property

    ''' <summary>
    ''' Returns True when the type list or the PropertyData is missing, and in that case DvFilter
    ''' keeps its previous value. SetPageDataFilterByContext calls it without checking the result.
    ''' </summary>
    Public Function GetDvFilter(contextId As Integer) As Boolean
        Dim isError As Boolean = False

        If Not IsNothing(m_objTypes) And Not IsNothing(m_prpData) Then
            m_dvFilter = m_prpData.GetDvRowFilter(contextId, m_objTypes)
        Else
            isError = True
        End If

        Return isError
    End Function

End Class

#End Region

#Region "Eigene Member"

''' <summary>
''' Resource lookup built once in InitLegFormData for the configured language; all captions, column
''' headers and message texts below are read through it.
''' </summary>
Private m_resMan As Resource

''' <summary>
''' Selection mode that is persisted in the context row and shown in bold on the split button; the
''' SetSelectionByMnu overloads read it from m_contRow or write it back there.
''' </summary>
Private m_selMnuAction As LegItemsAction = LegItemsAction.AutoSelection
''' <summary>
''' Reset to None each time ShowLegItemsForm opens the dialog, and set to the current mode when the
''' user picks a selection; after the dialog closes, None means the form may be disposed.
''' </summary>
Private m_selItemAction As LegItemsAction = LegItemsAction.None
Private m_initFilter As Boolean = False

'Legendeneditoren
Private m_frmLegItems As frmLegendenItems
''' <summary>
''' The object type and xref editors are created in InitLegFormData, the layer and layout editors on
''' first use; each receives this instance through its m_cfrmLegenden field so its buttons call back
''' into this class.
''' </summary>
Private m_frmLegOTypes As frmLegendenObjectTypes
Private m_frmLegLayer As frmLegendenLayer
Private m_frmLegLayout As CfrmLegendenLayout
Private m_frmLegXRefs As frmLegendenXRefs

'Property
Private m_prpObjTyp As EntityProperties.CadObjectType = Nothing
''' <summary>
''' Shared with every page filter and with the layout controller; the constructor substitutes a new
''' PropertyData when Nothing is passed.
''' </summary>
Private m_prpData As PropertyData = Nothing

''' <summary>
''' The property context currently selected in cboContext. Nearly every read or write of sources and
''' items is keyed by its ContextId, so the methods below assume ReadPropertiesFromDb has already
''' set it.
''' </summary>
Private m_contRow As PMplusPropertiesDs.PropertyContextsRow = Nothing
''' <summary>
''' Option row whose OptionId selects the specification data for each object type; set by the
''' constructor or replaced in GetConfigDataRows.
''' </summary>
Private m_optionRow As PMplusPropertiesDs.PropertyOptionsRow = Nothing
Private m_sectionRow As PMplusPropertiesDs.PropertySectionsRow = Nothing

''' <summary>
''' Id kept in the drawing via CustomDocumentId. Contexts are filtered with "DocumentId = '...'"
''' using this value, so each drawing sees only its own contexts.
''' </summary>
Private m_cadDocId As Object = String.Empty
''' <summary>
''' Figure names appended by DrawFigures after the FigureReference column has been updated; exposed
''' through FigureRefs.
''' </summary>
Private m_figureRefs As List(Of String) = Nothing   'Bilder für die Legendenitems

'Ressourcen
Private m_figureExist As String = "vorhanden"
''' <summary>
''' Apart from m_defaultLegStyle, the German defaults in this block are overwritten with resource
''' texts in InitLegFormData, so they only remain if that method stops before reaching those
''' assignments.
''' </summary>
Private m_figureMissing As String = "nicht vorhanden"

Private m_defaultLegLayer As String = "PM_Legende"
Private m_defaultLegStyle As String = "Standard"

Private m_existingDesig As String = "Bezeichnung vorhanden!"
Private m_defaultDesigItm As String = "Elemente"
Private m_missingDesig As String = "Bezeichnung erforderlich!"
Private m_resDicPrp As Dictionary(Of Integer, String)

'SpezielleFixierung
Private m_showDvByID As Boolean = False

''' <summary>
''' Texts for the special-settings dialog, read in InitLegFormData; the title is cut at its first
''' "|".
''' </summary>
Private m_frmLegSpecTitle As String
Private m_frmLegSpecProp As String
Private m_frmLegSpecText As String
Private m_frmLegSpecNeu As String

'Vorschau
Private m_zoomOpt As Integer = 0
''' <summary>
''' Handles currently zoomed to and highlighted in the drawing. DeHighlightObjects uses this list to
''' undo the highlight and then clears it, so only one set is highlighted at a time.
''' </summary>
Private m_zoomObjs As List(Of String) = Nothing
Private m_filterOn As String = "Filter ein"
Private m_filterOff As String = "Filter ein"
''' <summary>
''' One filter object per page, filled in InitLegFormData. The page value from SelectedPageType is
''' the key for every lookup, so a page missing here raises KeyNotFoundException in
''' SetPageDataFilter, ShowLegSpecForm and DrawFigures.
''' </summary>
Private m_dictDvFilter As New Dictionary(Of EntityProperties.CadObjectGroup, PageDataGridViewFilters)
''' <summary>
''' Column layout per page, mapping column index to visibility, width, display position, caption and
''' sort order. InitDgvColumnProperties fills the defaults, LoadGridLayoutFromDb merges stored
''' values into them, and the page-switch methods read and write it.
''' </summary>
Private m_colProps As New Dictionary(Of EntityProperties.CadObjectGroup, Dictionary(Of Integer, DataGridViewColumnItem))
''' <summary>
''' NoticeColumnVisibleByClick records changes only while this is True; GetPageDataFilter sets it to
''' False after applying a page.
''' </summary>
Private m_colVisible As Object = False
''' <summary>
''' Page whose layout is currently in the grid; GetPropertyItemsGridByPreviousPage saves into this
''' page's entry before GetPageDataFilter applies the next one.
''' </summary>
Private m_selPage As EntityProperties.CadObjectGroup = Nothing
''' <summary>
''' Last selection key built by ShowSelectedObjectFigures, for example "Line_3"; repeating the same
''' key skips reloading the preview and the zoom.
''' </summary>
Private m_selRow As String = String.Empty


'? Löschen
'Legendenebenen
Private m_layerDt As DataTable = Nothing

'Cad-Verbindungen
Private m_xrefDocs As List(Of String) = Nothing

Private m_givenKey As Object = String.Empty
Private m_additiveKey As Object = String.Empty

''' <summary>
''' Host selection per document, keyed by document; GetLegItemsByCad() consumes it once and sets it
''' back to Nothing.
''' </summary>
Private m_selectedEntItems As Dictionary(Of String, DocEntityItems) = Nothing
''' <summary>
''' Handles of a group selection. GetLegItemsByCad() sets it per document, and it is consumed by the
''' first AddPropertyItemsToDb call that returns new item ids.
''' </summary>
Private m_groupedRefs As List(Of String) = Nothing
'?----

Dim m_initLegOptions As Boolean = True
#End Region

#End Region

#Region "Eigene Eigenschaften"

Public Property SelectedItemAction() As LegItemsAction
    Get
        Return m_selItemAction
    End Get
    Set(value As LegItemsAction)
        m_selItemAction = value
    End Set
End Property

Public Property FigureRefs() As List(Of String)
    Get
        Return m_figureRefs
    End Get
    Set(value As List(Of String))
        m_figureRefs = value
    End Set
End Property

Public Property SelectedEntRefs() As Dictionary(Of String, DocEntityItems)
    Get
        Return m_selectedEntItems
    End Get
    Set(value As Dictionary(Of String, DocEntityItems))
        m_selectedEntItems = value
    End Set
End Property

Public Property SelectedRowValue() As String
    Get
        Return m_selRow
    End Get
    Set(value As String)
        m_selRow = value
    End Set
End Property

''' <summary>
''' Layer names stored as sources of the current context. They are read only when the context uses a
''' manual filter; otherwise an empty list is returned. Needs a loaded m_contRow.
''' </summary>
Public ReadOnly Property InValidLayer() As List(Of String)
    Get
        'Gibt ungültige Layer zurück
        Dim ivLayer As New List(Of String)

        If m_contRow.ManuFilter Then
            ivLayer = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.Layer)
        End If

        Return ivLayer
    End Get
End Property

''' <summary>
''' Same rule as InValidLayer, applied to the stored xref names.
''' </summary>
Public ReadOnly Property InValidXRefs() As List(Of String)
    Get
        'Gibt ungültige XRefs zurück
        Dim ivXRef As New List(Of String)

        If m_contRow.ManuFilter Then
            ivXRef = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.XRef)
        End If

        Return ivXRef
    End Get
End Property

''' <summary>
''' Recomputed on every access from the context row and the currently checked page.
''' </summary>
Public ReadOnly Property ValidObjectTypes() As List(Of EntityProperties.CadObjectType)
    Get
        Return GetSelectedObjTypes()
    End Get
End Property

''' <summary>
''' Pairs each type from GetSelectedObjTypes with its specification for the current option, or with
''' type defaults when none is stored.
''' </summary>
Public ReadOnly Property ValidObjectTypeEntityProperties() As Dictionary(Of EntityProperties.CadObjectType, EntityProperties)
    Get
        Return GetSelectedObjTypeEntityProperties(GetSelectedObjTypes())
    End Get
End Property

Public Property GivenKey() As String
    Get
        Return m_givenKey
    End Get
    Set(value As String)
        m_givenKey = value
    End Set
End Property


Public Property AdditiveKey() As String
    Get
        Return (m_additiveKey)
    End Get
    Set(value As String)
        m_additiveKey = value
    End Set
End Property

Public Property InitFilter() As Boolean
    Get
        Return m_initFilter
    End Get
    Set(value As Boolean)
        m_initFilter = value
    End Set
End Property

Public Property PrpData() As PropertyData
    Get
        Return (m_prpData)
    End Get
        Set(value As PropertyData)
            m_prpData = value
        End Set
    End Property
#End Region

#Region "Eigene Methoden"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The data set and rows are stored before InitLegFormData, which needs m_prpData and may
    ''' replace both rows in GetConfigDataRows. The parameterless constructor skips all
    ''' initialisation, so no sub-form exists after it.
    ''' </summary>
    Public Sub New(prpData As PropertyData, sectionRow As PMplusPropertiesDs.PropertySectionsRow, optionRow As PMplusPropertiesDs.PropertyOptionsRow)

        m_prpData = prpData
        m_sectionRow = sectionRow
        m_optionRow = optionRow

        If IsNothing(m_prpData) Then
            m_prpData = New PropertyData()
        End If

        InitLegFormData()

    End Sub

#Region "Vorschau"

    ''' <summary>
    ''' Folder of the preview bitmaps read by ShowPreviewImageByRowIndex; taken from the
    ''' configuration on every call.
    ''' </summary>
    Public Function LegItemsPreviewPath() As String
        LegItemsPreviewPath = basMain.Config.LegendSettingsPreviewPath
    End Function

#End Region

#Region "Legendeneditor"

    ''' <summary>
    ''' Runs once from the constructor, and the order of its steps matters. The drawing id and the
    ''' config rows come first because contexts and specifications depend on them. Page filters and
    ''' the items form must exist before ReadPropertiesFromDb binds data. The m_contRow set by that
    ''' call is then needed by SetSelectionByMnu and the context controls. Default column layouts
    ''' must exist before the stored layout is merged in. Any exception skips the remaining steps,
    ''' shows the message and returns True.
    ''' </summary>
    Private Function InitLegFormData() As Boolean
        Dim isError As Boolean = False

        Try

            If m_resMan Is Nothing Then
                m_resMan = New Resource(basMain.Config.Language)
            End If

            'Benutzerdefinierte DocumentId
            basMain.AcadObj.CustomDocumentId(m_cadDocId)

            ' When the drawing has no id yet, a new GUID is generated and handed to
            ' CustomDocumentId, so later sessions find the contexts created now.
            If m_cadDocId = String.Empty Then
                m_cadDocId = Guid.NewGuid.ToString
                basMain.AcadObj.CustomDocumentId(m_cadDocId)
            End If

            'Generierung der fehlenden Konfigurationseinträge 
            GetConfigDataRows()

            'Definition der Tabellen 
            Dim objTypes As New CCadObjectTypes
            Dim lstObjTypes As List(Of String)

            ' One filter per page. Each carries the entity type names used for its row filter, the
            ' CAD type later used for specifications and the options dialog, and the caption shown
            ' in the object type list.
            lstObjTypes = New List(Of String)
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.BlockRef))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Symbol, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.BlockRef, m_resMan.GetResStringValue(2450)))   'Symbole

            lstObjTypes = New List(Of String)
            ' Any "AcDb*" in the type name is shortened to "*"; the same replacement is made for
            ' the text and Bem pages.
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.Polyline).Replace("AcDb*", "*"))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Line, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.Polyline, m_resMan.GetResStringValue(2461)))   'Linien

            lstObjTypes = New List(Of String)
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.Hatch))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Area, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.Hatch, m_resMan.GetResStringValue(2452)))   'Flächen

            lstObjTypes = New List(Of String)
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.MText).Replace("AcDb*", "*"))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Text, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.MText, m_resMan.GetResStringValue(2453)))     'Texte

            ' The circle page combines the circle, arc, ellipse and curved-group names under the
            ' single GroupCircle type.
            lstObjTypes = New List(Of String)
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.Circle))
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.Arc))
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.Ellipse))
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.GroupCurved))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Circle, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.GroupCircle, m_resMan.GetResStringValue(2462))) 'Bögen

            lstObjTypes = New List(Of String)
            lstObjTypes.Add(objTypes.GetEntityTypeName(EntityProperties.CadObjectType.GroupBem).Replace("AcDb*", "*"))
            m_dictDvFilter.Add(EntityProperties.CadObjectGroup.Bem, New PageDataGridViewFilters(lstObjTypes, m_prpData, EntityProperties.CadObjectType.GroupBem, m_resMan.GetResStringValue(2458)))      'Ruhender Text
            objTypes = Nothing

            ' The items form must exist before ReadPropertiesFromDb binds its grid and combo box.
            ' m_defaultDesigItm is set beforehand because a new default context takes it as its
            ' designation.
            m_frmLegItems = New frmLegendenItems With {.m_cfrmLegenden = Me}
            m_defaultDesigItm = m_resMan.GetResStringValue(4706)   'Elemente
            m_figureExist = m_resMan.GetResStringValue(2465)       'vorhanden
            m_figureMissing = m_resMan.GetResStringValue(2466)     'nicht vorhanden

            m_existingDesig = m_resMan.GetResStringValue(4702)     'Text aus Ressourcenfile !!!
            m_missingDesig = m_resMan.GetResStringValue(4714)      'Bezeichnung erforderlich!

            ReadPropertiesFromDb()

        'Ressourcentexte Toolstrip an den Formtexten anpassen
        basRessourcen.GetFormResStrings(m_frmLegItems)

        'Übersetzung für das Kontextmenü
        m_frmLegItems.cmsDgvConMnu.SetResValues(m_resMan.StrResManager)

        'Dynamische Defaultmhalte definieren
        Dim prps = New Data.PMplusPropertiesDs()
        m_frmLegItems.cmsDgvConMnu.ExamDataTable = prps.PropertyItems

        ' The page option buttons are laid out side by side from the symbol button: each Left is
        ' the previous button's Left plus its Width. For example, a symbol button at 10 with width
        ' 60 puts the lines button at 70.
        m_frmLegItems.optGrdLin.Left = m_frmLegItems.optGrdSym.Left + m_frmLegItems.optGrdSym.Width
        m_frmLegItems.optGrdAre.Left = m_frmLegItems.optGrdLin.Left + m_frmLegItems.optGrdLin.Width
        m_frmLegItems.optGrdTxt.Left = m_frmLegItems.optGrdAre.Left + m_frmLegItems.optGrdAre.Width
        m_frmLegItems.optGrdCir.Left = m_frmLegItems.optGrdTxt.Left + m_frmLegItems.optGrdTxt.Width
        m_frmLegItems.optGrdBem.Left = m_frmLegItems.optGrdCir.Left + m_frmLegItems.optGrdCir.Width

        'Zoom-Option in Combobox
        If m_frmLegItems.cboZoom.Items.Count = 0 Then
            m_frmLegItems.cboZoom.Items.Add(m_resMan.GetResStringValue(2472))
            m_frmLegItems.cboZoom.Items.Add(m_resMan.GetResStringValue(2473))
            m_frmLegItems.cboZoom.Items.Add(m_resMan.GetResStringValue(2474))
        End If

        ' Defaults to the first zoom entry, which HighlightZoomObjects treats as no zooming
        ' because it only acts for an index above 0.
        If m_frmLegItems.cboZoom.SelectedIndex < 0 Then
            m_frmLegItems.cboZoom.SelectedIndex = 0
        End If

            ' Entries are added in the order the LegItemsAction indices expect: 0 automatic, 1
            ' manual, 2 group selection.
            m_frmLegItems.spbSelection.AddDropDownItemAndHandle(m_resMan.GetResStringValue(2475), AddressOf m_frmLegItems.cmdSelectionAuto_Click)    'automatische Selektion
            m_frmLegItems.spbSelection.AddDropDownItemAndHandle(m_resMan.GetResStringValue(2476), AddressOf m_frmLegItems.cmdSelectionManu_Click)    'manuelle Selektion
            m_frmLegItems.spbSelection.AddDropDownItemAndHandle(m_resMan.GetResStringValue(2477), AddressOf m_frmLegItems.cmdGroupSelection_Click)  'Gruppenselektion

            ' Needs m_contRow from ReadPropertiesFromDb, because it reads the stored selection
            ' mode from it.
            SetSelectionByMnu()

            'Definition untergeordneter Editorfenster
            m_frmLegOTypes = New frmLegendenObjectTypes With {.m_cfrmLegenden = Me}
            m_frmLegXRefs = New frmLegendenXRefs With {.m_cfrmLegenden = Me}

            'Ressourcen aktualisieren
            m_frmLegSpecTitle = m_resMan.GetResStringValue(2200)
            ' Only the text before the first "|" is kept; a "|" at index 0 leaves the title
            ' unchanged, because the test is greater than 0.
            If m_frmLegSpecTitle.IndexOf("|") > 0 Then
                m_frmLegSpecTitle = m_frmLegSpecTitle.Substring(0, m_frmLegSpecTitle.IndexOf("|"))
            End If

            m_frmLegSpecProp = m_resMan.GetResStringValue(2212)
            m_frmLegSpecText = m_resMan.GetResStringValue(2213)
            m_frmLegSpecNeu = m_resMan.GetResStringValue(2214)
            m_defaultLegLayer = m_resMan.GetResStringValue(2215)
            m_filterOn = m_resMan.GetResStringValue(2470)
            m_filterOff = m_resMan.GetResStringValue(2471)

            SetFilterResStrings()

            'DatenEinstellungen
            m_frmLegItems.txtContext.Text = m_contRow.Context                                   'Tabellenbezeichnung
            m_frmLegItems.chkManuFilter.Checked = m_contRow.ManuFilter                          'Manueller Filter 

            ' Both text boxes follow the current row of bscItems, so editing them changes
            ' ItemCaption and ItemText of the selected item.
            m_frmLegItems.txtCaption.DataBindings.Add(New Binding("Text", m_frmLegItems.bscItems, "ItemCaption", True))
            m_frmLegItems.txtLabeling.DataBindings.Add(New Binding("Text", m_frmLegItems.bscItems, "ItemText", True))

            m_frmLegItems.dgvItems.AllowUserToOrderColumns = True

            ' The default layouts must exist before LoadGridLayoutFromDb merges the stored layout
            ' into them.
            InitDgvColumnProperties()
            LoadGridLayoutFromDb()

            AddHandler m_frmLegItems.cmsDgvConMnu.MenuItemDelete.Click, AddressOf DeleteItems_Click
            'Buttons vorbesetzen
            EnabledButtons()
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Builds the default layout for each page by walking every grid column and choosing a
    ''' DataGridViewColumnItem by column name. Each page gets its own dictionary keyed by column
    ''' index, so one column can be set up differently per page. For example, colDesignation carries
    ''' a caption on the symbol page but sits in the plain list on the line page. Unnamed columns
    ''' take the parameterless item. A second call throws, since m_colProps.Add rejects an existing
    ''' key.
    ''' </summary>
    Private Function InitDgvColumnProperties() As Boolean
        Dim isError As Boolean = False

        Try
            Dim cps As Dictionary(Of Integer, DataGridViewColumnItem) = Nothing

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colItemRectangle", "colDocument", "colItemId", "colContextId", _
                         "colKey", "colClosed", "colHeight", "colWeight", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    ' colLinesWeight gets False with an empty caption on every page.
                    Case "colLinesWeight"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colDesignation"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2307)))   'Bezeichnung

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2309)))   'Skalierung

                    Case "colAngle"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colAngleDisplay"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2315)))   'Drehwinkeldarstellung

                    Case "colWidth"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2310)))   'Breite

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Symbol, cps)

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colItemRectangle", "colDocument", "colItemId", "colContextId", _
                         "colKey", "colDesignation", "colAngle", "colAngleDisplay", "colWidth", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    Case "colLinesWeight"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2311)))   'Skalierung

                    Case "colClosed"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2385)))

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Line, cps)

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colItemRectangle", "colDocument", "colItemId", "colContextId", _
                         "colKey", "colClosed", "colWidth", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    Case "colLinesWeight"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colDesignation"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2313)))   'Bezeichnung

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2314)))   'Skalierung

                    Case "colAngle"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colAngleDisplay"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2315)))   'Drehwinkeldarstellung

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Area, cps)

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colItemRectangle", "colItemId", "colContextId", _
                         "colKey", "colClosed", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    ' On the text page colDocument gets the same False entry as colLinesWeight; on
                    ' the other pages it is in the plain list.
                    Case "colLinesWeight", "colDocument"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colDesignation"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2316)))   'Bezeichnung

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2317)))   'Skalierung

                    Case "colAngle"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colAngleDisplay"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2315)))   'Drehwinkeldarstellung

                    Case "colWidth"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2321)))   'Breite

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Text, cps)

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colDocument", "colItemRectangle", "colItemId", "colContextId", _
                         "colKey", "colClosed", "colDesignation", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    Case "colLinesWeight"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2323)))   'Skalierung

                    Case "colAngle"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colAngleDisplay"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2315)))   'Drehwinkeldarstellung

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Circle, cps)

            'DefaultColumnProperties
            cps = New Dictionary(Of Integer, DataGridViewColumnItem)
            For Each col As DataGridViewColumn In m_frmLegItems.dgvItems.Columns
                Select Case col.Name
                    Case "colObjectType", "colFigureReference", "colReference", "colDocument", "colItemRectangle", "colItemId", "colContextId", _
                         "colKey", "colClosed", "colWidth", "colScale2"
                        cps.Add(col.Index, New DataGridViewColumnItem(True))     'Zeige alle Spalten vorbesetzt

                    Case "colLinesWeight"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colDesignation"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2316)))   'Bezeichnung

                    Case "colScale"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2331)))   'Skalierung

                    Case "colAngle"
                        cps.Add(col.Index, New DataGridViewColumnItem(False, String.Empty))

                    Case "colAngleDisplay"
                        cps.Add(col.Index, New DataGridViewColumnItem(True, m_resMan.GetResStringValue(2332)))   'Drehwinkeldarstellung

                    Case Else
                        cps.Add(col.Index, New DataGridViewColumnItem())    '"Unbekanntes" Element
                End Select
            Next
            m_colProps.Add(EntityProperties.CadObjectGroup.Bem, cps)
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Overload used for a first opening, in which the columns stay as configured.
    ''' </summary>
    Public Overloads Function ShowLegItemsForm() As Boolean
        Return ShowLegItemsForm(True)
    End Function

    ''' <summary>
    ''' With initForm False, the colItemId column is hidden before the dialog opens again.
    ''' ShowDialog blocks until the form closes. m_selItemAction is reset first, so only a selection
    ''' chosen during this showing keeps the form alive.
    ''' </summary>
    Public Overloads Function ShowLegItemsForm(initForm As Boolean) As Boolean
        Dim isError As Boolean = False

        Try
            m_selItemAction = LegItemsAction.None

            'DGV vorbereiten
            If Not initForm Then
                m_frmLegItems.dgvItems.Columns("colItemId").Visible = False 'neuer modaler Aufruf
            End If

            If Not isError Then
                m_frmLegItems.ShowDialog()
                ' The editor closed for good: its form is disposed, not left to a finaliser at the program's end.
                If m_selItemAction = LegItemsAction.None Then m_frmLegItems.Dispose()
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    Private Sub ButtonManuSelection_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonMergeSelection_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub ButtonAreaSelection_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Applies the selection mode stored in the context row to the split button without saving
    ''' anything. All items are first un-bolded, then the chosen item is made bold and its text is
    ''' copied to the button and the helper label. The left padding centres the text: a button width
    ''' of 200 and a label width of 100 give (200 - 18 - 100) * 0.5 = 41.
    ''' </summary>
    Public Function SetSelectionByMnu() As Boolean
        Dim isError As Boolean = False

        m_selMnuAction = m_contRow.LegItemsAction
        Dim slctTsmi As ToolStripItem = Nothing

        Select Case m_selMnuAction
            Case LegItemsAction.AutoSelection
                slctTsmi = m_frmLegItems.spbSelection.DropDownItem(0)

            Case LegItemsAction.SelectEntities
                slctTsmi = m_frmLegItems.spbSelection.DropDownItem(1)

            Case LegItemsAction.GroupSelection
                slctTsmi = m_frmLegItems.spbSelection.DropDownItem(2)

        End Select

        For miI As Integer = 0 To m_frmLegItems.spbSelection.CountDropDownItems - 1
            m_frmLegItems.spbSelection.SetDropDownItemBold(miI, False)
            m_frmLegItems.spbSelection.DropDownItem(miI).DisplayStyle = ToolStripItemDisplayStyle.Text
        Next

        slctTsmi.Font = New Drawing.Font(slctTsmi.Font, FontStyle.Bold) 'nunmehr wird das Hauptmenü fett formatiert!

        m_frmLegItems.spbSelection.Text = slctTsmi.Text
        m_frmLegItems.lblSplitButton.Text = slctTsmi.Text

        Dim splitButtonPos As Integer = m_frmLegItems.spbSelection.Width - 18
        splitButtonPos -= m_frmLegItems.lblSplitButton.Width
        splitButtonPos = CInt(splitButtonPos * 0.5)
        m_frmLegItems.spbSelection.Padding = New Padding(splitButtonPos, 0, 0, 0)

        Return isError
    End Function

    ''' <summary>
    ''' Called when the user picks a selection mode. A real mode is shown as in the overload above
    ''' and then persisted: the context row takes the mode, AcceptChanges keeps it out of the
    ''' pending-change check, and the settings file is rewritten. For any argument, m_selItemAction
    ''' then takes the current mode and the items form closes. This ends ShowDialog in
    ''' ShowLegItemsForm with a non-None action.
    ''' </summary>
    Public Function SetSelectionByMnu(mnuSelection As LegItemsAction) As Boolean
        Dim isError As Boolean = False

        If mnuSelection <> LegItemsAction.None Then

            m_selMnuAction = mnuSelection
            Dim slctTsmi As ToolStripItem = Nothing

            For miI As Integer = 0 To m_frmLegItems.spbSelection.CountDropDownItems - 1
                m_frmLegItems.spbSelection.SetDropDownItemBold(miI, False)
                m_frmLegItems.spbSelection.DropDownItem(miI).DisplayStyle = ToolStripItemDisplayStyle.Text
            Next

            Dim selIndex As Integer = 0

            Select Case mnuSelection
                Case LegItemsAction.AutoSelection
                    selIndex = 0
                Case LegItemsAction.SelectEntities
                    selIndex = 1

                Case LegItemsAction.GroupSelection
                    selIndex = 2

            End Select

            slctTsmi = m_frmLegItems.spbSelection.DropDownItem(selIndex)
            slctTsmi.Font = New Drawing.Font(slctTsmi.Font, FontStyle.Bold) 'nunmehr wird das Hauptmenü fett formatiert!

            m_frmLegItems.lblSplitButton.Text = slctTsmi.Text
            m_frmLegItems.spbSelection.Text = slctTsmi.Text

            Dim splitButtonPos As Integer = m_frmLegItems.spbSelection.Width - 18
            splitButtonPos -= m_frmLegItems.lblSplitButton.Width
            splitButtonPos = CInt(splitButtonPos * 0.5)
            m_frmLegItems.spbSelection.Padding = New Padding(splitButtonPos, 0, 0, 0)

            'Modifikation
            m_contRow.LegItemsAction = mnuSelection

            m_contRow.AcceptChanges()
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
        End If

        'Modifikation
        m_selItemAction = m_selMnuAction

        m_frmLegItems.Close()

        Return isError
    End Function

    ''' <summary>
    ''' Maps the checked option button to a page. The symbol button has no branch of its own: when
    ''' no other button is checked, the enum's default value is returned.
    ''' </summary>
    Public Function SelectedPageType() As EntityProperties.CadObjectGroup
        Dim pgType As EntityProperties.CadObjectGroup = Nothing

        If m_frmLegItems.optGrdAre.Checked Then
            pgType = EntityProperties.CadObjectGroup.Area
        ElseIf m_frmLegItems.optGrdLin.Checked Then
            pgType = EntityProperties.CadObjectGroup.Line
        ElseIf m_frmLegItems.optGrdTxt.Checked Then
            pgType = EntityProperties.CadObjectGroup.Text
        ElseIf m_frmLegItems.optGrdCir.Checked Then
            pgType = EntityProperties.CadObjectGroup.Circle
        ElseIf m_frmLegItems.optGrdBem.Checked Then
            pgType = EntityProperties.CadObjectGroup.Bem
        Else
            'checked = symbole
        End If

        Return pgType
    End Function

    ''' <summary>
    ''' Looks up the CAD type registered for the current page, for example Hatch for the area page.
    ''' </summary>
    Public Function SelectedCadObjectType() As EntityProperties.CadObjectType
        Dim pgType As Common.EntityProperties.CadObjectGroup = SelectedPageType()
        Return m_dictDvFilter(pgType).CadObjectType
    End Function

    Public Function GetEntityTypeName(entPrpType As EntityProperties.CadObjectType) As String
        Dim typeName As String = String.Empty
        Dim cotps As New CCadObjectTypes()
        typeName = cotps.GetEntityTypeName(entPrpType)
        Return typeName
    End Function

    ''' <summary>
    ''' xref True skips filling the object type list. Item names are the type's enum name, e.g.
    ''' "Polyline", as ShowLegObjTypesForm names them; ReadCadByObjectTypes parses this back.
    ''' </summary>
    Private Function FillLegItemsData(xref As Boolean) As Boolean
        'xref = true:  nur die Daten der PropertyItems selbst
        Dim isError As Boolean = False

        Try
            If xref = False Then
                ' With xref False, one checked entry per page filter is appended, captioned from
                ' the filter and named by its CAD type. The list is not cleared first, so a second
                ' call adds the entries again.
                For Each filter As PageDataGridViewFilters In m_dictDvFilter.Values
                    Dim objLvi As ListViewItem = CType(m_frmLegOTypes.lvObjectTypes.Items.Add(filter.Caption), ListViewItem)
                    objLvi.Name = filter.CadObjectType.ToString
                    objLvi.Checked = True
                Next filter

                m_frmLegOTypes.lvObjectTypes.AddStripColor()
                m_frmLegOTypes.lvObjectTypes.LabelEdit = False
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Converts a stored id: "" gives -1, "12" gives 12, and "abc" fails conversion and also gives
    ''' -1.
    ''' </summary>
    Private Function PropertyIdByString(cfgId As String) As Integer
        Dim cfgKey As Integer = -1

        Try
            If cfgId <> String.Empty Then
                cfgKey = Convert.ToInt32(cfgId)
            End If
        Catch ex As Exception
            cfgKey = -1
        End Try

        Return cfgKey
    End Function

    ''' <summary>
    ''' Creates a context for this drawing with a unique designation. If cboContext holds a context
    ''' id above 0, that context's settings are copied into the new one; otherwise an empty context
    ''' is added. The new id comes back in nPrpId, and the combo box selection is not changed here.
    ''' </summary>
    Public Function AddLegItems() As Boolean
        Dim isError As Boolean = False

        Try
            ' GetUniqueStringByDataTable searches the Context column of this document's rows and
            ' derives a free name from the default designation using the "(#)" pattern.
            Dim defDesignation As String = DataTools.GetUniqueStringByDataTable(m_prpData.PropertyDs.PropertyContexts, "DocumentId = '" + m_cadDocId + "'", m_prpData.PropertyDs.PropertyContexts.ContextColumn.ColumnName, m_defaultDesigItm, "(#)")   'Elemente (2)
            Dim nPrpId As Integer = -1
            Dim cPrpId As Integer = -1

            If Not IsNothing(m_frmLegItems.cboContext.SelectedValue) Then
                cPrpId = Convert.ToInt32(m_frmLegItems.cboContext.SelectedValue)
            End If

            Dim curDocFullname As String = basMain.AcadObj.GetAcadDocFullname

            If cPrpId > 0 Then
                'CopyOptions
                isError = m_prpData.CopyPropertyContext(defDesignation, m_cadDocId, curDocFullname, cPrpId, nPrpId)
            Else
                'AddOptions
                isError = m_prpData.AddPropertyContext(defDesignation, m_cadDocId, curDocFullname, nPrpId)
            End If

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Binds the grid and chooses the active context. The settings file is read only while the data
    ''' set is still empty. The context is chosen in three steps: first the id stored in the drawing
    ''' under "PMplusContextId", if it parses to a number above 0 and its row belongs to this
    ''' document; else the first context of the document; else a new default context. The combo box
    ''' then lists this document's contexts and selects m_contRow.
    ''' </summary>
    Private Function ReadPropertiesFromDb() As Boolean
        Dim isError As Boolean = False

        Try

            If IsNothing(m_prpData.PropertyDs) Then
                isError = m_prpData.ReadDefXml(basMain.Config.LegendSettingsFile)
            End If

            m_frmLegItems.bscItems.DataSource = m_prpData.PropertyDs
            m_frmLegItems.bscItems.DataMember = m_prpData.PropertyDs.PropertyItems.TableName 'Übernahme der Tabelle

            m_frmLegItems.dgvItems.DataSource = m_frmLegItems.bscItems

            'Liest den letzten Kontext für das aktuelle Dokument ein, sofern vorhanden
            ' anonsten wird der erste Kontext für das aktuelle Dokument eingelesen.
            ' sonst wird ein neuer Kontext angelegt!

            'Kontextbestimmung
            Dim curPrpId As String = String.Empty
            basMain.AcadObj.CustomConfigId("PMplusContextId", curPrpId)
            Dim nPrpId As Integer = PropertyIdByString(curPrpId)

            If nPrpId > 0 Then
                m_contRow = m_prpData.GetPropertyContextRowById(nPrpId)
            End If

            If Not IsNothing(m_contRow) Then
                ' A stored id whose row belongs to another drawing's DocumentId is dropped, so the
                ' next step searches by document.
                If m_contRow.DocumentId <> m_cadDocId Then
                    m_contRow = Nothing
                End If
            End If

            If IsNothing(m_contRow) Then
                Dim mContrs As List(Of PMplusPropertiesDs.PropertyContextsRow) = m_prpData.GetPropertyContextRowsByDocId(m_cadDocId)

                If mContrs.Count > 0 Then
                    m_contRow = mContrs(0)
                End If
            End If

            'Generierung eines Default-Datensatzes, zur Selektion und Anpassung
            If IsNothing(m_contRow) Then
                Dim dtAddId As Integer = -1
                Dim curDocFullname As String = basMain.AcadObj.GetAcadDocFullname
                m_prpData.AddPropertyContext(m_defaultDesigItm, m_cadDocId, curDocFullname, dtAddId) 'Elemente (2)

                If dtAddId > 0 Then
                    m_contRow = m_prpData.GetPropertyContextRowById(dtAddId)
                End If
            End If

            m_frmLegItems.cboContext.DisplayMember = m_prpData.PropertyDs.PropertyContexts.ContextColumn.ColumnName
            m_frmLegItems.cboContext.ValueMember = m_prpData.PropertyDs.PropertyContexts.ContextIdColumn.ColumnName
            m_frmLegItems.cboContext.DataSource = m_prpData.PropertyContextRowsDataViewByDocId(m_cadDocId)
            m_frmLegItems.cboContext.SelectedValue = m_contRow.ContextId

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Commits pending changes of all three tables and writes the settings file; after
    ''' AcceptChanges, IsPropertyContextDataChanged reports False until the next edit.
    ''' </summary>
    Public Function SavePropertiesIntoDb() As Boolean
        Dim isError As Boolean = False

        Try
            m_prpData.PropertyDs.PropertyContexts.AcceptChanges()
            m_prpData.PropertyDs.PropertyItems.AcceptChanges()
            m_prpData.PropertyDs.PropertySources.AcceptChanges()
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Rolls the three tables back to their last accepted state; as DataTable.RejectChanges does,
    ''' rows added since then are removed and deleted rows come back.
    ''' </summary>
    Public Function RejectDbValues() As Boolean
        Dim isError As Boolean = False

        Try
            m_prpData.PropertyDs.PropertySources.RejectChanges()
            m_prpData.PropertyDs.PropertyItems.RejectChanges()
            m_prpData.PropertyDs.PropertyContexts.RejectChanges()

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' True when contexts, items or sources have rows with pending changes; GetChanges returns
    ''' Nothing when there are none, hence the two checks per table.
    ''' </summary>
    Public Function IsPropertyContextDataChanged() As Boolean
        Dim blnChanged As Boolean = False

        Dim tblPrpC As DataTable = m_prpData.PropertyDs.PropertyContexts.GetChanges
        If Not IsNothing(tblPrpC) Then
            If tblPrpC.Rows.Count > 0 Then
                blnChanged = True
            End If
        End If

        Dim tblPrpI As DataTable = m_prpData.PropertyDs.PropertyItems.GetChanges
        If Not IsNothing(tblPrpI) Then
            If tblPrpI.Rows.Count > 0 Then
                blnChanged = True
            End If
        End If

        Dim tblPrpS As DataTable = m_prpData.PropertyDs.PropertySources.GetChanges
        If Not IsNothing(tblPrpS) Then
            If tblPrpS.Rows.Count > 0 Then
                blnChanged = True
            End If
        End If

        Return blnChanged
    End Function

    ''' <summary>
    ''' Asks, without a cancel button, whether to keep unsaved changes. Returns True when nothing
    ''' changed or the user saved. Returns False when the user declined; with reject True, the
    ''' changes are then rolled back as well.
    ''' </summary>
    Public Function ValidatePropertyContextDataChanged(reject As Boolean) As Boolean
        'Bestätigung der Änderungen, die noch nicht bestätigen, also noch nicht in die Datenbank übertragen wurden!
        'Keine Rückgabemeldung in der Änderung, nur das Vorhandensein einer Änderung wichtig!!
        '(bei Programmbeendigung Übernahme dieser noch nicht gespeicherten Änderungen?)
        Dim blnFserror As Boolean = False

        If IsPropertyContextDataChanged() Then
            Dim saQt As New frmSaveQuestion(m_resMan, 4707, 4705)
            saQt.HideCancelButton()
            saQt.ShowDialog()

            ' Cancel is handled like No.
            If saQt.ReturnValue = frmSaveQuestion.SaveAction.Abbruch Or saQt.ReturnValue = frmSaveQuestion.SaveAction.Nein Then
                If reject Then
                    RejectDbValues()
                End If
            ElseIf saQt.ReturnValue = frmSaveQuestion.SaveAction.Ja Then
                SavePropertiesIntoDb()
                blnFserror = True
            End If
        Else
            blnFserror = True
        End If

        Return blnFserror
    End Function

    ''' <summary>
    ''' Returns True only when the user cancels, meaning the form should stay open. saveData tells
    ''' the caller whether to save, and it stays False whenever nothing changed.
    ''' </summary>
    Public Function ValidateFormClosing(ByRef saveData As Boolean) As Boolean
        Dim blnFcerror As Boolean = False 'ö2315

        saveData = False

        If IsPropertyContextDataChanged() Then
            Dim saQt = New frmSaveQuestion(m_resMan, 5307, 5305)
            saQt.ShowDialog()

            If saQt.ReturnValue = frmSaveQuestion.SaveAction.Abbruch Then
                blnFcerror = True
            ElseIf saQt.ReturnValue = frmSaveQuestion.SaveAction.Ja Then
                blnFcerror = False
                saveData = True
            ElseIf saQt.ReturnValue = frmSaveQuestion.SaveAction.Nein Then
                blnFcerror = False
            End If
        End If

        Return blnFcerror
    End Function

    Public Function GetAddOptionMethode() As Integer
        Dim addOption As New frmLegendenAddOption
        addOption.ShowAddOptionDialog(frmLegendenAddOption.PropertyType.Context)
        Return addOption.ReturnValue
    End Function

    ''' <summary>
    ''' Adds a context for this drawing. An empty designation is replaced by a unique one, as in
    ''' AddLegItems. valueMethode 0 copies a context; any other value adds an empty one. A new id
    ''' above 0 becomes the active context and is selected in the combo box, after which the delete
    ''' button is re-evaluated.
    ''' </summary>
    Public Function AddPropertyContexts(desgnNew As String, valueMethode As Integer) As Integer
        Dim nrId As Integer = -1

        Try
            If desgnNew = String.Empty Then
                desgnNew = DataTools.GetUniqueStringByDataTable(m_prpData.PropertyDs.PropertyContexts, "DocumentId = '" + m_cadDocId + "'", m_prpData.PropertyDs.PropertyContexts.ContextColumn.ColumnName, m_defaultDesigItm, "(#)")   'Elemente (2)
            End If

            Dim cId As Integer = -1
            Dim curDocFullname As String = basMain.AcadObj.GetAcadDocFullname

            If valueMethode = 0 Then
                'CopyOptions
                Dim lastOptId As Integer = Convert.ToInt32(m_frmLegItems.cboContext.SelectedValue)
                ' The context currently selected in cboContext is the source of the copy.
                m_prpData.CopyPropertyContext(desgnNew, m_cadDocId, curDocFullname, lastOptId, cId)
            Else
                'AddOptions
                m_prpData.AddPropertyContext(desgnNew, m_cadDocId, curDocFullname, cId)
            End If

            If cId > 0 Then
                m_contRow = m_prpData.GetPropertyContextRowById(cId)
                m_frmLegItems.cboContext.SelectedValue = m_contRow.ContextId
            End If

            EnabledButtons()

        Catch ex As Exception
            nrId = -1
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return nrId
    End Function

    ''' <summary>
    ''' Deletes the context selected in cboContext after confirmation. The count check covers the
    ''' whole PropertyContexts table, not just this drawing's rows. deleteCfg carries the result of
    ''' DeletePropertyContext.
    ''' </summary>
    Public Function DeletePropertyContexts(ByRef deleteCfg As Boolean) As Boolean
        Dim isError As Boolean = False

        Try
            deleteCfg = False

            If m_prpData.PropertyDs.PropertyContexts.Rows.Count > 1 Then
                Dim extMsgBox As New ExtendedMessageBox(m_resMan.StrResManager)
                Dim returnValue As DialogResult = extMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, 5300) 'Wollen Sie den Kontext löschen?
                If returnValue = DialogResult.Yes Then
                    Dim delId As Integer = Convert.ToInt32(m_frmLegItems.cboContext.SelectedValue)

                    deleteCfg = m_prpData.DeletePropertyContext(delId)

                    ' The combo box, bound to this document's contexts, then shows its first
                    ' entry.
                    m_frmLegItems.cboContext.SelectedIndex = 0
                End If
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        'Buttons vorbesetzen
        EnabledButtons()

        Return isError
    End Function

    ''' <summary>
    ''' Swaps the combo box for a text box of the same width that holds the current designation, for
    ''' in-place renaming; CancelDesignationEditor and FinishDesignationEditor swap them back.
    ''' </summary>
    Public Function StartDesignationEditor() As Boolean
        m_frmLegItems.txtContext.Visible = True
        m_frmLegItems.txtContext.Width = m_frmLegItems.cboContext.Width
        m_frmLegItems.txtContext.Text = m_frmLegItems.cboContext.Text
        m_frmLegItems.txtContext.Focus()
        m_frmLegItems.cboContext.Visible = False
    End Function

    Public Function CancelDesignationEditor() As Boolean
        Dim isError As Boolean = False

        m_frmLegItems.errProv.Clear()

        m_frmLegItems.txtContext.Text = m_frmLegItems.cboContext.Text
        m_frmLegItems.cboContext.Visible = True
        m_frmLegItems.txtContext.Visible = False

        Return isError
    End Function

    ''' <summary>
    ''' Ends renaming. Validation runs only when the trimmed, upper-cased texts differ. So "abc "
    ''' over "ABC" passes unchecked, yet it is still written to the row because the raw texts
    ''' differ. An empty text or a clash marks the error provider and keeps the text box open.
    ''' </summary>
    Public Function FinishDesignationEditor() As Boolean
        Dim isError As Boolean = False
        Dim isText As Boolean = False

        m_frmLegItems.errProv.Clear()

        If m_frmLegItems.txtContext.Text.Trim.ToUpper <> m_frmLegItems.cboContext.Text.Trim.ToUpper Then
            If m_frmLegItems.txtContext.Text = String.Empty Then 'Kontext nicht leer
                isText = True
                Beep()
                m_frmLegItems.errProv.SetError(m_frmLegItems.txtContext, m_missingDesig) 'Bezeichnung erforderlich
            Else
                'Eintrag bereits vorhanden, aber nicht diese Zeile
                If DataTools.IsUniqueStringValueByDataTable(m_contRow.Table, "DocumentId = '" + m_cadDocId + "'", m_prpData.PropertyDs.PropertyContexts.ContextColumn.ColumnName, m_frmLegItems.txtContext.Text, m_contRow.ContextId) Then
                    isText = True
                    Beep()
                    m_frmLegItems.errProv.SetError(m_frmLegItems.txtContext, m_existingDesig) 'Bezeichnung bereits vorhanden
                End If
            End If
        End If

        If isText = False Then
            m_frmLegItems.cboContext.Visible = True
            m_frmLegItems.txtContext.Visible = False

            'DataRow aktualisieren
            If Not IsNothing(m_contRow) Then
                If m_frmLegItems.txtContext.Text <> m_contRow.Context Then
                    m_contRow.Context = m_frmLegItems.txtContext.Text
                End If
            End If
        End If

        Return isError
    End Function

    ''' <summary>
    ''' Merges the stored layout into the defaults. Only visibility, width and position of
    ''' columns not marked hidden are taken, and only for indices the stored layout knows. The
    ''' groups are those of InitDgvColumnProperties; a group the stored layout lacks keeps its defaults.
    ''' </summary>
    Private Function LoadGridLayoutFromDb() As Boolean
        Dim isError As Boolean = False
        Try
            If Not IsNothing(basMain.CtlSetting) Then
                ' Stored layouts are read under this form's name and the key "dgvPropertyItems",
                ' the same keys SaveGridLayoutIntoDb writes under.
                Dim cps As Dictionary(Of EntityProperties.CadObjectGroup, Dictionary(Of Integer, DataGridViewColumnItem)) = basMain.CtlSetting.ReadPropertyLayout(m_frmLegItems.Name, "dgvPropertyItems")

                If Not IsNothing(cps) Then
                    For Each plane As EntityProperties.CadObjectGroup In m_colProps.Keys
                        Dim cpsDb As Dictionary(Of Integer, DataGridViewColumnItem) = Nothing
                        cps.TryGetValue(plane, cpsDb)
                        Dim cpsIn As Dictionary(Of Integer, DataGridViewColumnItem) = m_colProps(plane)

                        ' A page with no stored entry gets an empty dictionary, so all its columns
                        ' keep their defaults.
                        If IsNothing(cpsDb) Then cpsDb = New Dictionary(Of Integer, DataGridViewColumnItem)

                        For Each cp As KeyValuePair(Of Integer, DataGridViewColumnItem) In cpsIn
                            If Not cp.Value.ColumnHidden Then
                                If cpsDb.ContainsKey(cp.Key) Then
                                    Dim cpDb As DataGridViewColumnItem = cpsDb(cp.Key)
                                    cp.Value.ColumnVisible = cpDb.ColumnVisible
                                    cp.Value.ColumnWidth = cpDb.ColumnWidth
                                    cp.Value.ColumnPosition = cpDb.ColumnPosition
                                End If
                            End If
                        Next cp
                    Next plane
                End If
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Stores m_colProps as it stands; live grid changes reach it only through the NoticeColumn
    ''' methods or GetPropertyItemsGridByPreviousPage. The settings file is rewritten only when
    ''' writeDb is True and the layout save reported no error.
    ''' </summary>
    Public Function SaveGridLayoutIntoDb(writeDb As Boolean) As Boolean
        Dim isError As Boolean = False

        Try
            isError = basMain.CtlSetting.SavePropertyLayout(m_colProps, m_frmLegItems.Name, "dgvPropertyItems")

            If writeDb And Not isError Then
                m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Context-menu handler that deletes the selected grid rows after confirmation; the message id
    ''' depends on whether one or several rows are selected. Rows whose colItemId converts to 0 or
    ''' less are skipped, and the rest are deleted in one call for the active context.
    ''' </summary>
    Private Sub DeleteItems_Click(sender As Object, e As EventArgs)
        'Alle selektierten Einträge löschen

        'Einträge finden
        If m_frmLegItems.dgvItems.SelectedRows.Count > 0 Then

            'Sicherheitsabfrage validieren
            Dim resNo As Integer = 6062

            If m_frmLegItems.dgvItems.SelectedRows.Count > 1 Then
                resNo = 6063
            End If

            Dim extMsgBox As New ExtendedMessageBox(m_resMan.StrResManager)
            Dim rdg As DialogResult = extMsgBox.MsgBox(ExtendedMessageBox.MessageType.Question, resNo)

            If rdg = DialogResult.Yes Then
                Dim delLst As New List(Of Integer)

                For Each dr As DataGridViewRow In m_frmLegItems.dgvItems.SelectedRows
                    'Relevante Daten finden
                    Dim itmId As Integer = Convert.ToInt32(dr.Cells("colItemId").Value)

                    If itmId > 0 Then
                        'Datensätze aus der Datenbank löschen
                        delLst.Add(itmId)
                    End If
                Next dr

                m_prpData.DeletePropertyItemsByIds(m_contRow.ContextId, delLst)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the layer grids before each showing; a failure in FillLegLayerData skips the
    ''' dialog.
    ''' </summary>
    Public Function ShowLegLayerForm() As Boolean
        'Layer anzeigen, einbinden etc.
        Dim isError As Boolean = False

        Try
            'Daten vorbesetzen
            isError = FillLegLayerData()

            If Not isError Then
                m_frmLegLayer.ShowDialog()
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Fills the two layer grids. dgvLayer lists every layer of the drawing in the key order of the
    ''' sorted dictionary. m_layerDt maps each row index to its layer name, so GetHideColumnIndices
    ''' can pick rows using DataTable filter syntax. dgvExclude lists the layers stored as sources
    ''' of the context, and those layers are then hidden in dgvLayer.
    ''' </summary>
    Private Function FillLegLayerData() As Boolean
        Dim isError As Boolean = False
        Dim selLayerIncludes As List(Of String)
        Dim curRowInx As Integer

        Try
            If IsNothing(m_frmLegLayer) Then
                m_frmLegLayer = New frmLegendenLayer With {.m_cfrmLegenden = Me}
                basRessourcen.GetFormResStrings(m_frmLegLayer)

                m_frmLegLayer.dgvLayer.SetResValues(m_resMan.StrResManager)
                m_frmLegLayer.dgvExclude.SetResValues(m_resMan.StrResManager)
            End If

            m_frmLegLayer.dgvLayer.Rows.Clear()
            m_frmLegLayer.dgvExclude.Rows.Clear()

            Dim lyIncludes As SortedDictionary(Of String, List(Of Object)) = basMain.AcadObj.LayerPoperties

            For Each kvp As KeyValuePair(Of String, List(Of Object)) In lyIncludes
                curRowInx = m_frmLegLayer.dgvLayer.Rows.Add()
                AddLegLayerDataGridRow(False, curRowInx, kvp.Value)
            Next

            'DataTable anlegen
            m_layerDt = New DataTable("exclude")
            m_layerDt.Columns.Add("RowInx", GetType(Integer))
            m_layerDt.Columns.Add("Layer", GetType(String))

            For Each dr As DataGridViewRow In m_frmLegLayer.dgvLayer.Rows
                ' Built after all rows are added, so RowInx matches the grid's row indices as long
                ' as no rows are added or removed.
                m_layerDt.Rows.Add(dr.Index, dr.Cells(0).Value.ToString)
            Next

            'Bereits vorhandene Layer ausschließen (ausblenden) - Anlage Anzeige und Ausschlussfeld
            selLayerIncludes = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.Layer)

            For Each lyNm As String In selLayerIncludes

                curRowInx = m_frmLegLayer.dgvExclude.Rows.Add()

                ' A stored layer that no longer exists in the drawing still appears, with only its
                ' name filled in.
                Dim selLayer As List(Of Object) = GetEmptyLayerProperties(lyNm)

                If lyIncludes.ContainsKey(lyNm) Then
                    selLayer = lyIncludes(lyNm)
                End If

                AddLegLayerDataGridRow(True, curRowInx, selLayer)
            Next

            isError = HideSelectedLayerRows(selLayerIncludes)

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Collects the names in every row of dgvLayer, hidden rows included; returns Nothing after an
    ''' exception.
    ''' </summary>
    Private Function GetLegLayers() As List(Of String)
        Dim lyIncludes As New List(Of String)

        Try
            For Each dr As DataGridViewRow In m_frmLegLayer.dgvLayer.Rows
                lyIncludes.Add(dr.Cells(0).Value.ToString)
            Next
        Catch ex As Exception
            lyIncludes = Nothing
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return lyIncludes

    End Function

    ''' <summary>
    ''' Clears the picture first, so a failure leaves it empty. With exactly one selected row that
    ''' row is shown; otherwise the row of the current cell is shown.
    ''' </summary>
    Public Function ShowPreviewImage() As Boolean
        Dim isError As Boolean = False
        m_frmLegItems.picPreview.Image = Nothing

        Try
            If m_frmLegItems.dgvItems.SelectedRows.Count = 1 Then
                Dim rowInx As Integer = m_frmLegItems.dgvItems.SelectedRows(0).Index
                isError = ShowPreviewImageByRowIndex(rowInx)
            ElseIf Not IsNothing(m_frmLegItems.dgvItems.CurrentCell) Then
                isError = ShowPreviewImageByRowIndex(m_frmLegItems.dgvItems.CurrentCell.RowIndex)
            End If
        Catch
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Resolves the row's colFigureReference handle to a block name and loads "&lt;block
    ''' name&gt;.bmp" from the preview folder; for example, block ABC gives Path.Combine(preview
    ''' folder, "ABC.bmp"). Nothing is shown when the handle, the block name or the file is missing.
    ''' A null cell value lands in the catch and returns True.
    ''' </summary>
    Private Function ShowPreviewImageByRowIndex(rowInx As Integer) As Boolean
        Dim isError As Boolean = False
        Dim cadObjId As String

        Try
            If rowInx >= 0 Then
                cadObjId = m_frmLegItems.dgvItems.Rows(rowInx).Cells("colFigureReference").Value.ToString
                If cadObjId <> String.Empty Then
                    Dim cadBlNam As String = basMain.AcadObj.BlockNameByHandle(cadObjId)
                    If cadBlNam <> String.Empty Then
                        'Vorschaubild laden
                        cadBlNam = cadBlNam + ".bmp"
                        cadBlNam = Path.Combine(LegItemsPreviewPath(), cadBlNam)
                        If File.Exists(cadBlNam) Then
                            Dim bm As New Bitmap(cadBlNam)
                            m_frmLegItems.picPreview.Image = bm
                        End If
                    End If
                End If
            End If
        Catch
            m_frmLegItems.picPreview.Image = Nothing
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Called when the zoom option changes: clears the old highlight, then zooms again for the
    ''' selected rows.
    ''' </summary>
    Public Function UpdateZoomOption() As Boolean
        DeHighlightObjects()
        HighlightZoomObjects()

        Return False
    End Function

    ''' <summary>
    ''' Refreshes the preview and zoom when the grid selection changes. The key is the page name for
    ''' several selected rows, or page name, "_" and row index for one row, for example "Line_3".
    ''' When the key equals m_selRow nothing is redone. A page-only key skips the preview but still
    ''' zooms, and an empty grid clears both picture and highlight.
    ''' </summary>
    Public Function ShowSelectedObjectFigures() As Boolean
        Dim isError As Boolean = False
        Dim retStr As String
        Dim rowInx As Integer = -1

        retStr = String.Empty
        Dim selPage = SelectedPageType.ToString

        If m_frmLegItems.dgvItems.Rows.Count > 0 Then

            If m_frmLegItems.dgvItems.SelectedRows.Count > 1 Then 'mehrere datensätze selektiert - keine Einzelauswahl möglich
                retStr = selPage
            Else
                If Not IsNothing(m_frmLegItems.dgvItems.CurrentCell) Then
                    rowInx = m_frmLegItems.dgvItems.CurrentCell.RowIndex
                Else
                    rowInx = m_frmLegItems.dgvItems.SelectedRows(0).Index
                End If

                If rowInx > -1 Then
                    retStr = selPage & "_" + rowInx.ToString
                End If
            End If
        Else
            retStr = String.Empty
        End If

        If retStr = String.Empty Then
            m_frmLegItems.picPreview.Image = Nothing
            DeHighlightObjects()
        Else
            If retStr <> m_selRow Then
                If retStr <> selPage Then
                    ShowPreviewImageByRowIndex(rowInx)
                End If

                'ZOOM 
                HighlightZoomObjects()
            End If
        End If

        m_selRow = retStr

        Return isError
    End Function

    ''' <summary>
    ''' Acts only when the cboZoom index is above 0. For each selected row it collects the item's
    ''' Reference and the references of its connections, except FigureItems connections. An empty
    ''' list becomes Nothing, so DeHighlightObjects has nothing to undo. Otherwise the view zooms to
    ''' the extents of the collected objects with factor 2.0 and highlights them.
    ''' </summary>
    Private Function HighlightZoomObjects() As Boolean
        Dim isError As Boolean = False

        If m_frmLegItems.cboZoom.SelectedIndex > 0 Then
            Try
                DeHighlightObjects()

                m_zoomObjs = New List(Of String)
                If m_frmLegItems.dgvItems.SelectedRows.Count > 0 Then
                    For Each dgvr As DataGridViewRow In m_frmLegItems.dgvItems.SelectedRows
                        Dim itmId As Integer = Convert.ToInt32(dgvr.Cells("colItemid").Value)
                        Dim itmRow As PMplusPropertiesDs.PropertyItemsRow = m_prpData.PropertyDs.PropertyItems.FindByItemId(itmId)
                        If IsNothing(itmRow) Then Continue For
                        If Not itmRow.IsReferenceNull AndAlso itmRow.Reference <> String.Empty Then m_zoomObjs.Add(itmRow.Reference)
                        'Verbundene Objekte (nicht die Abbildungen)
                        For Each conRow As PMplusPropertiesDs.PropertyItemConnectionsRow In itmRow.GetPropertyItemConnectionsRows()
                            If conRow.ReferenceType <> PropertyData.PropertyRefType.FigureItems Then m_zoomObjs.Add(conRow.Reference)
                        Next
                    Next
                End If

                If m_zoomObjs.Count = 0 Then
                    m_zoomObjs = Nothing
                End If
                If Not IsNothing(m_zoomObjs) Then
                    basMain.AcadObj.ZoomObjectsExtents(m_zoomObjs, 2.0)
                    basMain.AcadObj.HighlightObjects(m_zoomObjs, True)
                End If

            Catch ex As Exception
                isError = True
                MsgBox(ex.Message, vbCritical, basMain.AppTitle)
            End Try
        End If

        Return isError
    End Function

    ''' <summary>
    ''' Un-highlights the objects from the last HighlightZoomObjects call and forgets them, so a
    ''' second call does nothing.
    ''' </summary>
    Public Function DeHighlightObjects() As Boolean
        If Not IsNothing(m_zoomObjs) Then
            If m_zoomObjs.Count > 0 Then
                basMain.AcadObj.HighlightObjects(m_zoomObjs, False)
            End If
            m_zoomObjs = Nothing
        End If

        Return False
    End Function

#End Region

#Region "Layereditor"
    ''' <summary>
    ''' Shows every layer row again so that UpdateLayerDataGridView can apply the hide rules afresh.
    ''' </summary>
    Private Function VisibleAllLayerRows() As Boolean
        Dim isError As Boolean = False

        Try
            For Each dgr As DataGridViewRow In m_frmLegLayer.dgvLayer.Rows
                dgr.Visible = True
            Next
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Passing Nothing makes HideSelectedLayerRows read the excluded names from dgvExclude.
    ''' </summary>
    Public Function UpdateLayerDataGridView() As Boolean
        Dim isError As Boolean = VisibleAllLayerRows()

        If Not isError Then
            isError = HideSelectedLayerRows(Nothing)
        End If

        Return isError
    End Function

    ''' <summary>
    ''' Decides the visibility of each dgvLayer row. A row is hidden if its layer is excluded, or if
    ''' it does not match txtFilter when that is not "*". With chkVisible checked, the remaining
    ''' rows stay visible only when cell 1 is True and cell 2 is False. Visible rows are then
    ''' striped starting with ColorDark, skipping hidden rows so the stripes alternate on screen.
    ''' </summary>
    Public Function HideSelectedLayerRows(layNames As List(Of String)) As Boolean
        Dim isError As Boolean = False

        Try
            If IsNothing(layNames) Then
                layNames = New List(Of String)

                For Each dr As DataGridViewRow In m_frmLegLayer.dgvExclude.Rows
                    If Not IsNothing(dr.Cells(0).Value) Then
                        layNames.Add(dr.Cells(0).Value.ToString)
                    End If
                Next dr
            End If

            Dim hideColInx As New List(Of Integer)
            For Each layNm As String In layNames
                GetHideColumnIndices(layNm, hideColInx)
            Next layNm

            If m_frmLegLayer.txtFilter.Text <> "*" Then
                GetHideColumnIndices(m_frmLegLayer.txtFilter.Text, False, hideColInx)
            End If

            Dim isVisible As Boolean
            For Each dr As DataGridViewRow In m_frmLegLayer.dgvLayer.Rows
                If hideColInx.Contains(dr.Index) Then
                    dr.Visible = False
                Else
                    dr.Visible = True
                    isVisible = True

                    If Not IsNothing(m_frmLegLayer.chkVisible) Then
                        isVisible = m_frmLegLayer.chkVisible.Checked
                    End If


                    If isVisible Then
                        If dr.Cells(1).Value = True And dr.Cells(2).Value = False Then 'freeze= false; visible = off
                            dr.Visible = True
                        Else
                            dr.Visible = False
                        End If
                    Else
                        dr.Visible = True
                    End If
                End If
            Next dr

            Dim isLight As Boolean = False
            For Each dr As DataGridViewRow In m_frmLegLayer.dgvLayer.Rows
                If dr.Visible Then
                    If isLight Then
                        dr.DefaultCellStyle.BackColor = m_frmLegLayer.dgvLayer.ColorLight
                        isLight = False
                    Else
                        dr.DefaultCellStyle.BackColor = m_frmLegLayer.dgvLayer.ColorDark
                        isLight = True
                    End If
                End If
            Next

            m_frmLegLayer.dgvExclude.AddStripColor()
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Exclusion overload: matching layers are hidden.
    ''' </summary>
    Private Function GetHideColumnIndices(layNm As String, ByRef hideColInx As List(Of Integer)) As Boolean
        Return GetHideColumnIndices(layNm, True, hideColInx)
    End Function

    ''' <summary>
    ''' Builds a filter on m_layerDt and appends the row indices it selects, without duplicates.
    ''' exclude True hides matching layers ("=", or LIKE when the name has "*"). exclude False hides
    ''' non-matching ones ("&lt;&gt;" or NOT LIKE), so txtFilter "PM*" gives "Layer NOT LIKE 'PM*'"
    ''' and hides every layer not starting with PM. Single quotes are doubled, so a name like A'B
    ''' keeps the filter valid.
    ''' </summary>
    Private Function GetHideColumnIndices(layNm As String, exclude As Boolean, ByRef hideColInx As List(Of Integer)) As Boolean
        Dim isError As Boolean = False

        Try
            Dim layCmp As String = "="
            If exclude = False Then
                layCmp = "<>"
            End If

            If layNm.Contains("*") Then
                If exclude Then
                    layCmp = "LIKE"
                Else
                    layCmp = "NOT LIKE"
                End If
            End If

            Dim layFltr As String = "Layer " & layCmp & " '" & layNm.Replace("'", "''") & "'"

            Dim orDr As DataRow() = m_layerDt.Select(layFltr)
            If orDr.Length > 0 Then
                For Each dr As DataRow In orDr
                    Dim inx As Integer = Convert.ToInt32(dr("RowInx"))
                    If Not hideColInx.Contains(inx) Then
                        hideColInx.Add(inx)
                    End If
                Next dr
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Writes layProps into the row cell by cell, starting at cell 0. A Nothing entry clears the
    ''' cell and, for cells 1 to 3, flattens the check box style. Cell 4 takes a Color, stored as
    ''' "R;G;B" text with back and fore colour set to it so only the colour shows; pure red gives
    ''' "255;0;0".
    ''' </summary>
    Private Function AddLegLayerDataGridRow(exclude As Boolean, rowInx As Integer, layProps As List(Of Object)) As Boolean
        Dim isError As Boolean = False

        Try
            Dim mR As DataGridViewRow = Nothing

            If exclude Then
                mR = m_frmLegLayer.dgvExclude.Rows(rowInx)
            Else
                mR = m_frmLegLayer.dgvLayer.Rows(rowInx)
            End If

            Dim cellInx As Integer = 0
            For Each lyPrp As Object In layProps
                If IsNothing(lyPrp) Then
                    mR.Cells(cellInx).Value = Nothing

                    If cellInx >= 1 And cellInx <= 3 Then
                        CType(mR.Cells(cellInx), DataGridViewCheckBoxCell).FlatStyle = FlatStyle.Flat
                    End If

                    cellInx += 1
                Else
                    If cellInx = 4 Then
                        '4 = Farben
                        Dim cl As Color = CType(lyPrp, Color)
                        mR.Cells(cellInx).Value = cl.R.ToString + ";" + cl.G.ToString + ";" + cl.B.ToString
                        mR.Cells(cellInx).Style.BackColor = cl
                        mR.Cells(cellInx).Style.ForeColor = cl
                    Else
                        mR.Cells(cellInx).Value = lyPrp
                    End If

                    cellInx += 1
                End If
            Next
        Catch
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Seven entries, the name plus six Nothing, matching cells 0 to 6 that
    ''' AddLegLayerBySelectedRow copies.
    ''' </summary>
    Private Function GetEmptyLayerProperties(layName As String) As List(Of Object)
        Dim lyPrps As New List(Of Object)

        lyPrps.Add(layName) 'Layername
        For inx As Integer = 1 To 6
            lyPrps.Add(Nothing)
        Next inx

        Return lyPrps

    End Function

    ''' <summary>
    ''' Stores the non-empty names in dgvExclude as the context's excluded layers. A False result
    ''' from SavePropertySources is taken as success, after which the sources are accepted and the
    ''' file is rewritten.
    ''' </summary>
    Public Function SaveLegLayerIntoDb() As Boolean
        Dim isError As Boolean = False

        Dim selLayer As New List(Of String)

        For Each dgr As DataGridViewRow In m_frmLegLayer.dgvExclude.Rows
            If Not IsNothing(dgr.Cells(0).Value) Then
                Dim lyNm As String = dgr.Cells(0).Value.ToString

                If lyNm <> String.Empty Then
                    selLayer.Add(lyNm)
                End If
            End If
        Next

        If Not m_prpData.SavePropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.Layer, selLayer) Then
            'Tabelle wurde bereits in Savepropertysource abgearbeitet
            m_prpData.PropertyDs.PropertySources.AcceptChanges()
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
        End If

        Return isError

    End Function

    ''' <summary>
    ''' Moves the selected layers to the exclusion grid by copying cells 0 to 6 and the colour
    ''' styles of cell 4. The source row is hidden rather than removed, so the indices in m_layerDt
    ''' stay valid. Both grids are then restriped.
    ''' </summary>
    Public Function AddLegLayerBySelectedRow() As Boolean
        Dim isError As Boolean = False

        Try
            If m_frmLegLayer.dgvLayer.SelectedRows.Count > 0 Then
                For Each dgr As DataGridViewRow In m_frmLegLayer.dgvLayer.SelectedRows
                    Dim rwInx As Integer = m_frmLegLayer.dgvExclude.Rows.Add()
                    Dim mR As DataGridViewRow = m_frmLegLayer.dgvExclude.Rows(rwInx)

                    For inx As Integer = 0 To 6
                        mR.Cells(inx).Value = dgr.Cells(inx).Value
                    Next
                    mR.Cells(4).Style.BackColor = dgr.Cells(4).Style.BackColor
                    mR.Cells(4).Style.ForeColor = dgr.Cells(4).Style.ForeColor

                    'Row deactivate
                    dgr.Visible = False
                Next dgr

                m_frmLegLayer.dgvLayer.AddStripColor()
                m_frmLegLayer.dgvExclude.AddStripColor()
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Drops the row-index table; the next FillLegLayerData rebuilds it.
    ''' </summary>
    Public Function DisposeLegLayerData() As Boolean
        m_layerDt = Nothing
        Return False
    End Function

#End Region

#Region "Bildeditor"

    ''' <summary>
    ''' The layout controller is created once with the shared data and resources; later calls only
    ''' refresh its combo data before showing it.
    ''' </summary>
    Public Function ShowLegLayoutForm() As Boolean
        Dim isError As Boolean = False

        Try
            'Dialog mit verfügbaren Straten, Lagen und Layouts
            If IsNothing(m_frmLegLayout) Then
                m_frmLegLayout = New CfrmLegendenLayout(m_prpData, m_resMan)
            Else
                m_frmLegLayout.UpdateCboData()
            End If

            'Dialog anzeigen
            m_frmLegLayout.ShowLegLayoutForm()
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError

    End Function

#End Region

#Region "Einstellungen"

    ''' <summary>
    ''' Loads the section and option rows via CfrmLegendenOptionen, whose FillData returns False on
    ''' success. When either id has not been saved yet, the options dialog is shown. Afterwards the
    ''' option row is re-read from the section's OptionId, so both rows agree.
    ''' </summary>
    Private Function GetConfigDataRows() As Boolean
        Dim isError As Boolean = False

        Try

            Dim opt As New CfrmLegendenOptionen(m_prpData)

            If Not opt.FillData Then
                m_sectionRow = opt.CurrentSectionRow
                m_optionRow = opt.CurrentOptionRow

                If Not opt.IsSavedOptionId Or Not opt.IsSavedSectionId Then
                    isError = opt.ShowLegOptionForm()

                    m_sectionRow = opt.CurrentSectionRow

                    If Not IsNothing(m_sectionRow) Then
                        m_optionRow = m_prpData.GetPropertyOptionRow(m_sectionRow.OptionId)
                    End If
                End If
            End If

            opt = Nothing

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

#End Region

#Region "SpecDialogs"

    ''' <summary>
    ''' Opens the options dialog at the section that matches the current page's CAD type; a type
    ''' without a case leaves the key empty. m_prpObjTyp keeps that type.
    ''' </summary>
    Public Function ShowLegSpecForm() As Boolean
        'Eigenschaften speziell anzeigen, einbinden etc.
        'zum jeweils selektierten Objekttyp
        Dim isError As Boolean = False

        Try
            Dim selObjType As EntityProperties.CadObjectGroup = SelectedPageType()
            m_prpObjTyp = m_dictDvFilter(selObjType).CadObjectType
            Dim sectKey As String = String.Empty
            Select Case m_prpObjTyp
                Case EntityProperties.CadObjectType.BlockRef     'Symbol
                    sectKey = "K_4_1"

                Case EntityProperties.CadObjectType.Polyline   'Polylinie
                    sectKey = "K_4_2"

                Case EntityProperties.CadObjectType.Hatch      'Fläche (Hatch)
                    sectKey = "K_4_3"

                Case EntityProperties.CadObjectType.MText      'mehrzeilig
                    sectKey = "K_4_4"

                Case EntityProperties.CadObjectType.GroupCircle           'Radius / Bogen
                    sectKey = "K_4_5"

                Case EntityProperties.CadObjectType.GroupBem
                    sectKey = "K_4_6"

            End Select

            'Daten vorbesetzen
            Dim lcOpts As New CfrmLegendenOptionen(m_prpData)
            If Not lcOpts.FillData() Then
                isError = lcOpts.ShowLegOptionForm(sectKey)
            End If
            lcOpts = Nothing

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Starts from base properties with only Layer switched on and the caption "[Layer]". Then per
    ''' type: designation for symbols, areas, texts and Bem; linetype, scale and closed for
    ''' polylines; scale for texts as well; scale, width and angle for the circle group.
    ''' </summary>
    Private Function DefaultEntityPropertiesByCadObjectType(cadObjType As EntityProperties.CadObjectType) As EntityProperties
        Dim propEntity As New EntityProperties(cadObjType)
        propEntity.CaptionDef = "[Layer]"
        propEntity.Visible = False
        propEntity.Layer = True
        propEntity.Transparency = False
        propEntity.Linetype = False
        propEntity.LinetypeScale = False
        propEntity.Lineweight = False
        propEntity.Designation = False
        propEntity.Scale = False
        propEntity.Angle = False
        propEntity.Width = False
        propEntity.Closed = False

        Select Case cadObjType
            Case EntityProperties.CadObjectType.BlockRef
                'Einfügen-Reference Tag
                propEntity.Designation = True

            Case EntityProperties.CadObjectType.Polyline
                'Linien-Array
                propEntity.Linetype = True
                propEntity.Scale = True
                propEntity.Closed = True

            Case EntityProperties.CadObjectType.Hatch
                'Fläche
                propEntity.Designation = True

            Case EntityProperties.CadObjectType.MText
                'mText
                propEntity.Designation = True
                propEntity.Scale = True

            Case EntityProperties.CadObjectType.GroupCircle
                'Bogen-Radius
                propEntity.Scale = True
                propEntity.Width = True
                propEntity.Angle = True

            Case EntityProperties.CadObjectType.GroupBem
                'rText
                propEntity.Designation = True

        End Select

        Return propEntity
    End Function

#End Region

#Region "Umfeld"

    ''' <summary>
    ''' Checks the text box against this drawing's other contexts. True means the name is already
    ''' used, and the error provider is marked. An exception is reported and returns False.
    ''' </summary>
    Public Function ValidateDesignation() As Boolean
        'Single-Designation Prüfung
        Dim isError As Boolean = False
        Try
            'Fehlermeldungen entfernen 
            m_frmLegItems.errProv.Clear()
            isError = DataTools.IsUniqueStringValueByDataTable(m_contRow.Table, "DocumentId = '" + m_cadDocId + "'", m_prpData.PropertyDs.PropertyContexts.ContextColumn.ColumnName, m_frmLegItems.txtContext.Text, m_contRow.ContextId)

            If isError Then
                Beep()
                m_frmLegItems.errProv.SetError(m_frmLegItems.txtContext, m_existingDesig) 'Bezeichnung bereits vorhanden
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Parses each item's Name after dropping its first three characters, up to the first "|" if
    ''' there is one, and returns the largest number; "abc12|x" gives 12. Names that are too short
    ''' or not numeric throw. An empty list returns -1.
    ''' </summary>
    Private Function GetMaxListViewItemIndex(lvCtl As ListView) As Integer
        Dim maxIndex As Integer = -1

        For Each lvi As ListViewItem In lvCtl.Items
            Dim lviIndex As String = lvi.Name.Substring(3)
            Dim index As Integer = lviIndex.IndexOf("|")

            Dim ivIndex As Integer
            If index > -1 Then
                ivIndex = Convert.ToInt32(lviIndex.Substring(0, index))
            Else
                ivIndex = Convert.ToInt32(lviIndex)
            End If

            If ivIndex > maxIndex Then
                maxIndex = ivIndex
            End If
        Next

        Return maxIndex
    End Function

    ''' <summary>
    ''' Deletion is allowed only while more than one context is listed for this drawing, so the last
    ''' one cannot be removed.
    ''' </summary>
    Public Function EnabledButtons() As Boolean
        If m_frmLegItems.cboContext.Items.Count > 1 Then   'ö2315 Neu
            m_frmLegItems.cmdDelContext.Enabled = True
        Else
            m_frmLegItems.cmdDelContext.Enabled = False
        End If

        Return False
    End Function

    Public Function EnabledButtonsOTypes() As Boolean
        m_frmLegOTypes.cmdOK.Enabled = False
        If m_frmLegOTypes.cboObjectTypes.SelectedIndex > 0 Or m_frmLegOTypes.lvObjectTypes.CheckedItems.Count > 0 Then
            m_frmLegOTypes.cmdOK.Enabled = True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Each button is enabled only while its grid has a current row.
    ''' </summary>
    Public Function EnabledButtonsLayer() As Boolean
        m_frmLegLayer.cmdAddLayer.Enabled = False
        m_frmLegLayer.cmdDelLayer.Enabled = False

        If Not IsNothing(m_frmLegLayer.dgvExclude.CurrentRow) Then
            m_frmLegLayer.cmdDelLayer.Enabled = True
        End If

        If Not IsNothing(m_frmLegLayer.dgvLayer.CurrentRow) Then
            m_frmLegLayer.cmdAddLayer.Enabled = True
        End If

        Return False
    End Function

    Public Function OpenCaptiondefCms() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Sets the filter button's caption from the two resource texts according to its checked state.
    ''' </summary>
    Public Function SetFilterResStrings() As Boolean
        If m_frmLegItems.BindingNavigatorFilterOn.Checked Then
            m_frmLegItems.BindingNavigatorFilterOn.Text = m_filterOff
        Else
            m_frmLegItems.BindingNavigatorFilterOn.Text = m_filterOn
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' allProp True checks every item; False inverts every check mark.
    ''' </summary>
    Public Function SelectLegObjectTypes(lvObj As ExtendedListView, allProp As Boolean) As Boolean
        'Selektion aller oder aller bis auf die angeklickten
        For Each lvi As ListViewItem In lvObj.Items
            If allProp Then
                lvi.Checked = True
            Else
                If lvi.Checked Then
                    lvi.Checked = False
                Else
                    lvi.Checked = True
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the selection combo box and the six type entries only once, naming the entries by enum
    ''' name so ReadCadByObjectTypes can parse them. Check marks are rebuilt on every call: types
    ''' stored as excluded sources are unchecked, all others checked. The combo index comes from the
    ''' context's SelectObjectType.
    ''' </summary>
    Public Function ShowLegObjTypesForm() As Boolean
        Dim isError As Boolean = False

        Try
            basRessourcen.GetFormResStrings(m_frmLegOTypes)

            If m_frmLegOTypes.cboObjectTypes.Items.Count = 0 Then
                m_frmLegOTypes.cboObjectTypes.Items.Add(m_resMan.GetResStringValue(2262)) 'Linienobjekte auswählen
                m_frmLegOTypes.cboObjectTypes.Items.Add(m_resMan.GetResStringValue(2263)) 'Statische Objekttypen auswählen
            End If

            m_frmLegOTypes.cboObjectTypes.SelectedIndex = m_contRow.SelectObjectType

            'ObjectTypes vorbesetzen
            If m_frmLegOTypes.lvObjectTypes.Items.Count = 0 Then
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2450)).Name = EntityProperties.CadObjectType.BlockRef.ToString       'Symbole
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2461)).Name = EntityProperties.CadObjectType.Polyline.ToString     'Linien
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2452)).Name = EntityProperties.CadObjectType.Hatch.ToString        'Flächen
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2453)).Name = EntityProperties.CadObjectType.MText.ToString        'Texte
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2462)).Name = EntityProperties.CadObjectType.GroupCircle.ToString          'Kreise/Bögen
                m_frmLegOTypes.lvObjectTypes.Items.Add(m_resMan.GetResStringValue(2456)).Name = EntityProperties.CadObjectType.GroupBem.ToString       'Ruhender Text
            End If

            'Bereits vorhandene ObjectTypes ausschließen (ausblenden) - Anlage Anzeige und Ausschlussfeld
            Dim selObjTypes As List(Of String) = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.ObjectType) 'Ausgeschlossene ObjektTypen

            For Each lvi In m_frmLegOTypes.lvObjectTypes.Items
                If Not selObjTypes.Contains(lvi.Name) Then
                    lvi.Checked = True
                Else
                    lvi.Checked = False
                End If
            Next

            m_frmLegOTypes.lvObjectTypes.LabelEdit = False
            m_frmLegOTypes.lvObjectTypes.AddStripColor()

            EnabledButtonsOTypes()

            m_frmLegOTypes.ShowDialog()

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' With a manual filter and object selection, the types whose names are not among the stored
    ''' (excluded) type names are taken, matched case-insensitively. Otherwise the current page's
    ''' type is used.
    ''' </summary>
    Private Function GetSelectedObjTypes() As List(Of EntityProperties.CadObjectType)
        Dim objTypes As New List(Of EntityProperties.CadObjectType)
        If m_contRow.ManuFilter Then
            'Selektion der im Kontext verwendeten ObjektTypen
            If m_contRow.SelectObjectType = PropertyData.ObjectTypesSelection.Objects Then
                'Selektion der aktuell selektierten ObjektTypen/Layer
                Dim selObjTypes As List(Of String) = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.ObjectType)
                ' With no stored exclusions nothing is added here, so the fallback below yields
                ' all six types.
                If selObjTypes.Count > 0 Then
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.BlockRef.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.BlockRef)
                    End If
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.Polyline.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.Polyline)
                    End If
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.Hatch.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.Hatch)
                    End If
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.MText.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.MText)
                    End If
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.GroupCircle.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.GroupCircle)
                    End If
                    If Not selObjTypes.Contains(EntityProperties.CadObjectType.GroupBem.ToString, StringComparer.OrdinalIgnoreCase) Then
                        objTypes.Add(EntityProperties.CadObjectType.GroupBem)
                    End If
                End If
            Else
                ' Other selection modes use only the current page's type, for example Polyline on
                ' the line page.
                objTypes.Add(SelectedCadObjectType())
            End If
        End If
        ' If all six types are excluded the list is empty, which also leads to all six.
        If Not CBool(m_contRow.ManuFilter) Or objTypes.Count = 0 Then
            'Übernahme aller ObjektTypen, wenn alles unmanuell oder keine ObjektTypen zugeordnet wurden (Anpassung ö1501 - Import)
            objTypes.Add(EntityProperties.CadObjectType.BlockRef)
            objTypes.Add(EntityProperties.CadObjectType.Polyline)
            objTypes.Add(EntityProperties.CadObjectType.Hatch)
            objTypes.Add(EntityProperties.CadObjectType.MText)
            objTypes.Add(EntityProperties.CadObjectType.GroupCircle)
            objTypes.Add(EntityProperties.CadObjectType.GroupBem)
        End If

        Return objTypes
    End Function

    ''' <summary>
    ''' Each type maps to its specification for the current option, or to default EntityProperties
    ''' when none is stored; a duplicate type in the list would throw on Add.
    ''' </summary>
    Private Function GetSelectedObjTypeEntityProperties(objTypes As List(Of EntityProperties.CadObjectType)) As Dictionary(Of EntityProperties.CadObjectType, EntityProperties)
        Dim objTypeEntProps As New Dictionary(Of EntityProperties.CadObjectType, EntityProperties)

        For Each objType As EntityProperties.CadObjectType In objTypes
            Dim entProp As EntityProperties = m_prpData.GetPropertySpecificationData(m_optionRow.OptionId, objType)
            If IsNothing(entProp) Then entProp = New EntityProperties(objType)     'ohne Spezifikation: Vorgaben des Typs
            objTypeEntProps.Add(objType, entProp)
        Next

        Return objTypeEntProps
    End Function

    ''' <summary>
    ''' First saves the combo box index as the selection mode, then stores the unchecked types as
    ''' excluded sources of the context. AcceptChanges on the context row keeps that change out of
    ''' the pending-change check. The sources are accepted and the file is rewritten even when
    ''' SavePropertySources reports an error.
    ''' </summary>
    Public Function SaveLegObjTypes() As Boolean
        Dim isError As Boolean = False

        Try
            Dim selObjTypes As New List(Of String)

            For Each lvi As ListViewItem In m_frmLegOTypes.lvObjectTypes.Items
                If Not lvi.Checked Then                                     'Ausgeschlossene ObjektTypen übernehmen
                    selObjTypes.Add(lvi.Name)
                End If
            Next

            'Classify the selObjectType
            m_contRow.SelectObjectType = m_frmLegOTypes.cboObjectTypes.SelectedIndex
            m_contRow.AcceptChanges()

            isError = m_prpData.SavePropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.ObjectType, selObjTypes)

            m_prpData.PropertyDs.PropertySources.AcceptChanges()
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Lists the drawing's xrefs by name with their path. Stored excluded names are unchecked,
    ''' matched case-insensitively, and everything else is checked. With no xrefs the dialog is not
    ''' opened and a warning is shown.
    ''' </summary>
    Public Function ShowLegXRefForm() As Boolean
        'Verfügbare Attachments, Cad-Dateien und Handles selektieren
        'Anpassung ö2254 - Exklusion in Kontext 
        Dim isError As Boolean = False

        Try
            basRessourcen.GetFormResStrings(m_frmLegXRefs)

            m_frmLegXRefs.lvXRefs.Items.Clear()

            Dim xrFls As SortedDictionary(Of String, String) = basMain.AcadObj.XRefListWithPath

            If IsNothing(xrFls) Then
                xrFls = New SortedDictionary(Of String, String)
            End If

            If xrFls.Count > 0 Then
                Dim selXrFiles As List(Of String) = m_prpData.ReadPropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.XRef) 'Ausgeschlossene XRef

                For Each kvp As KeyValuePair(Of String, String) In xrFls
                    Dim lvi As ListViewItem = m_frmLegXRefs.lvXRefs.Items.Add(kvp.Key)
                    lvi.Name = kvp.Key
                    lvi.SubItems.Add(kvp.Value)

                    'Händische vorbelegung entsprechend der vorhandenen Datensätze (Ausgeschlossene XRef's nicht setzen)
                    If selXrFiles.Contains(lvi.Name, StringComparer.OrdinalIgnoreCase) Then
                        lvi.Checked = False
                    Else
                        lvi.Checked = True
                    End If
                Next

                m_frmLegXRefs.lvXRefs.LabelEdit = False
                m_frmLegXRefs.lvXRefs.AddStripColor()
                m_frmLegXRefs.ShowDialog()
            Else
                Msg.MsgBox(Msg.MessageType.Warning, "6096") 'Es wurden keine XRef-Dateien gefunden!
            End If

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Unchecked names become the context's excluded xrefs; as in SaveLegObjTypes, the file is
    ''' rewritten regardless of the save result.
    ''' </summary>
    Public Function SaveLegXRefs() As Boolean
        Dim isError As Boolean = False

        Try

            Dim selXRefs As New List(Of String)

            For Each lvi As ListViewItem In m_frmLegXRefs.lvXRefs.Items
                If Not lvi.Checked Then                                     'Ausgeschlossene XRef's übernehmen
                    selXRefs.Add(lvi.Name)
                End If
            Next

            isError = m_prpData.SavePropertySources(m_contRow.ContextId, PropertyData.PropertySourceType.XRef, selXRefs)

            m_prpData.PropertyDs.PropertySources.AcceptChanges()
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Opens the table dialog only when its data loaded, which FillData signals by returning False.
    ''' </summary>
    Public Function ShowLegTableForm() As Boolean
        'Namen ändern, anzeigen etc. eingebundener Tabellen

        Dim isError As Boolean = False
        Try

            Dim lTOptions As New CfrmLegendenTable
            If Not lTOptions.FillData Then
                lTOptions.OpenForm()
            End If

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Both forms are closed before the drawing is read. The layer data is rebuilt even if the
    ''' layer dialog was never opened. selLayer stays Nothing when that fails. Item names must
    ''' be the type's enum name, as ShowLegObjTypesForm creates them. Only the result of
    ''' the last type read is returned.
    ''' </summary>
    Public Function ReadCadByObjectTypes() As Boolean
        'All necessary filters (windows, textstyles etc.) wetting
        'Selection of the cad-objects
        Dim isError As Boolean = False

        'Objekttypenformular schließen
        m_frmLegOTypes.Close()
        ' Closing both dialogs ends their ShowDialog calls. The object type list keeps its items
        ' and check marks, which the loop below reads.
        m_frmLegItems.Close()

        'Eingeschlossene XRef-Dateien ermitteln
        m_xrefDocs = New List(Of String)
        ' selLayer will list every drawing layer from dgvLayer, hidden rows included, and stays
        ' Nothing if rebuilding the layer grids failed; m_xrefDocs starts empty for each run.
        Dim selLayer As List(Of String) = Nothing

        'Layer (ausgeschlossene) - aktuelle Geometrie bleibt erhalten!!
        isError = FillLegLayerData()

        If Not isError Then
            selLayer = GetLegLayers()
        End If

        Dim rcCount As Integer = m_prpData.PropertyDs.PropertyItems.Rows.Count

        'ObjTyps = selektierte Objekttypen
        For Each lvi As ListViewItem In m_frmLegOTypes.lvObjectTypes.Items
            If lvi.Checked Then
                ' Enum.Parse turns the item name, for example "Polyline", back into the type;
                ' isError is overwritten on each pass.
                Dim objTypeKey As EntityProperties.CadObjectType = CType([Enum].Parse(GetType(EntityProperties.CadObjectType), lvi.Name), EntityProperties.CadObjectType) 'Filtern der selektierten Objekttype
                isError = GetLegItemsByCad(objTypeKey, selLayer)
            End If
        Next

        'Anpassung ö2384
        ShowSelectedObjectFigures()

        Return isError
    End Function

    Public Function GetPropertySpecificationData(entPrpType As EntityProperties.CadObjectType) As EntityProperties
        Return m_prpData.GetPropertySpecificationData(m_optionRow.OptionId, entPrpType)
    End Function

    ''' <summary>
    ''' Whole-drawing read for one type, limited by the layer list.
    ''' </summary>
    Private Function GetLegItemsByCad(entPrpType As EntityProperties.CadObjectType, selLayer As List(Of String)) As Boolean
        Return GetLegItemsByCad(entPrpType, Nothing, selLayer, String.Empty, String.Empty, String.Empty)
    End Function

    ''' <summary>
    ''' Reads the single reference given by entRef with the given properties, under the BlockRef
    ''' type.
    ''' </summary>
    Public Function GetLegItemsByCad(entPrp As EntityProperties, entRef As String) As Boolean
        Return GetLegItemsByCad(EntityProperties.CadObjectType.BlockRef, entPrp, Nothing, entRef, String.Empty, String.Empty)
    End Function


    Public Function GetLegItemsByCad(entPrp As EntityProperties, entRef As String, givenKey As String, additiveKey As String) As Boolean
        Return GetLegItemsByCad(EntityProperties.CadObjectType.BlockRef, entPrp, Nothing, entRef, givenKey, additiveKey)
    End Function


    ''' <summary>
    ''' Falls back from the passed properties to the option's specification, then to type defaults.
    ''' Without entRef the drawing is analysed by type, layers and xref list; with it, only that
    ''' reference is analysed, using givenKey and additiveKey. The result, keyed per entity, is
    ''' stored and drawn by AddPropertyItemsToDb, and a Nothing result stores nothing. Exceptions
    ''' return True without a message.
    ''' </summary>
    Private Function GetLegItemsByCad(entPrpType As EntityProperties.CadObjectType, entPrp As EntityProperties, selLayer As List(Of String), entRef As String, givenKey As String, additiveKey As String) As Boolean
        Dim isError As Boolean = False

        Try
            If IsNothing(entPrp) Then
                entPrp = m_prpData.GetPropertySpecificationData(m_optionRow.OptionId, entPrpType)
            End If
            If IsNothing(entPrp) Then
                entPrp = New EntityProperties(entPrpType)
            End If

            Dim cadItems As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object)) = Nothing

            If entRef = String.Empty Then
                cadItems = basMain.AcadObj.AnalyzeDrawingEntitiesByType(entPrp, selLayer, m_xrefDocs)
            Else
                cadItems = basMain.AcadObj.AnalyzeDrawingEntitiesByType(entPrp, entRef, givenKey, additiveKey)
            End If

            If Not IsNothing(cadItems) Then
                isError = AddPropertyItemsToDb(entPrp, cadItems)
            End If

        Catch
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Makes legend items of the entities the host selected (SelectedEntRefs: per document, "|" or
    ''' an xref's name, the entities by handle). Per document the entities are grouped by the
    ''' selected object types and stored under their property key with that type's properties
    ''' (ValidObjectTypeEntityProperties). A group selection connects the first new item to all the
    ''' document's entities. The selection is used once.
    ''' </summary>
    Public Function GetLegItemsByCad() As Boolean
        Dim isError As Boolean = False

        Try
            If Not IsNothing(m_selectedEntItems) Then
                Dim objTypes As New CCadObjectTypes
                ' Computed once, so every document uses the same types and properties.
                Dim typePrps As Dictionary(Of EntityProperties.CadObjectType, EntityProperties) = ValidObjectTypeEntityProperties

                For Each docItems As DocEntityItems In m_selectedEntItems.Values
                    If IsNothing(docItems.EntityItems) OrElse docItems.EntityItems.Count = 0 Then Continue For

                    ' For a group selection the document's handles are copied, so the first item
                    ' stored for this document is connected to all of them.
                    If m_selMnuAction = LegItemsAction.GroupSelection Then
                        m_groupedRefs = New List(Of String)(docItems.DocumentHandles)
                    End If

                    For Each typePrp As KeyValuePair(Of EntityProperties.CadObjectType, EntityProperties) In typePrps
                        ' GetEntityTypesByGroup expands a type such as GroupCircle into its member
                        ' types; each entity's CadObjType name is mapped back and tested against
                        ' that list.
                        Dim typeNames As List(Of EntityProperties.CadObjectType) = objTypes.GetEntityTypesByGroup(typePrp.Key, True)
                        Dim cadItems As New Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))
                        For Each entValues As Dictionary(Of EntityProperties.EntityPropertyType, Object) In docItems.EntityItems.Values
                            If typeNames.Contains(objTypes.GetEntityNameType(entValues(EntityProperties.EntityPropertyType.CadObjType).ToString)) Then
                                ' Entities are keyed by their PmKlasse value, and the first entity
                                ' per key wins, so several entities of one class give one item.
                                Dim entKey As String = entValues(EntityProperties.EntityPropertyType.PmKlasse).ToString
                                If Not cadItems.ContainsKey(entKey) Then cadItems.Add(entKey, entValues)
                            End If
                        Next

                        If cadItems.Count > 0 Then
                            ' The Or keeps any earlier failure, so one failing type makes the
                            ' whole result True.
                            isError = AddPropertyItemsToDb(typePrp.Value, cadItems) Or isError
                        End If
                    Next
                    ' Cleared after each document, so an unused group list does not carry over
                    ' into the next document.
                    m_groupedRefs = Nothing
                Next

                ' ResetBindings(False) makes the grid show the newly added rows.
                m_frmLegItems.bscItems.ResetBindings(False)
                ShowSelectedObjectFigures()
            End If

            m_selectedEntItems = Nothing
        Catch
            isError = True
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' dbReset is passed to AddPropertyItems as True only during a group selection. The first new
    ''' item id gets a Connected link to every grouped handle, and the list is then cleared so later
    ''' types of the same document add no further links. Figures are drawn for the new ids on the
    ''' page derived from the property type. Exceptions clear the group list and return True.
    ''' </summary>
    Private Function AddPropertyItemsToDb(entPrp As EntityProperties, cadItems As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))) As Boolean
        Dim isError As Boolean = False
        Dim dbReset As Boolean
        Dim itmIds As List(Of Integer)

        Try
            dbReset = False

            If Not IsNothing(m_groupedRefs) Then
                dbReset = True
            End If

            itmIds = m_prpData.AddPropertyItems(m_contRow.ContextId, entPrp, cadItems, False, dbReset)

            If Not IsNothing(m_groupedRefs) And Not IsNothing(itmIds) Then
                If itmIds.Count > 0 Then
                    m_prpData.AddPropertyItemConnections(itmIds(0), PropertyData.PropertyRefType.Connected, m_groupedRefs, False)
                    m_groupedRefs = Nothing
                End If
            End If

            If Not IsNothing(itmIds) Then
                If itmIds.Count > 0 Then
                    DrawFigures(itmIds, entPrp.GetCadObjectGroupByPropertyType)
                End If
            End If


        Catch
            isError = True
            m_groupedRefs = Nothing
        End Try

        Return isError
    End Function

    Private Function SetDisplayValueToCtl(entPrpType As EntityProperties.EntityPropertyType, dr As PMplusPropertiesDs.PropertyItemsRow, ctl As Control) As Boolean
        Return SetDisplayValueToCtl(entPrpType, dr, ctl, String.Empty)
    End Function

    ''' <summary>
    ''' Shows one field of an item row in a control. ObjectCaption checks the box when the row's
    ''' ObjectType equals mTxt. Layer, width and scale are copied only when set, and designation is
    ''' cleared when null. Insertion point and angle are not handled.
    ''' </summary>
    Private Function SetDisplayValueToCtl(entPrpType As EntityProperties.EntityPropertyType, dr As PMplusPropertiesDs.PropertyItemsRow, ctl As Control, mTxt As String) As Boolean

        Select Case entPrpType
            Case EntityProperties.EntityPropertyType.ObjectCaption 'Bezeichnung
                Dim chCtl As CheckBox = CType(ctl, CheckBox)
                If dr.ObjectType = mTxt Then
                    chCtl.Checked = True
                Else
                    chCtl.Checked = False
                End If

            Case EntityProperties.EntityPropertyType.Layer
                If Not dr.IsLayerNull Then
                    If dr.Layer <> String.Empty Then
                        ctl.Text = dr.Layer
                    End If
                End If

            Case EntityProperties.EntityPropertyType.Width
                If Not dr.IsWidthNull Then
                    ctl.Text = CType(dr.Width, String)
                End If

            Case EntityProperties.EntityPropertyType.Scale
                If Not dr.IsScaleNull Then
                    ctl.Text = CType(dr.Scale, String)
                End If

            Case EntityProperties.EntityPropertyType.Designation
                If Not dr.IsDesignationNull Then
                    ctl.Text = dr.Designation
                Else
                    ctl.Text = String.Empty
                End If

            Case EntityProperties.EntityPropertyType.InsertionPoint

            Case EntityProperties.EntityPropertyType.Angle

        End Select

    End Function

    ''' <summary>
    ''' Accepts or rejects the rows held in SelectedPropertyItemRows; only accepting rewrites the
    ''' settings file.
    ''' </summary>
    Private Function ProcessLegOptionChanges(saveChanges As Boolean) As Boolean
        'Datenupdate

        'Schließvorgang bestätigen - ändern / annehmen
        If saveChanges Then
            For Each updRow As DataRow In m_prpData.SelectedPropertyItemRows.Values
                updRow.AcceptChanges()
            Next

            'Änderungsvorgang akzeptieren
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
        Else
            For Each oriRow As DataRow In m_prpData.SelectedPropertyItemRows.Values
                oriRow.RejectChanges()
            Next
        End If

        Return Nothing
    End Function

    ''' <summary>
    ''' Binds the column's combo box to the dictionary: Key is the stored value and Value the text
    ''' shown.
    ''' </summary>
    Private Function FillCboColumnDataSource(colCbo As ExtendedDataGridViewComboBoxColumn, dicCountAdd As Dictionary(Of Integer, Integer)) As Boolean
        'Füllen der Column-ComboBox - erstmalige Befüllung bei Formstart
        Dim bndSrc As New BindingSource(dicCountAdd, Nothing)

        colCbo.DataSource = bndSrc
        colCbo.DisplayMember = "Value"
        colCbo.ValueMember = "Key"

        Return Nothing
    End Function

    ''' <summary>
    ''' Saves the live grid state into m_selPage's layout before a page switch. The display position
    ''' is always taken. Visibility and width are taken only for columns not marked hidden, so
    ''' hidden columns keep their stored values. The sorted column gets 1 for ascending or 2 for
    ''' descending, and every other column gets -1.
    ''' </summary>
    Public Function GetPropertyItemsGridByPreviousPage() As Boolean
        Dim isError As Boolean = False

        Try
            Dim sortIndex As Integer = -1
            If Not IsNothing(m_frmLegItems.dgvItems.SortedColumn) Then
                sortIndex = m_frmLegItems.dgvItems.SortedColumn.Index
            End If


            Dim cPrp As Dictionary(Of Integer, DataGridViewColumnItem) = m_colProps(m_selPage)
            Dim mHideColor As System.Drawing.Color = m_frmLegItems.cmsDgvConMnu.HideColor

            For Each cPrpKvp As KeyValuePair(Of Integer, DataGridViewColumnItem) In cPrp
                Dim dgcCol As DataGridViewColumn = m_frmLegItems.dgvItems.Columns(cPrpKvp.Key)

                'Definition route überdenken: entweder über Config (persistent) oder über DGV-Column (live, "verworfen") definieren!
                cPrpKvp.Value.ColumnPosition = dgcCol.DisplayIndex

                If Not cPrpKvp.Value.ColumnHidden Then
                    cPrpKvp.Value.ColumnVisible = dgcCol.Visible
                    cPrpKvp.Value.ColumnWidth = dgcCol.Width
                End If

                'Sortorder ermitteln
                If cPrpKvp.Key = sortIndex Then
                    Select Case m_frmLegItems.dgvItems.SortOrder
                        Case SortOrder.Ascending
                            cPrpKvp.Value.ColumnSortorder = 1
                        Case SortOrder.Descending
                            cPrpKvp.Value.ColumnSortorder = 2
                        Case Else
                            cPrpKvp.Value.ColumnSortorder = -1
                    End Select
                Else
                    cPrpKvp.Value.ColumnSortorder = -1
                End If
            Next
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Applies the current page's layout to the shared grid. Hidden columns get the hide colour and
    ''' disappear. Other columns take caption, visibility, a width above 0 and a position; the first
    ''' column claiming a position wins. Positions are then assigned in ascending order. The stored
    ''' sort is reapplied only to a visible column with order 1 or 2. The context menu's column list
    ''' is rebuilt at the end.
    ''' </summary>
    Private Function SetPropertyItemsGridBySelectedPage() As Boolean
        Dim isError As Boolean = False

        Try
            Dim pgType As EntityProperties.CadObjectGroup = SelectedPageType()
            Dim cPrp As Dictionary(Of Integer, DataGridViewColumnItem) = m_colProps(pgType)
            Dim mHideColor As Color = m_frmLegItems.cmsDgvConMnu.HideColor

            'Ziel: Anzeige der Designation/Skalierung entsprechend der Propertyauswahl
            Dim orderCols As New SortedDictionary(Of Integer, DataGridViewColumn)
            Dim sortCol As DataGridViewColumn = Nothing
            Dim sortOrder As Integer = -1

            For Each cPrpKvp As KeyValuePair(Of Integer, DataGridViewColumnItem) In cPrp
                Dim dgcCol As DataGridViewColumn = m_frmLegItems.dgvItems.Columns(cPrpKvp.Key)

                If cPrpKvp.Value.ColumnHidden Then
                    dgcCol.DefaultCellStyle.BackColor = mHideColor
                    dgcCol.Visible = False
                Else
                    dgcCol.DefaultCellStyle.BackColor = Nothing
                    If cPrpKvp.Value.ColumnCaption <> String.Empty Then
                        dgcCol.HeaderText = cPrpKvp.Value.ColumnCaption     'Dynamische Updates
                    End If
                    dgcCol.Visible = cPrpKvp.Value.ColumnVisible

                    If cPrpKvp.Value.ColumnWidth > 0 Then
                        dgcCol.Width = cPrpKvp.Value.ColumnWidth
                    End If

                    'Anpassung der Column-Reihenfolge
                    Dim order As Integer = dgcCol.Index

                    If cPrpKvp.Value.ColumnPosition >= 0 Then
                        order = cPrpKvp.Value.ColumnPosition
                    End If

                    If Not orderCols.ContainsKey(order) Then
                        orderCols.Add(order, dgcCol)
                    End If

                    'Sortorder
                    If cPrpKvp.Value.ColumnSortorder > -1 Then
                        sortCol = dgcCol
                        sortOrder = cPrpKvp.Value.ColumnSortorder
                    End If
                End If
            Next

            'DataRebinding der columns
            For Each kvp As KeyValuePair(Of Integer, DataGridViewColumn) In orderCols
                kvp.Value.DisplayIndex = kvp.Key
            Next kvp

            'Sortierung anpassen!!

            If Not IsNothing(sortCol) Then
                If sortCol.Visible And (sortOrder = 1 Or sortOrder = 2) Then
                    Select Case sortOrder
                        Case 1
                            m_frmLegItems.dgvItems.Sort(sortCol, System.ComponentModel.ListSortDirection.Ascending)
                        Case 2
                            m_frmLegItems.dgvItems.Sort(sortCol, System.ComponentModel.ListSortDirection.Descending)
                    End Select

                End If
            End If
            m_frmLegItems.cmsDgvConMnu.AddColumnMenuItems()

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Records visibility and width for the current page, but only while m_colVisible is True and
    ''' the state is exactly Visible; a width of 0 is not stored.
    ''' </summary>
    Public Function NoticeColumnVisibleByClick(col As DataGridViewColumn, eleStates As DataGridViewElementStates) As Boolean
        Dim isError As Boolean = False

        Try
            'Eingabe von "Klicks" bei sichtbaren DGVColumns
            If eleStates = DataGridViewElementStates.Visible And m_colVisible = True Then
                Dim pgType As EntityProperties.CadObjectGroup = SelectedPageType()
                m_colProps(pgType)(col.Index).ColumnVisible = col.Visible
                If col.Width > 0 Then
                    m_colProps(pgType)(col.Index).ColumnWidth = col.Width
                End If
            End If

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Stores the new display index of one column for the current page.
    ''' </summary>
    Public Function NoticeColumnOrderChanged(colIndex As Integer) As Boolean
        Dim isError As Boolean = False

        Try
            Dim pgType As EntityProperties.CadObjectGroup = SelectedPageType()
            m_colProps(pgType)(colIndex).ColumnPosition = m_frmLegItems.dgvItems.Columns(colIndex).DisplayIndex
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function


    ''' <summary>
    ''' Recomputes each page's DvFilter for the active context, enables the grid, filter and page
    ''' buttons, then applies the current page's filter. It has to run after the context changes,
    ''' because DvFilter is kept per page.
    ''' </summary>
    Public Function SetPageDataFilterByContext() As Boolean
        Dim isError As Boolean = False

        Try
            'Dataview
            For Each pdgvf As PageDataGridViewFilters In m_dictDvFilter.Values
                pdgvf.GetDvFilter(m_contRow.ContextId)
            Next

            'APP
            m_frmLegItems.dgvItems.Enabled = True
            m_frmLegItems.BindingNavigatorFilter.Enabled = True
            m_frmLegItems.optGrdSym.Enabled = True
            m_frmLegItems.optGrdAre.Enabled = True
            m_frmLegItems.optGrdLin.Enabled = True
            m_frmLegItems.optGrdTxt.Enabled = True
            m_frmLegItems.optGrdCir.Enabled = True
            m_frmLegItems.optGrdBem.Enabled = True

            isError = SetPageDataFilter()

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Saves the menu's query text and toggle into the current page's filter and sets
    ''' bscItems.Filter: the combined filter when the toggle is on, only the page filter when it is
    ''' off.
    ''' </summary>
    Public Function SetPageDataFilter() As Boolean
        Dim isError As Boolean = False

        Try
            'APP
            Dim pgType As EntityProperties.CadObjectGroup = SelectedPageType()
            Dim filter As PageDataGridViewFilters = m_dictDvFilter(pgType)
            filter.QrFilter = m_frmLegItems.cmsDgvConMnu.QueryText
            filter.ActiveFilter = m_frmLegItems.BindingNavigatorFilterOn.Checked

            If m_frmLegItems.BindingNavigatorFilterOn.Checked Then
                m_frmLegItems.bscItems.Filter = filter.DgvFilter
            Else
                m_frmLegItems.bscItems.Filter = filter.DvFilter
            End If

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    Public Function GetPageDataFilter() As Boolean
        Return GetPageDataFilter(False)
    End Function

    ''' <summary>
    ''' Switches the grid to the checked page. The previous page's layout is saved first. Only when
    ''' the page changed or initPage is True is the new layout applied and its query text, toggle
    ''' and row filter restored. m_selPage is set last, so the next save goes to this page.
    ''' </summary>
    Public Function GetPageDataFilter(initPage As Boolean) As Boolean
        Dim isError As Boolean = False

        Try
            'get properties from old type
            GetPropertyItemsGridByPreviousPage()

            'App
            'set page view data by new type
            Dim pgType As EntityProperties.CadObjectGroup = SelectedPageType()

            If initPage Then
                m_frmLegItems.dgvItems.ColumnHeadersVisible = True
            End If

            If pgType <> m_selPage Or initPage Then
                'set new properties
                SetPropertyItemsGridBySelectedPage()

                Dim filter As PageDataGridViewFilters = m_dictDvFilter(pgType)
                Dim actFilter = filter.ActiveFilter

                m_frmLegItems.cmsDgvConMnu.QueryText = filter.QrFilter
                m_frmLegItems.cmsDgvConMnu.AddColumnMenuItems()

                m_frmLegItems.BindingNavigatorFilterOn.Checked = actFilter

                m_colVisible = False

                If m_frmLegItems.BindingNavigatorFilterOn.Checked Then
                    m_frmLegItems.bscItems.Filter = filter.DgvFilter
                Else
                    m_frmLegItems.bscItems.Filter = filter.DvFilter
                End If
            End If

            m_selPage = pgType

        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    Public Function GetDrawHandlesBySelectedEntities(selEntities As Dictionary(Of String, Dictionary(Of EntityProperties.EntityPropertyType, Object))) As Dictionary(Of String, List(Of String))
        ' The result starts with an empty list under "|", the key used for the base drawing.
        Dim returnValue As New Dictionary(Of String, List(Of String))
        Try
            'CadHandle-Reference

            'Listen bilden(nach Zeichnungsdok)
            returnValue.Add("|", New List(Of String))   'Basisdokument

            For Each selEnt As Dictionary(Of EntityProperties.EntityPropertyType, Object) In selEntities.Values
                Dim docId As String = String.Empty
                Dim entHdl As String = String.Empty

                'Nur vom aktuell hinterlegten Dokument.
                If selEnt.ContainsKey(EntityProperties.EntityPropertyType.FigureReference) Then
                    docId = selEnt(EntityProperties.EntityPropertyType.FigureReference).ToString


                    'Nur Listen mit Cad-Verbindungen befüllen
                    If selEnt.ContainsKey(EntityProperties.EntityPropertyType.Reference) Then
                        entHdl = selEnt(EntityProperties.EntityPropertyType.Reference).ToString
                    End If
                End If
            Next

        Catch ex As Exception
            returnValue = Nothing
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return returnValue
    End Function

    ''' <summary>
    ''' Draws figures for the selected rows of the current page; rows whose colItemId is Nothing are
    ''' skipped.
    ''' </summary>
    Public Function DrawFigures() As Boolean
        Dim itmIds As New List(Of Integer)

        If m_frmLegItems.dgvItems.SelectedRows.Count > 0 Then
            For Each dgvr As DataGridViewRow In m_frmLegItems.dgvItems.SelectedRows
                If Not IsNothing(dgvr.Cells("colItemId").Value) Then
                    Dim itmId As Integer = Convert.ToInt32(dgvr.Cells("colItemid").Value)
                    itmIds.Add(itmId)
                End If
            Next
        End If

        Return DrawFigures(itmIds, SelectedPageType)
    End Function

    ''' <summary>
    ''' Item rows are looked up by id within the active context and restricted by the page's
    ''' DvFilter, so ids of other pages are ignored, and only rows with a main reference are drawn.
    ''' AddFigures returns item id to figure name, which updates the FigureReference column; a False
    ''' result from that update appends the names to m_figureRefs. With 5 ids and 3 figures, message
    ''' 6092 shows "3"; with no figures, message 6093 is shown.
    ''' </summary>
    Public Function DrawFigures(itmIds As List(Of Integer), pgType As EntityProperties.CadObjectGroup) As Boolean
        Dim isError As Boolean = False
        Dim selItms As Integer = 0

        'draw items
        Try
            Dim figNames As Dictionary(Of Integer, String) = Nothing

            If itmIds.Count > 0 Then
                selItms = itmIds.Count
                Dim selFltr As String = m_dictDvFilter(pgType).DvFilter
                Dim prpItmRows As Dictionary(Of Integer, PMplusPropertiesDs.PropertyItemsRow) = m_prpData.GetPropertyItemDataRows(m_contRow.ContextId, itmIds, selFltr)

                If prpItmRows.Count > 0 Then
                    Dim prpOptItems As Dictionary(Of String, PMplusPropertiesDs.PropertyOptionItemsRow)
                    prpOptItems = m_prpData.GetPropertyOptionItemsRows(m_optionRow.OptionId)

                    '   Ermittlung der Prüfziffer (nicht Count, falls Bilder bereits vorhanden)
                    Dim prpItems As New List(Of PropertyItemData)

                    For Each prpRow As PMplusPropertiesDs.PropertyItemsRow In prpItmRows.Values
                        Dim prpItem As New PropertyItemData(prpRow)
                        If prpItem.MainReference <> String.Empty Then
                            prpItems.Add(prpItem)
                        End If
                    Next

                    If prpItems.Count > 0 Then
                        '   Zeichnung
                        figNames = basMain.AcadObj.AddFigures(prpItems, pgType, prpOptItems)

                        If Not IsNothing(figNames) Then
                            If figNames.Count > 0 Then
                                'PropertyItems UPDATE
                                If m_prpData.UpdatePropertyItemsStringValues(m_prpData.PropertyDs.PropertyItems.FigureReferenceColumn.ColumnName, figNames) Then
                                Else
                                    If IsNothing(m_figureRefs) Then
                                        m_figureRefs = New List(Of String)
                                    End If
                                    For Each figRef As String In figNames.Values
                                        m_figureRefs.Add(figRef)
                                    Next
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            'Bilderprüfung auswerten - Ergebnisfeld anpassen!!

            Dim figCount As Integer = 0
            If Not IsNothing(figNames) Then
                If figNames.Count > 0 Then
                    figCount = figNames.Count
                End If
            End If


            If selItms > 0 Then
                If figCount > 0 Then
                    If figCount < selItms Then
                        'Fehlermeldung 6092    'Es wurden nur %totalDocs Bilder (von %1 Gesamtdokumenten) gezeichnet
                        Msg.MsgBox(Msg.MessageType.Info, 6092, figCount.ToString)
                    End If
                Else
                    'Fehlermeldung 6093     'Es wurden keine Bilder gezeichnet.
                    Msg.MsgBox(Msg.MessageType.Info, "6093")
                End If
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try

        Return isError
    End Function

    ''' <summary>
    ''' Only makes sure the layout controller exists; no drawing happens here.
    ''' </summary>
    Public Function DrawLegItems() As Boolean
        Dim isError As Boolean = False

        Try
            If IsNothing(m_frmLegLayout) Then
                m_frmLegLayout = New CfrmLegendenLayout(m_prpData, m_resMan)
            End If
        Catch ex As Exception
            isError = True
            MsgBox(ex.Message, vbCritical, basMain.AppTitle)
        End Try


        'Return
        Return isError
    End Function

#End Region


#End Region

End Class
