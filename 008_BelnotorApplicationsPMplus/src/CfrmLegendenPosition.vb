Imports Belnotor.Applications.Controls
Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Data
Imports Belnotor.Applications.PMplus.CAD
Imports System.ComponentModel
Imports System.IO

''' <summary>
''' Owns one frmLegendenPosition and fills its combos. After confirmation and a point pick, it
''' inserts the chosen legend item. Methods report errors with a message box and return True.
''' </summary>
Public Class CfrmLegendenPosition

#Region "Class Variables"

  ' ReturnValue of form
  Private m_returnValue As Integer = 0

  ' Resource Manager
  Private m_resMan As Resource

  '  Show/Hide legend item position
  Private m_showLegPos As Integer = 0

  ' The Legenden Position form
  Private m_frmLegPos As frmLegendenPosition

  ' Property Data
  Private m_prpData As PropertyData = Nothing

  ' LayoutId
  Private m_layoutId As Integer = -1

  ' Designation message if exists
  Private m_existingDesig As String = "Bezeichnung vorhanden!"

  ' Definition of the Legend Items
  Private m_layDef As CLegendenItemLayouts = Nothing

  ' Dictionary containing the items
  Private m_dicDesignTypes As Dictionary(Of Integer, String) = Nothing

  ''' <summary>
  ''' Setup texts from the 2000 range, with the same keys as m_dicDesignTypes. The attribute name is
  ''' derived from them.
  ''' </summary>
  Private m_dicDesignTpItms As Dictionary(Of Integer, String) = Nothing

  ' Dictionary containing the alignment texts
  Private m_dicAligs As Dictionary(Of Integer, String) = Nothing

#End Region
  ''' <summary>
  ''' Standard Constructor
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New()


  End Sub

  ''' <summary>
  ''' Standard Constructor
  ''' </summary>
  ''' <remarks></remarks>
  Public Sub New(ByVal prpData As PropertyData, ByVal layoutId As Integer)


    m_layoutId = layoutId

    m_prpData = prpData

    ' is prpData Nothing? then create prpData always from the existing data
    If IsNothing(m_prpData) Then

      ' Starts with an empty PropertyData. ReadPropertiesFromDb then loads it from the legend
      ' settings file.
      m_prpData = New PropertyData()

    End If

    ' Init the form data
    InitLegFormData()

  End Sub

#Region "Public Properties"

  ''' <summary>
  ''' Returns or sets the ReturnValue of the form.
  ''' </summary>
  ''' <value>An Integer</value>
  ''' <returns>An Integer</returns>
  ''' <remarks></remarks>
  Public Property ReturnValue() As Integer
    Get
      Return m_returnValue
    End Get
    Set(ByVal value As Integer)
      m_returnValue = value
    End Set
  End Property

  ''' <summary>
  ''' Returns or sets the ShowLegPos property of the form.
  ''' </summary>
  ''' <value>An Integer</value>
  ''' <returns>An Integer</returns>
  ''' <remarks></remarks>
  Public Property ShowLegPos() As Integer
    Get
      Return m_showLegPos
    End Get
    Set(ByVal value As Integer)
      m_showLegPos = value
    End Set
  End Property

  ''' <summary>
  ''' Returns or sets the PropertyData class of the form.
  ''' </summary>
  ''' <value>An PropertyData</value>
  ''' <returns>An PropertyData</returns>
  ''' <remarks></remarks>
  Public Property PrpData() As PropertyData
    Get
      Return m_prpData
    End Get
    Set(ByVal value As PropertyData)
      m_prpData = value
    End Set
  End Property

