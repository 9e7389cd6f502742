' Drives the legend options dialog: it builds a frmLegendenOptionen, loads the legend settings XML
' into a PropertyData dataset, binds the section and option combos, and shows the option item
' properties that belong to the selected tree node. Edits flow back through ValidateLegOptionValue
' into the option item rows, and SavePropertiesintoDb writes the XML and stores the chosen section
' and option ids through basMain.AcadObj.CustomConfigId. FillData must run before
' ShowLegOptionForm, because it creates the form, the resources and the current rows that every
' other method reads. The form calls back into this class through m_cfrmLegOpt. The shared state
' is m_curSectionRow, m_curOptionRow, m_optItemRows and m_curOptItemRows, with m_editValue muting
' the combo handlers while bindings are being rebuilt.
#Region " Imports "
Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common.EntityProperties
#End Region ' Imports 

''' <summary>
''' Controller behind frmLegendenOptionen. Nearly every method returns True on failure and False on
''' success, and most of them catch exceptions themselves and show a message box instead of
''' throwing.
''' </summary>
Public Class CfrmLegendenOptionen

#Region " Declarations "

    ''' <summary>
    ''' Set to -1 by ValidateFormClosing and ValidateOptionChanged once the user has chosen to save.
    ''' Otherwise it keeps 0 or whatever the ReturnValue setter put there.
    ''' </summary>
    Private m_returnValue As Integer = 0 'Status Rückgabe cfrmEntityProperties

    ''' <summary>
    ''' Created lazily from basMain.Config.Language by FillData or InitOptionsLegItems. All
    ''' translated texts, and the save-question and message dialogs, come from it, so neither of
    ''' those can be used before one of these two methods has run.
    ''' </summary>
    Private m_resMan As Common.Resource
    ''' <summary>
    ''' False while SetComboDataSource rebinds the combos, so the selection changes raised by the
    ''' binding are ignored by LegSectionBySelectedItems and LegOptionBySelectedItems. It starts
    ''' False, so both handlers do nothing until the first binding has finished.
    ''' </summary>
    Private m_editValue As Boolean = False
    ''' <summary>
    ''' Set by FillData when the option chosen on startup is the one whose id is stored under
    ''' PMplusMapOptionId.
    ''' </summary>
    Private m_isSavedOptionId As Boolean = False
    ''' <summary>
    ''' Set by FillData when the section chosen on startup is the one whose id is stored under
    ''' PMplusMapSectionId.
    ''' </summary>
    Private m_isSavedSectionId As Boolean = False

    ''' <summary>
    ''' Only passed through the ShowLegOpt property. Nothing in this class reads it.
    ''' </summary>
    Private m_showLegOpt As Integer = 0
    ''' <summary>
    ''' Replaced with a new form by each call to FillData or InitOptionsLegItems. Every UI method
    ''' below works on the form held here at that moment.
    ''' </summary>
    Private m_frmLegOpt As frmLegendenOptionen

    ''' <summary>
    ''' Fallback base name for new sections. FillData overwrites it with a resource string, and
    ''' AddLegSection makes it unique.
    ''' </summary>
    Private m_defaultSectionOpt As String = "Legendenabschnitt"
    ''' <summary>
    ''' Fallback base name for new options. FillData overwrites it, and GetNewLegOptionDesignation
    ''' and AddLegOptions make it unique.
    ''' </summary>
    Private m_defaultDesigOpt As String = "Legendenkonfiguration"
    ''' <summary>
    ''' View of the option rows, obtained with GetPropertyOptionsDataView(True). It is the data
    ''' source of cboDesignation, and its Count decides whether options can be deleted.
    ''' </summary>
    Private m_dvOption As DataView
    Private m_prpData As Data.PropertyData = Nothing

    ''' <summary>
    ''' Section that the dialog currently edits. LegOptionDataBySelectedItems copies the current
    ''' option's id into it, so the section always points to the option shown.
    ''' </summary>
    Private m_curSectionRow As Data.PMplusPropertiesDs.PropertySectionsRow = Nothing
    ''' <summary>
    ''' Option that the dialog currently edits. It is reassigned whenever cboDesignation changes or
    ''' an option is added.
    ''' </summary>
    Private m_curOptionRow As Data.PMplusPropertiesDs.PropertyOptionsRow = Nothing

    ''' <summary>
    ''' All option item rows of the current option, keyed by option key: a DisplayType name, or a
    ''' DisplayType name followed by a CadObjectGroup name. It is reloaded by
    ''' LegOptionDataBySelectedItems.
    ''' </summary>
    Private m_optItemRows As Dictionary(Of String, Data.PMplusPropertiesDs.PropertyOptionItemsRow) = Nothing
    ''' <summary>
    ''' The rows behind the selected tree node, rebuilt by GetOptionKeysBySelectedNodeKey. A parent
    ''' node collects several rows, and ValidateLegOptionValue writes each edit into every row of
    ''' this list.
    ''' </summary>
    Private m_curOptItemRows As List(Of Data.PMplusPropertiesDs.PropertyOptionItemsRow) = Nothing
    ''' <summary>
    ''' The TemplateLayerColorLinetype row of the current option. Its File, Position and Layout
    ''' values feed the template file, position and CAD layout controls.
    ''' </summary>
    Private m_templLayoutRow As Data.PMplusPropertiesDs.PropertyOptionItemsRow = Nothing

    ''' <summary>
    ''' Default file name written into new BlockRef option items. FillData replaces it with a
    ''' resource string.
    ''' </summary>
    Private m_defaultLegFile As String = "PM_Legendenvorlage"
    ''' <summary>
    ''' Default layer of every option item that InitPropertyOptions creates. FillData and
    ''' InitOptionsLegItems replace it with a resource string.
    ''' </summary>
    Private m_defaultLegLayer As String = "PM_Legende"
    ''' <summary>
    ''' Error text shown when a designation is already used by another row.
    ''' </summary>
    Private m_existingDesig As String = "Bezeichnung vorhanden!"
    ''' <summary>
    ''' Error text shown when an edited designation is left blank.
    ''' </summary>
    Private m_missingDesig As String = "Bezeichnung erforderlich!"
    ''' <summary>
    ''' Starts True. LegOptionDataBySelectedItems sets it to False before its own check, so that
    ''' check never blocks the property panel.
    ''' </summary>
    Private m_initLegOptions As Boolean = True
    ''' <summary>
    ''' Set to True by EditTemplateFile and back to False by FillTemplateFiles, so callers can tell
    ''' whether the template folder was opened since the list was last refilled.
    ''' </summary>
    Private m_editTemplateFiles As Boolean = False
    ''' <summary>
    ''' Alignment codes mapped to their display texts. It is built once from resource entries and
    ''' serves as the data source of cboAlignment.
    ''' </summary>
    Private m_dicAligs As Dictionary(Of Integer, String) = Nothing

#End Region ' Declarations 

#Region " ControlItem "

    ''' <summary>
    ''' Pairs an input control with its caption label. LabelCtl is Nothing for checkboxes, and the
    ''' layout pass in LegOptionDataBySelectedItems uses that to give those rows a smaller vertical
    ''' step.
    ''' </summary>
    Private Structure ControlItem
        Public MainCtl As Control
        Public LabelCtl As Label

        Public Sub New(ByVal ctl As Control, ByVal lbl As Label)
            MainCtl = ctl
            LabelCtl = lbl
        End Sub

    End Structure

#End Region ' ControlItem 

#Region " Constructor \ Destructor "

    ''' <summary>
    ''' Leaves m_prpData as Nothing. FillData then creates an empty PropertyData and reads the
    ''' settings file into it.
    ''' </summary>
    Public Sub New()
    End Sub
    ''' <summary>
    ''' A Nothing argument is replaced by a new PropertyData, so m_prpData is set once this
    ''' constructor returns.
    ''' </summary>
    Public Sub New(ByVal prpData As Data.PropertyData)
        m_prpData = prpData

        ' Laden der Daten aus Datenbank
        If IsNothing(m_prpData) Then
            m_prpData = New Data.PropertyData
        End If

    End Sub

#End Region ' Constructor \ Destructor 

#Region " Properties "

    ''' <summary>
    ''' Status for the code that opened the dialog. The value -1 means that changes were saved when
    ''' the dialog closed or when the option was switched.
    ''' </summary>
    Public Property ReturnValue() As Integer
        Get
            Return m_returnValue
        End Get
        Set(ByVal Value As Integer)
            m_returnValue = Value
        End Set
    End Property

    Public ReadOnly Property IsSavedOptionId() As Boolean
        Get
            Return m_isSavedOptionId
        End Get
    End Property

    Public ReadOnly Property IsSavedSectionId() As Boolean
        Get
            Return m_isSavedSectionId
        End Get
    End Property

    Public Property ShowLegOpt() As Integer
        Get
            Return m_showLegOpt
        End Get
        Set(ByVal Value As Integer)
            m_showLegOpt = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before FillData runs to have any effect. FillData keeps an assigned PropertyData
    ''' and only reads the file if its PropertyDs is still Nothing.
    ''' </summary>
    Public Property PrpData() As Data.PropertyData
        Get
            Return m_prpData
        End Get
        Set(ByVal Value As Data.PropertyData)
            m_prpData = Value
        End Set
    End Property

    ''' <summary>
    ''' The getter does not return m_curOptionRow. It looks up the option whose id was last stored
    ''' under PMplusMapOptionId, and returns Nothing when nothing is stored. The setter writes
    ''' m_curOptionRow, which the getter never reads.
    ''' </summary>
    Public Property CurrentOptionRow() As Data.PMplusPropertiesDs.PropertyOptionsRow
        Get
            Dim curOptRow As Data.PMplusPropertiesDs.PropertyOptionsRow = Nothing

            Dim curCfgId As String = String.Empty
            ' curCfgId starts empty, and a lookup follows only if the text is not empty after this
            ' call.
            basMain.AcadObj.CustomConfigId("PMplusMapOptionId", curCfgId)

            If curCfgId <> String.Empty Then
                ' Non-numeric config text turns into -1 through PropertyIdByString, and the lookup
                ' uses that value.
                curOptRow = m_prpData.GetPropertyOptionRow(PropertyIdByString(curCfgId))
            End If

            Return curOptRow
        End Get
        Set(ByVal Value As Data.PMplusPropertiesDs.PropertyOptionsRow)
            m_curOptionRow = Value
        End Set
    End Property

    ''' <summary>
    ''' Works like CurrentOptionRow, but for the section id stored under PMplusMapSectionId. The
    ''' setter writes m_curSectionRow, which the getter does not read.
    ''' </summary>
    Public Property CurrentSectionRow() As Data.PMplusPropertiesDs.PropertySectionsRow
        Get
            Dim curSecRow As Data.PMplusPropertiesDs.PropertySectionsRow = Nothing

            Dim curCfgId As String = String.Empty
            basMain.AcadObj.CustomConfigId("PMplusMapSectionId", curCfgId)

            If curCfgId <> String.Empty Then
                curSecRow = m_prpData.GetPropertySectionRowById(PropertyIdByString(curCfgId))
            End If

            Return curSecRow
        End Get
        Set(ByVal Value As Data.PMplusPropertiesDs.PropertySectionsRow)
            m_curSectionRow = Value
        End Set
    End Property

    Public ReadOnly Property IsEditTemplateFiles() As Boolean
        Get
            Return m_editTemplateFiles
        End Get
    End Property

#End Region ' Properties 

#Region " Methods "

