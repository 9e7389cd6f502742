''' <summary>
''' Drives the legend layout dialog through an empty class and a controller, CfrmLegendenLayout. The
''' controller builds the frmLegendenLayout form once and fills its combo boxes from template .dwg
''' files in a data folder, the drawing's CAD layouts and two resource strings. It then shows the
''' form modally, and the form holds the controller in m_cfrmLegLay. Two fields carry state between
''' calls: m_validateCtl is switched off while code refills or resets combos, and m_editValue marks
''' unsaved changes and drives the save question on closing. Most Boolean methods return True on
''' failure after showing the exception in a message box.
''' </summary>
Public Class CfrmLegendenConfig

End Class

Public Class CfrmLegendenLayout

#Region "Declarations"

    ''' <summary>
    ''' Set to 0 when the dialog is shown, saved or cancelled; no other value is assigned in this
    ''' class.
    ''' </summary>
    Private m_returnValue As Int32 = 0              'Return Wert (0 = Ok)
    Private m_resMan As Common.Resource             'Klasse Sprachabhängige Strings
    ''' <summary>
    ''' Set by a confirmed delete and by a non-empty CAD layout entry, cleared by a successful save;
    ''' ValidateFormClosing asks about saving only while it is True.
    ''' </summary>
    Private m_editValue As Boolean = False          'Wert für Saveabfrage
    Private m_showLegOpt As Int32 = 0               'Welche Legende angezeigt
    ''' <summary>
    ''' Created on the first ShowLegLayoutForm call and reused afterwards, so combo contents persist
    ''' between showings.
    ''' </summary>
    Private m_frmLegLayout As frmLegendenLayout     'Form Legenden Layout
    Private m_tmplLayoutRowId As Integer = -1       'Layout Row Id des aktuell gewählten Templates
    ''' <summary>
    ''' The constructor replaces Nothing with a new instance, and SaveLegLayout writes this object
    ''' to the legend settings file.
    ''' </summary>
    Private m_prpData As Data.PropertyData = Nothing 'Enthält alle Informationen zu den Legendenlayouts
    Private m_defaultDesig As String = "Legendenabschnitt"
    ''' <summary>
    ''' False while combos are filled or reset; ValidateControl only reads the control when it is
    ''' True.
    ''' </summary>
    Private m_validateCtl As Boolean = True

#End Region 'Declaration Config class

#Region "Property's"

#Region "Property Config class"

    Public Property ReturnValue() As Int32
        Get
            ReturnValue = m_returnValue
        End Get
        Set(ByVal Value As Int32)
            m_returnValue = Value
        End Set
    End Property

    Public Property EditValue() As Boolean
        Get
            EditValue = m_editValue
        End Get
        Set(ByVal Value As Boolean)
            m_editValue = Value
        End Set
    End Property

    Public Property ShowLegOpt() As Int32
        Get
            ShowLegOpt = m_showLegOpt
        End Get
        Set(ByVal Value As Int32)
            m_showLegOpt = Value
        End Set
    End Property

    Public Property PrpData() As Data.PropertyData
        Get
            Return m_prpData
        End Get
        Set(ByVal value As Data.PropertyData)
            m_prpData = value
        End Set
    End Property


#End Region 'Property Config class

#End Region 'Property's

#Region "Constructor"

    ''' <summary>
    ''' m_resMan stays Nothing here, so InitLayoutOptions throws when adding the position entries
    ''' and reports failure.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' After this constructor m_prpData is never Nothing, so SaveLegLayout can call WriteDefXml
    ''' directly; resMan is not checked.
    ''' </summary>
    Public Sub New(ByVal prpData As Data.PropertyData, ByVal resMan As Common.Resource)
        m_prpData = prpData
        m_resMan = resMan
        If IsNothing(m_prpData) Then m_prpData = New Data.PropertyData
    End Sub

#End Region 'Constructor

#Region "Method allgemein"