#End Region
#Region "Private Methods"


  ''' <summary>
  ''' Init form data from the PropertyDefinitions
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Private Function InitLegFormData() As Boolean

    Dim bError As Boolean = False

    Try

      ' Create a new resource manager.
      If IsNothing(m_resMan) Then

        ' Created only once. FillData reuses it if it exists.
        m_resMan = New Resource(basMain.Config.Language)

      End If

      'Represents the existing message
      ' block "Sprache" text id: 4702
      m_existingDesig = m_resMan.GetResStringValue(4702)

      '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
      ' Init the controls on form
      '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

      m_frmLegPos = New frmLegendenPosition
      ' The form keeps a reference back to this controller.
      m_frmLegPos.m_cfrmLegPos = Me

      ' add the legend layout definitions on the form
      m_layDef = New CLegendenItemLayouts(m_prpData, m_frmLegPos.Controls,
                                       New Point(10, 10), (m_frmLegPos.Width - 20), 36, 1,
                                       m_resMan.GetResStringValue(4712))

      ' Fill the form data
      Me.ReadPropertiesFromDb()


    Catch ex As Exception

      bError = True
      MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)

    End Try

    Return bError

  End Function

  ''' <summary>
  ''' Fill the property data class
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Private Function ReadPropertiesFromDb() As Boolean

    Dim bError As Boolean = False

    Try

      ' Settings are read from the legend file only when no data set is loaded yet, so data passed
      ' in the constructor is kept.
      If IsNothing(m_prpData.PropertyDs) Then

       bError = m_prpData.ReadDefXml(basMain.Config.LegendSettingsFile)

      End If


    Catch ex As Exception

      bError = True
      MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)

    End Try

    Return bError

  End Function