#Region " Initialisierung "

    ''' <summary>
    ''' Builds the form and fills it from the dataset in a fixed order: resources, translation, file
    ''' read, combo contents, the current section and option, and finally the combo bindings. It
    ''' returns True when an exception occurred or when no option exists even after trying to create
    ''' a default one. LegOptionBySelectedItems and EnabledButtons run after the Try block in both
    ''' cases.
    ''' </summary>
    Public Function FillData() As Boolean
        Dim retValue As Boolean = False
        Try

            ' Laden der Daten aus Datenbank
            If IsNothing(m_prpData) Then
                m_prpData = New Data.PropertyData
            End If

            ' Initialisierung
            If m_resMan Is Nothing Then m_resMan = New Common.Resource(basMain.Config.Language)

            'GRUNDEINSTELLUNGEN form
            m_frmLegOpt = New frmLegendenOptionen
            ' Back-reference that lets the form's event handlers call the methods of this
            ' controller.
            m_frmLegOpt.m_cfrmLegOpt = Me

            ' Beschriftung übersetzen
            GetFormResStrings(m_frmLegOpt)
            GetTreeViewResStrings(m_frmLegOpt.trvLegOptions)

            ' Read PropertyDs
            ReadPropertiesFromDb()

            ' TreeView
            m_frmLegOpt.trvLegOptions.ExpandAll()

            ' The saved section and option ids are read before any default rows are created, so
            ' that later steps can prefer them over the first rows.
            Dim secCfgId As String = String.Empty
            basMain.AcadObj.CustomConfigId("PMplusMapSectionId", secCfgId)

            Dim optCfgId As String = String.Empty
            basMain.AcadObj.CustomConfigId("PMplusMapOptionId", optCfgId)

            ' The resource texts must replace the defaults before the default option is created,
            ' so that the new option and its items get translated names and layers.
            m_defaultSectionOpt = m_resMan.GetResStringValue(4720)
            m_defaultDesigOpt = m_resMan.GetResStringValue(4707)
            m_defaultLegLayer = m_resMan.GetResStringValue(2215)
            m_defaultLegFile = m_resMan.GetResStringValue(9501)
            m_existingDesig = m_resMan.GetResStringValue(4702)
            m_missingDesig = m_resMan.GetResStringValue(4714)

            'cboColor
            m_frmLegOpt.cboColor.ColorComboBox.Items.Add(m_resMan.GetResStringValue(2389))
            m_frmLegOpt.cboColor.ColorComboBox.Items.Add(m_resMan.GetResStringValue(2390))
            m_frmLegOpt.cboColor.ColorComboBox.Items.Add(m_resMan.GetResStringValue(2391))

            ' Füllen Grunddaten Legendenkonfiguration\Legendenabschnitt
            m_dvOption = m_prpData.GetPropertyOptionsDataView(True)

            ' Initialisierung Standarddaten
            If m_dvOption.Count = 0 Then
                Dim newOptID As Integer = -1
                If Not m_prpData.AddPropertyOptions(m_defaultDesigOpt, newOptID) Then
                    InitPropertyOptions(newOptID)
                    m_curOptionRow = m_prpData.GetPropertyOptionRow(newOptID)
                End If
            End If

            ' The view is checked a second time. The default option added just before counts only
            ' if this view shows it.
            If m_dvOption.Count > 0 Then

                'cboAlignment
                If IsNothing(m_dicAligs) Then

                    ' Built only once per controller, from nine resource entries. Each entry is
                    ' split at "|", with the part before it as the integer key and the part after
                    ' it as the text. An entry without "|", or one with a key that is already
                    ' present, throws and ends FillData in its Catch block.
                    m_dicAligs = New Dictionary(Of Integer, String)
                    For i As Integer = 206 To 214
                        Dim values As String() = m_resMan.GetResStringValue(i, "pos").Split("|"c)
                        m_dicAligs.Add(Convert.ToInt32(values(0)), values(1))
                    Next
                End If

                ' Binding a dictionary through a BindingSource shows KeyValuePair items. With
                ' these members the visible text is the Value, and SelectedValue is the integer
                ' key that ValidateLegOptionValue stores in Position.
                m_frmLegOpt.cboAlignment.DataSource = New BindingSource(m_dicAligs, Nothing)
                m_frmLegOpt.cboAlignment.DisplayMember = "Value"
                m_frmLegOpt.cboAlignment.ValueMember = "Key"

                ' The resource text may hold "caption|tooltip". The tooltip is set only when a
                ' second part exists.
                Dim selAllValues As String() = m_resMan.GetResStringValue(8505).Split("|"c)
                m_frmLegOpt.tsmSelectAll.Text = selAllValues(0)
                If selAllValues.Length > 1 Then m_frmLegOpt.tsmSelectAll.ToolTipText = selAllValues(1)

                'cboFactor
                m_frmLegOpt.cboFactor.Items.Clear()
                ' Index 0 stores the scale factor as a positive value and index 1 stores it
                ' negated. ValidateLegOptionValue and LegOptionDataBySelectedItems read the combo
                ' this way, and LegOptionFactorCboIndex resets the factor text when the index
                ' changes.
                m_frmLegOpt.cboFactor.Items.Add(m_resMan.GetResStringValue(2530))
                m_frmLegOpt.cboFactor.Items.Add(m_resMan.GetResStringValue(2531))
                m_frmLegOpt.cboFactor.SelectedIndex = 0

                m_frmLegOpt.cboColor.DistanceComboBoxLeft = -2

                'cboLayer
                If m_frmLegOpt.cboLayer.Items.Count = 0 Then
                    Dim layerList As List(Of String) = basMain.AcadObj.LayerList()
                    m_frmLegOpt.cboLayer.Items.AddRange(layerList.ToArray())
                End If

                'cboStyle
                If m_frmLegOpt.cboStyle.Items.Count = 0 Then
                    Dim styleList As List(Of String) = basMain.AcadObj.TextStyleListe()
                    m_frmLegOpt.cboStyle.Items.AddRange(styleList.ToArray())
                End If

                'cboLinetype
                If m_frmLegOpt.cboLinetype.Items.Count = 0 Then
                    Dim linetypeList As List(Of String) = basMain.AcadObj.LinetypeListe()
                    m_frmLegOpt.cboLinetype.Items.AddRange(linetypeList.ToArray())
                End If

                'cboTemplateFile
                FillTemplateFiles(True)

                'cboCadLayout
                m_frmLegOpt.cboCadLayout.Items.Clear()
                Dim layoutList As List(Of String) = basMain.AcadObj.AllLayoutList()
                For Each dbName As String In layoutList
                    m_frmLegOpt.cboCadLayout.Items.Add(dbName)
                Next

                'cboPosition
                m_frmLegOpt.cboPosition.Items.Clear()
                m_frmLegOpt.cboPosition.Items.Add(m_resMan.GetResStringValue(2540))
                m_frmLegOpt.cboPosition.Items.Add(m_resMan.GetResStringValue(2541))
                m_frmLegOpt.cboPosition1.Items.Clear()
                m_frmLegOpt.cboPosition1.Items.Add(m_resMan.GetResStringValue(2540))
                m_frmLegOpt.cboPosition1.Items.Add(m_resMan.GetResStringValue(2541))

                m_frmLegOpt.cboPosition.SelectedIndex = 0
                m_frmLegOpt.cboPosition1.SelectedIndex = 0

                'cboDesignation
                Dim curOptID As Integer = CInt(m_dvOption(0).Row.Item(m_prpData.PropertyDs.PropertyOptions.OptionIdColumn.ColumnName))

                ' Both rows are cleared so that the branches below alone decide which section and
                ' option become current.
                m_curSectionRow = Nothing
                m_curOptionRow = Nothing

                'cboLegSection
                If m_prpData.PropertyDs.PropertySections.Rows.Count = 0 Then
                    Dim newSecID As Integer = -1
                    Dim optCfgNum As Integer = PropertyIdByString(optCfgId)
                    If optCfgNum > 0 Then m_curOptionRow = m_prpData.GetPropertyOptionRow(optCfgNum)

                    If IsNothing(m_curOptionRow) Then m_curOptionRow = m_prpData.GetPropertyOptionRow(curOptID)
                    If Not m_prpData.AddPropertySectionRow(m_defaultSectionOpt, m_curOptionRow.OptionId, newSecID) Then
                        m_curSectionRow = m_prpData.GetPropertySectionRowById(newSecID)
                    End If

                Else
                    ' Example: saved id "7" is used if section 7 exists, otherwise the first
                    ' section row is used. An empty or non-numeric id becomes -1 and skips the
                    ' lookup.
                    Dim secCfgNum As Integer = PropertyIdByString(secCfgId)
                    If secCfgNum > 0 Then m_curSectionRow = m_prpData.GetPropertySectionRowById(secCfgNum)
                    If IsNothing(m_curSectionRow) Then m_curSectionRow = m_prpData.PropertyDs.PropertySections.Rows(0)

                    m_curOptionRow = m_prpData.GetPropertyOptionRow(m_curSectionRow.OptionId)
                    ' A section that refers to a missing option is bound to the first option. This
                    ' edits the row, so IsOptionDataChanged reports a change even though the user
                    ' did nothing.
                    If IsNothing(m_curOptionRow) Then
                        m_curOptionRow = m_prpData.GetPropertyOptionRow(curOptID)
                        m_curSectionRow.OptionId = m_curOptionRow.OptionId
                    End If
                End If

                ' The comparison is textual, so a flag is set only when the stored text is exactly
                ' the id's decimal form.
                If m_curSectionRow.SectionId.ToString = secCfgId Then m_isSavedSectionId = True
                If m_curOptionRow.OptionId.ToString = optCfgId Then m_isSavedOptionId = True

                ' The section combo is bound first and the option combo second. Each call ends
                ' with the explicit selection of the current id, with m_editValue already True.
                SetComboDataSource(True, m_curSectionRow.SectionId)
                SetComboDataSource(False, m_curOptionRow.OptionId)
            Else
                ' No option could be found or created, and the caller gets True.
                retValue = True
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        ' Runs even after a failure. With matching ids and no selected node, it selects the K_1
        ' node instead of loading data directly.
        LegOptionBySelectedItems()
        EnabledButtons()

        Return retValue
    End Function

    ''' <summary>
    ''' Decodes a three-digit Position into the two combo indexes: the middle digit goes to
    ''' cboPosition and the last digit to cboPosition1. Example: 110 selects index 1 and index 0.
    ''' Any value below 100, such as the default 0, selects index 0 in both. An index is assigned
    ''' only when it differs, so no change event is raised needlessly. The result is always False.
    ''' </summary>
    Private Function SetPositionIndexValues(ByVal dbValue As Integer) As Boolean
        Dim selIndex As Integer = 0
        Dim selIndex1 As Integer = 0

        If dbValue >= 100 Then
            Dim lenValue As String = dbValue.ToString
            selIndex = Convert.ToInt32(lenValue.Substring(1, 1))
            selIndex1 = Convert.ToInt32(lenValue.Substring(2, 1))
        End If

        If m_frmLegOpt.cboPosition.SelectedIndex <> selIndex Then m_frmLegOpt.cboPosition.SelectedIndex = selIndex
        If m_frmLegOpt.cboPosition1.SelectedIndex <> selIndex1 Then m_frmLegOpt.cboPosition1.SelectedIndex = selIndex1

        Return False

    End Function

    ''' <summary>
    ''' Inverse of SetPositionIndexValues: the code is 100 plus 10 times the first index plus the
    ''' second index, with no selection (-1) counted as 0. Example: indexes 1 and 0 give 110, and no
    ''' selections give 100.
    ''' </summary>
    Private Function GetPositionIndexValues() As Integer
        Dim selIndex As Integer = m_frmLegOpt.cboPosition.SelectedIndex
        Dim selIndex1 As Integer = m_frmLegOpt.cboPosition1.SelectedIndex

        If selIndex < 0 Then selIndex = 0
        If selIndex1 < 0 Then selIndex1 = 0

        Return (100 + (selIndex * 10) + selIndex1)
    End Function

#End Region ' Initialisierung 

#Region " Control stellt Werte dar "

    ''' <summary>
    ''' PropertyID aus String extrahieren
    ''' </summary>
    ''' <param name="cfgId"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function PropertyIdByString(ByVal cfgId As String) As Integer
        ' Returns -1 for empty text and for text that Convert.ToInt32 rejects, including values
        ' out of range. Callers treat only results greater than 0 as ids. Example: "12" gives 12
        ' and "abc" gives -1.
        Dim propID As Integer = -1
        Try
            If cfgId <> String.Empty Then propID = Convert.ToInt32(cfgId)

        Catch ex As Exception
            propID = -1
        End Try

        Return propID
    End Function

    ''' <summary>
    ''' Combobox-Datenbindung bereitstellen und Grundeinträge selektieren
    ''' </summary>
    ''' <param name="ctlLayout"></param>
    ''' <param name="selValue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function SetComboDataSource(ByVal ctlLayout As Boolean, ByVal selValue As Integer) As Boolean
        ' ctlLayout True rebinds the section combo to the whole PropertySections table, and False
        ' rebinds the option combo to m_dvOption. DisplayMember and ValueMember are set before
        ' DataSource, so the binding uses them immediately. m_editValue goes back to True before
        ' the explicit selection, so only that final selection reaches the handlers. A selValue of
        ' 0 or less selects the first entry, which throws on an empty list and is caught here.
        Dim retValue As Boolean = False
        Try
            If ctlLayout Then
                m_editValue = False
                m_frmLegOpt.cboLegSection.DisplayMember = m_prpData.PropertyDs.PropertySections.DesignationColumn.ColumnName
                m_frmLegOpt.cboLegSection.ValueMember = m_prpData.PropertyDs.PropertySections.SectionIdColumn.ColumnName
                m_frmLegOpt.cboLegSection.DataSource = m_prpData.PropertyDs.PropertySections
                m_editValue = True

                If selValue > 0 Then
                    m_frmLegOpt.cboLegSection.SelectedValue = selValue
                Else
                    m_frmLegOpt.cboLegSection.SelectedIndex = 0
                End If
            Else
                m_editValue = False

                ' The view is created here when this method runs before FillData has built it.
                If IsNothing(m_dvOption) Then m_dvOption = m_prpData.GetPropertyOptionsDataView(True)

                m_frmLegOpt.cboDesignation.DisplayMember = m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName
                m_frmLegOpt.cboDesignation.ValueMember = m_prpData.PropertyDs.PropertyOptions.OptionIdColumn.ColumnName
                m_frmLegOpt.cboDesignation.DataSource = m_dvOption
                m_editValue = True

                If selValue > 0 Then
                    m_frmLegOpt.cboDesignation.SelectedValue = selValue
                Else
                    m_frmLegOpt.cboDesignation.SelectedIndex = 0
                End If
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function

#End Region ' Control stellt Werte dar 

#Region " Lesen und Schreiben aus dem Datenspeicher "

    ''' <summary>
    ''' Reads the settings XML only when the dataset does not exist yet. It returns the result of
    ''' ReadDefXml, or True when an exception occurred.
    ''' </summary>
    Private Function ReadPropertiesFromDb() As Boolean
        Dim retValue As Boolean = False
        Try
            If IsNothing(m_prpData.PropertyDs) Then
                retValue = m_prpData.ReadDefXml(basMain.Config.LegendSettingsFile)
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function

    Public Function SavePropertiesintoDb() As Boolean
        Dim retValue As Boolean = False
        Try
            ' The selected ids are read before AcceptChanges: accepting a newly added row resets the
            ' combo's binding, which drops its selection. A combo without a selection throws here.
            Dim secId As String = m_frmLegOpt.cboLegSection.SelectedValue.ToString
            Dim optId As String = m_frmLegOpt.cboDesignation.SelectedValue.ToString

            ' Speichern LegTemplates in Grunddaten
            If m_frmLegOpt.ctlLegTemplates.EditValue Then
                m_frmLegOpt.ctlLegTemplates.SaveEntityPropertiesBySpec()
                m_frmLegOpt.ctlLegTemplates.EditValue = False
            End If

            ' Schreiben Grunddaten Legendenkonfiguration\Legendenabschnitt
            ' A failed write (True) leaves the changes pending, so closing still asks to save them.
            If m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile) Then Return True

            ' Änderungen übernehmen
            m_prpData.PropertyDs.PropertySpezifications.AcceptChanges()
            m_prpData.PropertyDs.PropertyOptions.AcceptChanges()
            m_prpData.PropertyDs.PropertyOptionItems.AcceptChanges()
            m_prpData.PropertyDs.PropertySections.AcceptChanges()

            ' config.dat aktualisieren
            basMain.AcadObj.CustomConfigId("PMplusMapSectionId", secId)
            ' Written after the file.
            basMain.AcadObj.CustomConfigId("PMplusMapOptionId", optId)

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function

    ''' <summary>
    ''' Discards every unsaved change in the four tables. Added rows disappear, edited rows revert
    ''' and deleted rows come back. Clearing EditValue first keeps the template control from writing
    ''' its pending edits back in later.
    ''' </summary>
    Public Function RejectDbValues() As Boolean
        Dim retValue As Boolean = False
        Try
            ' Verwerfen LegTemplates 
            m_frmLegOpt.ctlLegTemplates.EditValue = False

            ' Änderungen rückgängig machen
            m_prpData.PropertyDs.PropertySpezifications.RejectChanges()
            m_prpData.PropertyDs.PropertyOptionItems.RejectChanges()
            m_prpData.PropertyDs.PropertyOptions.RejectChanges()
            m_prpData.PropertyDs.PropertySections.RejectChanges()

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function

