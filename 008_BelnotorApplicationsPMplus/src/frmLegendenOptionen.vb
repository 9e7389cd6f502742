Imports Belnotor.Applications.PMplus.Data
''' <summary>
''' Thin dialog shell: almost every event is handed to m_cfrmLegOpt, which holds the state and the
''' database work. m_cfrmLegOpt must be assigned before the form is shown, because Shown,
''' FormClosing and several button handlers call it without a Nothing check.
''' </summary>
Public Class frmLegendenOptionen
    Public m_cfrmLegOpt As CfrmLegendenOptionen
    ''' <summary>
    ''' Read by the caller after the dialog closes; within this form only cmdOK_Click sets it to
    ''' True.
    ''' </summary>
    Public ReturnValue As Boolean = False
    Public SelectedOptKey As String = String.Empty
    Public LegOptionItems As Dictionary(Of String, Data.PropertyData.LegOptions) = Nothing
    ''' <summary>
    ''' Control that opened cmsLegTypes, recorded in cmsLegTypes_Opening and used by
    ''' tsmSelectAll_Click.
    ''' </summary>
    Private m_sourceCtl As Control = Nothing
    ''' <summary>
    ''' Runs for every way of closing, whether OK, Cancel or the window button. ValidateFormClosing
    ''' returns True to keep the form open, and the window settings are stored only when the close
    ''' goes ahead.
    ''' </summary>
    Private Sub frmLegendenOptionen_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '-----------------------------------------------------------------------------
        ' Function:	    frmLegendenOptionen_FormClosing
        ' Description:	Prüft beim Schließen die Eingaben und speichert die Fenstereinstellungen
        ' Parameters:	sender		- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein FormClosingEventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    09.09.2008	created
        '-----------------------------------------------------------------------------
        Dim kanceled As Boolean = m_cfrmLegOpt.ValidateFormClosing()
        If Not kanceled Then
            SaveFormsettings(Me)
        End If
        e.Cancel = kanceled
    End Sub
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu. 
    End Sub

    ''' <summary>
    ''' Close still passes through FormClosing, so ValidateFormClosing can keep the form open even
    ''' after Cancel. Nothing is written to the database on this path.
    ''' </summary>
    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) _
                                  Handles cmdAbbruch.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdAbbruch_Click
        ' Description:	Klick auf Button {Abbrechen} -> ReturnWert setzen; Fenster schließen
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e    	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    26.01.2006	created
        '-----------------------------------------------------------------------------
        ReturnValue = False
        Me.Close()
    End Sub

    Private Sub chkMtextTitle_CheckedChanged(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    chkMtextTitle_CheckedChanged
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.01.2008	created
        '-----------------------------------------------------------------------------

    End Sub

    Private Sub chkMTextSubTitle_CheckedChanged(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    chkMTextSubTitle_CheckedChanged
        ' Description:
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.01.2008	created
        '-----------------------------------------------------------------------------

    End Sub

    Private Sub chkMTextDescription_CheckedChanged(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    chkMTextDescription_CheckedChanged
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.01.2008	created
        '-----------------------------------------------------------------------------

    End Sub

    Private Sub chkMTextInfo_CheckedChanged(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    chkMTextInfo_CheckedChanged
        ' Description:
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.01.2008	created
        '-----------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' The database is written before Close is called, so the save has already happened even when
    ''' FormClosing validation then keeps the form open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdOK_Click
        ' Description:  Aufgerufen, wenn der OK-Button geklickt wird
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e    	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    26.01.2006	created
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.SavePropertiesintoDb()
        ' Set before Close so the caller finds True once the dialog has ended.
        ReturnValue = True
        Me.Close()
    End Sub

    Private Sub cmdSpeichern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cmdSpeichern_Click
        ' Description:	Eigenschaften speichern
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    17.08.2005	created
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.SavePropertiesintoDb()
    End Sub

    Private Sub lsbLegItems_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    lsbLegItems_SelectedIndexChanged
        ' Description:	-
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    26.01.2006	created
        '-----------------------------------------------------------------------------
    End Sub

    Private Sub tvLegItems_NodeMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    tvLegItems_NodeMouseClick
        ' Description:
        ' Parameters:	sender       - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.01.2006	created
        '-----------------------------------------------------------------------------
        If e.Node.IsExpanded = False Then
            e.Node.Expand()
        End If

    End Sub

    Private Sub tvLegItems_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    tvLegItems_AfterSelect
        ' Description:	Aufgerufen, wenn ein Knoten in der baumStrukturen ausgewählt wird.
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird       
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.01.2006	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
        End If
    End Sub

    ''' <summary>
    ''' Validated fires only after the control's own Validating has passed, so
    ''' ValidateLegOptionValue receives a value the control already accepted. The control is passed
    ''' so the callee can tell which field changed.
    ''' </summary>
    Private Sub cboLayer_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLayer.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboLayer_Validated
        ' Description:	MessageEditor
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboLayer)
        End If

    End Sub

    Private Sub cboColor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboColor.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboColor_Validated
        ' Description:	MessageEditor
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboColor)
        End If
    End Sub

    Private Sub cboStyle_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStyle.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboStyle_Validated
        ' Description:	MessageEditor
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboStyle)
        End If
    End Sub

    Private Sub cboLinetype_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLinetype.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboLinetype_Validated
        ' Description:	MessageEditor
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboLinetype)
        End If
    End Sub

    Private Sub txtWidth_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWidth.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtWidth_Validated
        ' Description:
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtWidth)
        End If
    End Sub

    Private Sub txtHeight_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtHeight.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtHeight_Validated
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e    	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   26.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtHeight)
        End If
    End Sub

    Private Sub chkMText_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMText.Validated, chkAreaSymbol.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    chkMText_Validated
        ' Description:
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   03.09.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(sender)
        End If
    End Sub

    ''' <summary>
    ''' Stores the value when the box loses focus. chkBorder_CheckedChanged separately refreshes the
    ''' enabled state as soon as the tick changes.
    ''' </summary>
    Private Sub chkBorder_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBorder.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    chkBorder_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   09.09.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(chkBorder)
        End If
    End Sub

    ''' <summary>
    ''' The designer sets chkBorder.Checked to True inside InitializeComponent. That raises this
    ''' event from the constructor, before m_cfrmLegOpt is assigned, and the Nothing check keeps
    ''' that first call from failing.
    ''' </summary>
    Private Sub chkBorder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBorder.CheckedChanged
        '-----------------------------------------------------------------------------
        ' Function:	    chkBorder_CheckedChanged
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   09.09.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.EnabledLegOptionData()
        End If
    End Sub

    ''' <summary>
    ''' Selects every item of the list the menu was opened on. m_sourceCtl must hold a ListBox;
    ''' SetSelected throws when its SelectionMode is None, and in single selection only the last
    ''' item stays selected.
    ''' </summary>
    Private Sub tsmSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmSelectAll.Click
        '-----------------------------------------------------------------------------
        ' Function:	    tsmSelectAll_Click
        ' Description:	SelectAll
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e    	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   25.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        Dim scrListbox As ListBox = CType(m_sourceCtl, ListBox)
        ' Runs zero times for an empty list.
        For i As Integer = 0 To scrListbox.Items.Count - 1
            scrListbox.SetSelected(i, True)
        Next
    End Sub

    ''' <summary>
    ''' SourceControl is captured while the menu opens, so the click handler still knows which list
    ''' the menu belongs to after the menu has closed.
    ''' </summary>
    Private Sub cmsLegTypes_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsLegTypes.Opening
        '-----------------------------------------------------------------------------
        ' Function:	    cmsLegTypes_Opening
        ' Description:	SaveSourceControl
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   25.08.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        m_sourceCtl = Me.cmsLegTypes.SourceControl
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_cfrmLegOpt.LegOptionDataBySelectedItems()
    End Sub

    Private Sub lstTextOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    lstTextOptions_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:	
        ' Changed:	    [Ger]	09.01.2005	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
        End If
    End Sub


    Private Sub lstFigureOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    lstFigureOptions_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender 	    - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]	09.01.2005	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
        End If
    End Sub

    Private Sub lstLegTypes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    lstLegTypes_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender	   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e	        - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   09.01.2005	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
        End If
    End Sub

    Private Sub tabLegOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    tabLegOptions_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   19.09.2008	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If Not IsNothing(m_cfrmLegOpt) Then
            m_cfrmLegOpt.LegOptionDataBySelectedItems()
        End If
    End Sub

    ''' <summary>
    ''' The designer makes this box numeric, disallows blank and null, and sets MinValue 0.
    ''' </summary>
    Private Sub txtFactor_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFactor.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtFactor_Validated
        ' Description:
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   19.09.2008	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtFactor)
        End If
    End Sub

    ''' <summary>
    ''' Like the other SelectedIndexChanged handlers, this can fire while the form is still being
    ''' built, hence the Nothing check.
    ''' </summary>
    Private Sub cboFactor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFactor.SelectedIndexChanged
        '-----------------------------------------------------------------------------
        ' Function:	    cboFactor_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   22.09.2008	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.LegOptionFactorCboIndex()
        End If
    End Sub

    Private Sub txtBlockTemplate_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBlockTemplate.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtBlockTemplate_Validated
        ' Description:
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   19.09.2008	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtBlockTemplate)
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the enabled state each time the window regains focus, but only while chkBorder is
    ''' visible. And evaluates both operands, so the right side must not depend on m_cfrmLegOpt.
    ''' </summary>
    Private Sub frmLegendenOptionen_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        '-----------------------------------------------------------------------------
        ' Function:	    frmLegendenOptionen_Activated
        ' Description:	Activate
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e         	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   12.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False And Me.chkBorder.Visible Then
            m_cfrmLegOpt.EnabledLegOptionData()
        End If
    End Sub

    Private Sub chkLoopProperties_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopProperties.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    chkLoopProperties_Validated
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   15.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(chkLoopProperties)
        End If
    End Sub

    Private Sub lstLayoutOptions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    lstLayoutOptions_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   05.02.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If Not IsNothing(m_cfrmLegOpt) Then
            m_cfrmLegOpt.LegOptionDataBySelectedItems()
        End If
    End Sub

    Private Sub cboDesignation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cboDesignation_Validating
        ' Description:
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   27.02.2009	created 
        '               [Eng]
        '-----------------------------------------------------------------------------

    End Sub

    Private Sub cboLegLayout_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cboLegLayout_Validating	
        ' Description:	Validating
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   12.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        e.Cancel = m_cfrmLegOpt.ValidateSectionDesignation()
        If Not e.Cancel Then
            m_cfrmLegOpt.FinishDesignationEditor(True)
        End If
    End Sub

    Private Sub trvLegOptions_AfterCollapse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLegOptions.AfterCollapse

    End Sub

    ''' <summary>
    ''' HideSelection is False in the designer, so the chosen node stays marked while the right
    ''' panel has focus. Every new selection reloads the panel through LegOptionDataBySelectedItems.
    ''' </summary>
    Private Sub trvLegOptions_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvLegOptions.AfterSelect
        '-----------------------------------------------------------------------------
        ' Function:	    trvLegOptions_AfterSelect
        ' Description:	
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   27.02.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If Not IsNothing(m_cfrmLegOpt) Then
            m_cfrmLegOpt.LegOptionDataBySelectedItems()
        End If
    End Sub

    Private Sub cboPosition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPosition.SelectedIndexChanged, cboPosition1.SelectedIndexChanged
        '-----------------------------------------------------------------------------
        ' Function:	    cboPosition_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   12.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------

    End Sub

    Private Sub cboTemplateFile_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTemplateFile.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboTemplateFile_Validated
        ' Description:
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   21.04.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboTemplateFile)
        End If
    End Sub

    Private Sub cboCadLayout_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCadLayout.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboCadLayout_Validated
        ' Description:	Validating
        ' Parameters:	sender  	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   12.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboCadLayout)
        End If
    End Sub

    Private Sub cboTemplateFile_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTemplateFile.SelectedIndexChanged
        '-----------------------------------------------------------------------------
        ' Function:	    cboTemplateFile_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.04.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
 
    End Sub

    ''' <summary>
    ''' Enabling is recomputed on every change of the box. Storing its value waits for
    ''' chkLoopProperties_Validated when focus leaves.
    ''' </summary>
    Private Sub chkLoopProperties_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLoopProperties.CheckedChanged
        '-----------------------------------------------------------------------------
        ' Function:	    chkLoopProperties_CheckedChanged
        ' Description:
        ' Parameters:	sender         - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   03.09.2008	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.EnabledLegOptionData()
        End If
    End Sub

    ''' <summary>
    ''' A fresh False flag is passed to DeleteLegOptions on every click.
    ''' </summary>
    Private Sub cmdDelContextOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelOption.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdDelContextOption_Click
        ' Description:
        ' Parameters:	sender        - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   08.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------       
        If Not IsNothing(m_cfrmLegOpt) Then
            Dim bo As Boolean = False
            m_cfrmLegOpt.DeleteLegOptions(bo)
        End If
    End Sub

    Private Sub cmdRenameContextOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRenameOption.Click
        '-----------------------------------------------------------------------------
        ' Function:    cmdRenameContextOption_Click
        ' Description: Legendenoption umbenennen
        ' Parameters:  sender, e -       
        ' Returns:     
        ' Throws:      
        ' Remarks:      
        ' Changed:     13.01.2010  created
        '  
        '----------------------------------------------------------------------------- 
        m_cfrmLegOpt.StartDesignationEditor(False)
    End Sub

    ''' <summary>
    ''' GetAddOptionMethode gives a negative value when no option is to be added, and then nothing
    ''' is created. Otherwise a new option with an empty name is added and the option name editor
    ''' opens on it at once.
    ''' </summary>
    Private Sub cmdAddContextOption_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddOption.Click
        '-----------------------------------------------------------------------------
        ' Function:   cmdAddContextOption_Click
        ' Description: AddOption - ContextMenu
        ' Parameters: sender, e - EventArgs
        ' Returns:    -
        ' Throws:     -
        ' Remarks:     
        ' Changed:    18.01.2010  build out of AddOption 
        '   
        '----------------------------------------------------------------------------- 
        Dim tmpModus As Integer = m_cfrmLegOpt.GetAddOptionMethode
        If tmpModus >= 0 Then
            m_cfrmLegOpt.AddLegOptions(String.Empty, tmpModus)
            m_cfrmLegOpt.StartDesignationEditor(False)
        End If
    End Sub

    Private Sub cmdAddLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_cfrmLegOpt.StartDesignationEditor(True)
    End Sub

    Private Sub cmdRenameLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        m_cfrmLegOpt.StartDesignationEditor(True)
    End Sub

    Private Sub cmdDelLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cboLegLayout_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cboLegLayout_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   11.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        Me.cboLegSection.DropDownStyle = ComboBoxStyle.DropDownList
    End Sub

    Private Sub cboDesignation_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cboDesignation_Validated
        ' Description:	Validated
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   11.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------

    End Sub

    ''' <summary>
    ''' Called without a Nothing check; it relies on m_cfrmLegOpt being set before the form is
    ''' shown.
    ''' </summary>
    Private Sub cmdEditTemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditTemplate.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdEditTemplate_Click
        ' Description:
        ' Parameters:	sender         - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   21.04.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.EditTemplateFile()
    End Sub

    ''' <summary>
    ''' The template list is refilled on entry only while IsEditTemplateFiles is set; otherwise the
    ''' current items are kept.
    ''' </summary>
    Private Sub cboTemplateFile_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTemplateFile.Enter
        '-----------------------------------------------------------------------------
        ' Function:	    cboTemplateFile_Enter
        ' Description:	Enter
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   27.02.2009	created
        '               [Ger]   21.04.2009	Copy in cmdEditTemplate_Click
        '               [Eng]
        '-----------------------------------------------------------------------------
        If m_cfrmLegOpt.IsEditTemplateFiles Then
            m_cfrmLegOpt.FillTemplateFiles(False)
        End If
    End Sub

    ''' <summary>
    ''' Fires for selections made in code as well as by the user, hence the guard.
    ''' </summary>
    Private Sub cboDesignation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDesignation.SelectedIndexChanged
        '-----------------------------------------------------------------------------
        ' Function:	    cboDesignation_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender       - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   14.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.LegOptionBySelectedItems()
        End If
    End Sub

    Private Sub cboDesignation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '-----------------------------------------------------------------------------
        ' Function:	    cboDesignation_TextChanged
        ' Description:	TextChanged
        ' Parameters:	sender     	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e         	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   14.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------

    End Sub


    ''' <summary>
    ''' FinishDesignationEditor returns True when the option name is rejected, and setting e.Cancel
    ''' then keeps focus in the box.
    ''' </summary>
    Private Sub txtDesignation_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtDesignation.Validating
        '-----------------------------------------------------------------------------
        ' Function:	    txtDesignation_Validating
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e         	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            e.Cancel = m_cfrmLegOpt.FinishDesignationEditor(False)
        End If
    End Sub

    ''' <summary>
    ''' errProv.Clear removes every error the provider shows on this form, not only the one on this
    ''' box, as soon as the user types.
    ''' </summary>
    Private Sub txtDesignation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.TextChanged
        '-----------------------------------------------------------------------------
        ' Function:	    txtDesignation_TextChanged
        ' Description:	Fehleranzeige zurücksetzen
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e        	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2009	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        errProv.Clear()
    End Sub

    ''' <summary>
    ''' Escape discards and Enter commits the option name, with False meaning the option editor.
    ''' After Enter, FinishDesignationEditor can run again from Validating when focus later leaves
    ''' the box.
    ''' </summary>
    Private Sub txtDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesignation.KeyDown
        '-----------------------------------------------------------------------------
        ' Function:	    txtDesignation_KeyDown
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2009	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then m_cfrmLegOpt.CancelDesignationEditor(False)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then m_cfrmLegOpt.FinishDesignationEditor(False)
    End Sub

    ''' <summary>
    ''' Writes to the database without closing the form or changing ReturnValue.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdSave_Click
        ' Description:
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e       	- Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   07.01.2009	created
        '               [Eng]
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.SavePropertiesintoDb()
    End Sub

    ''' <summary>
    ''' SelectedIndexChanged also fires when the list is filled or the index is set in code, so it
    ''' can arrive before m_cfrmLegOpt exists.
    ''' </summary>
    Private Sub cboLegSection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboLegSection.SelectedIndexChanged
        '-----------------------------------------------------------------------------
        ' Function:	    cboLegSection_SelectedIndexChanged
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   09.09.2008	created
        '               [Eng]		
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.LegSectionBySelectedItems()
        End If
    End Sub

    ''' <summary>
    ''' The section is created with an empty name first; the editor opened next, with True for the
    ''' section field, is where it receives its name.
    ''' </summary>
    Private Sub cmdAddSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLayout.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdAddSection_Click
        ' Description:	Add section
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.AddLegSection(String.Empty)
        m_cfrmLegOpt.StartDesignationEditor(True)
    End Sub

    ''' <summary>
    ''' Same key handling as for the option name, but True selects the section editor.
    ''' </summary>
    Private Sub txtLegSection_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtLegSection.KeyDown
        '-----------------------------------------------------------------------------
        ' Function:	    txtLegSection_KeyDown
        ' Description:      check key value for escape or Enter
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then m_cfrmLegOpt.CancelDesignationEditor(True)
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then m_cfrmLegOpt.FinishDesignationEditor(True)
    End Sub

    ''' <summary>
    ''' Clears all errProv errors on the form, the same as for the option name box.
    ''' </summary>
    Private Sub txtLegSection_TextChanged(sender As Object, e As System.EventArgs) Handles txtLegSection.TextChanged
        '-----------------------------------------------------------------------------
        ' Function:	    txtLegSection_TextChanged
        ' Description:	    remove error Text
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        errProv.Clear()
    End Sub

    ''' <summary>
    ''' A True result from FinishDesignationEditor rejects the section name and keeps focus in
    ''' txtLegSection.
    ''' </summary>
    Private Sub txtLegSection_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles txtLegSection.Validating
        '-----------------------------------------------------------------------------
        ' Function:	    txtLegSection_Validating
        ' Description:	   check value
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            e.Cancel = m_cfrmLegOpt.FinishDesignationEditor(True)
        End If
    End Sub

    Private Sub cmdRenameSection(sender As System.Object, e As System.EventArgs) Handles cmdRenameLayout.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdRenameSection
        ' Description:	    rename designation
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.StartDesignationEditor(True)
    End Sub

    ''' <summary>
    ''' Same call shape as cmdDelContextOption_Click, with a fresh False flag for each call.
    ''' </summary>
    Private Sub cmdDelSection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelLayout.Click
        '-----------------------------------------------------------------------------
        ' Function:	    cmdDelSection_Click
        ' Description:	    remove designation
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   17.01.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        If Not IsNothing(m_cfrmLegOpt) Then
            Dim bo As Boolean = False
            m_cfrmLegOpt.DeleteLegSection(bo)
        End If
    End Sub

    ''' <summary>
    ''' Shown fires once, after the first display, so the button states are set from data already
    ''' loaded. There is no Nothing check here.
    ''' </summary>
    Private Sub frmLegendenOptionen_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        '-----------------------------------------------------------------------------
        ' Function:	    frmLegendenOptionen_Shown
        ' Description:	    init enable buttons
        ' Parameters:	    sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	    e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	        -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   25.03.2010	created 
        '               [Eng]	
        '-----------------------------------------------------------------------------
        m_cfrmLegOpt.EnabledButtons()
    End Sub

    ''' <summary>
    ''' Runs only after cboPosition's own validation has passed.
    ''' </summary>
    Private Sub cboPosition_Validated(sender As System.Object, e As System.EventArgs) Handles cboPosition.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboPosition_Validated
        ' Description:	Validated
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   14.01.2009	created
        '               [Eng]	
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboPosition)
        End If
    End Sub

    Private Sub cboPosition1_Validated(sender As System.Object, e As System.EventArgs) Handles cboPosition1.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboPosition1_Validated
        ' Description:	Validated
        ' Parameters:	sender      - Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   05.06.2012	created
        '               [Eng]	
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboPosition)
        End If
    End Sub

    ''' <summary>
    ''' The margin boxes start hidden in the designer, and a hidden control cannot take focus. This
    ''' runs only after the box has been made visible.
    ''' </summary>
    Private Sub txtDistRight_Validated(sender As System.Object, e As System.EventArgs) Handles txtDistRight.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtDistRight_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2011	created
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtDistRight)
        End If
    End Sub

    Private Sub txtDistLeft_Validated(sender As System.Object, e As System.EventArgs) Handles txtDistLeft.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtDistLeft_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2011	created
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtDistLeft)
        End If
    End Sub

    Private Sub txtDistTop_Validated(sender As System.Object, e As System.EventArgs) Handles txtDistTop.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtDistTop_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2011	created
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtDistTop)
        End If
    End Sub

    Private Sub txtDistBottom_Validated(sender As System.Object, e As System.EventArgs) Handles txtDistBottom.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    txtDistBottom_Validated
        ' Description:
        ' Parameters:	sender    	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e     	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   02.02.2011	created
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(txtDistBottom)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the box loses focus, including after the selection was cleared with Delete.
    ''' </summary>
    Private Sub cboAlignment_Validated(sender As System.Object, e As System.EventArgs) Handles cboAlignment.Validated
        '-----------------------------------------------------------------------------
        ' Function:	    cboAlignment_Validated
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   04.10.2011	created
        '-----------------------------------------------------------------------------
        If IsNothing(m_cfrmLegOpt) = False Then
            m_cfrmLegOpt.ValidateLegOptionValue(cboAlignment)
        End If
    End Sub

    ''' <summary>
    ''' cboAlignment is a DropDownList, so there is no text to delete; Delete clears the choice
    ''' instead. The designer allows blank and null for this box, so an index of -1 is an accepted
    ''' state.
    ''' </summary>
    Private Sub cboAlignment_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cboAlignment.KeyDown
        '-----------------------------------------------------------------------------
        ' Function:	    cboAlignment_KeyDown
        ' Description:
        ' Parameters:	sender   	- Objekt, aus dem das Klassenereignis ausgelöst wird
        '              	e      	    - Ein EventArgs, das die Ereignisdaten enthält.
        ' Returns:	    -
        ' Throws:
        ' Remarks:
        ' Changed:	    [Ger]   04.10.2011	created
        '-----------------------------------------------------------------------------
        If e.KeyCode = Keys.Delete Then
            Me.cboAlignment.SelectedIndex = -1
        End If
    End Sub

End Class
