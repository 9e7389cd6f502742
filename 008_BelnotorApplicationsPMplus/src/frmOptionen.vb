' Declares the controls of an options dialog as designer-managed fields: combo boxes for distance,
' layers, date format and scale, a two-page tab control, and radio buttons, a check box and text
' boxes for map-set numbering and placement. Each control is WithEvents, so handlers in other
' parts of the partial class can bind to it with Handles.
Imports System
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmOptionen
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer generierter Code"

    ''' <summary>
    ''' Container the designer pattern uses for components disposed together with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because it is WithEvents, assigning another control here moves Handles-bound handlers to the
    ''' new control.
    ''' </summary>
    Friend WithEvents cboDistance As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents cboSymbLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents grpKoordTxt As System.Windows.Forms.GroupBox
    Friend WithEvents cboTxtLayer As Belnotor.Applications.Controls.ExtendedComboBox
    Friend WithEvents tabKartensatz As System.Windows.Forms.TabPage
    Friend WithEvents grpNummerierung As System.Windows.Forms.GroupBox
    Friend WithEvents optNumVertikal As System.Windows.Forms.RadioButton
    Friend WithEvents optNumHorizontal As System.Windows.Forms.RadioButton
    Friend WithEvents grpKartenPos As System.Windows.Forms.GroupBox
    Friend WithEvents txtUeberlappung As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents chkKartenLeer As System.Windows.Forms.CheckBox
    Friend WithEvents optKartenPos2 As System.Windows.Forms.RadioButton
    Friend WithEvents optKartenPos1 As System.Windows.Forms.RadioButton
    Friend WithEvents optKartenPos0 As System.Windows.Forms.RadioButton
    Friend WithEvents txtKartenBez As Belnotor.Applications.Controls.ExtendedTextBox
    Friend WithEvents cboDateFormat As Belnotor.Applications.Controls.ExtendedFormatComboBox
    Friend WithEvents tabPView As System.Windows.Forms.TabControl
    Friend WithEvents pagPV As System.Windows.Forms.TabPage
    Friend WithEvents pagOV As System.Windows.Forms.TabPage
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents cboMStabUeb As Belnotor.Applications.Controls.ExtendedComboBox
#End Region

    ''' <summary>
    ''' Public, so outside code sets this reference directly; it holds Nothing until assigned.
    ''' </summary>
    Public m_cfrmOptionen As CfrmOptionen

End Class
