' Drives a dialog that places coordinate symbols on a regular grid, or coordinate texts at
' selected objects, through AcadObj.Drawing. The constructor creates the form, and OpenForm shows
' it modally. The dialog closes in one of two ways. Either the work runs while the dialog is open
' and the method closes it afterwards, or CloseAction and the prompt texts are set and the dialog
' closes so the caller can act on them. Tab 0 of tabCoordinates builds the grid in
' CreateCoordSymbs, while tab 1 sets CloseAction to symbols and closes, after which
' CreateCoordTextsByList works through SelectedObjs. Both Create methods lock the dialog, show
' progress, honour a cancel through a message filter and report counts through m_msgObj, which
' only OpenForm creates.
Option Explicit On
Option Strict Off

Imports Belnotor.Applications.PMplus.Common


''' <summary>
''' Controller for frmKoordinatenModel; its fields outlive the form's closing, so CloseAction,
''' SelectedObjs and the prompts can still be read afterwards.
''' </summary>
Public Class CfrmKoordinatenModel

#Region "Deklarationen"

	'#################################################################################################
	'#   Kapselung der Useroberfläche
	'#################################################################################################
	Private mfrmKoordinatenModel As frmKoordinatenModel
	''' <summary>
	''' Created in OpenForm, not in the constructor; every result, warning and error message of the
	''' Create methods goes through it.
	''' </summary>
	Private m_msgObj As Controls.ExtendedMessageBox

	'#################################################################################################
	'#   Nach Programmausstieg zur Verfügung stehende Objekte (Eigenschaften)
	'#################################################################################################
	Private m_selectedObjs As List(Of String) = Nothing
	
	''' <summary>
	''' Label texts copied by SelectPointsByCorner just before the form closes, so they stay
	''' readable through PromptFirst and PromptSecond once the form is gone.
	''' </summary>
	Private m_promptFirst As String = String.Empty
	Private m_promptSecond As String = String.Empty
	
    ''' <summary>
    ''' Starts as none and is set only by SelectPointsByCorner (corner) and CreateCoords (symbols);
    ''' nothing in this class resets it later, so a reused instance keeps the last value unless the
    ''' caller writes CloseAction.
    ''' </summary>
    Private m_closeAction As ObjectAction = ObjectAction.none
    Public Enum ObjectAction
        none = 0
        corner = 1
        symbols = 2
    End Enum

#End Region

#Region "Eigenschaften"

	Public Property CloseAction() As ObjectAction
		Get
			Return m_closeAction
		End Get
		Set(ByVal Value As ObjectAction)
			m_closeAction = Value
		End Set
	End Property

	Public Property SelectedObjs() As List(Of String)
		Get
			Return m_selectedObjs
		End Get
		Set(ByVal value As List(Of String))
			m_selectedObjs = value
		End Set
	End Property

	Public ReadOnly Property PromptFirst() As String
		Get
			Return m_promptFirst
		End Get
	End Property

	Public ReadOnly Property PromptSecond() As String
		Get
			Return m_promptSecond
		End Get
	End Property

#End Region

#Region "Konstruktoren, Dekonstruktoren"

	Public Sub New()
		
		MyBase.New
		
		' If creating the form fails, only a message is shown and mfrmKoordinatenModel stays
		' Nothing.
		On Error GoTo ErrorHandler
		
		m_closeAction = ObjectAction.none
		
        mfrmKoordinatenModel = New frmKoordinatenModel()
		' Gives the form a reference back to this object.
		mfrmKoordinatenModel.m_cfrmKoordinatenModel = Me
		Exit Sub
		
ErrorHandler: 
		MsgBox("Formular konnte nicht initialisiert werden!", MsgBoxStyle.Critical, AppTitle)
		
	End Sub
	
#End Region

#Region "Änderungs- oder Eingabe-Events"

	Public Function OpenForm() As Boolean
        On Error GoTo ErrorHandler
		
		' Message texts come from a resource manager for the configured language; because m_msgObj
		' is built only here, the Create methods depend on OpenForm having run.
		Dim objResourceLang As Common.Resource = New Common.Resource(Config.Language)
        m_msgObj = New Controls.ExtendedMessageBox(objResourceLang.StrResManager)

        ' Blocks until the form closes, whether through the user, CloseForm, SelectPointsByCorner,
        ' CreateCoords or the end of a Create method; the result is the default False unless the
        ' handler runs.
        mfrmKoordinatenModel.ShowDialog()

        Exit Function

ErrorHandler:
        MsgBox("Fehler beim Öffnen des Formulars!", MsgBoxStyle.Critical, AppTitle)

    End Function

    Public Function CloseForm() As Boolean
        On Error GoTo ErrorHandler

        mfrmKoordinatenModel.Close()

        Exit Function

ErrorHandler:
        MsgBox("Fehler beim Schießen des Formulars!", MsgBoxStyle.Critical, AppTitle)

    End Function

    Public Function ShowHLP() As Boolean

        ' Help topic key for this dialog.
        Dim strHelpKey As String = "PMplus_6"
        ShowHelp(strHelpKey)

    End Function

    ''' <summary>
    ''' Records corner mode and both prompt labels, then closes the form so the points can be picked
    ''' outside the modal dialog. Like the other Select and Set methods, it returns True only when
    ''' an exception was caught, otherwise the default False.
    ''' </summary>
    Public Function SelectPointsByCorner() As Boolean

        Try
            m_closeAction = ObjectAction.corner
            m_promptFirst = mfrmKoordinatenModel.lblFirstPnt.Text
            m_promptSecond = mfrmKoordinatenModel.lblSecondPnt.Text
            mfrmKoordinatenModel.Close()
        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Expects at least six strings read as two groups of three: items 0 and 1 fill the first
    ''' point, items 3 and 4 the second, and items 2 and 5 are not used. A Nothing or shorter list
    ''' leaves the text boxes unchanged.
    ''' </summary>
    Public Function SetPointsByCorner(ByVal pnts As List(Of String)) As Boolean

        Try
            If (Not pnts Is Nothing) AndAlso pnts.Count > 5 Then
                mfrmKoordinatenModel.txtEP1X.Text = pnts.Item(0)
                mfrmKoordinatenModel.txtEP1Y.Text = pnts.Item(1)
                mfrmKoordinatenModel.txtEP2X.Text = pnts.Item(3)
                mfrmKoordinatenModel.txtEP2Y.Text = pnts.Item(4)
            End If
        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Same layout and length check as SetPointsByCorner, with the strings taken from the current
    ''' view extents.
    ''' </summary>
    Public Function SetPointsByViewInformation() As Boolean

        Try
            Dim rect As List(Of String) = AcadObj.GetViewExtentsAsStrings()
            If (Not rect Is Nothing) AndAlso rect.Count > 5 Then
                mfrmKoordinatenModel.txtEP1X.Text = rect.Item(0)
                mfrmKoordinatenModel.txtEP1Y.Text = rect.Item(1)
                mfrmKoordinatenModel.txtEP2X.Text = rect.Item(3)
                mfrmKoordinatenModel.txtEP2Y.Text = rect.Item(4)
            End If
        Catch ex As Exception
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Same as SetPointsByViewInformation, but with the drawing extents.
    ''' </summary>
    Public Function SetPointsByExtents() As Boolean

        Try
            Dim rect As List(Of String) = AcadObj.GetDocExtentsAsStrings()
            If (Not rect Is Nothing) AndAlso rect.Count > 5 Then
                mfrmKoordinatenModel.txtEP1X.Text = rect.Item(0)
                mfrmKoordinatenModel.txtEP1Y.Text = rect.Item(1)
                mfrmKoordinatenModel.txtEP2X.Text = rect.Item(3)
                mfrmKoordinatenModel.txtEP2Y.Text = rect.Item(4)
            End If
        Catch ex As Exception
            Return True
        End Try

    End Function