#End Region ' Lesen und Schreiben aus dem Datenspeicher 

    ''' <summary>
    ''' Lists the .dwg files of the template folder, which is built from basMain.Config.Daten and a
    ''' path from the typen dictionary, by name without extension. With initFiles False, the text
    ''' typed or chosen before is restored when a listed name matches it, ignoring case. A missing
    ''' folder throws, and the method returns True. m_editTemplateFiles is reset in every case.
    ''' </summary>
    Public Function FillTemplateFiles(ByVal initFiles As Boolean) As Boolean
        Dim retValue As Boolean = False
        Try

            Dim pathName As String = basMain.Def.GetTypenDictionary.Item(8)(1)
            pathName = IO.Path.Combine(basMain.Config.Daten, pathName)

            Dim ordnerInfo As New IO.DirectoryInfo(pathName)
            Dim dateiInfo() As IO.FileInfo = ordnerInfo.GetFiles("*.dwg")

            ' The current text has to be saved before Items.Clear, because clearing drops the
            ' selection.
            Dim selFileText As String = m_frmLegOpt.cboTemplateFile.Text
            Dim dbNameList As New List(Of String)

            ' Benennung anpassen
            For Each fi As IO.FileInfo In dateiInfo
                dbNameList.Add(IO.Path.GetFileNameWithoutExtension(fi.Name))
            Next

            m_frmLegOpt.cboTemplateFile.Items.Clear()
            For Each dbName As String In dbNameList
                m_frmLegOpt.cboTemplateFile.Items.Add(dbName)
            Next

            ' Reselect
            If Not initFiles Then
                ' The match ignores case, but the combo gets the old text back in its old casing,
                ' not the casing of the listed file name.
                If selFileText <> String.Empty AndAlso dbNameList.Contains(selFileText, StringComparer.OrdinalIgnoreCase) Then
                    m_frmLegOpt.cboTemplateFile.Text = selFileText
                End If
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        m_editTemplateFiles = False

        Return retValue
    End Function

    Public Function ShowLegOptionForm() As Boolean
        Return ShowLegOptionForm(String.Empty)
    End Function
    ''' <summary>
    ''' Opens the dialog modally, optionally with a node selected. The key length picks the tree
    ''' depth: 3 characters such as "K_1" mean a top-level node, 5 such as "K_2_1" a child, and any
    ''' other length such as "K_3_1_1" a grandchild reached through the 3- and 5-character prefixes.
    ''' A prefix that does not exist yields Nothing from the indexer, the next lookup throws, and
    ''' the dialog is not shown.
    ''' </summary>
    Public Function ShowLegOptionForm(ByVal nodeName As String) As Boolean
        Dim retValue As Boolean = False
        Try
            If nodeName <> String.Empty Then
                ' Nach NodeKey suchen
                Dim keyLen As Integer = nodeName.Length
                Dim tvNode As TreeNode
                If keyLen = 3 Then
                    tvNode = m_frmLegOpt.trvLegOptions.Nodes(nodeName)
                ElseIf keyLen = 5 Then
                    tvNode = m_frmLegOpt.trvLegOptions.Nodes(nodeName.Substring(0, 3))
                    tvNode = tvNode.Nodes(nodeName)
                Else
                    tvNode = m_frmLegOpt.trvLegOptions.Nodes(nodeName.Substring(0, 3))
                    tvNode = tvNode.Nodes(nodeName.Substring(0, 5))
                    tvNode = tvNode.Nodes(nodeName)
                End If

                ' The tree gets the focus before the node is selected, so the selection is visible
                ' when the dialog opens.
                m_frmLegOpt.ActiveControl = m_frmLegOpt.trvLegOptions

                m_frmLegOpt.trvLegOptions.SelectedNode = tvNode
            End If

            m_frmLegOpt.ShowDialog()

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)

        End Try

        Return retValue
    End Function

#Region " Form-Events "

#Region " Validierung "

    ''' <summary>
    ''' Returns True when the option combo's text collides with another option's designation, and
    ''' then beeps and flags cboDesignation. The check runs only when the text differs from the
    ''' current row's designation, ignoring case. Exceptions, including a missing current option,
    ''' are shown and give False.
    ''' </summary>
    Public Function ValidateDesignation() As Boolean
        Dim retValue As Boolean = False
        Try
            m_frmLegOpt.errProv.Clear()

            If m_frmLegOpt.cboDesignation.Text.ToUpper <> m_curOptionRow.Designation.ToUpper Then

                ' A True result counts as "name already taken". The current OptionId is passed so
                ' that the row being edited does not collide with itself.
                retValue = Common.DataTools.IsUniqueStringValueByDataTable(m_curOptionRow.Table, String.Empty, m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName, m_frmLegOpt.cboDesignation.Text, m_curOptionRow.OptionId)
                If retValue Then
                    Beep()
                    m_frmLegOpt.errProv.SetError(m_frmLegOpt.cboDesignation, m_existingDesig)
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function
    ''' <summary>
    ''' Always returns False. Section names are checked only in FinishDesignationEditor.
    ''' </summary>
    Public Function ValidateSectionDesignation() As Boolean
        Dim retValue As Boolean = False
        Return retValue
    End Function

#End Region ' Validierung 

#Region " Daten Speichern "

    ''' <summary>
    ''' Returns True when closing should be cancelled. The save prompt appears only when
    ''' IsOptionDataChanged finds pending changes. Choosing not to save closes the dialog without
    ''' rejecting those changes, so they stay in the dataset.
    ''' </summary>
    Public Function ValidateFormClosing() As Boolean
        Dim retValue As Boolean = False
        If IsOptionDataChanged() Then
            Dim changedDialog As New Common.frmSaveQuestion(m_resMan, 4707, 4705)
            changedDialog.ShowDialog()

            If changedDialog.ReturnValue = Common.frmSaveQuestion.SaveAction.Cancel Then
                retValue = True
            ElseIf changedDialog.ReturnValue = Common.frmSaveQuestion.SaveAction.SaveChanges Then
                SavePropertiesintoDb()
                m_returnValue = -1
            End If
        End If

        Return retValue
    End Function
    ''' <summary>
    ''' Returns True when the caller may go on: either nothing changed or the user saved. The prompt
    ''' has no cancel button. Declining to save returns False, and with reject True it also reverts
    ''' the option and option item tables, while section and specification changes are kept. Both
    ''' delete methods pass False, so declining to save blocks the delete.
    ''' </summary>
    Public Function ValidateOptionChanged(ByVal reject As Boolean) As Boolean
        Dim retValue As Boolean = False
        If IsOptionDataChanged() Then
            Dim changedDialog As New Common.frmSaveQuestion(m_resMan, 4707, 4705)
            changedDialog.HideCancelButton()
            changedDialog.ShowDialog()

            If changedDialog.ReturnValue = Common.frmSaveQuestion.SaveAction.Cancel Or changedDialog.ReturnValue = Common.frmSaveQuestion.SaveAction.SaveNoChange Then
                If reject Then
                    m_prpData.PropertyDs.PropertyOptions.RejectChanges()
                    m_prpData.PropertyDs.PropertyOptionItems.RejectChanges()
                End If
            ElseIf changedDialog.ReturnValue = Common.frmSaveQuestion.SaveAction.SaveChanges Then
                SavePropertiesintoDb()
                m_returnValue = -1
                retValue = True
            End If
        Else
            retValue = True
        End If

        Return retValue
    End Function

#End Region ' Daten Speichern 

    ''' <summary>
    ''' Lays the text box over the combo by giving it the combo's width and text, then hides the
    ''' combo, so the designation can be typed in place. It has no Return, so it yields False.
    ''' </summary>
    Public Function StartDesignationEditor(ByVal ctlSection As Boolean) As Boolean
        If ctlSection Then
            m_frmLegOpt.txtLegSection.Visible = True
            m_frmLegOpt.txtLegSection.Width = m_frmLegOpt.cboLegSection.Width
            m_frmLegOpt.txtLegSection.Text = m_frmLegOpt.cboLegSection.Text
            m_frmLegOpt.txtLegSection.Focus()

            m_frmLegOpt.cboLegSection.Visible = False
        Else
            m_frmLegOpt.txtDesignation.Visible = True
            m_frmLegOpt.txtDesignation.Width = m_frmLegOpt.cboDesignation.Width
            m_frmLegOpt.txtDesignation.Text = m_frmLegOpt.cboDesignation.Text
            m_frmLegOpt.txtDesignation.Focus()

            m_frmLegOpt.cboDesignation.Visible = False
        End If

    End Function
    ''' <summary>
    ''' Returns True to keep the editor open, either because the name is blank or because another
    ''' row already uses it. The checks run only when the trimmed text differs from the combo's
    ''' text, ignoring case. Example: "Abschnitt" edited to "abschnitt " skips both checks, and the
    ''' untrimmed text is still written into the row. On success the combo comes back, and the row's
    ''' designation changes only if the text really differs, which then counts as a pending change.
    ''' </summary>
    Public Function FinishDesignationEditor(ByVal ctlSection As Boolean) As Boolean
        Dim retValue As Boolean = False

        m_frmLegOpt.errProv.Clear()

        If ctlSection Then
            ' Section
            If m_frmLegOpt.txtLegSection.Text.Trim.ToUpper <> m_frmLegOpt.cboLegSection.Text.Trim.ToUpper Then
                ' Prüfen des Inhalts auf Validität
                If m_frmLegOpt.txtLegSection.Text.Trim = String.Empty Then
                    retValue = True
                    Beep()
                    m_frmLegOpt.errProv.SetError(m_frmLegOpt.txtLegSection, m_missingDesig)

                Else
                    ' The current SectionId is passed so that the section being renamed is not
                    ' compared against itself.
                    retValue = Common.DataTools.IsUniqueStringValueByDataTable(m_curSectionRow.Table, String.Empty, m_prpData.PropertyDs.PropertySections.DesignationColumn.ColumnName, m_frmLegOpt.txtLegSection.Text, m_curSectionRow.SectionId)
                    If retValue Then
                        Beep()
                        m_frmLegOpt.errProv.SetError(m_frmLegOpt.txtLegSection, m_existingDesig)
                    End If
                End If
            End If

            ' Designation übernehmen
            If Not retValue Then

                m_frmLegOpt.cboLegSection.Visible = True
                m_frmLegOpt.txtLegSection.Visible = False

                If Not IsNothing(m_curSectionRow) Then
                    If m_frmLegOpt.txtLegSection.Text <> m_curSectionRow.Designation Then
                        m_curSectionRow.Designation = m_frmLegOpt.txtLegSection.Text
                    End If
                End If
            End If
        Else
            ' Option
            If m_frmLegOpt.txtDesignation.Text.Trim.ToUpper <> m_frmLegOpt.cboDesignation.Text.Trim.ToUpper Then

                ' Prüfen des Inhalts auf Validität
                If m_frmLegOpt.txtDesignation.Text.Trim = String.Empty Then
                    retValue = True
                    Beep()
                    m_frmLegOpt.errProv.SetError(m_frmLegOpt.txtDesignation, m_missingDesig)

                Else
                    ' The current OptionId is passed so that the option being renamed is not
                    ' compared against itself.
                    retValue = Common.DataTools.IsUniqueStringValueByDataTable(m_curOptionRow.Table, String.Empty, m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName, m_frmLegOpt.txtDesignation.Text, m_curOptionRow.OptionId)

                    If retValue Then
                        Beep()
                        m_frmLegOpt.errProv.SetError(m_frmLegOpt.txtDesignation, m_existingDesig)
                    End If
                End If
            End If

            ' Designation übernehmen
            If Not retValue Then

                m_frmLegOpt.cboDesignation.Visible = True
                m_frmLegOpt.txtDesignation.Visible = False

                If Not IsNothing(m_curOptionRow) Then
                    If m_frmLegOpt.txtDesignation.Text <> m_curOptionRow.Designation Then
                        m_curOptionRow.Designation = m_frmLegOpt.txtDesignation.Text
                    End If
                End If
            End If
        End If

        Return retValue

    End Function

    ''' <summary>
    ''' Drops the typed text by copying the combo's text back, then swaps the controls back. No row
    ''' is touched, and the result is always False.
    ''' </summary>
    Public Function CancelDesignationEditor(ByVal ctlSection As Boolean) As Boolean
        Dim retValue As Boolean = False
        m_frmLegOpt.errProv.Clear()

        If ctlSection Then
            m_frmLegOpt.txtLegSection.Text = m_frmLegOpt.cboLegSection.Text
            m_frmLegOpt.cboLegSection.Visible = True
            m_frmLegOpt.txtLegSection.Visible = False
        Else
            m_frmLegOpt.txtDesignation.Text = m_frmLegOpt.cboDesignation.Text
            m_frmLegOpt.cboDesignation.Visible = True
            m_frmLegOpt.txtDesignation.Visible = False
        End If

        Return retValue
    End Function

#End Region

