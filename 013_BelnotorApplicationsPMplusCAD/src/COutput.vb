' Plots a list of layouts with a given number of copies. PlotLayouts switches to paper space and
' falls back to the active layout when no list was given. It copies the names into the array that
' the plot API takes and passes that array to StartPlotByLayouts, which runs one batch plot. A
' special case covers several copies of a single layout with summation on. It reads the stamp
' attribute AUSFERTIGUNG and then either asks the user or plots the copies one at a time, writing
' a running number into that attribute before each plot.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Belnotor.Applications.PMplus.Common
Imports System.Array
Imports System.Windows.Forms

Public Class COutput

#Region "Member"

  Private m_copies As Integer
  Private m_layoutList As List(Of String)
  Private m_summation As Boolean = False
  Private m_addedLayouts As String()

#End Region

#Region "New"

  Public Sub New(ByVal layoutNames As List(Of String), _
                  ByVal copies As Integer, _
                  ByVal summation As Boolean)
    Try
      m_layoutList = layoutNames
      m_copies = copies
      m_summation = summation
    Catch ex As Exception
      m_copies = 1
    End Try
  End Sub

#End Region

#Region "Plotting"

  ''' <summary>
  ''' Copies m_layoutList into m_addedLayouts, sized to the list's count; an empty list gives an
  ''' empty array. Errors jump to the end of the method, and the result is always False.
  ''' </summary>
  Private Function AddLayoutInList() As Boolean
    'routine copys the selected layoutnames in the plotlist
    On Error GoTo ErrHandler
    Dim i As Integer
    Dim sLayoutNameNew As String
    Dim numLayouts As Integer
    numLayouts = m_layoutList.Count - 1
    ReDim Preserve m_addedLayouts(numLayouts)

    i = 0
    For Each sLayoutNameNew In m_layoutList
      m_addedLayouts(i) = sLayoutNameNew
      i = i + 1
    Next
ErrHandler:
  End Function

  Public Function PlotLayouts() As Boolean
    Dim failed As Boolean = False
    Try
      If basMain.AcadDoc.ActiveSpace = AcActiveSpace.acModelSpace Then
        basMain.AcadDoc.ActiveSpace = AcActiveSpace.acPaperSpace
      End If

      If m_layoutList Is Nothing Then
        m_layoutList = New List(Of String)
        m_layoutList.Add(basCommon.VbGetActiveLayout(String.Empty))
      End If
      failed = AddLayoutInList()
      Dim cad_layouts As Object = m_addedLayouts

      '13.10.2011 PLUS-2536
      '14.09.12 PLUS-3424
      'Überprüfung legt nahe, dass die Ansicht ein Stempel hat, dessen Attribut AUSFERTIGUNG gefüllt ist.
      If m_summation And m_copies > 1 And m_layoutList.Count = 1 Then
        Dim exception As Boolean = False
        Dim strAusf As String = String.Empty
        Dim stmpBlock As CBlock = Nothing

        Dim layout As AcadLayout = basCommon.VbGetLayoutByName(m_layoutList(0))
        If layout IsNot Nothing Then
          Dim layObj As New CLayout(layout)
          If layObj.Stempel IsNot Nothing Then
            stmpBlock = layObj.Stempel
            stmpBlock.ChangeAttributeValueByName("AUSFERTIGUNG", False, strAusf, exception)
          End If
        End If
        ' exception stays False when the layout or its stamp is not found, and that case takes the
        ' question path.
        If Not exception Then
          'Drucke Exemplarsumme.
          '
          Msg.LanguageKey = basMain.Config.Language
          ' Plotting happens here only when the answer is not Yes.
          If Msg.MsgBox(Msg.MessageType.Question, "5152", Nothing) <> Windows.Forms.DialogResult.Yes Then
            failed = StartPlotByLayouts(cad_layouts, True)
          End If
        Else
          'Alle Exemplare fortlaufend drucken.
          '
          Dim copyCounter As Integer = m_copies
          ' m_copies is set to 1, so each pass plots one sheet. Numbering continues from the stamp
          ' value, and 0 is treated as 1. Example: a value of "3" with 2 copies writes 3, then 4.
          m_copies = 1
          Dim alreadyPrinted As Integer = Utils.GetIntValueByString(strAusf)
          If alreadyPrinted = 0 Then alreadyPrinted = 1

          For copy As Integer = 1 To copyCounter
            Dim newAusf As String = Convert.ToString(copy + alreadyPrinted - 1)
            stmpBlock.ChangeAttributeValueByName("AUSFERTIGUNG", True, newAusf, exception)
            ' Only the final pass shows the completion message.
            If copy = copyCounter Then
              failed = StartPlotByLayouts(cad_layouts, True)
            Else
              failed = StartPlotByLayouts(cad_layouts, False)
            End If
          Next
        End If
      Else
        'Drucke Pläne wie erwartet.
        '
        failed = StartPlotByLayouts(cad_layouts, True)
      End If
      '13.10.2011 PLUS-2536 Ende
    Catch ex As Exception
      failed = True
    End Try
    Return failed
  End Function

  ''' <summary>
  ''' Batch mode is sized from m_layoutList, while LayoutList supplies the names to plot. m_copies
  ''' sets the copy count. If BatchPlotProgress is set after plotting, the user is asked and Yes
  ''' turns it off. Otherwise message 5151 appears only when retMessage is True.
  ''' </summary>
  Private Function StartPlotByLayouts(ByVal LayoutList As Object, _
                                      ByVal retMessage As Boolean) As Boolean
    Dim failed As Boolean
    Try
      Dim acPlt As AcadPlot = basMain.AcadDoc.Plot
      acPlt.QuietErrorMode = False
      acPlt.NumberOfCopies = m_copies
      acPlt.StartBatchMode(m_layoutList.Count)
      acPlt.SetLayoutsToPlot(LayoutList)
      acPlt.PlotToDevice()
      Msg.LanguageKey = basMain.Config.Language
      If acPlt.BatchPlotProgress Then
        If Msg.MsgBox(Msg.MessageType.Question, "5150", Nothing) = DialogResult.Yes Then acPlt.BatchPlotProgress = False
      Else
        If retMessage Then Msg.MsgBox(Msg.MessageType.Info, 5151)
      End If

    Catch ex As Exception
      failed = True
    End Try
    Return failed
  End Function

#End Region


End Class