#End Region

#Region "Standard-Events"

	''' <summary>
	''' Tab 0 draws the grid at once. Any other tab only records symbols as the close action and
	''' closes, so objects can be selected and CreateCoordTextsByList can do the work later; that
	''' branch returns the default False.
	''' </summary>
	Public Function CreateCoords() As Boolean
		If mfrmKoordinatenModel.tabCoordinates.SelectedIndex = 0 Then
			Return CreateCoordSymbs()
		Else
            'Objekte einlesen
			m_closeAction = ObjectAction.symbols
			
			mfrmKoordinatenModel.Close()
		End If
	End Function
	
	''' <summary>
	''' Outside tab 1, OK is always enabled. On tab 1 it is enabled only if at least one of the
	''' eight position boxes is checked; CreateCoordTextsByList derives the text positions from
	''' these boxes.
	''' </summary>
	Public Function EnabledOkButton() As Boolean
		
		mfrmKoordinatenModel.cmdOK.Enabled = True
		
		If mfrmKoordinatenModel.tabCoordinates.SelectedIndex = 1 Then
			
			'Button ausschalten
			Dim blnEnabled As Boolean = False

            If mfrmKoordinatenModel.chkRWRO.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkRWRU.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkRWLO.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkRWLU.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkHWRO.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkHWRU.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkHWLO.Checked Then blnEnabled = True
            If mfrmKoordinatenModel.chkHWLU.Checked Then blnEnabled = True

            'Button ausschalten
            mfrmKoordinatenModel.cmdOK.Enabled = blnEnabled
			
		End If
		
	End Function
	
	Public Function CreateCoordTextsByList() As Boolean
		
		' True means nothing to do: with a Nothing or empty selection no text is placed and the
		' form stays open, but the selection and AcadObj.Drawing are still cleared at the end.
		Dim blnContinue As Boolean = True
		
		
		If (Not m_selectedObjs Is Nothing) AndAlso m_selectedObjs.Count > 0 Then
			blnContinue = False
		End If
		
		If Not blnContinue Then
			
			Try
				
				AcadObj.SetActiveSpace(True)
				
				'Form sperren, Fortschrittsbalken einblenden
				mfrmKoordinatenModel.cmdCancel.Enabled = False
				mfrmKoordinatenModel.cmdOptionen.Enabled = False
				mfrmKoordinatenModel.cmdHelp.Enabled = False
				mfrmKoordinatenModel.cmdOK.Enabled = False
				mfrmKoordinatenModel.tabCoordinates.Enabled = False
				mfrmKoordinatenModel.optSymbol.Enabled = False
				mfrmKoordinatenModel.ControlBox = False
                mfrmKoordinatenModel.prgDrawing.Visible = True
                mfrmKoordinatenModel.prgDrawing.Value = 0
				
				'Eingabe der WKS-Größe
				Dim blnSizeByKoordAngle As Boolean = mfrmKoordinatenModel.chkRwAngle.Checked
				' -1 is passed on when no box of the group is checked. Otherwise the first checked
				' box in the order RO, RU, LU, LO wins and gives 0 to 3; with chkRWLU and chkRWRO
				' both checked, X becomes 0.
				Dim intXlocation As Short = -1
				Dim intYlocation As Short = -1
				
                If mfrmKoordinatenModel.chkRWRO.Checked Then
                    intXlocation = 0
                ElseIf mfrmKoordinatenModel.chkRWRU.Checked Then
                    intXlocation = 1
                ElseIf mfrmKoordinatenModel.chkRWLU.Checked Then
                    intXlocation = 2
                ElseIf mfrmKoordinatenModel.chkRWLO.Checked Then
                    intXlocation = 3
                End If

                If mfrmKoordinatenModel.chkHWRO.Checked Then
                    intYlocation = 0
                ElseIf mfrmKoordinatenModel.chkHWRU.Checked Then
                    intYlocation = 1
                ElseIf mfrmKoordinatenModel.chkHWLU.Checked Then
                    intYlocation = 2
                ElseIf mfrmKoordinatenModel.chkHWLO.Checked Then
                    intYlocation = 3
                End If

				'*** Abbruch durch Benutzer
				Dim objMyFilter As Common.MyMessageFilter = New Common.MyMessageFilter(Config.Language)
				' The filter sets bCanceled when the user aborts; DoEvents in the loop lets those
				' messages arrive while the dialog is locked.
				Application.AddMessageFilter(objMyFilter)
				
				Dim Counter As Integer = 0
                Dim intCreated_South As Long = 0
                Dim intCreated_East As Long = 0

                For Each strObjItem As String In m_selectedObjs

                    Application.DoEvents()

                    ' After a cancel the loop still runs to the end but skips every remaining
                    ' item, so the progress bar stays where the cancel happened.
                    If Not objMyFilter.bCanceled Then

                        '*** Information ob Symbol erzeugt oder nicht,
                        '    bereits in InsertKoordKoords durch grafische Darstellung ersichtlich
                        Dim sngCoordTextPrimary As Short = 0
                        ' Read after InsertKoordTexte: each object adds up to two to the totals,
                        ' one per text. Result 1 counts into intCreated_South, 2 into
                        ' intCreated_East, and any other value into neither.
                        Dim sngCoordTextSecondary As Short = 0

                        '*** Punkt, für den der Text erzeugt werden soll
                        AcadObj.Drawing.InsertKoordTexte(strObjItem, intXlocation, intYlocation, blnSizeByKoordAngle, sngCoordTextPrimary, sngCoordTextSecondary)

                        '*** Statistik
                        Select Case sngCoordTextPrimary
                            Case 1 '*** Text primär erzeugt
                                intCreated_South = intCreated_South + 1
                            Case 2 '*** Text primär bereits vorhanden
                                intCreated_East = intCreated_East + 1
                        End Select

                        Select Case sngCoordTextSecondary
                            Case 1 '*** Text sekundär erzeugt
                                intCreated_South = intCreated_South + 1
                            Case 2 '*** Text sekundär bereits vorhanden
                                intCreated_East = intCreated_East + 1
                        End Select

                        Counter = Counter + 1
                        ' Integer / Integer yields a Double here, so the percentage is fractional
                        ' before Convert.ToInt32 rounds it; item 1 of 3 gives 33.33 and shows 33,
                        ' and the last item gives exactly 100.
                        Dim intProgress As Integer = Convert.ToInt32(Counter / m_selectedObjs.Count * 100)
                        If intProgress > 100 Then intProgress = 100
                        mfrmKoordinatenModel.prgDrawing.Value = intProgress
                        mfrmKoordinatenModel.prgDrawing.Update()

                    End If

                Next
                Application.RemoveMessageFilter(objMyFilter)
				
                ' Cleared before the result message, so a later call starts without the old
                ' selection.
                m_selectedObjs = Nothing
				
				'*** Ergebnis anzeigen
                If intCreated_South > 0 Or intCreated_East > 0 Then
                    ' Message 6564 gets both counts as replacements and 6565 only the first; with
                    ' both counts zero, warning 6566 is shown without replacements. ReplaceList is
                    ' reset afterwards so the values do not carry into a later message.
                    Dim colReplace As List(Of String) = New List(Of String)
                    colReplace.Add(intCreated_South.ToString())
                    If intCreated_East > 0 Then
                        colReplace.Add(intCreated_East.ToString())
                        m_msgObj.ReplaceList = colReplace
                        m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Info, 6564)
                    Else
                        m_msgObj.ReplaceList = colReplace
                        m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Info, 6565)
                    End If
                    m_msgObj.ReplaceList = Nothing
                Else
                    m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Warning, 6566)
                End If
				
				blnContinue = True
				mfrmKoordinatenModel.Close()
				
			Catch ex As Exception
				m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Error, 6563)
				' As after the symbols (6557): the locked dialog closes and the drawing is released below.
				CreateCoordTextsByList = True
				mfrmKoordinatenModel.Close()
			End Try
			
		End If
		
		' Runs on every path, including the empty-selection one, so the next run needs a new
		' selection and a newly set AcadObj.Drawing.
		m_selectedObjs = Nothing
		AcadObj.Drawing = Nothing
		
	End Function
	
	''' <summary>
	''' blnContinue True means the range was rejected: the warning is shown, and the form stays open
	''' and unlocked with the drawing kept so the values can be corrected. Every other path,
	''' including an exception, releases AcadObj.Drawing and closes the form.
	''' </summary>
	Public Function CreateCoordSymbs() As Boolean

		Dim dblStartX As Double = 0
        Dim dblStartY As Double = 0
        Dim dblEndX As Double = 0
        Dim dblEndY As Double = 0
        Dim dblMaphDist As Double = 0
        Dim blnContinue As Boolean = False

        Try

            AcadObj.SetActiveSpace(True)

            ' With Option Strict Off the text converts implicitly; a non-numeric entry throws and
            ' ends in the Catch with message 6557.
            dblStartX = mfrmKoordinatenModel.txtEP1X.Text
            dblStartY = mfrmKoordinatenModel.txtEP1Y.Text
            dblEndX = mfrmKoordinatenModel.txtEP2X.Text
            dblEndY = mfrmKoordinatenModel.txtEP2Y.Text
            dblMaphDist = mfrmKoordinatenModel.cboDistance.Text


            '*** Startwert - Sonderfall

            If dblStartX > dblEndX Then

                ' Re-reads the boxes in swapped order, so on each axis start is the smaller value;
                ' EP1X 500 and EP2X 200 give start 200 and end 500.
                dblStartX = mfrmKoordinatenModel.txtEP2X.Text
                dblEndX = mfrmKoordinatenModel.txtEP1X.Text

            End If

            If dblStartY > dblEndY Then

                dblStartY = mfrmKoordinatenModel.txtEP2Y.Text
                dblEndY = mfrmKoordinatenModel.txtEP1Y.Text

            End If

            If Not mfrmKoordinatenModel.chkStartPoint.Checked Then

                ' Unless chkStartPoint is checked, the start is passed through Utils.GetRoundValue
                ' together with the grid distance.
                dblStartX = Utils.GetRoundValue(dblStartX, dblMaphDist)
                dblStartY = Utils.GetRoundValue(dblStartY, dblMaphDist)

            End If

            If mfrmKoordinatenModel.chkMapBorder.Checked Then
                ' With the map border, InsertKoordCoorner also receives the distance, and the end
                ' is pulled in by one step; X from 0 to 300 with step 100 then yields 0, 100, 200.
                dblEndX = dblEndX - dblMaphDist
                dblEndY = dblEndY - dblMaphDist
            End If

            '*** Prüfen, ob Sinn der Sache noch so logisch ausfaällt
            If dblStartX > dblEndX Or dblStartY > dblEndY Then
                ' True stops the run here rather than continuing it.
                blnContinue = True
                m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.warning, 6556)
            End If

            If Not blnContinue Then
                '*** Dialog für Endbenutzer sperren
                mfrmKoordinatenModel.cmdCancel.Enabled = False
                mfrmKoordinatenModel.cmdOptionen.Enabled = False
                mfrmKoordinatenModel.cmdHelp.Enabled = False
                mfrmKoordinatenModel.cmdOK.Enabled = False
                mfrmKoordinatenModel.tabCoordinates.Enabled = False
                mfrmKoordinatenModel.optText.Enabled = False
                mfrmKoordinatenModel.ControlBox = False
                mfrmKoordinatenModel.prgDrawing.Visible = True
                mfrmKoordinatenModel.prgDrawing.Value = 0

                Dim intCounter As Integer = 0
                Dim dblXTest As Double = dblStartX
                Dim dblYTest As Double = dblStartY
                ' A first pass counts the grid points for the progress bar; X 0 to 200 and Y 0 to
                ' 100 with step 100 give 3 times 2 = 6 points. Both loops use <=, so an end lying
                ' exactly on the grid is included.
                Dim dblCounterAll As Double = 0

                '*** Button wird unendlich langsam wenn er längere Zeit disabled ist,
                '    deshalb in einem Rutsch bestimmen, wieviele Punkte in Frage kommen
                Do While dblXTest <= dblEndX
                    Do While dblYTest <= dblEndY
                        dblCounterAll = dblCounterAll + 1
                        dblYTest = dblYTest + dblMaphDist
                    Loop
                    dblYTest = dblStartY
                    dblXTest = dblXTest + dblMaphDist
                Loop

                '*** Abbruch durch Benutzer
                Dim objMyFilter As Common.MyMessageFilter = New Common.MyMessageFilter(Config.Language)
                Application.AddMessageFilter(objMyFilter)

                ' Back to the start for the drawing pass; the inner Y loop restarts from dblStartY
                ' for every column, exactly as in the counting pass.
                dblXTest = dblStartX
                dblYTest = dblStartY
                Dim dblCounter As Double = 0
                Dim intCreated_South As Long = 0
                Dim intCreated_East As Long = 0

                Do While dblXTest <= dblEndX
                    Do While dblYTest <= dblEndY

                        Application.DoEvents()

                        ' After a cancel the grid is still walked to the end, but nothing is
                        ' inserted and the progress bar stays where it was.
                        If Not objMyFilter.bCanceled Then

                            dblCounter = dblCounter + 1

                            '*** Information ob Symbol erzeugt oder nicht,
                            '    bereits in InsertKoordKoords durch grafische Darstellung ersichtlich
                            Dim sngCoordBlock As Short = 0

                            ' Without the map border, InsertKoordBlock is called with the point
                            ' alone; with it, InsertKoordCoorner also gets the step. The call
                            ' writes sngCoordBlock, where 1 counts into intCreated_South and 2
                            ' into intCreated_East.
                            If Not mfrmKoordinatenModel.chkMapBorder.Checked Then
                                AcadObj.Drawing.InsertKoordBlock(dblXTest, dblYTest, sngCoordBlock)
                            Else
                                AcadObj.Drawing.InsertKoordCoorner(dblXTest, dblYTest, dblMaphDist, sngCoordBlock)
                            End If

                            '*** Statistik
                            If sngCoordBlock = 1 Then
                                intCreated_South = intCreated_South + 1
                            ElseIf sngCoordBlock = 2 Then
                                intCreated_East = intCreated_East + 1
                            End If

                            intCounter = intCounter + 1
                            ' Both passes step identically, so intCounter reaches dblCounterAll on
                            ' the last point and the bar shows 100; the cap keeps the value within
                            ' the bar's range.
                            Dim intProgress As Integer = Convert.ToInt32(intCounter / dblCounterAll * 100)
                            If intProgress > 100 Then intProgress = 100
                            mfrmKoordinatenModel.prgDrawing.Value = intProgress
                            mfrmKoordinatenModel.prgDrawing.Update()

                        End If

                        dblYTest = dblYTest + dblMaphDist
                    Loop
                    dblYTest = dblStartY
                    dblXTest = dblXTest + dblMaphDist
                Loop
                Application.RemoveMessageFilter(objMyFilter)

                '*** Ergebnis anzeigen
                If intCreated_South > 0 Or intCreated_East > 0 Then

                    ' Message 6558 gets both counts and 6559 only the first; with no result,
                    ' warning 6560 is shown. ReplaceList is cleared afterwards so the values do
                    ' not reach later messages.
                    Dim colReplace As List(Of String) = New List(Of String)
                    colReplace.Add(intCreated_South.ToString())

                    If intCreated_East > 0 Then

                        colReplace.Add(intCreated_East.ToString())
                        m_msgObj.ReplaceList = colReplace
                        m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Info, 6558)

                    Else

                        m_msgObj.ReplaceList = colReplace
                        m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Info, 6559)

                    End If

                    m_msgObj.ReplaceList = Nothing

                Else
                    m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Warning, 6560)
                End If

            End If

        Catch ex As Exception
            ' An exception anywhere in the run, such as a non-numeric field, shows 6557; unless
            ' the range had already been rejected, blnContinue is still False, so the form is
            ' closed and the drawing released below.
            m_msgObj.MsgBox(Controls.ExtendedMessageBox.MessageType.Error, 6557)
        End Try

        '*** Angelegte Drawing-Instanz wieder löschen,
        '    geht nicht anders aus VB heraus, da kein Objektspeicher
        If Not blnContinue Then
            AcadObj.Drawing = Nothing
            mfrmKoordinatenModel.Close()
        End If

    End Function

#End Region

#Region "Interne Funktionen und Methoden"

#End Region

End Class
