' Windows Forms dialog whose designer-declared controls, such as a preview picture box, a split
' button, a context combo box and a filter check box, are held in WithEvents fields. A public
' CfrmLegenden field lets outside code attach a companion object. Dispose releases the designer's
' component container before the base form tears down its controls.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmLegendenItems
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents picPreview As System.Windows.Forms.PictureBox
    Friend WithEvents cmdLegLayout As System.Windows.Forms.Button
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents spbSelection As Belnotor.Applications.Controls.SplitButton
    Friend WithEvents lblSplitButton As System.Windows.Forms.Label
    Friend WithEvents chkManuFilter As System.Windows.Forms.CheckBox
    Friend WithEvents cboContext As Belnotor.Applications.Controls.ExtendedComboBox

#Region " Data member "

    Public m_cfrmLegenden As CfrmLegenden   ' Deklaration Klassenmodul

#End Region

    ''' <summary>
    ''' The control fields are Nothing until InitializeComponent runs, so any added constructor
    ''' logic must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer components exist, and it is released only
            ' on an explicit Dispose, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally ensures the base form is disposed even if releasing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
