' Lets the user set up how a map label is built, produces that label, and optionally gathers the
' values for a label attribute. The caller first calls FillCurrentInfos, which shows the current
' settings read by the map tools object for a given map name. ShowMaps picks one of two layouts
' when the form is activated. OK turns the entries into MapName and closes the form. Add builds
' the name plus its attribute values in AttValues and closes. All paths share the single MapTools
' instance, which is reset before each name is built.
Option Strict Off
Option Explicit On
Public Class frmKartenbezeichnung
    Inherits Form

    ''' <summary>
    ''' Holds the label settings. ReadMapInfos fills it, and GenerateMapName resets and refills it.
    ''' </summary>
    Private m_karten As New Common.MapTools
    Private m_mapName As String = String.Empty
    ''' <summary>
    ''' Passed to GetKartenBezeichnung so it knows whether the prefix goes into the name.
    ''' </summary>
    Private m_prefix As Boolean = true
    ''' <summary>
    ''' Stays empty until Add is clicked, so a caller must check for Nothing after the form closes.
    ''' </summary>
    Private m_attValues As List(Of String)
    ''' <summary>
    ''' True shows the direction buttons with Add and Close, and forces the prefix to "MAP". False
    ''' shows the prefix box with OK and Cancel.
    ''' </summary>
    Private m_showMaps As Boolean = true

    Public WriteOnly Property ShowMaps() As Boolean
        Set(ByVal Value As Boolean)
            m_showMaps = Value
        End Set
    End Property

    Public ReadOnly Property MapName() As String
        Get
            Return m_mapName
        End Get
    End Property

    Public Property AttValues() As List(Of String)
        Get
            Return m_attValues
        End Get
        Set(ByVal value As List(Of String))
            m_attValues = value
        End Set
    End Property

    ''' <summary>
    ''' Returns False on success and True if any step throws. The attribute flag decides the form
    ''' height and whether the height, angle and alignment controls are shown.
    ''' </summary>
    Public Function FillCurrentInfos(ByVal currentMapName As String, ByVal attribute As Boolean, ByVal prefix As Boolean) As Boolean
        Dim FillCurrentInfosR As Boolean

        Try

            If attribute = False Then
                Me.Height = 248
            Else
                Me.Height = 281
            End If

            m_prefix = prefix

            txtHoehe.Visible = attribute
            lblHoehe.Visible = attribute
            cboAngle.Visible = attribute
            lblAngle.Visible = attribute
            grpAttProperties.Visible = attribute
            cboAlignment.Visible = attribute
            If attribute = True Then
                txtHoehe.Text = AcadObj.GetTextsize.ToString
                attribute = False

            Else
                attribute = True

            End If

            ' Defaults are written first and then overwritten by the stored values. The text
            ' height keeps the default from the drawing because ReadMapInfos supplies none.
            FillStandardInfos()

            m_karten.ReadMapInfos(currentMapName)

            txtPraefix.Text = m_karten.Prefix
            txtPosition.Text = m_karten.Position.ToString
            txtAnzeige.Text = m_karten.Anzeige.ToString
            txtTeilung.Text = m_karten.Teilung.ToString
            txtZeichen.Text = m_karten.Zeichen
            ' The stored direction, for example "NW", selects the matching radio button.
            SelectMapButton(m_karten.Richtung)

        Catch ex As Exception
            FillCurrentInfosR = True
        End Try

        Return FillCurrentInfosR
    End Function

    ''' <summary>
    ''' Builds the control name from the key. An empty key gives "optMap", the button for no
    ''' direction. Returns True if the lookup or cast fails, and the current selection then stays as
    ''' it is.
    ''' </summary>
    Private Function SelectMapButton(ByVal mapKey As String) As Boolean

        Dim SelectMapButtonR As Boolean

        Try

            CType(fraMaps.Controls.Item("optMap" & mapKey), RadioButton).Checked = True

        Catch ex As Exception
            SelectMapButtonR = True
        End Try

        Return SelectMapButtonR
    End Function

    ''' <summary>
    ''' An entry at or below minValue falls back to stdValue, and text that cannot be parsed gives
    ''' 0. With minValue 0 and stdValue 5, "3" gives 3, "0" gives 5 and "x" gives 0.
    ''' </summary>
    Private Function GetIntValue(ByVal strValue As String, ByVal minValue As Integer, ByVal stdValue As Integer) As Integer
        Dim GetIntValueR As Integer

        Try
            GetIntValueR = Convert.ToInt32(strValue)
            If GetIntValueR <= minValue Then GetIntValueR = stdValue
        Catch ex As Exception
            GetIntValueR = 0
        End Try
        Return GetIntValueR
    End Function

    ''' <summary>
    ''' Resets every entry to defaults: prefix from a resource label, text height from the drawing,
    ''' Position 5, Anzeige 2, Teilung 2, no separator, no direction.
    ''' </summary>
    Private Function FillStandardInfos() As Boolean

        txtPraefix.Text = lblMapPrf.Text
        txtHoehe.Text = AcadObj.GetTextsize
        txtPosition.Text = 5
        txtAnzeige.Text = 2
        txtTeilung.Text = 2
        txtZeichen.Text = ""
        optMap.Checked = True

    End Function

    Private Sub cmdAbbruch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAbbruch.Click, cmdClose.Click
        ' Abbruch des Benutzers -> keine Werte übernehmen
        Me.Close()
    End Sub

    Private Sub cmdHilfe_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHilfe.Click
        ShowHelp(Common.frmPdfViewer.DocItem.mapnames)
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        GenerateMapName()

        Me.Close()
    End Sub

    Private Sub cmdStandard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStandard.Click
        FillStandardInfos()
    End Sub

    ''' <summary>
    ''' Returns True if building the name throws, and False otherwise. A failure leaves m_mapName
    ''' unchanged.
    ''' </summary>
    Private Function GenerateMapName() As Boolean

        Try
            ' Kartenbezeichnung zurücksetzen
            m_karten.SetStandardValues()

            Dim mapDir As String = String.Empty

            ' Without the map buttons the direction stays empty, so a name built from the OK
            ' layout never has a direction suffix.
            If m_showMaps = True Then

                If optMap.Checked Then
                    mapDir = ""
                ElseIf optMapN.Checked Then
                    mapDir = "N"
                ElseIf optMapO.Checked Then
                    mapDir = "O"
                ElseIf optMapS.Checked Then
                    mapDir = "S"
                ElseIf optMapW.Checked Then
                    mapDir = "W"
                ElseIf optMapNW.Checked Then
                    mapDir = "NW"
                ElseIf optMapNO.Checked Then
                    mapDir = "NO"
                ElseIf optMapSW.Checked Then
                    mapDir = "SW"
                ElseIf optMapSO.Checked Then
                    mapDir = "SO"
                End If
            End If

            ' Richtung Kartenbezeichnung
            m_karten.Richtung = mapDir

            ' Schnittpunkt-Komponente
            m_karten.Position = txtPosition.IntValue

            ' Anzeige-Komponente
            m_karten.Anzeige = txtAnzeige.IntValue

            ' Teilungs-Komponente
            m_karten.Teilung = txtTeilung.IntValue

            ' Uebergangs-Zeichen
            m_karten.Zeichen = txtZeichen.Text

            m_karten.Prefix = txtPraefix.Text

            ' Generate map name
            If m_showMaps = True Then
                ' In the map layout, this replaces whatever is in the hidden prefix box.
                m_karten.Prefix = "MAP"
            End If

            m_mapName = m_karten.GetKartenBezeichnung(m_prefix)

        Catch ex As Exception
            Return True
        End Try

    End Function

    Public Function AddDbAttribut(ByRef Wert As String, ByRef Nachbar As String) As Boolean

    End Function

    Private Sub frmKartenbezeichnung_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        On Error Resume Next

        ' Runs on each activation and switches the layout set by ShowMaps. Layout errors are
        ' skipped because of On Error Resume Next.
        If m_showMaps Then
            Me.Width = 465
            fraParam.Width = 304

            fraMaps.Visible = True
            cmdOK.Visible = False
            cmdAbbruch.Visible = False
            cmdClose.Visible = True
            cmdAdd.Visible = True
            Me.Text = lblAttTitle.Text
            txtPraefix.Visible = False
            lblPraefix.Visible = False

        Else
            ' In the plain layout the direction is cleared, matching the empty direction
            ' GenerateMapName uses in that case.
            optMap.Checked = True
            Me.Width = 400
            fraParam.Width = 368

            fraMaps.Visible = False
            cmdOK.Visible = True
            cmdAdd.Visible = False
            cmdAbbruch.Visible = True
            cmdClose.Visible = False
            txtPraefix.Visible = True
            lblPraefix.Visible = True
        End If

    End Sub

    Private Sub frmKartenbezeichnung_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Loads the captions from resources. The alignment list is filled here, before any call to
        ' cmdAdd reads SelectedValue.
        GetFormResStrings(Me)
        FillAlignmentListeToComboBox(cboAlignment, GetResObject, False)
    End Sub

    Private Sub frmKartenbezeichnung_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveFormsettings(Me)
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        GenerateMapName()
        ' A new list is built on each click, so callers depend on the fixed order of its seven
        ' entries: name, caption with optional direction, empty string, height, angle, point
        ' caption, alignment value.
        m_attValues = New List(Of String)()
        m_attValues.Add(m_mapName)
        If m_showMaps = True Then
            ' With direction "SO" the second entry becomes the caption followed by " SO". Without
            ' a direction it is the bare caption.
            If m_karten.Richtung <> String.Empty Then
                m_attValues.Add(lblAddMap.Text & " " & m_karten.Richtung)
            Else
                m_attValues.Add(lblAddMap.Text)
            End If
        Else
            m_attValues.Add(lblAddMap.Text)
        End If
        m_attValues.Add("")
        m_attValues.Add(txtHoehe.Text)
        m_attValues.Add(cboAngle.Text)
        m_attValues.Add(lblGetPoint.Text)
        m_attValues.Add(cboAlignment.SelectedValue.ToString)
        Me.Close()

    End Sub
End Class
