''' <summary>
''' Hosts the filter control CtlFilter and switches the form between a compact single-line layout
''' and a taller extended-list layout. On load, the form translates its texts and applies the list
''' type. The extended button flips the type through SetQueryListType, and closing saves the form
''' position. QueryButtonResult reports whether the control ended with OK.
''' </summary>
Public Class frmFilterManager
    Public ReadOnly Property QueryButtonResult() As Boolean
        Get
            Dim retVal As Boolean = False
            ' Any result other than OK, including cancel, yields False.
            If (CtlFilter.QueryButtonResult = Belnotor.Applications.Controls.ExtendedFilterControl.ButtonResult.OK) Then
                retVal = True
            End If
            Return retVal
        End Get
    End Property

    Private Sub frmFilterManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Übersetzung anstoßen im Modul basRessourcen

        GetFormResStrings(Me)

        ' When SQL lines exist, the single list type cannot show them, so the list is forced to
        ' extended and the single button is disabled.
        If (CtlFilter.ExtendedSqlLines()) Then
            ' SqlText existiert -> ExtendedFilter prüfen
            '
            If (CtlFilter.QueryListType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Single) Then
                ' für NativeText keine QueryList anzeigen, dann ExtendedList
                CtlFilter.QueryListType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended
            End If
            CtlFilter.EnabledSingleButton = False
        End If
        ' ListViewToggle
        '
        SetQueryListType(CtlFilter.QueryListType, True)
    End Sub

    Private Sub frmFilterManager_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'Letzte Formularposition speichern

        SaveFormsettings(Me)
    End Sub
    Public Function SetQueryListType( _
        ByVal lstType As Belnotor.Applications.Controls.ExtendedFilterControl.ListType, ByVal initForm As Boolean) As Boolean

        On Error GoTo ErrorHandler

        ' This repeats the load-time rule, so a request for Single is overridden to Extended
        ' whenever SQL lines exist.
        If (CtlFilter.ExtendedSqlLines()) Then
            ' SqlText existiert 
            '
            lstType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended
            CtlFilter.EnabledSingleButton = False
        End If
        ' Returns early only when the type is unchanged and this is not the initial call; for
        ' example, Extended to Extended with initForm False does nothing.
        If (Not ((CtlFilter.QueryListType <> lstType) Or initForm)) Then
            Return False
        End If

        CtlFilter.QueryListType = lstType
        If lstType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended Then
            ' LstView  anzeigen
            '
            If (Me.Height < 355) Then
                Me.Height = 360
            End If
            Me.MinimumSize = New Size(425, 355)
            ' An empty size removes the height cap so the list can grow.
            Me.MaximumSize = New Size()
        Else
            ' LstView ausblenden
            '
            Me.Height = 190
            Me.MinimumSize = New Size(425, 190)
            ' The height stays locked at 190 while the width may still stretch up to 3840.
            Me.MaximumSize = New Size(3840, 190)
        End If
        Return False

' On any error, the message is shown and the function returns its default value, False.
ErrorHandler:
        MsgBox(Err.Description)

    End Function

    Private Sub CtlFilter_OnExtendedButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles CtlFilter.OnExtendedButtonClicked
        If (CtlFilter.QueryListType = Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended) Then
            SetQueryListType(Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Single, False)
        Else
            SetQueryListType(Belnotor.Applications.Controls.ExtendedFilterControl.ListType.Extended, False)
        End If

    End Sub
End Class
