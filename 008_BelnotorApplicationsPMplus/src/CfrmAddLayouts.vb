Imports Belnotor.Applications.PMplus.Common
Imports Belnotor.Applications.PMplus.Wizard

''' <summary>
''' Controller of the "add layouts" wizard: page 1 (frmWizAddLayouts) chooses an existing layout,
''' a designation and a count, or a template; page 2 (frmWizAddLayoutProtocol) copies the layout
''' and logs each copy. CommandLayoutNames gives the host what it has to take up afterwards: the
''' names of the copies, or with a template the command (lblTemplateCommand) it has to run.
''' </summary>
Public Class CfrmAddLayouts
    Private m_res As Resource = New Resource(basMain.Config.Language)
    Private m_wizBase As WizardBase
    Private m_fSelect As New frmWizAddLayouts
    Private m_fProtocol As New frmWizAddLayoutProtocol

    Public Property CommandLayoutNames As List(Of String)

    Public Function OpenForm() As Boolean
        Try
            m_fSelect.m_cfrmAddLayouts = Me
            m_fProtocol.m_cfrmAddLayouts = Me
            m_fProtocol.TargetLayoutNames = New List(Of String)
            m_fSelect.cboLayout.DataSource = basMain.AcadObj.LayoutList()
            AddHandler m_fSelect.FormClosing, AddressOf SelectPageClosing

            m_wizBase = New WizardBase(6, m_res)
            m_wizBase.AddWizardForm(m_fSelect)
            m_wizBase.AddWizardForm(m_fProtocol)
            m_wizBase.WizardTitleTag = "5200"
            m_wizBase.StartWizard(String.Empty)
            Return False
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Leaving page 1 with Weiter fixes source and target names for the copy page, e.g. "Plan",
    ''' count 3 gives "Plan 1", "Plan 2", "Plan 3"; count 1 gives "Plan".
    ''' </summary>
    Private Sub SelectPageClosing(sender As Object, e As FormClosingEventArgs)
        If m_fSelect.WizardControl.ButtonValue <> PageButtons.Weiter Then Return
        If m_fSelect.optTemplate.Checked Then
            CommandLayoutNames = New List(Of String) From {m_fSelect.lblTemplateCommand.Text}
            m_fProtocol.TargetLayoutNames = New List(Of String)
            Return
        End If
        Dim designation As String = m_fSelect.txtDesignation.Text.Trim
        If designation = String.Empty Then designation = m_fSelect.cboLayout.Text
        Dim count As Integer = 1
        Integer.TryParse(m_fSelect.txtCount.Text, count)
        Dim names As New List(Of String)
        Dim existing As List(Of String) = basMain.AcadObj.LayoutList()
        For i As Integer = 1 To Math.Max(count, 1)
            Dim name As String = If(count > 1, designation & " " & i.ToString, designation)
            names.Add(Utils.GetNextUniqueText(name, existing))
            existing.Add(names(names.Count - 1))
        Next
        m_fProtocol.SourceLayoutName = m_fSelect.cboLayout.Text
        m_fProtocol.TargetLayoutNames = names
        CommandLayoutNames = names
    End Sub
End Class
