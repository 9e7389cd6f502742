Public Class frmBlockSelection

#Region "Eigenschaften"

	''' <summary>
	''' Must be assigned before the form is shown, since every handler calls through it and Load
	''' would otherwise fail with a null reference.
	''' </summary>
	Public m_cfrmBlockSelection As CfrmBlockSelection

#End Region

#Region "Methoden"

	''' <summary>
	''' Lädt statische Controls und ihre Inhalte.
	''' </summary>
	''' <param name="sender"> Objekt, das dieses Event Ausgelöst hat </param>
	''' <param name="e"> Eine EventArgs, die dieses Event begleitet.</param>
	''' <remarks></remarks>
	Private Sub frmBlockSelection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

		Call GetFormResStrings(Me)

		' Runs after GetFormResStrings, so any text it sets on the same controls is the one that
		' stays.
		Call m_cfrmBlockSelection.SetResValuesbyBlockType()

	End Sub

    ''' <summary>
    ''' Beim Schließen des Formulars die Form-Größe der aktuellen User-Sitzung speichern
    ''' </summary>
    Private Sub frmBlockSelection_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

		' Runs on every close path, including cancel and the window's close box.
		Call SaveFormsettings(Me)

    End Sub

#End Region

#Region "Event-Prozeduren"

	''' <summary>
	''' Löst die Methode zur Suche nach Blöcken im Suchstring aus.
	''' </summary>
	''' <param name="sender">Sender des Events</param>
	''' <param name="e">Eventhandler</param>
	''' <remarks></remarks>
	Private Sub cmdFind_Click(sender As Object, e As EventArgs) Handles cmdFind.Click

		Call m_cfrmBlockSelection.FillData()

	End Sub
	''' <summary>
	''' Kommandobutton "Abbruch"
	''' </summary>
	''' <param name="sender"> Objekt, das dieses Event Ausgelöst hat (in unserem Fall cmdAbbruch) </param>
	''' <param name="e"> Eine EventArgs, die dieses Event begleitet.</param>
	''' <remarks></remarks>
    Private Sub cmdAbbruch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbruch.Click

		Call m_cfrmBlockSelection.ClosedForm()

    End Sub

	''' <summary>
	''' Bei der Auswahl eines neuen Blocks Blockgrafik anzeigen
	''' </summary>
	''' <param name="sender">Sender-Objekt</param>
	''' <param name="e"> Eventhandler</param>
	''' <remarks></remarks>
	Private Sub lstBlocks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstBlocks.SelectedIndexChanged

		' The ListView raises this event when the selection is cleared as well, so this also runs
		' with no item selected.
		Call m_cfrmBlockSelection.ShowWmfFile()

	End Sub
	''' <summary>
	''' Kommandobutton "Wählen"
	''' </summary>
	''' <param name="sender"> Objekt, das dieses Event Ausgelöst hat (in unserem Fall cmdOK) </param>
	''' <param name="e"> Eine EventArgs, die dieses Event begleitet.</param>
	''' <remarks></remarks>
	Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

		Call m_cfrmBlockSelection.SelectBlockId()

	End Sub
	''' <summary>
	''' Holt die ausgewählte Block ID bei DoppelClick aus der lstblocks
	''' </summary>
	''' <param name="e"> Eine EventArgs, die dieses Event begleitet.</param>
	''' <remarks></remarks>
	Private Sub lstBlocks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstBlocks.DoubleClick

		' Double-click selects even though cmdOK starts disabled, because this path does not check
		' the button's state.
		Call m_cfrmBlockSelection.SelectBlockId()

	End Sub
	''' <summary>
	''' Kommandobutton "Hilfe"
	''' </summary>
	''' <param name="sender"> Objekt, das dieses Event Ausgelöst hat (in unserem Fall cmdHilfe) </param>
	''' <param name="e"> Eine EventArgs, die dieses Event begleitet.</param>
	''' <remarks></remarks>
	Private Sub cmdHilfe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdHilfe.Click

		Call ShowHelp(Common.frmPdfViewer.DocItem.blockselect)

	End Sub

#End Region

End Class