#Region "Method Config class"

    ''' <summary>
    ''' Reads no state and always returns False.
    ''' </summary>
    Public Function GetCurrentLayoutRow() As Boolean
        Dim ret As Boolean = False
        Return ret
    End Function

    Private Function InitLayoutOptions() As Boolean
        Dim ret As Boolean = False
        Try
            m_validateCtl = False
            m_frmLegLayout = New frmLegendenLayout
            m_frmLegLayout.m_cfrmLegLay = Me
            'Sprache setzen Form-----------------------------------------------------------------------------
            Call GetFormResStrings(m_frmLegLayout)
            'Init Template Combo
            m_frmLegLayout.cboTemplateFile.Items.Clear()
            ' Names come without the .dwg extension; the list is empty if the folder lookup
            ' failed, because GetTemplateFiles catches its own errors.
            Dim templateList As List(Of String) = Me.GetTemplateFiles
            For Each templateFile As String In templateList
                m_frmLegLayout.cboTemplateFile.Items.Add(templateFile)
            Next
            'Init Cad Layout
            m_frmLegLayout.cboCadLayout.Items.Clear()
            Dim layoutList As List(Of String) = basMain.AcadObj.AllLayoutList
            For Each layoutName As String In layoutList
                m_frmLegLayout.cboCadLayout.Items.Add(layoutName)
            Next
            'Init Posiotn
            m_frmLegLayout.cboPosition.Items.Clear()
            m_frmLegLayout.cboPosition.Items.Add(m_resMan.GetResStringValue(2540))
            m_frmLegLayout.cboPosition.Items.Add(m_resMan.GetResStringValue(2541))
            ' Preselecting index 0 keeps cboPosition from being empty, which EnabledControls
            ' requires before it enables OK and Save.
            m_frmLegLayout.cboPosition.SelectedIndex = 0
            'Init Legenden
            Me.FillLegLayouts()
            m_validateCtl = True
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Refreshes the template and CAD layout lists while keeping the user's current text, and
    ''' reapplies language strings afterwards.
    ''' </summary>
    Public Function UpdateCboData() As Boolean
        Dim ret As Boolean = False
        ' Nothing after a failed first build: ShowLegLayoutForm builds the form anew.
        If IsNothing(m_frmLegLayout) Then Return ret
        Try
            m_validateCtl = False
            Dim selTemplateFile As String = m_frmLegLayout.cboTemplateFile.Text
            m_frmLegLayout.cboTemplateFile.Items.Clear()
            Dim templateList As List(Of String) = Me.GetTemplateFiles
            For Each templateFile As String In templateList
                m_frmLegLayout.cboTemplateFile.Items.Add(templateFile)
                ' The comparison ignores case; when a typed "FRAME" meets the listed "Frame", the
                ' listed spelling is kept so the SelectedItem assignment below names an existing
                ' item.
                If templateFile.ToUpper = selTemplateFile.ToUpper Then selTemplateFile = templateFile
            Next
            m_frmLegLayout.cboTemplateFile.SelectedItem = selTemplateFile
            'Init Cad Layout
            Dim selCadLayout As String = m_frmLegLayout.cboCadLayout.Text
            m_frmLegLayout.cboCadLayout.Items.Clear()
            Dim layoutList As List(Of String) = basMain.AcadObj.AllLayoutList
            For Each layoutName As String In layoutList
                m_frmLegLayout.cboCadLayout.Items.Add(layoutName)
            Next
            ' Restored through Text rather than by matching an item.
            m_frmLegLayout.cboCadLayout.Text = selCadLayout
            GetFormResStrings(m_frmLegLayout)
            m_validateCtl = True
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' The folder is the second element of dictionary entry 8, combined with the Daten path; only
    ''' *.dwg files are listed. On error it shows the message and returns what was collected so far,
    ''' possibly nothing.
    ''' </summary>
    Private Function GetTemplateFiles() As List(Of String)
        Dim ret As New List(Of String)
        Try
            'Aktuelles Verzeichniss ermitteln LayoutTemplates
            Dim dirName As String = basMain.Def.GetTypenDictionary.Item(8)(1)
            dirName = IO.Path.Combine(basMain.Config.Daten, dirName)
            Dim dirInfos As New IO.DirectoryInfo(dirName)
            For Each fileInf As IO.FileInfo In dirInfos.GetFiles("*.dwg")
                ret.Add(IO.Path.GetFileNameWithoutExtension(fileInf.Name))
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Clears the legend layout combo and its text without adding entries.
    ''' </summary>
    Private Function FillLegLayouts() As Boolean
        Dim ret As Boolean = False
        Try
            Dim layoutName As String = String.Empty
            m_frmLegLayout.cboLegLayout.Items.Clear()

            m_frmLegLayout.cboLegLayout.Text = layoutName


        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Resets the detail combos for a new entry: no template, first position, blank CAD layout.
    ''' </summary>
    Public Function FillLegLayoutData() As Boolean
        Dim ret As Boolean = False
        Try
            m_frmLegLayout.cboTemplateFile.SelectedIndex = -1
            m_frmLegLayout.cboPosition.SelectedIndex = 0
            m_frmLegLayout.cboCadLayout.SelectedIndex = -1
            m_frmLegLayout.cboCadLayout.Text = String.Empty
            If m_frmLegLayout.cboLegLayout.SelectedIndex >= 0 Then
                m_validateCtl = False
            End If
            Call Me.EnabledControls()
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        m_validateCtl = True
        Return ret
    End Function

    ''' <summary>
    ''' The first call builds the form; later calls only reapply language strings. ShowDialog blocks
    ''' until the dialog closes.
    ''' </summary>
    Public Function ShowLegLayoutForm() As Boolean
        Dim ret As Boolean = False
        Try
            If IsNothing(m_frmLegLayout) = True Then
                If Me.InitLayoutOptions() = True Then
                    ' Dropping the partial form makes the next call build it again.
                    m_frmLegLayout = Nothing
                    m_validateCtl = True
                    ret = True
                    Return ret
                End If
            Else
                Call GetFormResStrings(m_frmLegLayout)
            End If
            m_returnValue = 0
            Call Me.EnabledControls()
            m_frmLegLayout.ShowDialog()
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' FillLegLayoutData already ends with validation on and calls EnabledControls; both happen
    ''' again here.
    ''' </summary>
    Public Function AddLegLayout() As Boolean
        Dim ret As Boolean = False
        Try
            m_validateCtl = False
            Me.FillLegLayoutData()
            Me.EnabledControls()
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        m_validateCtl = True
        Return ret
    End Function

    ''' <summary>
    ''' deleteLay is set False first and becomes True only when a layout is selected and the user
    ''' answers Yes to question 4713. A selected index implies at least one item, so selecting index
    ''' 0 afterwards is in range.
    ''' </summary>
    Public Function DeleteLegLayout(ByRef deleteLay As Object) As Boolean
        Dim ret As Boolean = False
        Try
            deleteLay = False
            If m_frmLegLayout.cboLegLayout.SelectedIndex >= 0 Then
                Dim frm As New Controls.ExtendedMessageBox(m_resMan.StrResManager)
                Dim result As DialogResult = frm.MsgBox(Controls.ExtendedMessageBox.MessageType.Question, 4713)
                If result = DialogResult.Yes Then
                    deleteLay = True
                    m_frmLegLayout.cboLegLayout.SelectedIndex = 0
                    m_editValue = True
                End If
            End If
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Passes the template folder path, built as in GetTemplateFiles, to Process.Start, which opens
    ''' it with the system's default handler.
    ''' </summary>
    Public Function EditTemplateFile() As Boolean
        Dim ret As Boolean = False
        Try
            Dim fileName As String = basMain.Def.GetTypenDictionary.Item(8)(1)
            fileName = IO.Path.Combine(basMain.Config.Daten, fileName)
            System.Diagnostics.Process.Start(fileName)
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Clears m_editValue only when the write succeeds, so a failed save keeps the close prompt
    ''' active.
    ''' </summary>
    Public Function SaveLegLayout() As Boolean
        Dim ret As Boolean = False
        Try
            m_prpData.WriteDefXml(basMain.Config.LegendSettingsFile)
            m_returnValue = 0
            m_editValue = False
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Resets only the return value; m_editValue keeps its state.
    ''' </summary>
    Public Function CancelLegLayout() As Boolean
        Dim ret As Boolean = False
        Try
            m_returnValue = 0
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function


    ''' <summary>
    ''' Reads ctl.Name only while validation is on; in both cases m_validateCtl ends True, so one
    ''' suppressed call ends the suppression.
    ''' </summary>
    Public Function ValidateControl(ByVal ctl As Control) As Boolean
        Dim ret As Boolean = False

        Try
            If m_validateCtl = True Then
                Dim ctrlName As String = ctl.Name
            End If
            m_validateCtl = True
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Always returns False.
    ''' </summary>
    Public Function ValidateLayoutDesignation() As Boolean
        Dim ret As Boolean = False
        Return ret
    End Function

    ''' <summary>
    ''' Clears the old error mark first so a corrected entry loses it. Empty text sets message 2542
    ''' and returns True; any other text, even a single space, counts as valid and marks the dialog
    ''' changed.
    ''' </summary>
    Public Function ValidateCadLayoutDesignation() As Boolean
        Dim ret As Boolean = False
        Try
            m_frmLegLayout.errProv.SetError(m_frmLegLayout.cboCadLayout, String.Empty)
            If m_frmLegLayout.cboCadLayout.Text = String.Empty Then
                m_frmLegLayout.errProv.SetError(m_frmLegLayout.cboCadLayout, m_resMan.GetResStringValue(2542))
                ret = True
            Else
                m_editValue = True
            End If
        Catch ex As Exception
            ret = True
            MsgBox(ex.Message, MsgBoxStyle.Critical, basMain.AppTitle)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Returns True when closing must stop: the user picks Cancel, or picks Yes and the save fails.
    ''' Picking No returns False and leaves the changes unsaved, and with no pending changes no
    ''' prompt appears.
    ''' </summary>
    Public Function ValidateFormClosing() As Boolean
        Dim ret As Boolean = False
        If m_editValue = True Then
            Dim frmSave As New Common.frmSaveQuestion(m_resMan, 4704, 4705)
            frmSave.ShowDialog()
            If frmSave.ReturnValue = Common.frmSaveQuestion.SaveAction.cancel Then
                ret = True
                Return ret
            End If
            If frmSave.ReturnValue = Common.frmSaveQuestion.SaveAction.yes Then
                If Me.SaveLegLayout() = True Then ret = True
            End If
        End If
        Return ret
    End Function

    ''' <summary>
    ''' Disables everything, then enables in steps: the legend combo when it has items, the detail
    ''' combos when one is selected, OK and Save when all four combos show text. With an empty
    ''' legend list all stay disabled. It has no Try, so exceptions reach the caller.
    ''' </summary>
    Public Function EnabledControls() As Boolean
        m_frmLegLayout.cmdOK.Enabled = False
        m_frmLegLayout.cmdSave.Enabled = False
        m_frmLegLayout.cboLegLayout.Enabled = False
        m_frmLegLayout.cboTemplateFile.Enabled = False
        m_frmLegLayout.cboPosition.Enabled = False
        m_frmLegLayout.cboCadLayout.Enabled = False
        If m_frmLegLayout.cboLegLayout.Items.Count > 0 Then m_frmLegLayout.cboLegLayout.Enabled = True
        If m_frmLegLayout.cboLegLayout.SelectedIndex >= 0 Then
            m_frmLegLayout.cboTemplateFile.Enabled = True
            m_frmLegLayout.cboPosition.Enabled = True
            m_frmLegLayout.cboCadLayout.Enabled = True
        End If
        ' And evaluates all four Text checks rather than stopping at the first empty one; the
        ' result is the same.
        If Not m_frmLegLayout.cboLegLayout.Text = String.Empty And Not m_frmLegLayout.cboTemplateFile.Text = String.Empty And _
            Not m_frmLegLayout.cboPosition.Text = String.Empty And Not m_frmLegLayout.cboCadLayout.Text = String.Empty Then
            m_frmLegLayout.cmdOK.Enabled = True
            m_frmLegLayout.cmdSave.Enabled = True
        End If

        Return False
    End Function

#End Region 'Method Config class

#End Region 'Method allgemein


End Class
