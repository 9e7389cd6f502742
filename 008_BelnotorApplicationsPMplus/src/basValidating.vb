''' <summary>
''' Checks user input and reports the result in one of three ways. The Validate*Values functions
''' return a German error text, empty when the input is valid. SetErrorByString and
''' DataGridViewCellValidating put such a text onto an ErrorProvider or a grid cell. The folder and
''' file checks either show a message box and return True, or return the text for the caller to
''' show. A typical path is to pass the text from a Validate*Values call to SetErrorByString, which
''' turns it into a Boolean failure flag.
''' </summary>
Friend Module basValidating
  ''' <summary>
  ''' Setting an empty text clears the control's error icon. The result is True whenever a message
  ''' is shown, so callers can OR it across several controls to learn whether any failed.
  ''' </summary>
  Public Function SetErrorByString(ByVal valControl As Windows.Forms.Control, ByVal errProvider As Windows.Forms.ErrorProvider, ByVal errText As String) As Boolean
    On Error GoTo PROC_ERR

    'Prüfroutinen starten
    errProvider.SetError(valControl, errText)

    If errText <> "" Then
      SetErrorByString = True
    Else
      SetErrorByString = False
    End If

    Exit Function

PROC_ERR:
    ' A failure inside SetError still counts as a validation failure, so the caller does not go on
    ' with unchecked input.
    SetErrorByString = True
    MsgBox("Validierung konnte nicht ausgeführt werden!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, basMain.AppTitle)
  End Function

  Public Function ValidateNumericValues(ByVal val As String, ByVal mode As Short, _
                                               ByVal minimale As String, _
                                               ByVal maximale As String, _
                                               ByVal blank As Boolean, _
                                               ByVal zero As Boolean) As String
    '
    'Gibt einen Fehlertext zurück, wenn Val ungültig ist,
    'ansonsten wird ein Leerstring zurückgegeben.
    '
    Dim errText As String


    'Definitionen
    errText = ""

    ' The cases run in order and only the first match applies. For example, "0" with zero=True
    ' returns no error even when minimale is "5", because the range checks only run in Case Else.
    Select Case True
      Case val = String.Empty
        If blank = False Then errText = "Eingabe erforderlich!"

      Case Not IsNumeric(val)
        errText = "Numerische Eingabe erforderlich!"

      Case CDbl(val) = 0
        If zero = False Then errText = "0-Wert nicht zulässig!"

      Case Else
        'Datentyp prüfen
        Select Case mode
          ' This mode only rejects values that CDbl cannot convert. Any fraction is accepted.
          Case ProductValidateTypeEnum.Dice
            Try
              Dim test As Double = CDbl(val)
            Catch ex As Exception
              errText = "Eingabe einer Nachkommazahl erforderlich!"
            End Try

          Case ProductValidateTypeEnum.Short
            Try
              ' CShort rounds fractions, so "2.5" becomes 2, fails the CDbl comparison and is
              ' reported as non-integer. "40000" overflows and lands in the Catch as out of range.
              Dim test As Short = CShort(val)
              If CDbl(val) <> test Then errText = "Ganzzahlige Eingabe erforderlich!"
            Catch ex As Exception
              errText = "Eingabe liegt nicht im zulässigen Wertebereich!"
            End Try

          Case ProductValidateTypeEnum.Int
            Try
              Dim test As Integer = CInt(val)
              If CDbl(val) <> test Then errText = "Ganzzahlige Eingabe erforderlich!"
            Catch ex As Exception
              errText = "Eingabe liegt nicht im zulässigen Wertebereich!"
            End Try
          Case ProductValidateTypeEnum.Long
            Try
              Dim test As Long = CLng(val)
              If CDbl(val) <> test Then errText = "Ganzzahlige Eingabe erforderlich!"
            Catch ex As Exception
              errText = "Eingabe liegt nicht im zulässigen Wertebereich!"
            End Try
        End Select

        'Wertebereich prüfen
        If minimale <> "" Then
          Dim iMini As Long
          iMini = CLng(minimale)
          If CDbl(val) < iMini Then
            ' A minimum of 0 gets its own wording. For example, "-3" with minimale "0" yields
            ' "Positive Eingabe erforderlich!".
            If iMini = 0 Then
              errText = "Positive Eingabe erforderlich!"
            Else
              errText = "Zulässige minimale Eingabe von " & minimale & " unterschritten!"
            End If
            ' Leaving here skips the maximum check, so a value below the minimum reports only that
            ' one error.
            Exit Select
          End If
        End If
        If maximale <> "" Then
          Dim iMaxi As Long
          iMaxi = CLng(maximale)
          If CDbl(val) > iMaxi Then
            If iMaxi = 0 Then
              errText = "Negative Eingabe erforderlich!"
            Else
              errText = "Zulässige maximale Eingabe von " & maximale & " überschrtten!"
            End If
          End If
        End If
    End Select

    'Fehler-Rückgabewert festlegen
    ValidateNumericValues = errText
  End Function

  Public Function ValidateStringValues(ByVal val As String, _
                                              ByVal mode As Short, _
                                              ByVal maximale As Integer, _
                                              ByVal blank As Boolean) As String
    '
    'Gibt einen Fehlertext zurück, wenn Val ungültig ist,
    'ansonsten wird ein Leerstring zurückgegeben.
    '
    Dim errText As String

    'Definitionen
    errText = ""

    'Rückgabewert
    Select Case True
      ' When blank is True an empty value is valid and returns an empty string, whatever the mode.
      Case val = String.Empty
        If blank = False Then errText = "Eingabe erforderlich!"

      Case Else
        Select Case mode
          ' Plain strings only have their length checked against maximale, and the function
          ' returns at once.
          Case ProductValidateTypeEnum.String
            If val.Length <= maximale Then
              ValidateStringValues = String.Empty
            Else
              ValidateStringValues = "Zulässige Zeichenlänge von " & maximale & " überschritten!"
            End If
            Exit Function

          Case ProductValidateTypeEnum.Directory
            ' Existence is checked before length, so a missing folder reports the folder error
            ' even when the path is also too long. Modes other than String, Directory and File
            ' return an empty string.
            If Not System.IO.Directory.Exists(val) Then
              errText = "Ordner-Angabe fehlerhaft!"
            ElseIf val.Length <= maximale Then
              ValidateStringValues = String.Empty
            Else
              errText = "Zulässige Zeichenlänge von " & maximale & " überschritten!"
            End If

          Case ProductValidateTypeEnum.File
            If Not System.IO.File.Exists(val) Then
              errText = "Datei-Angabe fehlerhaft!"
            ElseIf val.Length <= maximale Then
              ValidateStringValues = String.Empty
            Else
              errText = "Zulässige Zeichenlänge von " & maximale & " überschritten!"
            End If
        End Select


    End Select

    'Rückgabewert
    ValidateStringValues = errText
  End Function

  Public Function ValidateDateValues(ByVal val As String, _
                                              ByVal blank As Boolean) As String
    '
    'Gibt einen Fehlertext zurück, wenn Val ungültig ist,
    'ansonsten wird ein Leerstring zurückgegeben.
    '
    Dim errText As String

    'Definitionen
    errText = ""

    'Rückgabewert
    Select Case True
      Case val = String.Empty
        If blank = False Then errText = "Eingabe erforderlich!"

      ' IsDate follows the current culture's date formats.
      Case Not IsDate(val)
        errText = "Datumseingabe erforderlich!"

    End Select

    'Rückgabewert
    ValidateDateValues = errText
  End Function

  ''' <summary>
  ''' This is meant to be called from a CellValidating handler with the text from a Validate*Values
  ''' call. The cell's old error is cleared first, so a now-valid value loses its mark.
  ''' </summary>
  Public Function DataGridViewCellValidating(ByRef dgv As System.Windows.Forms.DataGridView, ByRef e As System.Windows.Forms.DataGridViewCellValidatingEventArgs, ByVal err As String) As Object ' error text setzen

    ' Any error, such as a row index outside the grid, is ignored and the remaining steps still
    ' run.
    On Error Resume Next
    dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = String.Empty

    If err <> String.Empty Then
      dgv.Rows(e.RowIndex).Cells(e.ColumnIndex).ErrorText = err
    End If

    ' The edit is committed even when an error text was set. The cell keeps its error mark, but
    ' the edit is not cancelled.
    dgv.EndEdit() 'commit change

  End Function

  Public Function ValidateFolder(ByVal folderName As String, ByVal spaceValue As Boolean) As Boolean
    '
    'Ordner vorhanden?
    '
    On Error GoTo PROC_ERR

    ' True means invalid. An empty name passes only when spaceValue is True; otherwise
    ' Directory.Exists("") is False and the message appears.
    ValidateFolder = False
    If folderName = String.Empty And spaceValue = True Then Exit Function 'Leerstring nur bei True als gültig akzeptieren

    If Not System.IO.Directory.Exists(folderName) Then
      ValidateFolder = True
      MsgBox("Ordner-Angabe fehlerhaft!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, basMain.AppTitle)
    End If

    Exit Function

PROC_ERR:
  End Function

  Public Function ValidateFolderError(ByVal folderName As String, ByVal spaceValue As Boolean) As String
    '
    'Ordner vorhanden?
    '
    On Error GoTo PROC_ERR

    ' This works like ValidateFolder but returns the message instead of showing it, so the caller
    ' can route it to an ErrorProvider.
    ValidateFolderError = String.Empty
    If folderName = String.Empty And spaceValue = True Then Exit Function 'Leerstring nur bei True als gültig akzeptieren

    If Not System.IO.Directory.Exists(folderName) Then
      Return "Ordner-Angabe fehlerhaft!"
    End If

    Exit Function

PROC_ERR:
  End Function

  Public Function ValidateFile(ByVal fileName As String, ByVal spaceValue As Boolean) As Boolean
    '
    'Datei vorhanden?
    '
    On Error GoTo PROC_ERR

    ' True means invalid, with the same empty-name rule as ValidateFolder.
    ValidateFile = False
    If fileName = String.Empty And spaceValue = True Then Exit Function 'Leerstring als gültig akzeptieren

    If Not System.IO.File.Exists(fileName) Then
      ValidateFile = True
      MsgBox("Datei-Angabe fehlerhaft!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, basMain.AppTitle)
    End If

    Exit Function

PROC_ERR:
  End Function

  Public Function ValidateFileError(ByVal fileName As String, ByVal spaceValue As Boolean) As String
    '
    'Datei vorhanden?
    '
    On Error GoTo PROC_ERR

    ' This returns the message rather than showing it. An empty result means the file exists, or
    ' the name is empty and allowed.
    ValidateFileError = String.Empty
    If fileName = String.Empty And spaceValue = True Then Exit Function 'Leerstring als gültig akzeptieren

    If Not System.IO.File.Exists(fileName) Then
      Return "Datei-Angabe fehlerhaft!"
    End If

    Exit Function

PROC_ERR:
  End Function
End Module
