' Dialog for pairing an attribute with a data field: it builds a label text from both and shows
' one format combo chosen by the SQL type of the selected field. The caller sets LabelText,
' CurSqlType and CurSqlFormat before showing it. Load preselects the stored format, and each list
' selection change runs SetLabeltext to switch the visible combo. OK writes type and format back
' into the public fields, while Cancel leaves ReturnValue False. Form settings are saved whenever
' the dialog closes.
Imports Belnotor.Applications.PMplus.Common

Public Class frmAttributeDataField
    ''' <summary>
    ''' True only when the dialog was closed through OK, so callers should read CurSqlType and
    ''' CurSqlFormat only then.
    ''' </summary>
    Public ReturnValue As Boolean = False
    Public LabelText As String = String.Empty
    Public CurSqlType As String = String.Empty
    Public CurSqlFormat As String = String.Empty
    ''' <summary>
    ''' Set by SetLabeltext from the selected field's type name and defaults to "N" (numeric).
    ''' </summary>
    Private m_sqlType As String = "N"

    Private Sub frmAttributeDataField_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only "N", "D" and "C" preselect a format; any other value, including empty, leaves every
        ' combo untouched.
        Select Case CurSqlType
            Case "N"
                Me.cboNumFormat.SetValue(CurSqlFormat)
            Case "D"
                Me.cboDateFormat.SetValue(CurSqlFormat)
            Case "C"
                Me.cboTextFormat.SetValue(CurSqlFormat)
        End Select

    End Sub

    Private Sub frmAttributeDataField_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        basRessourcen.SaveFormsettings(Me)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Me.ReturnValue = True
        ' Type and format are rewritten only for optType0; otherwise the values passed in are
        ' returned unchanged. The visible combo decides the type, so with no data field selected
        ' both end up empty.
        If optType0.Checked = True Then
            CurSqlType = String.Empty
            CurSqlFormat = String.Empty
            If cboTextFormat.Visible = True Then
                CurSqlFormat = cboTextFormat.GetValue()
                CurSqlType = "C"
            ElseIf cboNumFormat.Visible = True Then
                CurSqlFormat = cboNumFormat.GetValue()
                CurSqlType = "N"
            ElseIf cboDateFormat.Visible = True Then
                CurSqlFormat = cboDateFormat.GetValue()
                CurSqlType = "D"
            End If

        End If

        Me.Close()
    End Sub

    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click
        Me.ReturnValue = False
        Me.Close()
    End Sub

    Function SetLabeltext() As Boolean
        ' All format controls are hidden first so that at most one label/combo pair is visible
        ' afterwards.
        Me.lblDateFormat.Visible = False
        Me.lblNumFormat.Visible = False
        Me.lblTextFormat.Visible = False
        Me.cboDateFormat.Visible = False
        Me.cboNumFormat.Visible = False
        Me.cboTextFormat.Visible = False
        If lstAttributes.SelectedItems.Count > 0 And lstDatafields.SelectedItems.Count > 0 Then
            ' Example: LabelText "Value", attribute "Color", field "COL1" gives "Value Color
            ' <COL1>".
            txtLabel.Text = LabelText & " " & lstAttributes.SelectedItems(0).Text & " <" & lstDatafields.SelectedItems(0).Text & ">"
        Else
            txtLabel.Text = LabelText
        End If
        If lstDatafields.SelectedItems.Count > 0 Then
            Me.grpFormat.Visible = Me.optType0.Checked
            m_sqlType = "N"
            ' The second column of the field row holds its type name. "varchar(20)" contains CHAR
            ' and becomes "C"; "DATETIME" becomes "D"; anything else, such as "INT", stays "N".
            ' DATE is tested before CHAR, so it wins when both appear.
            Dim sqlTypeName As String = lstDatafields.SelectedItems(0).SubItems(1).Text.ToUpper
            If sqlTypeName.IndexOf("DATE") > -1 Then
                m_sqlType = "D"
            ElseIf sqlTypeName.IndexOf("CHAR") > -1 Then
                m_sqlType = "C"
            End If
            Select Case m_sqlType
                Case "N"
                    Me.lblNumFormat.Visible = True
                    Me.cboNumFormat.Visible = True
                Case "D"
                    Me.lblDateFormat.Visible = True
                    Me.cboDateFormat.Visible = True
                Case "C"
                    Me.lblTextFormat.Visible = True
                    Me.cboTextFormat.Visible = True
            End Select
        End If
    End Function

    Private Sub lstAttributes_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAttributes.SelectedIndexChanged
        SetLabeltext()
    End Sub

    Private Sub lstDatafields_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDatafields.SelectedIndexChanged
        SetLabeltext()
    End Sub

    Private Sub optType0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optType0.CheckedChanged
        ' The parameter group follows optType1, and the format group appears only for optType0
        ' with a data field selected.
        Me.grpParams.Visible = Me.optType1.Checked
        If lstDatafields.SelectedItems.Count > 0 Then
            Me.grpFormat.Visible = Me.optType0.Checked
        Else
            Me.grpFormat.Visible = False
        End If
    End Sub

    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
        ' Opens help at the attribute-fields topic.
        basHelp.ShowHelp(frmPdfViewer.DocItem.attribfields)
    End Sub
End Class