#Region " Leginhalte "

    ''' <summary>
    ''' Lighter start-up than FillData: it only creates the resources and a new form and translates
    ''' the default layer. It reads no data and binds no combos, so most methods that work on rows
    ''' or combos will fail after it alone. The Boolean error flag is returned as an Object.
    ''' </summary>
    Public Function InitOptionsLegItems(ByVal contextId As Integer) As Object
        Dim bError As Boolean = False
        Try
            If m_resMan Is Nothing Then m_resMan = New Common.Resource(basMain.Config.Language)

            'Grundeinstellungen form
            m_frmLegOpt = New frmLegendenOptionen
            m_frmLegOpt.m_cfrmLegOpt = Me

            m_defaultLegLayer = m_resMan.GetResStringValue(2215)

        Catch ex As Exception
            'Fehleranalyse
            MsgBox(ex.Message)
            bError = True
        End Try

        Return bError
    End Function
    ''' <summary>
    ''' Hides every property control and label. LegOptionDataBySelectedItems then makes visible only
    ''' the controls that the selected node needs. Always returns False.
    ''' </summary>
    Private Function HideLegOptionData() As Boolean
        'cboLayer
        m_frmLegOpt.lblLayer.Visible = False
        m_frmLegOpt.cboLayer.Visible = False
        'cboColor
        m_frmLegOpt.lblColor.Visible = False
        m_frmLegOpt.cboColor.Visible = False
        'cboStyle
        m_frmLegOpt.lblStyle.Visible = False
        m_frmLegOpt.cboStyle.Visible = False
        'cboLinetype
        m_frmLegOpt.lblLinetype.Visible = False
        m_frmLegOpt.cboLinetype.Visible = False
        'chkMText
        m_frmLegOpt.chkMText.Visible = False
        'chkLoopProperties
        m_frmLegOpt.chkLoopProperties.Visible = False
        'chkBorder
        m_frmLegOpt.chkBorder.Visible = False
        'chkAreaSymbol
        m_frmLegOpt.chkAreaSymbol.Visible = False
        'All width
        m_frmLegOpt.lblWidth.Visible = False
        m_frmLegOpt.txtWidth.Visible = False
        'All height
        m_frmLegOpt.lblHeight.Visible = False
        m_frmLegOpt.txtHeight.Visible = False
        'txtFactor
        m_frmLegOpt.lblFactor.Visible = False
        m_frmLegOpt.lblFactorOpt.Visible = False
        m_frmLegOpt.txtFactor.Visible = False
        m_frmLegOpt.cboFactor.Visible = False
        'txtBlockTemplate
        m_frmLegOpt.txtBlockTemplate.Visible = False
        m_frmLegOpt.lblBlockTemplate.Visible = False
        'cboTemplateFile
        m_frmLegOpt.cboTemplateFile.Visible = False
        m_frmLegOpt.lblTemplateFile.Visible = False
        'cboPosition
        m_frmLegOpt.cboPosition.Visible = False
        m_frmLegOpt.lblPosition.Visible = False
        m_frmLegOpt.cboPosition1.Visible = False
        m_frmLegOpt.lblPosition1.Visible = False
        'cboCadLayout
        m_frmLegOpt.cboCadLayout.Visible = False
        m_frmLegOpt.lblCadLayout.Visible = False
        'cmdEditTemplate
        m_frmLegOpt.cmdEditTemplate.Visible = False
        'ctlLegTemplates
        m_frmLegOpt.ctlLegTemplates.Visible = False

        'All distances
        m_frmLegOpt.lblDistLeft.Visible = False
        m_frmLegOpt.txtDistLeft.Visible = False
        m_frmLegOpt.lblDistRight.Visible = False
        m_frmLegOpt.txtDistRight.Visible = False
        m_frmLegOpt.lblDistTop.Visible = False
        m_frmLegOpt.txtDistTop.Visible = False
        m_frmLegOpt.lblDistBottom.Visible = False
        m_frmLegOpt.txtDistBottom.Visible = False
        m_frmLegOpt.lblAlignment.Visible = False
        m_frmLegOpt.cboAlignment.Visible = False

        Return False
    End Function

    ''' <summary>
    ''' Controls whose values the border settings make pointless are disabled. They stay enabled
    ''' when chkBorder is hidden, follow chkBorder.Checked when it is shown, and are disabled
    ''' whenever a visible chkLoopProperties is checked. Example: on K_3_2_3 with Border and
    ''' LoopProperties both checked, layer, color, linetype, width and factor are disabled. Unlike
    ''' EnabledButtons, the option delete button here depends only on the count, so whichever of the
    ''' two methods runs last decides its state.
    ''' </summary>
    Public Function EnabledLegOptionData() As Boolean
        Dim retValue As Boolean = True

        ' In der Rahmendarstellung kann Loop-Properties ausgeschaltet werden
        If Not m_frmLegOpt.chkBorder.Visible Then retValue = True Else retValue = m_frmLegOpt.chkBorder.Checked

        If m_frmLegOpt.chkLoopProperties.Visible And m_frmLegOpt.chkLoopProperties.Checked Then
            retValue = False
        End If

        ' Fehlerminimierung
        If m_prpData.PropertyDs.PropertySections.Rows.Count <= 1 Then
            m_frmLegOpt.cmdDelLayout.Enabled = False
        Else
            m_frmLegOpt.cmdDelLayout.Enabled = True
        End If

        If m_dvOption.Count <= 1 Then
            m_frmLegOpt.cmdDelOption.Enabled = False
        Else
            m_frmLegOpt.cmdDelOption.Enabled = True
        End If

        'cboLayer
        m_frmLegOpt.lblLayer.Enabled = retValue
        m_frmLegOpt.cboLayer.Enabled = retValue
        'cboColor
        m_frmLegOpt.lblColor.Enabled = retValue
        m_frmLegOpt.cboColor.Enabled = retValue
        'cboLinetype
        m_frmLegOpt.lblLinetype.Enabled = retValue
        m_frmLegOpt.cboLinetype.Enabled = retValue
        'All width
        m_frmLegOpt.lblWidth.Enabled = retValue
        m_frmLegOpt.txtWidth.Enabled = retValue
        'txtFactor
        m_frmLegOpt.lblFactor.Enabled = retValue
        m_frmLegOpt.txtFactor.Enabled = retValue

        'Loop Properties
        m_frmLegOpt.chkLoopProperties.Enabled = m_frmLegOpt.chkBorder.Checked

        Return False
    End Function

    ''' <summary>
    ''' Sets the two delete buttons. Sections need more than one row. Options need more than one row
    ''' in the view, plus at least one option that GetUnboundPropertyOptionRows reports, because
    ''' only such options are offered in DeleteLegOptions. Always returns False.
    ''' </summary>
    Function EnabledButtons() As Boolean
        ' Fehlerminimierung
        If m_prpData.PropertyDs.PropertySections.Rows.Count <= 1 Then
            m_frmLegOpt.cmdDelLayout.Enabled = False
        Else
            m_frmLegOpt.cmdDelLayout.Enabled = True
        End If

        If m_dvOption.Count <= 1 Then
            m_frmLegOpt.cmdDelOption.Enabled = False
        Else
            ' Löschen nur wenn Optionen nicht mehr gebunden sind
            Dim unbOptIds As Dictionary(Of Integer, Data.PMplusPropertiesDs.PropertyOptionsRow) = m_prpData.GetUnboundPropertyOptionRows
            If unbOptIds.Count > 0 Then
                m_frmLegOpt.cmdDelOption.Enabled = True
            Else
                m_frmLegOpt.cmdDelOption.Enabled = False
            End If
        End If

        Return False
    End Function

    ''' <summary>
    ''' Copies the value of one edited control, chosen by the control's Name, into every row of
    ''' m_curOptItemRows. On a parent node such as K_3_1, one edit therefore sets all six icon rows.
    ''' A hidden control, empty text or an indeterminate checkbox writes nothing, so a field left
    ''' blank because the rows differ does not overwrite them. Returns True when an exception
    ''' occurred.
    ''' </summary>
    Public Function ValidateLegOptionValue(ByVal ctl As Control) As Boolean
        Dim retValue As Boolean = False
        Try
            ' Set dataprop items
            If Not IsNothing(m_curOptItemRows) Then
                For Each optItemRow As Data.PMplusPropertiesDs.PropertyOptionItemsRow In m_curOptItemRows

                    Select Case ctl.Name
                        Case "cboLayer" ' Layer
                            If m_frmLegOpt.cboLayer.Visible And m_frmLegOpt.cboLayer.Text <> String.Empty Then
                                optItemRow.Layer = m_frmLegOpt.cboLayer.Text
                            End If

                        Case "cboColor" ' Color
                            If m_frmLegOpt.cboColor.Visible And m_frmLegOpt.cboColor.ColorComboBox.Text <> String.Empty Then
                                ' Index 0 is stored as "ByLayer" and index 1 as "ByBlock". Any
                                ' other selection is stored as the combo's RGB string.
                                If m_frmLegOpt.cboColor.SelectedIndex = 0 Then
                                    optItemRow.Color = "ByLayer"
                                ElseIf m_frmLegOpt.cboColor.SelectedIndex = 1 Then
                                    optItemRow.Color = "ByBlock"
                                Else
                                    optItemRow.Color = m_frmLegOpt.cboColor.RgbColorString
                                End If
                            End If

                        Case "cboLinetype" ' Linetype
                            If m_frmLegOpt.cboLinetype.Visible And m_frmLegOpt.cboLinetype.Text <> String.Empty Then
                                optItemRow.Linetype = m_frmLegOpt.cboLinetype.Text
                            End If

                        Case "cboStyle" ' Style
                            If m_frmLegOpt.cboStyle.Visible And m_frmLegOpt.cboStyle.Text <> String.Empty Then
                                optItemRow.Style = m_frmLegOpt.cboStyle.Text
                            End If

                        Case "cboAlignment" ' Alignment
                            If m_frmLegOpt.cboAlignment.Visible And m_frmLegOpt.cboAlignment.Text <> String.Empty Then
                                ' SelectedValue is the dictionary key, because of the binding set
                                ' up in FillData.
                                optItemRow.Position = CInt(m_frmLegOpt.cboAlignment.SelectedValue)
                            End If

                        Case "txtBlockTemplate" 'Designation
                            If m_frmLegOpt.txtBlockTemplate.Visible And m_frmLegOpt.txtBlockTemplate.Text <> String.Empty Then
                                optItemRow.Designation = m_frmLegOpt.txtBlockTemplate.Text
                            End If

                        Case "txtWidth" ' Width
                            If m_frmLegOpt.txtWidth.Visible And m_frmLegOpt.txtWidth.Text <> String.Empty Then
                                optItemRow.Width = m_frmLegOpt.txtWidth.DoubleValue
                            End If

                        Case "txtHeight" ' Height
                            If m_frmLegOpt.txtHeight.Visible And m_frmLegOpt.txtHeight.Text <> String.Empty Then
                                optItemRow.Height = m_frmLegOpt.txtHeight.DoubleValue
                            End If

                        Case "txtDistLeft" ' Distance Left
                            If m_frmLegOpt.txtDistLeft.Visible And m_frmLegOpt.txtDistLeft.Text <> String.Empty Then
                                optItemRow.DistanceLeft = m_frmLegOpt.txtDistLeft.DoubleValue
                            End If

                        Case "txtDistRight" ' DistanceRight
                            If m_frmLegOpt.txtDistRight.Visible And m_frmLegOpt.txtDistRight.Text <> String.Empty Then
                                optItemRow.DistanceRight = m_frmLegOpt.txtDistRight.DoubleValue
                            End If

                        Case "txtDistTop" ' DistanceTop
                            If m_frmLegOpt.txtDistTop.Visible And m_frmLegOpt.txtDistTop.Text <> String.Empty Then
                                optItemRow.DistanceTop = m_frmLegOpt.txtDistTop.DoubleValue
                            End If

                        Case "txtDistBottom" ' DistanceBottom
                            If m_frmLegOpt.txtDistBottom.Visible And m_frmLegOpt.txtDistBottom.Text <> String.Empty Then
                                optItemRow.DistanceBottom = m_frmLegOpt.txtDistBottom.DoubleValue
                            End If

                        Case "txtFactor" ' Scale
                            If m_frmLegOpt.txtFactor.Visible And m_frmLegOpt.txtFactor.Text <> String.Empty Then
                                ' The second factor mode is stored as a negative scale. Example:
                                ' text 80 with cboFactor at index 1 is stored as -80.
                                ' LegOptionDataBySelectedItems reverses this when it displays the
                                ' value.
                                If m_frmLegOpt.cboFactor.SelectedIndex = 0 Then
                                    optItemRow.Scale = m_frmLegOpt.txtFactor.DoubleValue
                                Else
                                    optItemRow.Scale = m_frmLegOpt.txtFactor.DoubleValue * -1
                                End If
                            End If

                        Case "chkMText" ' ObjectType
                            If m_frmLegOpt.chkMText.Visible And Not m_frmLegOpt.chkMText.CheckState = CheckState.Indeterminate Then
                                ' The object type is written as "MText" or "Text", and that is
                                ' what the display side checks for.
                                If m_frmLegOpt.chkMText.Checked Then optItemRow.ObjectType = "MText" Else optItemRow.ObjectType = "Text"
                            End If

                        Case "chkLoopProperties" ' LoopProperties
                            If m_frmLegOpt.chkLoopProperties.Visible Then
                                optItemRow.LoopProperties = m_frmLegOpt.chkLoopProperties.Checked
                            End If

                        Case "chkAreaSymbol" ' AreaSymbol
                            If m_frmLegOpt.chkAreaSymbol.Visible Then optItemRow.AreaSymbol = m_frmLegOpt.chkAreaSymbol.Checked

                        Case "chkBorder"
                            If m_frmLegOpt.chkBorder.Visible And Not m_frmLegOpt.chkBorder.CheckState = CheckState.Indeterminate Then
                                optItemRow.Border = m_frmLegOpt.chkBorder.Checked
                            End If

                        Case "cboTemplateFile" ' File
                            If m_frmLegOpt.cboTemplateFile.Visible And m_frmLegOpt.cboTemplateFile.Text <> String.Empty Then
                                optItemRow.File = m_frmLegOpt.cboTemplateFile.Text
                            End If

                        ' Both position combos rebuild the complete code from both indexes, so
                        ' changing one of them never loses the other digit.
                        Case "cboPosition" 'Position=Aligment, Eigenschaften anzeigen in 0x00
                            If m_frmLegOpt.cboPosition.Visible Then
                                optItemRow.Position = GetPositionIndexValues()
                            End If

                        Case "cboPosition1" 'Position=Aligment, Eigenschaften anzeigen in 0x00
                            ' Checks the visibility of cboPosition, which is shown and hidden
                            ' together with cboPosition1.
                            If m_frmLegOpt.cboPosition.Visible Then
                                optItemRow.Position = GetPositionIndexValues()
                            End If

                        Case "cboCadLayout"
                            ' An empty layout text clears the column to DBNull, so the display
                            ' side treats it as "no layout".
                            If m_frmLegOpt.cboCadLayout.Text = String.Empty Then
                                optItemRow.SetLayoutNull()
                            Else
                                optItemRow.Layout = m_frmLegOpt.cboCadLayout.Text
                            End If
                    End Select
                Next
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message)
        End Try
        Return retValue

    End Function

    ''' <summary>
    ''' When the factor mode changes, the factor text is reset to 1 for index 0 and to 80 for index
    ''' 1, and written to the rows at once. Example: switching to index 1 stores a scale of -80.
    ''' Exceptions are swallowed and the function yields False.
    ''' </summary>
    Public Function LegOptionFactorCboIndex() As Boolean
        Try
            If m_frmLegOpt.cboFactor.Visible Then
                If m_frmLegOpt.cboFactor.SelectedIndex = 0 Then
                    m_frmLegOpt.txtFactor.Text = "1"
                Else
                    m_frmLegOpt.txtFactor.Text = "80"
                End If

                ValidateLegOptionValue(m_frmLegOpt.txtFactor)
            End If

        Catch
        End Try
    End Function
   
    ''' <summary>
    ''' Turns the selected node's Name into option keys and collects the matching rows from
    ''' m_optItemRows. A parent node collects all keys of its children, while "K_3" and the K_4
    ''' group collect none. A key that the current option has no row for throws
    ''' KeyNotFoundException, and the method returns True with the list filled only up to that key.
    ''' </summary>
    Private Function GetOptionKeysBySelectedNodeKey() As Boolean
        Dim retValue As Boolean = False
        Try
            m_curOptItemRows = New List(Of Data.PMplusPropertiesDs.PropertyOptionItemsRow)
            Dim optKeys As New List(Of String)

            Dim nodeKey As String = String.Empty
            If Not IsNothing(m_frmLegOpt.trvLegOptions.SelectedNode) Then
                nodeKey = m_frmLegOpt.trvLegOptions.SelectedNode.Name
            End If

            Select Case nodeKey
                Case "K_1"
                    optKeys.Add(DisplayType.TemplateLayerColorLinetype.ToString)

                Case "K_2"
                    optKeys.Add(DisplayType.Description.ToString)
                    optKeys.Add(DisplayType.Ordinate.ToString)
                    optKeys.Add(DisplayType.Immission.ToString)

                Case "K_2_1"
                    optKeys.Add(DisplayType.Description.ToString)

                Case "K_2_2"
                    optKeys.Add(DisplayType.Ordinate.ToString)

                Case "K_2_3"
                    optKeys.Add(DisplayType.Immission.ToString)

                Case "K_3"

                Case "K_3_1"
                    ' Keys are the DisplayType name followed by the CadObjectGroup name, in the
                    ' same form that InitPropertyOptions uses when it creates the rows.
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.Data.ToString)
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.DataOnRequest.ToString)
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.ThematicPolluter.ToString)
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.ExtractData.ToString)
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.DataBranch.ToString)
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.Immission.ToString)

                Case "K_3_1_1"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.Data.ToString)

                Case "K_3_1_2"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.DataOnRequest.ToString)

                Case "K_3_1_3"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.ThematicPolluter.ToString)

                Case "K_3_1_4"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.ExtractData.ToString)

                Case "K_3_1_5"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.DataBranch.ToString)

                Case "K_3_1_6"
                    optKeys.Add(DisplayType.IconText.ToString + CadObjectGroup.Immission.ToString)

                Case "K_3_2"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Data.ToString)
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataOnRequest.ToString)
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ThematicPolluter.ToString)
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ExtractData.ToString)
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataBranch.ToString)
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Immission.ToString)

                Case "K_3_2_1"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Data.ToString)

                Case "K_3_2_2"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataOnRequest.ToString)

                Case "K_3_2_3"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ThematicPolluter.ToString)

                Case "K_3_2_4"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ExtractData.ToString)

                Case "K_3_2_5"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataBranch.ToString)

                Case "K_3_2_6"
                    optKeys.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Immission.ToString)

                Case "K_4"
                Case "K_4_1"
                Case "K_4_2"
                Case "K_4_3"
                Case "K_4_4"
                Case "K_4_5"
                Case "K_4_6"
            End Select

            ' Option für Leginhalte übersetzen
            For Each oKey As String In optKeys
                ' Get Key-Item
                m_curOptItemRows.Add(m_optItemRows(oKey))
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
            retValue = True
        End Try
        Return retValue

    End Function

    ''' <summary>
    ''' Applies one blank rule to all property controls. For the checkboxes, ThreeState allows the
    ''' indeterminate state that marks differing values. LegOptionDataBySelectedItems first allows
    ''' blanks everywhere and then tightens the rule only for the controls of single-item nodes.
    ''' Always returns False.
    ''' </summary>
    Private Function SetLegOptionControlInputRules(ByVal allowedBlank As Boolean) As Boolean
        m_frmLegOpt.cboLayer.AllowedBlank = allowedBlank
        m_frmLegOpt.cboColor.AllowedBlank = allowedBlank
        m_frmLegOpt.cboStyle.AllowedBlank = allowedBlank
        m_frmLegOpt.cboAlignment.AllowedBlank = allowedBlank
        m_frmLegOpt.cboLinetype.AllowedBlank = allowedBlank
        m_frmLegOpt.txtWidth.AllowedBlank = allowedBlank
        m_frmLegOpt.txtHeight.AllowedBlank = allowedBlank
        m_frmLegOpt.chkMText.ThreeState = allowedBlank
        m_frmLegOpt.chkBorder.ThreeState = allowedBlank
        m_frmLegOpt.chkAreaSymbol.ThreeState = allowedBlank
        m_frmLegOpt.txtBlockTemplate.AllowedBlank = allowedBlank
        Return False
    End Function

    ''' <summary>
    ''' Handles a change in the section combo, but only after binding (m_editValue) and with a
    ''' numeric selection. It makes the chosen section current, and if that section is bound to
    ''' another option than the one shown, it selects that option in cboDesignation, which hands the
    ''' refresh on to LegOptionBySelectedItems.
    ''' </summary>
    Public Function LegSectionBySelectedItems() As Boolean
        Dim retValue As Boolean = False
        Try

            If Not IsNothing(m_frmLegOpt.cboLegSection.SelectedValue) And m_frmLegOpt.cboLegSection.Text <> String.Empty And m_editValue Then

                If IsNumeric(m_frmLegOpt.cboLegSection.SelectedValue) Then

                    Dim newSectionId As Integer = Convert.ToInt32(m_frmLegOpt.cboLegSection.SelectedValue)
                    m_curSectionRow = m_prpData.GetPropertySectionRowById(newSectionId)

                    Dim optionId As Integer = -1
                    If Not IsNothing(m_frmLegOpt.cboLegSection.SelectedValue) And m_frmLegOpt.cboDesignation.Text <> String.Empty Then

                        If IsNumeric(m_frmLegOpt.cboLegSection.SelectedValue) Then
                            optionId = Convert.ToInt32(m_frmLegOpt.cboDesignation.SelectedValue)

                            If m_curSectionRow.OptionId <> optionId Then
                                ' Wird über cboDesignation ausgelöst
                                m_frmLegOpt.cboDesignation.SelectedValue = m_curSectionRow.OptionId
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message)
        End Try

        Return retValue
    End Function

    ''' <summary>
    ''' Handles a change in the option combo, but only after binding and with a numeric selection. A
    ''' different option reloads the panel. If the same option is selected again with no node
    ''' selected, it selects K_1 instead. Otherwise it reloads the panel for the node that is
    ''' already selected.
    ''' </summary>
    Public Function LegOptionBySelectedItems() As Boolean
        Dim retValue As Boolean = False
        Try
            If Not IsNothing(m_frmLegOpt.cboDesignation.SelectedValue) And m_frmLegOpt.cboDesignation.Text <> String.Empty And m_editValue Then

                If IsNumeric(m_frmLegOpt.cboDesignation.SelectedValue) Then

                    Dim newOptionId As Integer = Convert.ToInt32(m_frmLegOpt.cboDesignation.SelectedValue)
                    Dim oldOptionId As Integer = -1
                    If Not IsNothing(m_curOptionRow) Then
                        oldOptionId = m_curOptionRow.OptionId
                    End If

                    m_curOptionRow = m_prpData.GetPropertyOptionRow(newOptionId)
                    If Not newOptionId = oldOptionId Then
                        LegOptionDataBySelectedItems()

                    Else
                        If IsNothing(m_frmLegOpt.trvLegOptions.SelectedNode) Then
                            m_frmLegOpt.trvLegOptions.SelectedNode = m_frmLegOpt.trvLegOptions.Nodes("K_1")
                        Else
                            LegOptionDataBySelectedItems()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message)
        End Try

        Return retValue

    End Function

    ''' <summary>
    ''' Central refresh of the property panel. It saves pending template edits and binds the current
    ''' section to the current option. It then loads the option's item rows and the template values,
    ''' hides all controls, and decides by node key which controls to show, with which blank rule,
    ''' with which values and at what positions. The K_4 child nodes show the specification control
    ''' instead. It needs current section and option rows and a selected node.
    ''' </summary>
    Public Function LegOptionDataBySelectedItems() As Boolean
        Dim retValue As Boolean = False
        Try
            If m_frmLegOpt.ctlLegTemplates.EditValue Then
                m_frmLegOpt.ctlLegTemplates.SaveEntityPropertiesBySpec()
                m_frmLegOpt.ctlLegTemplates.EditValue = False
            End If

            ' Choosing an option rebinds the current section to it. This edits the section row, so
            ' the change counts as pending until it is saved.
            If Not m_curSectionRow.OptionId = m_curOptionRow.OptionId Then
                m_curSectionRow.OptionId = m_curOptionRow.OptionId
            End If

            m_optItemRows = m_prpData.GetPropertyOptionItemsRows(m_curOptionRow.OptionId)
            ' Each option must have a TemplateLayerColorLinetype item, otherwise this lookup
            ' throws and the method ends in its Catch block.
            m_templLayoutRow = m_optItemRows(DisplayType.TemplateLayerColorLinetype.ToString)
            If Not m_templLayoutRow.IsFileNull Then
                m_frmLegOpt.cboTemplateFile.Text = m_templLayoutRow.File
            End If
            ' The template row's Position holds the 1xy position code, not an alignment key.
            ' Example: 110 selects the second entry of cboPosition and the first of cboPosition1.
            SetPositionIndexValues(m_templLayoutRow.Position)

            If Not m_templLayoutRow.IsLayoutNull Then
                m_frmLegOpt.cboCadLayout.Text = m_templLayoutRow.Layout
            End If

            Dim nodeKey As String = String.Empty

            m_frmLegOpt.SelectedOptKey = String.Empty
            m_frmLegOpt.ReturnValue = False

            m_initLegOptions = False
            HideLegOptionData()

            ' LegOption Eigenschaften allowblank übergeben
            Dim allowBlank As Boolean = True
            SetLegOptionControlInputRules(allowBlank)

            ' The error flag is ignored, and a partly filled m_curOptItemRows is used as it is.
            GetOptionKeysBySelectedNodeKey()

            If Not IsNothing(m_frmLegOpt.trvLegOptions.SelectedNode) Then
                nodeKey = m_frmLegOpt.trvLegOptions.SelectedNode.Name
            End If

            ' Setzt Inhalt, sowie Eigenschaften(Sichtbar, Anordnung...) für jeden Key
            Dim dicInitCtlItems As New Dictionary(Of DataColumn, ControlItem)

            ' Needs a node key of at least three characters. With no node selected the key is
            ' empty, Substring throws, and the method ends in its Catch block with a message.
            Dim keySect As String = nodeKey.Substring(0, 3)

            ' Anordnung aller Eigenschaften
            'cboLayer
            'cboColor
            'cboStyle
            'cboLinetype
            'cboAlignment
            'txtWidth
            'txtHeight
            'txtFactor
            'cboFactor
            'txtBlockTemplate
            'cboPosition
            'cboPosition1
            'chkMText (ObjectType)
            'chkBorder (Border)
            'chkLoopProperties (LoopProperties)
            'chkAreaSymbol (AreaSymbol)
            'cboTemplateFile
            'cboCadLayout

            ' txtWidth als Position zu cboFactor
            m_frmLegOpt.lblWidth.Left = m_frmLegOpt.lblFactorOpt.Left
            ' By default the width field sits in the column of the factor combo. The layout loop
            ' moves it under the height column when the node has no height field.
            m_frmLegOpt.txtWidth.Left = m_frmLegOpt.cboFactor.Left

            ' Anordnung
            m_frmLegOpt.lblLayer.Top = 8 'cboLayer
            m_frmLegOpt.cboLayer.Top = 24
            If nodeKey = "K_1" Then
                m_frmLegOpt.lblLayer.Top += (44 + 1) 'cboLayer
                m_frmLegOpt.cboLayer.Top += (44 + 1)
                m_frmLegOpt.lblCadLayout.Top = 8 'cboLayer
                m_frmLegOpt.cboCadLayout.Top = 24
                m_frmLegOpt.lblCadLayout.Visible = True
                m_frmLegOpt.cboCadLayout.Visible = True
            End If

            ' Option item controls are built for every selected node except "K_3" and the K_4
            ' group. m_initLegOptions is already False at this point.
            If nodeKey <> String.Empty And nodeKey <> "K_3" And keySect <> "K_4" And Not m_initLegOptions Then

                ' Layer and color always come first. The layout loop places controls in the
                ' dictionary's enumeration order, which follows the order of the Add calls for
                ' this freshly filled dictionary, so the Add order below decides the vertical
                ' order on the form.
                dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.LayerColumn, New ControlItem(m_frmLegOpt.cboLayer, m_frmLegOpt.lblLayer))
                dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.ColorColumn, New ControlItem(m_frmLegOpt.cboColor, m_frmLegOpt.lblColor))

                Dim rowOptItems As Data.PMplusPropertiesDs.PropertyOptionItemsRow
                Select Case nodeKey
                    Case "K_1"
                        ' A node that stands for one item requires every field. Parent nodes keep
                        ' allowBlank True, because their rows may differ and blank fields then
                        ' mean "mixed".
                        allowBlank = False
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.LinetypeColumn, New ControlItem(m_frmLegOpt.cboLinetype, m_frmLegOpt.lblLinetype))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.BorderColumn, New ControlItem(m_frmLegOpt.chkBorder, Nothing))

                    Case "K_2"
                        ' Siehe auch Rahmendarstellung K_3_2
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.StyleColumn, New ControlItem(m_frmLegOpt.cboStyle, m_frmLegOpt.lblStyle))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.PositionColumn, New ControlItem(m_frmLegOpt.cboAlignment, m_frmLegOpt.lblAlignment))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.HeightColumn, New ControlItem(m_frmLegOpt.txtHeight, m_frmLegOpt.lblHeight))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceLeftColumn, New ControlItem(m_frmLegOpt.txtDistLeft, m_frmLegOpt.lblDistLeft))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceRightColumn, New ControlItem(m_frmLegOpt.txtDistRight, m_frmLegOpt.lblDistRight))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceTopColumn, New ControlItem(m_frmLegOpt.txtDistTop, m_frmLegOpt.lblDistTop))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceBottomColumn, New ControlItem(m_frmLegOpt.txtDistBottom, m_frmLegOpt.lblDistBottom))

                    Case "K_2_1", "K_2_2", "K_2_3"
                        allowBlank = False
                        ' Siehe auch Rahmendarstellung K_3_2
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.StyleColumn, New ControlItem(m_frmLegOpt.cboStyle, m_frmLegOpt.lblStyle))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.PositionColumn, New ControlItem(m_frmLegOpt.cboAlignment, m_frmLegOpt.lblAlignment))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.HeightColumn, New ControlItem(m_frmLegOpt.txtHeight, m_frmLegOpt.lblHeight))
                        ' Ausnahmeregel für Emissionsdarstellung (K_2_3)
                        If Not nodeKey = "K_2_3" Then
                            dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.ObjectTypeColumn, New ControlItem(m_frmLegOpt.chkMText, Nothing))
                        End If

                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceLeftColumn, New ControlItem(m_frmLegOpt.txtDistLeft, m_frmLegOpt.lblDistLeft))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceRightColumn, New ControlItem(m_frmLegOpt.txtDistRight, m_frmLegOpt.lblDistRight))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceTopColumn, New ControlItem(m_frmLegOpt.txtDistTop, m_frmLegOpt.lblDistTop))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DistanceBottomColumn, New ControlItem(m_frmLegOpt.txtDistBottom, m_frmLegOpt.lblDistBottom))

                    Case "K_3_1"
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.HeightColumn, New ControlItem(m_frmLegOpt.txtHeight, m_frmLegOpt.lblHeight))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DesignationColumn, New ControlItem(m_frmLegOpt.txtBlockTemplate, m_frmLegOpt.lblBlockTemplate))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.FileColumn, New ControlItem(m_frmLegOpt.cboTemplateFile, m_frmLegOpt.lblTemplateFile))

                        m_frmLegOpt.cmdEditTemplate.Visible = True

                    Case "K_3_1_1", "K_3_1_2", "K_3_1_3", "K_3_1_4", "K_3_1_5", "K_3_1_6"
                        allowBlank = False
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.HeightColumn, New ControlItem(m_frmLegOpt.txtHeight, m_frmLegOpt.lblHeight))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.ScaleColumn, New ControlItem(m_frmLegOpt.txtFactor, m_frmLegOpt.lblFactor))
                        ' Ausnahmeregel ThematicPolluter
                        If nodeKey = "K_3_1_3" Then
                            dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.AreaSymbolColumn, New ControlItem(m_frmLegOpt.chkAreaSymbol, Nothing))
                        End If
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.DesignationColumn, New ControlItem(m_frmLegOpt.txtBlockTemplate, m_frmLegOpt.lblBlockTemplate))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.FileColumn, New ControlItem(m_frmLegOpt.cboTemplateFile, m_frmLegOpt.lblTemplateFile))

                        m_frmLegOpt.cmdEditTemplate.Visible = True

                    Case "K_3_2"
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.LinetypeColumn, New ControlItem(m_frmLegOpt.cboLinetype, m_frmLegOpt.lblLinetype))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.ScaleColumn, New ControlItem(m_frmLegOpt.txtFactor, m_frmLegOpt.lblFactor))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.BorderColumn, New ControlItem(m_frmLegOpt.chkBorder, Nothing))


                    Case "K_3_2_1", "K_3_2_2", "K_3_2_3", "K_3_2_4", "K_3_2_5", "K_3_2_6"
                        allowBlank = False
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.LinetypeColumn, New ControlItem(m_frmLegOpt.cboLinetype, m_frmLegOpt.lblLinetype))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.ScaleColumn, New ControlItem(m_frmLegOpt.txtFactor, m_frmLegOpt.lblFactor))
                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn, New ControlItem(m_frmLegOpt.txtWidth, m_frmLegOpt.lblWidth))
                        ' Ausnahmeregel für ThematicPoluter (K_3_2_3)
                        If nodeKey = "K_3_2_3" Then
                            dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.LoopPropertiesColumn, New ControlItem(m_frmLegOpt.chkLoopProperties, Nothing))
                        End If

                        dicInitCtlItems.Add(m_prpData.PropertyDs.PropertyOptionItems.BorderColumn, New ControlItem(m_frmLegOpt.chkBorder, Nothing))
                End Select

                ' Setzt die Eigenschaften
                For Each ctlItem As ControlItem In dicInitCtlItems.Values

                    Dim mctl As Control = ctlItem.MainCtl
                    ' The switch uses the exact runtime type name, so a control of a derived type
                    ' would keep its earlier blank rule.
                    Select Case mctl.GetType.Name
                        Case "CheckBox"
                            CType(mctl, CheckBox).ThreeState = allowBlank

                        Case "ExtendedComboBox"
                            CType(mctl, Belnotor.Applications.Controls.ExtendedComboBox).AllowedBlank = allowBlank

                        Case "ExtendedTextBox"
                            CType(mctl, Belnotor.Applications.Controls.ExtendedTextBox).AllowedBlank = allowBlank

                        Case "ExtendedColorComboBox"
                            CType(mctl, Belnotor.Applications.Controls.ExtendedColorComboBox).AllowedBlank = allowBlank

                    End Select
                Next

                ' Setzt den Inhalt
                rowOptItems = Nothing
                ' With exactly one row, each control shows that row's value directly. With no
                ' rows, for example after a failed key lookup, no values are set.
                If m_curOptItemRows.Count = 1 Then
                    ' Nur eine LegendenOption
                    rowOptItems = m_curOptItemRows(0)
                    For Each mctlItem As KeyValuePair(Of DataColumn, ControlItem) In dicInitCtlItems

                        Dim mctl As Control = mctlItem.Value.MainCtl
                        Select Case mctl.Name
                            Case "cboTemplateFile" 'File
                                ' May write the first listed file name into a row that has no
                                ' file, which makes the row count as changed.
                                SetFileValueByCbo(rowOptItems)

                            Case "cboLayer", "cboLinetype", "cboStyle", "txtBlockTemplate", "txtWidth", "txtHeight", "txtDistRight", "txtDistLeft", "txtDistTop", "txtDistBottom" ' Textfelder
                                ' The row is indexed by the DataColumn key. A DBNull value turns
                                ' into empty text.
                                mctl.Text = rowOptItems(mctlItem.Key).ToString

                            Case "cboAlignment" 'Alignment
                                Dim ctlCbo As ComboBox = CType(mctl, ComboBox)

                                Dim propVal As Integer = Convert.ToInt32(rowOptItems(mctlItem.Key))
                                ' A Position that is not among the loaded alignment keys is shown
                                ' as key 12, so the combo always has a selection. The row itself
                                ' is not changed.
                                If Not m_dicAligs.ContainsKey(propVal) Then propVal = 12

                                ctlCbo.SelectedValue = propVal

                            Case "txtFactor" ' Scale

                                ' Reverses the sign coding of the factor mode. Example: -80
                                ' selects index 1 and shows "80", while 1.5 selects index 0 and
                                ' shows "1.5".
                                Dim propVal As Double = Convert.ToDouble(rowOptItems(mctlItem.Key))
                                If propVal >= 0 Then
                                    m_frmLegOpt.cboFactor.SelectedIndex = 0
                                    mctl.Text = propVal.ToString
                                Else
                                    m_frmLegOpt.cboFactor.SelectedIndex = 1
                                    mctl.Text = Math.Abs(propVal).ToString
                                End If

                            Case "chkMText", "chkBorder", "chkLoopProperties", "chkAreaSymbol"
                                Dim chkBox As CheckBox = CType(mctl, CheckBox)
                                If mctl.Name = "chkMText" Then
                                    ' Checked only when the row's ObjectType is exactly "MText".
                                    ' Any other object type leaves the box unchecked.
                                    If rowOptItems.ObjectType = "MText" Then chkBox.Checked = True Else chkBox.Checked = False
                                Else
                                    chkBox.Checked = Convert.ToBoolean(rowOptItems(mctlItem.Key))
                                End If

                            Case "cboColor" ' Color
                                Dim extColor As Belnotor.Applications.Controls.ExtendedColorComboBox = CType(mctl, Belnotor.Applications.Controls.ExtendedColorComboBox)

                                Dim strColor As String = rowOptItems(mctlItem.Key).ToString

                                Select Case strColor
                                    Case "ByLayer"
                                        extColor.SelectedIndex = 0

                                    Case "ByBlock"
                                        extColor.SelectedIndex = 1

                                    Case Else
                                        extColor.SetRgbColor(strColor)
                                End Select
                        End Select
                    Next
                Else
                    ' Es sind mehrere Legendenoptionen ausgewählt, also versuchen wir alle Gemeinsamkeiten anzeigen
                    If m_curOptItemRows.Count > 1 Then
                        ' The template file selection is cleared, and it is filled again only if
                        ' the common values include the File column.
                        m_frmLegOpt.cboTemplateFile.SelectedIndex = -1

                        Dim propColumns As List(Of DataColumn) = dicInitCtlItems.Keys.ToList
                        Dim itemRows As New List(Of DataRow)
                        For Each itemRow As DataRow In m_curOptItemRows
                            itemRows.Add(itemRow)
                        Next
                        Dim dicProps As Dictionary(Of String, Object) = Common.DataTools.GetUniqueDataByColumns(itemRows, propColumns)

                        For Each mctlItem As KeyValuePair(Of String, Object) In dicProps

                            ' The result is keyed by column name, so the name is mapped back to
                            ' its DataColumn to find the matching control.
                            Dim dcPrpItms As DataColumn = m_prpData.PropertyDs.PropertyOptionItems.Columns(mctlItem.Key)

                            ' Set control item value
                            Dim mctl As Control = dicInitCtlItems(dcPrpItms).MainCtl

                            Select Case mctlItem.Key
                                Case m_prpData.PropertyDs.PropertyOptionItems.ColorColumn.ColumnName
                                    Dim cboMctl As Belnotor.Applications.Controls.ExtendedColorComboBox = CType(mctl, Belnotor.Applications.Controls.ExtendedColorComboBox)

                                    If Not IsNothing(mctlItem.Value) Then
                                        Dim colorvalue As String = mctlItem.Value.ToString
                                        Select Case colorvalue
                                            Case "ByLayer"
                                                cboMctl.SelectedIndex = 0

                                            Case "ByBlock"
                                                cboMctl.SelectedIndex = 1

                                            Case Else
                                                cboMctl.SetRgbColor(colorvalue)
                                        End Select
                                    Else
                                        cboMctl.SelectedIndex = -1
                                        cboMctl.ColorComboBox.Text = String.Empty 'dummy text
                                    End If

                                Case m_prpData.PropertyDs.PropertyOptionItems.BorderColumn.ColumnName
                                    Dim chkMctl As CheckBox = CType(mctl, CheckBox)
                                    If Not IsNothing(mctlItem.Value) Then
                                        chkMctl.Checked = Convert.ToBoolean(mctlItem.Value)
                                    Else
                                        chkMctl.CheckState = CheckState.Indeterminate
                                    End If

                                Case m_prpData.PropertyDs.PropertyOptionItems.PositionColumn.ColumnName
                                    Dim cboMctl As ExtendedComboBox = CType(mctl, ExtendedComboBox)
                                    If Not IsNothing(mctlItem.Value) Then
                                        cboMctl.SelectedValue = Convert.ToInt32(mctlItem.Value)
                                    Else
                                        cboMctl.SelectedIndex = -1
                                    End If

                                Case Else ' Textbox
                                    If Not IsNothing(mctlItem.Value) Then
                                        ' The common value is an Object and is converted to text
                                        ' on assignment.
                                        mctl.Text = mctlItem.Value
                                    Else
                                        mctl.Text = String.Empty
                                    End If

                            End Select
                        Next
                        ' Layout
                        If m_frmLegOpt.cboCadLayout.Visible Then
                            ' The layout is taken from the first row only, because the CAD layout
                            ' combo is made visible only on K_1.
                            If m_curOptItemRows(0).IsLayoutNull Then
                                m_frmLegOpt.cboCadLayout.Text = String.Empty
                            Else
                                m_frmLegOpt.cboCadLayout.Text = m_curOptItemRows(0).Layout
                            End If
                        End If
                    End If
                End If

                ' Setzte die Breite der Option (Linke und Rechte Äquidistant)
                Dim lblTop As Integer = m_frmLegOpt.lblLayer.Location.Y
                Dim ctlTop As Integer = m_frmLegOpt.cboLayer.Location.Y

                For Each mctlItem As KeyValuePair(Of DataColumn, ControlItem) In dicInitCtlItems

                    Dim sCtlName As String = mctlItem.Value.MainCtl.Name
                    Dim sCtlType As String = mctlItem.Value.MainCtl.GetType.Name

                    ' AnordnungBreite
                    If sCtlName = "txtHeight" AndAlso dicInitCtlItems.ContainsKey(m_prpData.PropertyDs.PropertyOptionItems.WidthColumn) Then
                        lblTop -= (44 + 1) 'cboLayer
                        ctlTop -= (44 + 1)
                    End If

                    ' Right and bottom distances share the rows of left and top distance.
                    If sCtlName = "txtDistRight" Or sCtlName = "txtDistBottom" Then
                        ' Distance right ist unterhalb der bottom
                        lblTop -= (44 + 1) 'cboLayer
                        ctlTop -= (44 + 1)
                    End If

                    ' Nodes without height, which are the border and template nodes, move width
                    ' into the height column.
                    If sCtlName = "txtWidth" And dicInitCtlItems.ContainsKey(m_prpData.PropertyDs.PropertyOptionItems.HeightColumn) = False Then
                        ' txtWidth wird bei Rahmendarstellung verschoben
                        m_frmLegOpt.lblWidth.Left = m_frmLegOpt.lblHeight.Left
                        m_frmLegOpt.txtWidth.Left = m_frmLegOpt.txtHeight.Left
                    End If

                    'Position bei Skalierungsfaktor
                    If sCtlName = "txtFactor" Then
                        m_frmLegOpt.lblFactorOpt.Top = lblTop
                        m_frmLegOpt.cboFactor.Top = ctlTop

                        ' Ausnahmeregel für Linienstärke
                        Dim isVisible As Boolean = False
                        If Not IsNothing(rowOptItems) Then
                            If Not rowOptItems.OptionKey.Contains(DisplayType.BorderScreen.ToString) Then
                                If rowOptItems.OptionKey.Contains(CadObjectGroup.Data.ToString) Then
                                    isVisible = True
                                ElseIf rowOptItems.OptionKey.Contains(CadObjectGroup.ExtractData.ToString) Then
                                    isVisible = True
                                ElseIf rowOptItems.OptionKey.Contains(CadObjectGroup.DataBranch.ToString) Then
                                    isVisible = True
                                ElseIf rowOptItems.OptionKey.Contains(CadObjectGroup.Immission.ToString) Then
                                    isVisible = True
                                End If
                            End If
                            m_frmLegOpt.cboFactor.Visible = isVisible
                            m_frmLegOpt.lblFactorOpt.Visible = isVisible
                        End If
                    End If

                    ' Label
                    If Not IsNothing(mctlItem.Value.LabelCtl) Then
                        mctlItem.Value.LabelCtl.Top = lblTop
                        mctlItem.Value.LabelCtl.Visible = True
                    Else
                        ' Checkboxes have no label, so they move up by 11 and the row step below
                        ' shrinks by another 5, giving 29 instead of 45.
                        lblTop -= 11
                        ctlTop -= 11
                    End If

                    ' Item
                    mctlItem.Value.MainCtl.Top = ctlTop
                    mctlItem.Value.MainCtl.Visible = True

                    lblTop += (44 + 1)
                    ctlTop += (44 + 1)

                    ' Checkbox rücksetzen
                    If IsNothing(mctlItem.Value.LabelCtl) Then
                        lblTop -= 5
                        ctlTop -= 5
                    End If
                Next

            Else

                ' Layoutcontrol darstellen ins Reaktor LAYERTEMPLATE verwenden
                If keySect = "K_4" AndAlso nodeKey <> "K_4" Then
                    ' K_4 child nodes edit specification data through ctlLegTemplates instead of
                    ' option items, each that of the object type of the legend editor's page of its
                    ' name, which the editor reads when it makes items.
                    Dim optType As CadObjectType = CadObjectType.None

                    Select Case nodeKey
                        Case "K_4_1"
                            optType = CadObjectType.BlockRef

                        Case "K_4_2"
                            optType = CadObjectType.Polyline

                        Case "K_4_3"
                            optType = CadObjectType.Hatch

                        Case "K_4_4"
                            optType = CadObjectType.MText

                        Case "K_4_5"
                            optType = CadObjectType.GroupCircle

                        Case "K_4_6"
                            optType = CadObjectType.GroupBem
                    End Select

                    ' The specification control is filled for the current option and the chosen
                    ' object type. Its EditValue is cleared afterwards, so that filling the
                    ' control does not count as an edit.
                    If Not IsNothing(m_curOptionRow) Then
                        ' Füllt Spezifikations Controls
                        m_frmLegOpt.ctlLegTemplates.FillLegSpecData(m_prpData, m_curOptionRow.OptionId, optType, m_resMan)
                        m_frmLegOpt.ctlLegTemplates.Visible = True
                        m_frmLegOpt.ctlLegTemplates.EditValue = False
                    End If
                End If
            End If

            ' gilt für alle legenden optionen
            ' Plate templates
            m_frmLegOpt.cmdEditTemplate.Top = m_frmLegOpt.cboTemplateFile.Top - 2

            ' Set checkbox delete button
            EnabledLegOptionData()
        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message)
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Selects the row's template file in cboTemplateFile, ignoring case. If the name appears more
    ''' than once, the last match wins. A file that is not listed selects index 0. A row without a
    ''' file gets the first listed name written into it. An empty list throws, and the result is
    ''' True without a message.
    ''' </summary>
    Private Function SetFileValueByCbo(ByVal optItmRow As Data.PMplusPropertiesDs.PropertyOptionItemsRow) As Boolean
        Dim retValue As Boolean = False
        Try
            ' Wenn kein Template in Legendenoptioen eingetragen, dann Standard verwenden
            Dim newIndex As Integer = 0
            If Not optItmRow.IsFileNull Then
                Dim newFile As String = optItmRow.File.ToUpper
                For i As Integer = 0 To m_frmLegOpt.cboTemplateFile.Items.Count - 1
                    Dim itmFile As String = m_frmLegOpt.cboTemplateFile.Items(i).ToString.ToUpper
                    If newFile = itmFile Then
                        newIndex = i
                    End If
                Next
            Else
                optItmRow.File = m_frmLegOpt.cboTemplateFile.Items(0).ToString
            End If

            m_frmLegOpt.cboTemplateFile.SelectedIndex = newIndex

        Catch
            retValue = True
        End Try

        Return retValue
    End Function

    Private Function SetDisplayValueToCtl(ByVal entPrpType As Common.EntityProperties.EntityPropertyType, ByVal dr As Data.PMplusPropertiesDs.PropertyItemsRow, ByVal ctl As Control) As Boolean
        Return SetDisplayValueToCtl(entPrpType, dr, ctl, String.Empty)
    End Function
    ''' <summary>
    ''' Shows one specification value of a PropertyItemsRow in a control. For IsMultiLine the
    ''' checkbox is checked when ObjectType equals mTxt, and the shorter overload passes an empty
    ''' string for it. Layer, Width and Scale keep the control's text when the column is null.
    ''' Designation clears the text when it is null. Angle and Visible change nothing, and the
    ''' result is always False.
    ''' </summary>
    Private Function SetDisplayValueToCtl(ByVal entPrpType As Common.EntityProperties.EntityPropertyType, ByVal dr As Data.PMplusPropertiesDs.PropertyItemsRow, ByVal ctl As Control, ByVal mTxt As String) As Boolean

        Select Case entPrpType
            Case Common.EntityProperties.EntityPropertyType.IsMultiLine
                Dim mctlChkBox As CheckBox = CType(ctl, CheckBox)

                If dr.ObjectType = mTxt Then
                    mctlChkBox.Checked = True
                Else
                    mctlChkBox.Checked = False
                End If
            Case Common.EntityProperties.EntityPropertyType.Layer
                ' Layer
                If Not dr.IsLayerNull AndAlso dr.Layer <> String.Empty Then ctl.Text = dr.Layer

            Case Common.EntityProperties.EntityPropertyType.Width
                ' Width
                If Not dr.IsWidthNull Then ctl.Text = dr.Width

            Case Common.EntityProperties.EntityPropertyType.Scale
                If Not dr.IsScaleNull Then ctl.Text = dr.Scale

            Case Common.EntityProperties.EntityPropertyType.Designation
                'Designation description template
                If Not dr.IsDesignationNull Then
                    ctl.Text = dr.Designation
                Else
                    ctl.Text = String.Empty
                End If

            Case Common.EntityProperties.EntityPropertyType.Angle

            Case Common.EntityProperties.EntityPropertyType.Visible
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Opens the template folder through the shell with Process.Start on the directory path. The
    ''' flag is set first, so it stays True even if opening the folder throws, until
    ''' FillTemplateFiles resets it.
    ''' </summary>
    Public Function EditTemplateFile() As Boolean
        Dim retValue As Boolean = False
        Try
            m_editTemplateFiles = True
            Dim pathName As String = basMain.Def.GetTypenDictionary.Item(8)(1)
            pathName = IO.Path.Combine(basMain.Config.Daten, pathName)

            System.Diagnostics.Process.Start(pathName)

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return retValue
    End Function

#End Region ' Leginhalte 

#Region " Abschnitte, optionen "

    ''' <summary>
    ''' Returns True when another option already uses desgnNew, with the current option excluded
    ''' from the check. Without a current option it returns False.
    ''' </summary>
    Public Function IsOptionDesignationExist(ByVal desgnNew As String) As Boolean
        Dim retValue As Boolean = False
        If Not IsNothing(m_curOptionRow) Then
            retValue = Common.DataTools.IsUniqueStringValueByDataTable(m_prpData.PropertyDs.PropertyOptions, String.Empty, m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName, desgnNew, m_curOptionRow.OptionId)
        End If
        Return retValue

    End Function

    ''' <summary>
    ''' Returns True when any of the four tables has pending changes. Pending template edits are
    ''' written into the dataset first so that they count. This means calling it is not free of side
    ''' effects: afterwards RejectDbValues or a save has to deal with those edits.
    ''' </summary>
    Public Function IsOptionDataChanged() As Boolean
        Dim retValue As Boolean = False

        ' Speichern LegTemplates in Grunddaten
        If m_frmLegOpt.ctlLegTemplates.EditValue Then
            m_frmLegOpt.ctlLegTemplates.SaveEntityPropertiesBySpec()
            m_frmLegOpt.ctlLegTemplates.EditValue = False
        End If

        ' Änderungen feststellen
        Dim propSpecTbl As DataTable = m_prpData.PropertyDs.PropertySpezifications.GetChanges
        If Not IsNothing(propSpecTbl) AndAlso propSpecTbl.Rows.Count > 0 Then retValue = True

        Dim propOptTbl As DataTable = m_prpData.PropertyDs.PropertyOptions.GetChanges
        If Not IsNothing(propOptTbl) AndAlso propOptTbl.Rows.Count > 0 Then retValue = True

        Dim propOpItmTbl As DataTable = m_prpData.PropertyDs.PropertyOptionItems.GetChanges
        If Not IsNothing(propOpItmTbl) AndAlso propOpItmTbl.Rows.Count > 0 Then retValue = True

        Dim propSecTbl As DataTable = m_prpData.PropertyDs.PropertySections.GetChanges
        If Not IsNothing(propSecTbl) AndAlso propSecTbl.Rows.Count > 0 Then retValue = True

        Return retValue

    End Function

    ''' <summary>
    ''' Throws when no option is current.
    ''' </summary>
    Public Function GetCurrentLegOptionDesignation() As String
        Return m_curOptionRow.Designation
    End Function

    ''' <summary>
    ''' Builds a designation that no option uses yet from the default option name, using the "(#)"
    ''' pattern of GetUniqueStringByDataTable.
    ''' </summary>
    Public Function GetNewLegOptionDesignation() As String
        Dim retValue As String

        ' Neuen string erstellen
        retValue = Common.DataTools.GetUniqueStringByDataTable(m_prpData.PropertyDs.PropertyOptions, String.Empty, m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName, m_defaultDesigOpt, "(#)")

        Return retValue
    End Function

    ''' <summary>
    ''' Adds a section bound to the current option. An empty name is replaced by a unique default
    ''' name. On success the new section becomes current and is selected in the combo, which runs
    ''' LegSectionBySelectedItems. It returns the new id, or -1 after an exception.
    ''' </summary>
    Public Function AddLegSection(ByVal desgnNew As String) As Integer
        Dim newSecId As Integer = -1
        Try
            If desgnNew = String.Empty Then desgnNew = Common.DataTools.GetUniqueStringByDataTable(m_prpData.PropertyDs.PropertySections, String.Empty, m_prpData.PropertyDs.PropertySections.DesignationColumn.ColumnName, m_defaultSectionOpt, "(#)")

            If Not m_prpData.AddPropertySectionRow(desgnNew, m_curOptionRow.OptionId, newSecId) Then
                m_curSectionRow = m_prpData.GetPropertySectionRowById(newSecId)

                ' cboSection einstellen
                m_frmLegOpt.cboLegSection.SelectedValue = newSecId
            End If

        Catch ex As Exception
            newSecId = -1
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return newSecId
    End Function

    ''' <summary>
    ''' Shows the add-option dialog. AddLegOptions treats a result of 0 as "copy the current option"
    ''' and any other value as "new option with defaults".
    ''' </summary>
    Public Function GetAddOptionMethode() As Integer
        Dim newDialog As New frmLegendenAddOption
        newDialog.ShowAddOptionDialog(frmLegendenAddOption.PropertyType.Options)

        Return newDialog.ReturnValue
    End Function
    ''' <summary>
    ''' Adds an option and returns its id, or -1 after an exception. valueMethode 0 copies the
    ''' current option with CopyPropertyOptions. Any other value creates an empty option and then
    ''' fills in the default items and the default specifications, and each step runs only if the
    ''' one before it succeeded. On success the option becomes current and is selected, which
    ''' refreshes the panel through LegOptionBySelectedItems.
    ''' </summary>
    Public Function AddLegOptions(ByVal desgnNew As String, ByVal valueMethode As Integer) As Integer
        Dim newOptId As Integer = -1
        Try
            Dim bError As Boolean = False

            ' Neuen string erstellen
            If desgnNew = String.Empty Then desgnNew = Common.DataTools.GetUniqueStringByDataTable(m_prpData.PropertyDs.PropertyOptions, String.Empty, m_prpData.PropertyDs.PropertyOptions.DesignationColumn.ColumnName, m_defaultDesigOpt, "(#)")

            ' Hinzufügen eines Legendenkonfiguration
            If valueMethode = 0 Then
                bError = m_prpData.CopyPropertyOptions(desgnNew, m_curOptionRow.OptionId, newOptId)

            Else
                bError = m_prpData.AddPropertyOptions(desgnNew, newOptId)

                If Not bError Then
                    ' Init option content
                    bError = InitPropertyOptions(newOptId)
                End If

                If Not bError Then
                    ' Init spec content
                    bError = InitPropertyOptionSpezifications(newOptId)
                End If
            End If

            If Not bError Then
                ' Laden neu in combobox
                m_curOptionRow = m_prpData.GetPropertyOptionRow(newOptId)
                m_frmLegOpt.cboDesignation.SelectedValue = newOptId
            End If

        Catch ex As Exception
            newOptId = -1
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        Return newOptId
    End Function

    ''' <summary>
    ''' Creates the default option items for one option, one per option key. These are the keys that
    ''' GetOptionKeysBySelectedNodeKey looks up, plus ScaleBar and ControlPoints, which no tree node
    ''' shows. The keys are compared ignoring case, so two keys that differ only in case would throw
    ''' on Add. Returns True on failure.
    ''' </summary>
    Private Function InitPropertyOptions(ByVal optionId As Integer) As Boolean
        Dim retValue As Boolean = False
        Try
            Dim prpOptItms As New Dictionary(Of String, Common.EntityProperties)(StringComparer.OrdinalIgnoreCase)

            ' The template row uses the overload with file, layout and position. Its type "None"
            ' makes "Standard" its Style, and it gets Position 0, which the position combos show
            ' as index 0 and 0.
            prpOptItms.Add(DisplayType.TemplateLayerColorLinetype.ToString, AddPropertyOptionItems("None", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 125.0, 5.0, True, "Legendenvorlage", "Legende", 0, 0, 0))

            prpOptItms.Add(DisplayType.Description.ToString, AddPropertyOptionItems("Text", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 125.0, 5.0))
            prpOptItms.Add(DisplayType.Ordinate.ToString, AddPropertyOptionItems("Text", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 125.0, 4.5))
            prpOptItms.Add(DisplayType.ScaleBar.ToString, AddPropertyOptionItems("Text", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 125.0, 3.5))
            prpOptItms.Add(DisplayType.ControlPoints.ToString, AddPropertyOptionItems("Text", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 125.0, 2.5))
            prpOptItms.Add(DisplayType.Immission.ToString, AddPropertyOptionItems("MText", m_defaultLegLayer, "Continuous", "ByLayer", "Standard", 150.0, 75.0))

            ' Icon text
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.Data.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.Data.ToString & "_", 35.0, 25.0, False, False, False))
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.DataOnRequest.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.DataOnRequest.ToString & "_", 35.0, 25.0, False, False, False))
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.ThematicPolluter.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.ThematicPolluter.ToString & "_", 35.0, 25.0, False, False, False))
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.ExtractData.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.ExtractData.ToString & "_", 35.0, 25.0, False, False, False))
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.DataBranch.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.DataBranch.ToString & "_", 35.0, 25.0, False, False, False))
            prpOptItms.Add(DisplayType.IconText.ToString + CadObjectGroup.Immission.ToString, AddPropertyOptionItems("BlockRef", m_defaultLegLayer, "Continuous", "ByLayer", "PM_Map_" & CadObjectGroup.Immission.ToString & "_", 35.0, 25.0, False, False, False))

            ' BorderScreen
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Data.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataOnRequest.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ThematicPolluter.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.ExtractData.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.DataBranch.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))
            prpOptItms.Add(DisplayType.BorderScreen.ToString + CadObjectGroup.Immission.ToString, AddPropertyOptionItems("Polyline2D", m_defaultLegLayer, "Continuous", "ByLayer", String.Empty, 0.5, -1.0, True, False, False))

            ' The finished set is passed with the option id to InitPropertyOptionItems.
            m_prpData.InitPropertyOptionItems(optionId, prpOptItms)

            prpOptItms = Nothing

        Catch ex As Exception
            MsgBox(ex.Message)
            retValue = True
        End Try

        Return retValue
    End Function

    ''' <summary>
    ''' Starting settings of a specification: Layer is enabled, Visible and all other flags are off,
    ''' and each type then enables its own fields. Example: Polyline enables Linetype, Scale and
    ''' Closed, while GroupCircle enables Scale, Width and Angle.
    ''' </summary>
    Private Function DefaultEntityPropertiesByCadObjectType(ByVal cadObjType As Common.EntityProperties.CadObjectType) As Common.EntityProperties
        Dim retProp As New Common.EntityProperties(cadObjType)

        ' Initialisierung
        retProp.CadObjectKey = cadObjType
        retProp.CaptionDef = "[Layer]"
        retProp.Visible = False
        retProp.Layer = True
        retProp.Transparency = False
        retProp.Linetype = False
        retProp.LinetypeScale = False
        retProp.Lineweight = False
        retProp.Designation = False
        retProp.Scale = False
        retProp.Angle = False
        retProp.Width = False
        retProp.Closed = False

        Select Case cadObjType

            Case (Common.EntityProperties.CadObjectType.BlockRef)
                retProp.Designation = True

            Case (Common.EntityProperties.CadObjectType.Polyline)
                retProp.Linetype = True
                retProp.Scale = True
                retProp.Closed = True

            Case (Common.EntityProperties.CadObjectType.Hatch)
                retProp.Designation = True
            Case (Common.EntityProperties.CadObjectType.MText)
                retProp.Designation = True
                retProp.Scale = True
            Case (Common.EntityProperties.CadObjectType.GroupCircle)
                retProp.Scale = True
                retProp.Width = True
                retProp.Angle = True
            Case (Common.EntityProperties.CadObjectType.GroupBem)
                retProp.Designation = True
        End Select

        Return retProp
    End Function

    ''' <summary>
    ''' Stores default specifications for the six object types of the K_4 child nodes, so that each
    ''' of those nodes finds data for a new option. Returns True on failure.
    ''' </summary>
    Private Function InitPropertyOptionSpezifications(ByVal optionId As Integer) As Boolean
        Dim retValue As Boolean = False
        Try
            Dim curTypes As New List(Of Common.EntityProperties.CadObjectType)
            curTypes.Add(CadObjectType.BlockRef)
            curTypes.Add(CadObjectType.Polyline)
            curTypes.Add(CadObjectType.Hatch)
            curTypes.Add(CadObjectType.MText)
            curTypes.Add(CadObjectType.GroupCircle)
            curTypes.Add(CadObjectType.GroupBem)

            For Each prpType As Common.EntityProperties.CadObjectType In curTypes

                ' Default
                Dim entityProp As Common.EntityProperties = DefaultEntityPropertiesByCadObjectType(prpType)

                ' Set property data
                m_prpData.SetPropertySpecificationData(optionId, entityProp)
            Next

        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return retValue
    End Function

    ''' <summary>
    ''' Shorter overload with Border, LoopProperties and AreaSymbol all False.
    ''' </summary>
    Private Function AddPropertyOptionItems(ByVal oiOType As String, ByVal oiLayer As String, ByVal oiLTyp As String, ByVal oiColor As String, ByVal oiDesig As String, ByVal oiWidth As Double, ByVal oiHeight As Double) As Common.EntityProperties
        Return AddPropertyOptionItems(oiOType, oiLayer, oiLTyp, oiColor, oiDesig, oiWidth, oiHeight, False, False, False)
    End Function
    ''' <summary>
    ''' Packs one option item into an EntityProperties value map. BlockRef items use oiDesig as
    ''' their Designation and m_defaultLegFile as their File. Polyline2D items take neither. Every
    ''' other type uses oiDesig as its Style.
    ''' </summary>
    Private Function AddPropertyOptionItems(ByVal oiOType As String, ByVal oiLayer As String, ByVal oiLTyp As String, ByVal oiColor As String, ByVal oiDesig As String, ByVal oiWidth As Double, ByVal oiHeight As Double, ByVal oiBorder As Boolean, ByVal oiLoopPrp As Boolean, ByVal oiAreaSymb As Boolean) As Common.EntityProperties
        Dim entityOptionItems As New Common.EntityProperties
        entityOptionItems.EntityPropertyValues = New Dictionary(Of Common.EntityProperties.EntityPropertyType, Object)

        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.ObjectType, oiOType)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Layer, oiLayer)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Linetype, oiLTyp)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Color, oiColor)
        Select Case oiOType
            Case "BlockRef"
                entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Designation, oiDesig)
                entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.File, m_defaultLegFile)

            Case "Polyline2D"

            Case Else
                entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Style, oiDesig)
        End Select

        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Width, oiWidth)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Height, oiHeight)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Border, oiBorder)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.LoopProperties, oiLoopPrp)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.AreaSymbol, oiAreaSymb)
        ' The figures' scale factor (CFigure reads it), 1 as the factor editor starts.
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Scale, 1.0)

        Return entityOptionItems

    End Function
    ''' <summary>
    ''' Overload for the template row. On top of the common values it sets File, Layout, Position
    ''' and the insertion point. It sets no Scale, LoopProperties or AreaSymbol.
    ''' </summary>
    Private Function AddPropertyOptionItems(ByVal oiOType As String, ByVal oiLayer As String, ByVal oiLTyp As String, ByVal oiColor As String, ByVal oiDesig As String, ByVal oiWidth As Double, ByVal oiHeight As Double, ByVal oiBorder As Boolean, ByVal oiFile As String, ByVal oiLayout As String, ByVal oiPosition As Integer, ByVal oiInsPointX As Integer, ByVal oiInsPointY As Integer) As Common.EntityProperties
        Dim entityOptionItems As New Common.EntityProperties
        entityOptionItems.EntityPropertyValues = New Dictionary(Of Common.EntityProperties.EntityPropertyType, Object)

        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.ObjectType, oiOType)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Layer, oiLayer)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Linetype, oiLTyp)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Color, oiColor)

        Select Case oiOType
            Case "BlockRef"
                entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Designation, oiDesig)
            Case "Polyline2D"

            Case Else
                entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Style, oiDesig)
        End Select

        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Width, oiWidth)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Height, oiHeight)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Border, oiBorder)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.File, oiFile)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Layout, oiLayout)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.Position, oiPosition)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.InsertPointX, oiInsPointX)
        entityOptionItems.EntityPropertyValues.Add(Common.EntityProperties.EntityPropertyType.InsertPointY, oiInsPointY)

        Return entityOptionItems

    End Function

    ''' <summary>
    ''' Deletes the current section after the save prompt and a confirmation, then saves. deleteCfg
    ''' tells the caller whether the row was deleted. Because And does not short-circuit,
    ''' ValidateOptionChanged, and with it the save prompt, runs even when no section is current.
    ''' Declining to save shows the info message instead of deleting.
    ''' </summary>
    Public Function DeleteLegSection(ByRef deleteCfg As Boolean) As Boolean
        Dim retValue As Boolean = False
        Try
            deleteCfg = False
            Dim newMsgBox As New Belnotor.Applications.Controls.ExtendedMessageBox(m_resMan.StrResManager)
            If Not IsNothing(m_curSectionRow) And ValidateOptionChanged(False) Then
                ' Es müssen mind. 1 Optionslayout vorhanden sein!
                Dim msgResult As DialogResult = newMsgBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Question, 4715)
                If msgResult = DialogResult.Yes Then

                    ' merken der 1. verbleibenden Sektion in cboSection
                    Dim oldSelLayoutId As Integer = CType(m_prpData.PropertyDs.PropertySections.Rows(0), Data.PMplusPropertiesDs.PropertySectionsRow).SectionId
                    If oldSelLayoutId = m_curSectionRow.SectionId Then oldSelLayoutId = CType(m_prpData.PropertyDs.PropertySections.Rows(1), Data.PMplusPropertiesDs.PropertySectionsRow).SectionId
                    deleteCfg = m_prpData.DeletePropertySectionRow(m_curSectionRow.SectionId)
                    If deleteCfg = True Then
                        ' Delete only marks the row. SavePropertiesintoDb then writes the file and
                        ' accepts the change, which removes the row from the table.
                        m_curSectionRow.Delete()
                        SavePropertiesintoDb()
                        m_curSectionRow = Nothing
                        ' Selecting the remaining section runs LegSectionBySelectedItems, which
                        ' makes it current and may switch the option to match it.
                        m_frmLegOpt.cboLegSection.SelectedValue = oldSelLayoutId  'das SelZweite Layout, ändert sich nicht durch entfernen des 1. Layout
                        ' Button del aktiv/ inaktiv setzen                
                        EnabledButtons()
                        SavePropertiesintoDb()
                    End If
                End If
            Else
                newMsgBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4716)
            End If
        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        EnabledButtons()
        Return retValue
    End Function

    ''' <summary>
    ''' Lets the user choose options to delete, offering only those that
    ''' GetUnboundPropertyOptionRows returns, and after a confirmation deletes them and saves.
    ''' Declining the save prompt shows the info message instead. The file is saved after a Yes even
    ''' when no option was chosen.
    ''' </summary>
    Public Function DeleteLegOptions(ByRef deleteCfg As Boolean) As Boolean
        Dim retValue As Boolean = False
        Try
            Dim newMsgBox As New Belnotor.Applications.Controls.ExtendedMessageBox(m_resMan.StrResManager)

            If ValidateOptionChanged(False) Then

                Dim newSelOption As New frmSelectionList
                newSelOption.AddListViewColumn("colDesign", "Bezeichnung", 2547)
                deleteCfg = False

                ' Nur Optionen listen, die nicht mehr gebunden sind
                Dim unbOptIds As Dictionary(Of Integer, Data.PMplusPropertiesDs.PropertyOptionsRow) = m_prpData.GetUnboundPropertyOptionRows
                For Each unbOptRow As Data.PMplusPropertiesDs.PropertyOptionsRow In unbOptIds.Values
                    ' The list keys are "oid" followed by the id, and the prefix is cut off again
                    ' below. Example: "oid12" becomes 12.
                    newSelOption.AddListViewItem("oid" & unbOptRow.OptionId.ToString, unbOptRow.Designation)
                Next

                newSelOption.ColumnAutoWidth = 0
                newSelOption.lvSelectionData.AddStripColor()
                newSelOption.ShowForm(2544, 2545, 2546)

                ' A ReturnValue of 1 means the selection dialog was confirmed. Any other value
                ' leaves everything unchanged.
                If newSelOption.ReturnValue = 1 Then
                    Dim msgResult As DialogResult = newMsgBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Question, 4709)

                    If msgResult = DialogResult.Yes Then
                        ' Lade alle Optionen, entfernen der ID von oid
                        ' Löschen der Id aus der Datenbank
                        Dim oidList As New List(Of Integer)
                        For Each mostring As String In newSelOption.GetSelectedKeys

                            Dim optStringId As String = mostring.Substring(3)
                            Dim optId As Integer = Convert.ToInt32(optStringId)
                            oidList.Add(optId)
                        Next

                        If oidList.Count > 0 Then
                            Dim cntAccess As Integer = 0
                            ' cntAccess is filled by DeletePropertyOptions but not used here.
                            m_prpData.DeletePropertyOptions(oidList, cntAccess)
                        End If
                        SavePropertiesintoDb()
                    End If
                End If
            Else
                newMsgBox.MsgBox(Belnotor.Applications.Controls.ExtendedMessageBox.MessageType.Info, 4716)
            End If
        Catch ex As Exception
            retValue = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try

        ' Button del aktiv/ inaktiv setzen                
        EnabledButtons()
        Return retValue
    End Function

#End Region ' Abschnitte, optionen 

#End Region ' Methods 

End Class