#End Region
#Region "Public Methods"

  ''' <summary>
  ''' Saves the Properies into MGSetDB
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Public Function SavePropertiesintoDb() As Boolean

    Dim bError As Boolean = False

    Return bError

  End Function

  ''' <summary>
  ''' Rejects changes and set values from Database
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Public Function RejectDbValues() As Boolean

    Dim bError As Boolean = False

    Return bError

  End Function

  ''' <summary>
  ''' Validate designations of the form, if designation exists or designation is empty then
  ''' form returns false and form controls will be marked as error controls, otherwise returns true
  ''' </summary>
  ''' <returns>boolean valid, true if designation exists or designation is empty on form otherwise false</returns>
  ''' <remarks></remarks>
  Public Function ValidateDesignation() As Boolean

    Dim valid As Boolean = False

    Return valid

  End Function

  ''' <summary>
  ''' Shows the sub form
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Public Function ShowLegPosForm() As Boolean

    Dim bError As Boolean = False

    Try

      ' True stored in this Integer field becomes -1.
      m_showLegPos = True
      ' Reset before each showing so an earlier result is not reported again.
      m_returnValue = 0

      ' Show again the TL form
      m_frmLegPos.ShowDialog()

    Catch ex As Exception

      bError = True
      MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)

    End Try

    Return bError

  End Function

  ''' <summary>
  ''' Fill the form data
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  ''' <remarks></remarks>
  Public Function FillData() As Boolean

    Dim bError As Boolean = False
    Dim lstLayerNames As List(Of String)
    Dim lstStyleNames As List(Of String)
    Dim lstLineTypeNames As List(Of String)
    Dim bStyleExists As Boolean
    

    Try

      ' Create a new resource manager.
      If IsNothing(m_resMan) Then

        m_resMan = New Resource(basMain.Config.Language)

      End If

      ' A fresh form replaces the one built in InitLegFormData. The legend layout controls added
      ' there are not on this instance.
      m_frmLegPos = New frmLegendenPosition
      m_frmLegPos.m_cfrmLegPos = Me
      
      ' fill the dictionary of aligns
        m_dicAligs = New Dictionary(Of Integer, String)

        ' Fill Controls
        ' Alignment
        For i As Integer = 206 To 214
          ' Each resource string must hold "key|text". A missing "|" or a non-numeric key throws,
          ' and so does a key repeated within 206 to 214. The Catch reports it and FillData
          ' returns True.
          Dim val() As String = m_resMan.GetResStringValue(i, "pos").Split(New Char() {"|"c})
          m_dicAligs.Add(Convert.ToInt32(val(0)), val(1))
        Next

        ' assign to cbo alignment
        m_frmLegPos.cboAlignment.DataSource = New BindingSource(m_dicAligs, Nothing)
        m_frmLegPos.cboAlignment.DisplayMember = "Value"
        m_frmLegPos.cboAlignment.ValueMember = "Key"
        ' 10 is also the default alignment that ShowSubOptions sets for figures.
        m_frmLegPos.cboAlignment.SelectedValue = 10

        ' fill the dictionary of desig items
        m_dicDesignTypes = New Dictionary(Of Integer, String)
      'fill the dictionary of display types
      m_dicDesignTpItms = New Dictionary(Of Integer, String)

      ' Display Types:
      ' #############################################################
      ' Text id: 3017
      ' Text id: 3015
      ' Text id: 3016
      ' Text id: 3003
      ' Text id: 3005           Mtext
      ' #############################################################
      AddDisplayItemIntoCbo(EntityProperties.DisplayType.ItemLimits)
      AddDisplayItemIntoCbo(EntityProperties.DisplayType.Figure)
      AddDisplayItemIntoCbo(EntityProperties.DisplayType.ItemCaption)
      AddDisplayItemIntoCbo(EntityProperties.DisplayType.Description)
      AddDisplayItemIntoCbo(EntityProperties.DisplayType.Textfield)

      ' fill layers
      lstLayerNames = basMain.AcadObj.LayerList()

      ' Add Standard into Layers combo
      m_frmLegPos.cboLayer.Items.Clear()
      For Each item As String In lstLayerNames

        m_frmLegPos.cboLayer.Items.Add(item)

      Next

      m_frmLegPos.cboLayer.Text = m_resMan.GetResStringValue(2216)

      '####################################################
      ' fill styles
      lstStyleNames = basMain.AcadObj.TextStyleListe()

      m_frmLegPos.cboStyle.Items.Clear()


      bStyleExists = False
      ' Fill Styles
      For Each item As String In lstStyleNames

        m_frmLegPos.cboStyle.Items.Add(item)

        ' The match is exact and case-sensitive.
        If item = "Standard" Then

          bStyleExists = True

        End If

      Next

      ' Selects the first style as a fallback. On an empty style list this throws
      ' ArgumentOutOfRangeException, which the Catch reports.
      m_frmLegPos.cboStyle.SelectedIndex = 0

      If bStyleExists Then

        m_frmLegPos.cboStyle.Text = "Standard"

      End If

      ' fill linetypes
      lstLineTypeNames = basMain.AcadObj.LinetypeListe()
      m_frmLegPos.cboLinetype.Items.AddRange(lstLineTypeNames.ToArray)
      m_frmLegPos.cboLinetype.Text = "Continuous"

      '####################################################
      ' fill design types
      m_frmLegPos.cboDisplayType.DataSource = New BindingSource(m_dicDesignTypes, Nothing)
      m_frmLegPos.cboDisplayType.DisplayMember = "Value"
      m_frmLegPos.cboDisplayType.ValueMember = "Key"
      ' This default decides which controls ShowSubOptions makes visible first.
      m_frmLegPos.cboDisplayType.SelectedValue = 17

      ' display the properties of the display type
      Me.ShowSubOptions()

      ' These overwrite the positions ShowSubOptions has just set for value 17. A later call to
      ' ShowSubOptions moves them back to 99, 116, 143 and 160.
      m_frmLegPos.lblLinetype.Top = 103
      m_frmLegPos.cboLinetype.Top = 120
      m_frmLegPos.lblLineWidth.Top = 149
      m_frmLegPos.txtLineWidth.Top = 166

    Catch ex As Exception

      bError = True
      MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)

    End Try

    Return bError

  End Function

  ''' <summary>
  ''' Adds the the display type into the dictionaries
  ''' </summary>
  ''' <param name="dplTp">DisplayType </param>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  Private Function AddDisplayItemIntoCbo(dplTp As EntityProperties.DisplayType) As Boolean

    ' The enum value selects two resource ids from the "dtp" table. For a value of 17 these are
    ' 2017 (setup text) and 3017 (combo text).
    Dim lResId As Integer = dplTp
    Dim dplItm As String = m_resMan.GetResStringValue(lResId + 2000, "dtp")

    If dplItm <> String.Empty Then

      Dim dplTp1 As String = m_resMan.GetResStringValue(lResId + 3000, "dtp")

      ' Both texts must exist, or the type is left out of both dictionaries. This keeps their key
      ' sets equal, so the lookup in InsertLegPositionItem finds every type the combo offers.
      ' Adding the same type twice throws on the duplicate key.
      If dplTp1 <> String.Empty Then

        m_dicDesignTpItms.Add(lResId, dplItm)
        m_dicDesignTypes.Add(lResId, dplTp1)

      End If

     
    End If

    Return False

  End Function

  ''' <summary>
  ''' Shows the sub options of the display type on the form
  ''' </summary>
  ''' <returns>boolean bError true if an error occurred otherwise false</returns>
  Public Function ShowSubOptions() As Boolean

    ' hide all label and texts
    ' #########################################
    ' hide
    m_frmLegPos.chkMText.Visible = False
    m_frmLegPos.lblAlignment.Visible = False
    m_frmLegPos.lblTxtPos.Visible = False
    m_frmLegPos.cboAlignment.Visible = False
    m_frmLegPos.lblHeight.Visible = False
    m_frmLegPos.txtHeight.Visible = False
    m_frmLegPos.lblWidth.Visible = False
    m_frmLegPos.txtWidth.Visible = False
    m_frmLegPos.lblLinetype.Visible = False
    m_frmLegPos.cboLinetype.Visible = False
    m_frmLegPos.lblLineWidth.Visible = False
    m_frmLegPos.txtLineWidth.Visible = False
    m_frmLegPos.lblStyle.Visible = False
    m_frmLegPos.cboStyle.Visible = False


    ' Any value other than 17 and 15 gets the text controls. The Mtext box is checked only for 5.
    If m_frmLegPos.cboDisplayType.SelectedValue = 17 Then
      ' Line 
      ' #################################################
      m_frmLegPos.lblLinetype.Visible = True
      m_frmLegPos.cboLinetype.Visible = True
      m_frmLegPos.lblLineWidth.Visible = True
      m_frmLegPos.txtLineWidth.Visible = True

      m_frmLegPos.lblLinetype.Top = 99
      m_frmLegPos.cboLinetype.Top = 116
      m_frmLegPos.lblLineWidth.Top = 143
      m_frmLegPos.txtLineWidth.Top = 160


    ElseIf m_frmLegPos.cboDisplayType.SelectedValue = 15 Then
      ' Figure
      ' #################################################
      m_frmLegPos.lblAlignment.Visible = True
      m_frmLegPos.cboAlignment.Visible = True

      m_frmLegPos.lblAlignment.Top = 103
      m_frmLegPos.cboAlignment.Top = 120

      ' Fill values
      '#####################################
      m_frmLegPos.cboAlignment.SelectedValue = 10


    Else
      ' Standard / TEXT
      ' #################################################
      If m_frmLegPos.cboDisplayType.SelectedValue = 5 Then

        m_frmLegPos.chkMText.Checked = True

      Else

        m_frmLegPos.chkMText.Checked = False

      End If

      m_frmLegPos.lblStyle.Visible = True
      m_frmLegPos.cboStyle.Visible = True

      m_frmLegPos.lblStyle.Top = 103
      m_frmLegPos.cboStyle.Top = 120

      ' Fill values
      '#####################################
      m_frmLegPos.lblTxtPos.Visible = True
      ' The alignment combo doubles as the text position choice and is moved below the style
      ' combo.
      m_frmLegPos.cboAlignment.Visible = True


      m_frmLegPos.lblTxtPos.Top = 149
      m_frmLegPos.cboAlignment.Top = 166

      ' show controls
      m_frmLegPos.chkMText.Visible = True
      m_frmLegPos.lblHeight.Visible = True
      m_frmLegPos.txtHeight.Visible = True

      ' Checked has already been set above for this display type, so the width fields show only
      ' for Mtext.
      If m_frmLegPos.chkMText.Checked Then

        m_frmLegPos.lblWidth.Visible = True
        m_frmLegPos.txtWidth.Visible = True
      End If

      m_frmLegPos.chkMText.Top = 212
      m_frmLegPos.lblHeight.Top = 195
      m_frmLegPos.txtHeight.Top = 212
      m_frmLegPos.lblWidth.Top = 195
      m_frmLegPos.txtWidth.Top = 212

      ' Fill controls
      m_frmLegPos.cboAlignment.SelectedValue = 12
    End If

    Return False

  End Function

  ''' <summary>
  ''' Inserts defined config data items into DWG
  ''' </summary>
  ''' <returns>boolean true if failed</returns>
  Public Function InsertLegPositionItem() As Boolean

    Dim bError As Boolean = False

    Try
      Dim intFiguresTp As Integer = EntityProperties.DisplayType.Figure
      Dim intRectangleTp As Integer = EntityProperties.DisplayType.ItemLimits
      Dim extPnt As CKoordinate = Nothing
      ' The rectangle always has its first corner at the origin. Only the opposite corner is
      ' picked, and the same start point is used when the frame is created below.
      Dim startPnt As New CKoordinate(0, 0, 0)
      ' Throws KeyNotFoundException if the selected value is not in the dictionary. The outer
      ' Catch reports it.
      Dim strSetupTp As String = m_dicDesignTpItms(m_frmLegPos.cboDisplayType.SelectedValue)
      Dim strAttrbName As String = String.Empty
      Dim bCancelInsertation As Boolean = False
      Dim dicHnd As Dictionary(Of String, String) = Nothing

      ' Get the attrbName to check
      If m_frmLegPos.cboDisplayType.SelectedValue = intFiguresTp Then

        dicHnd = basMain.AcadObj.AppBlockReferencesHandles()

      ElseIf m_frmLegPos.cboDisplayType.SelectedValue = intRectangleTp Then

        dicHnd = basMain.AcadObj.AppObjectHandles(CXData.EEDType.Standard)

      Else

        ' Drops the first and last character of the setup text to get the attribute name; a
        ' 7-character value gives the 5 characters in between. A value shorter than 2 characters
        ' throws, which the Catch below reports.
        strAttrbName = strSetupTp.Substring(1, strSetupTp.Length - 2)

        Dim dicHndAll As Dictionary(Of String, String) = basMain.AcadObj.AttributeHandles(True)

        dicHnd = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        For Each kvp As KeyValuePair(Of String, String) In dicHndAll

          ' Both sides are lowercased, so attribute names match regardless of case. Only the
          ' handle keys are used later, for deletion.
          If kvp.Value.ToLower = strAttrbName.ToLower Then

            dicHnd.Add(kvp.Key, kvp.Key)

          End If

        Next

      End If

      'delete the existing object
      If Not IsNothing(dicHnd) AndAlso dicHnd.Count = 0 Then dicHnd = Nothing

      ' An empty handle set was turned into Nothing just above, so this branch runs only when
      ' items of the chosen type already exist in the drawing.
      If Not IsNothing(dicHnd) Then


        ' msg box the existing description
        Dim extMsgBox As New ExtendedMessageBox(m_resMan.StrResManager)
        Dim resIDs As New List(Of String)

        resIDs.Add("3801")
        resIDs.Add("3802")

        Dim addVals As New List(Of String)

        addVals.Add(m_frmLegPos.cboDisplayType.Text)

        ' Existing items are replaced only on Yes. No cancels the whole insertion.
        If extMsgBox.MsgBox("3800", resIDs, addVals, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

          If m_frmLegPos.cboDisplayType.SelectedValue = intRectangleTp Then

            ' Get the second Point
            extPnt = basMain.AcadObj.GetSecondCornerPoint(startPnt, m_resMan.GetResStringValue(3602) & " ")

          Else

            ' Point for the text
            extPnt = basMain.AcadObj.GetPoint(m_resMan.GetResStringValue(3601) & " ")

          End If

          ' A cancelled pick returns Nothing. Deletion happens only after a point is picked, so
          ' cancelling here leaves the existing items in place.
          If IsNothing(extPnt) Then

            bCancelInsertation = True

          Else

            ' delete all the existing
            basMain.AcadObj.DeleteObjectsByRefs(dicHnd.Keys.ToList)

          End If
        Else

          ' operation will be canceled
          bCancelInsertation = True

        End If

      Else
        If m_frmLegPos.cboDisplayType.SelectedValue = intRectangleTp Then

          ' Get the second Point
          extPnt = basMain.AcadObj.GetSecondCornerPoint(startPnt, m_resMan.GetResStringValue(3602) & " ")

        Else

          ' Point for the text
          extPnt = basMain.AcadObj.GetPoint(m_resMan.GetResStringValue(3601) & " ")

        End If

        If IsNothing(extPnt) Then

          bCancelInsertation = True

        End If

      End If

      If Not bCancelInsertation Then

        If m_frmLegPos.cboDisplayType.SelectedValue = intFiguresTp Then

          ' Figures
          ' ########################################################
          Dim setupVal As Integer = m_frmLegPos.cboAlignment.SelectedValue
          Dim strFigName As String = String.Empty

          ' Values outside 6 to 14 leave the name empty, so nothing is inserted and no message is
          ' shown.
          Select Case setupVal

            Case 6
              strFigName = "PM_Figure_TL.dwg"
            Case 7
              strFigName = "PM_Figure_TC.dwg"
            Case 8
              strFigName = "PM_Figure_TR.dwg"
            Case 9
              strFigName = "PM_Figure_ML.dwg"
            Case 10
              strFigName = "PM_Figure_MC.dwg"
            Case 11
              strFigName = "PM_Figure_MR.dwg"
            Case 12
              strFigName = "PM_Figure_BL.dwg"
            Case 13
              strFigName = "PM_Figure_BC.dwg"
            Case 14
              strFigName = "PM_Figure_BR.dwg"

          End Select

          If strFigName <> String.Empty Then

            ' determine the path from application dlls
            strFigName = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly.Location), "Support", "Figures", strFigName)

            If File.Exists(strFigName) Then

              basMain.AcadObj.AddTemplateBlock(strFigName, extPnt.Point, m_frmLegPos.cboLayer.Text)

            Else

              ' the file not exists, MsgBox "File does not exist: {0}" => Text id: 5120
              ' ##############################################################################
              Dim resIDs As New List(Of String)

              resIDs.Add(strFigName)

              ' The message shows the full resolved path.
              Msg.MsgBox(Msg.MessageType.Error, "5120", resIDs)

            End If

          End If

        ElseIf m_frmLegPos.cboDisplayType.SelectedValue = intRectangleTp Then

          ' Rectangle
          ' ########################################################
          Dim newRec As New CKoordinaten(startPnt, extPnt)

          basMain.AcadObj.AddTemplateCorner(newRec, m_frmLegPos.cboLayer.Text, m_frmLegPos.cboLinetype.Text, m_frmLegPos.txtLineWidth.DoubleValue)

        Else

          ' Text and Mtext
          ' ########################################################
          Dim dbTxtHeight As Double = m_frmLegPos.txtHeight.DoubleValue
          ' strAttrbName is filled only in the text branch of the handle lookup. That branch uses
          ' the same test as this one.
          Dim strInsert As String = m_frmLegPos.cboDisplayType.Text

          If m_frmLegPos.chkMText.Checked Then

            Dim dbMTextWidth As Double = m_frmLegPos.txtWidth.DoubleValue

            basMain.AcadObj.AddTemplateAttribute(strAttrbName,
                                                  strInsert,
                                                  dbTxtHeight,
                                                  dbMTextWidth,
                                                  extPnt,
                                                  m_frmLegPos.cboLayer.Text,
                                                  m_frmLegPos.cboStyle.Text,
                                                  CInt(m_frmLegPos.cboAlignment.SelectedValue))
          Else

            basMain.AcadObj.AddTemplateAttribute(strAttrbName,
                                                  strInsert,
                                                  dbTxtHeight,
                                                  extPnt,
                                                  m_frmLegPos.cboLayer.Text,
                                                  m_frmLegPos.cboStyle.Text,
                                                  CInt(m_frmLegPos.cboAlignment.SelectedValue))
          End If

        End If

      End If

    Catch ex As Exception

      bError = True
      MsgBox(ex.Message, MsgBoxStyle.Critical, AppTitle)

    End Try

    Return bError

  End Function

#End Region

End Class
