Option Strict Off
Option Explicit On



Module basCollection
	
	'* Modul:         basCollection.bas
	'* System:        BaSYS5
	'*
	'*    Version:      1.00.00
	'*    Date:         23.8.2001
	'*    Description:  dient zur Kapselung VB5-spezifischer Collection-Methoden
	
	Public Function IsInCollection(ByVal str_Renamed As String, ByRef col As Object) As Boolean
		'*    Description:  prüft, ob der als Nummer übergebene Key in der angegebenen
		'*                  Collection enthalten ist
		'*
		On Error Resume Next
		' Any lookup error counts as absence. That includes col being Nothing or col not being
		' indexable by a string key.
		Dim boResult As Boolean
		Dim v As Object, dummy As Object
		
		boResult = False
		' The retry runs only after a first failure and repeats the same lookup, so a key missing
		' from col yields False.
		v = col(str_Renamed)
		If Err.Number <> 0 Then
			Err.Clear()
			dummy = col(str_Renamed)
		End If
		If Err.Number = 0 Then
			IsInCollection = True
		Else
			IsInCollection = False
		End If
		
	End Function
	
	''' <summary>
	''' Same rule as IsInCollection, but item is called late-bound, so col must expose that member;
	''' if it does not, the result is False.
	''' </summary>
	Public Function IsInItemCollection(ByVal str_Renamed As String, ByRef col As Object) As Boolean
		'*    Description:  prüft, ob der als Nummer übergebene Item in der angegebenen
		'*                  Collection enthalten ist
		'*
		On Error Resume Next
		Dim boResult As Boolean
		Dim v As Object, dummy As Object
		
		boResult = False
		v = col.item(str_Renamed)
		If Err.Number <> 0 Then
			Err.Clear()
			dummy = col.item(str_Renamed)
		End If
		If Err.Number = 0 Then
			IsInItemCollection = True
		Else
			IsInItemCollection = False
		End If
		
	End Function
	
	
	''' <summary>
	''' On success var receives the stored item. On failure var keeps whatever it held before,
	''' because the assignment never happens; read it only when True is returned.
	''' </summary>
	Public Function IsInVarCollection(ByVal str_Renamed As String, ByRef col As Object, Optional ByRef var As Object = Nothing) As Boolean
		'*    Description:  prüft, ob der als Nummer übergebene Var in der angegebenen
		'*                  Collection enthalten ist
		'*
		Dim boResult As Boolean
		
		On Error GoTo headerr
		boResult = True
		var = col(str_Renamed)
contout: 
		IsInVarCollection = boResult
		Exit Function 
		
headerr: 
		boResult = False
		Resume contout
	End Function
	
	Public Function IsInObjCollection(ByVal str_Renamed As String, ByRef col As Object, Optional ByRef obj As Object = Nothing) As Boolean
		'*    Description:  prüft, ob der als Nummer übergebene Var in der angegebenen
		'*                  Collection enthalten ist
		'*
		
		On Error Resume Next
		' Reset first so that obj is Nothing whenever False is returned, unlike in
		' IsInVarCollection.
		obj = Nothing
		obj = col(str_Renamed)
		If Err.Number = 0 Then
			IsInObjCollection = True
		Else
			IsInObjCollection = False
		End If
		
	End Function
	
	Public Sub SetValueInCollection(ByVal str_Renamed As String, ByVal col As Object, ByVal Value As Object)
		'*    Description:  setzt einen Wert
		
        If IsInCollection(str_Renamed, col) Then
            ' Removing and then adding again replaces a keyed value. The replaced entry moves to
            ' the end of col, so the positions of the items after it shift down by one.
            col.Remove(str_Renamed)
        End If
        col.Add(Value, str_Renamed)
		
	End Sub
	
	Public Function GetBoolValueFromCollection(ByVal str_Renamed As String, ByVal col As Object) As Boolean
		'*    Description:  ruft einen Bool'schen Wert aus col, der als String str key hat
		
		Dim v As Object
		
		If IsInVarCollection(str_Renamed, col, v) Then
			' A missing key gives False. A stored value that CBool cannot convert, such as "abc",
			' raises here, because no error handler is set.
			GetBoolValueFromCollection = CBool(v)
		Else
			GetBoolValueFromCollection = False
		End If
		
	End Function

    ''' <summary>
    ''' Keys are not carried over, so the result can only be read by position. An empty col gives an
    ''' empty result; col must not be Nothing.
    ''' </summary>
    Public Function ReverseCollection(ByVal col As Microsoft.VisualBasic.Collection) As Collection

        Dim newCol As New Collection
        Dim i As Integer

        For i = (col.Count) To 1 Step -1
            newCol.Add(col.Item(i))
        Next i

        ReverseCollection = newCol

    End Function

    '''*    Summary:      Wenn item in col enthalten ist, wird wahr zurückgeliefert
    ''' <summary>
    ''' Wenn item in col enthalten ist, wird wahr zurückgeliefert
    ''' </summary>
    ''' <param name="col">      [i] Collection</param>
    ''' <param name="item">     [i] Item, das auf Vorhandensein überprüft werden soll</param>
    ''' <returns>True, wenn item in col, sonst False</returns>
    ''' <remarks></remarks>
    Function ExistsInCollection(ByVal col As Microsoft.VisualBasic.Collection, ByVal item As Object) As Boolean

        ExistsInCollection = GetIndexInCollection(col, item) > 0

    End Function

    '''*    Summary:      Rückgabe des Index des ersten Items in col, das item gleich ist
    ''' <summary>
    ''' Rückgabe des Index des ersten Items in col, das item gleich ist
    ''' </summary>
    ''' <param name="col">  [i] Collection</param>
    ''' <param name="item"> [i] Item, dessen Index im col gesucht wird</param>
    ''' <returns>
    ''' Index des ersten Items in col, das item gleich ist, sonst 0
    ''' </returns>
    ''' <remarks></remarks>
    Function GetIndexInCollection(ByVal col As Microsoft.VisualBasic.Collection, ByVal item As Object) As Integer

        Dim idx As Integer

        GetIndexInCollection = 0
        'Abbruchbedingung
        If col Is Nothing Then
            Exit Function
        End If
        'alle Items durchlaufen und vergleichen.
        'Der erste übereinstimmende Index wird zurückgegeben.
        For idx = 1 To col.Count()
            ' Matching follows Equals_Renamed: items for which IsReference is true, other than
            ' strings, match only the very same instance.
            If Equals_Renamed(col.Item(idx), item) Then
                GetIndexInCollection = idx
                Exit For
            End If
        Next

        Return GetIndexInCollection

    End Function

    '''*    Summary:      Wenn item in col enthalten ist, wird wahr zurückgeliefert
    ''' <summary>
    ''' Wenn item in col enthalten ist, wird wahr zurückgeliefert
    ''' </summary>
    ''' <param name="col">          [i] Collection</param>
    ''' <param name="item">         [i] Item, das auf Vorhandensein überprüft werden soll</param>
    ''' <param name="ignoreCase">   [i] Bei True wird bei der Suche nicht zwischen Groß  - und Kleinschreibung unterschieden.</param>
    ''' <returns>True, wenn item in col, sonst False</returns>
    ''' <remarks></remarks>
    Public Function ExistsInStringCollection(ByVal col As Microsoft.VisualBasic.Collection, _
                                             ByVal item As String, _
                                             Optional ByVal ignoreCase As Boolean = False) As Boolean

        ExistsInStringCollection = GetIndexInStringCollection(col, item, ignoreCase) > 0

    End Function


    '''*    Summary:      Rückgabe des Index des ersten Items in col, das item gleich ist
    '''*    Description:  Key wird nicht berücksichtigt, nur die Values werden als Strings betrachtet.
    '''*                  Ist Object Referenz (ausser String), dann wird das Item übersprungen
    ''' <summary>
    ''' Rückgabe des Index des ersten Items in col, das item gleich ist
    ''' Key wird nicht berücksichtigt, nur die Values werden als Strings betrachtet.
    ''' </summary>
    ''' <param name="col">          [i] Collection</param>
    ''' <param name="item">         [i] Item, dessen Index im col gesucht wird</param>
    ''' <param name="ignoreCase">   [i] Bei True wird bei der Suche nicht zwischen Großschreibung - Kleinschreibung unterschieden.</param>
    ''' <returns>
    ''' Index des ersten Items in col, das item gleich ist, sonst 0
    ''' </returns>
    ''' <remarks></remarks>
    Public Function GetIndexInStringCollection(ByVal col As Microsoft.VisualBasic.Collection, _
                                               ByVal item As String, _
                                               Optional ByVal ignoreCase As Boolean = False) As Integer

        Dim idx As Integer
        Dim currentValue As String
        Dim found As Boolean

        GetIndexInStringCollection = 0

        If col Is Nothing Then Exit Function

        For idx = 1 To col.Count()

            ' Items for which IsReference is true, other than strings, are never matched.
            If (IsReference(col.Item(idx))) And Not TypeOf col.Item(idx) Is String Then
                Continue For
            End If

            ' Value items are compared by their string form, so an Integer 5 matches "5".
            currentValue = col.Item(idx) & ""

            If ignoreCase Then
                ' Both sides are upper-cased, so "abc" matches "ABC".
                found = (UCase(item) = UCase(currentValue))
            Else
                found = (item = currentValue)
            End If
            If found Then
                GetIndexInStringCollection = idx
                Exit For
            End If

        Next

    End Function


    '''*    Summary:      Entfernt alle Elemente aus der Collection col
    ''' <summary>
    ''' Entfernt alle Elemente aus der Collection col
    ''' </summary>
    ''' <param name="col">  [io] Collection</param>
    ''' <remarks></remarks>
    Public Sub ClearCollection(ByVal col As Microsoft.VisualBasic.Collection)

        If col Is Nothing Then Exit Sub

        ' Position 1 is always removed, because the remaining items move up after each removal.
        While col.Count() <> 0

            col.Remove(1)

        End While

    End Sub

    '''*    Summary:      Gibt zurück, ob l in arr enthalten ist (sequentielle Suche).
    ''' <summary>
    ''' Gibt zurück, ob l in arr enthalten ist (sequentielle Suche).
    ''' </summary>
    ''' <param name="l">    </param>
    ''' <param name="arr">  </param>
    ''' <returns>True, wenn l in arr enthalten ist.</returns>
    ''' <remarks></remarks>
    Public Function IsInLongArray(ByVal l As Integer, ByRef arr() As Integer) As Boolean

        Dim idx As Integer

        ' arr must be allocated, since UBound raises on an unallocated array. The scan does not
        ' stop at a match; the result only ever turns True.
        For idx = 0 To UBound(arr)
            If arr(idx) = l Then
                IsInLongArray = True
            End If
        Next idx

    End Function


    '''*    Summary:      Gibt zurück, ob v in arr enthalten ist (sequentielle Suche).
    ''' <summary>
    ''' Gibt zurück, ob v in arr enthalten ist (sequentielle Suche).
    ''' </summary>
    ''' <param name="v">    </param>
    ''' <param name="arr">  </param>
    ''' <returns>True, wenn v in arr enthalten ist.</returns>
    ''' <remarks></remarks>
    Public Function IsInVariantArray(ByVal v As Object, ByRef arr As Object) As Boolean

        Dim idx As Integer

        If IsDBNull(arr) Then ' Bug in IsArray: Ist true, auch wenn arr Database Null ist.
            IsInVariantArray = False
        ElseIf Not IsArray(arr) Then ' Überprüfung, ob das leere Array (Dim arr() As Variant) übergeben wurde.
            IsInVariantArray = False
        Else
            IsInVariantArray = False
            For idx = 0 To UBound(arr)
                If arr(idx) = v Then
                    IsInVariantArray = True
                    Exit Function
                End If
            Next idx
        End If

    End Function


    '''*    Summary:      Gibt zurück, ob var nothing bzw. Database Null ist.
    ''' <summary>
    ''' Gibt zurück, ob var Nothing bzw. Database Null ist.
    ''' </summary>
    ''' <param name="var">  [i]     Objekt, Variant, String ...</param>
    ''' <returns>    True bei Nothing oder Database Null, ansonsten False</returns>
    ''' <remarks></remarks>
    Private Function IsNullOrNothing(ByVal var As Object) As Boolean

        If IsReference(var) Then
            'Object ist Referenz, prüfe auf Nothing.
            IsNullOrNothing = (var Is Nothing)
        Else
            'Object ist keine Referenz, prüfe auf Database Null.
            IsNullOrNothing = IsDBNull(var)
        End If

    End Function

    '''*    Summary:      Führt Root Comparision zwischen Objekten und Datentypen durch.
    ''' <summary>
    ''' Führt Root Comparision zwischen Vars durch.
    ''' Behandelt Nothing/DBNull.Value und unterscheidet automatisch zwischen ByVal und ByRef-Vergleich.
    ''' Unterstützt inhärent den Test auf Nothing/ DBNull.Value.
    ''' </summary>
    ''' <param name="var1">     [i] Erste zu vergleichende Variable</param>
    ''' <param name="var2">     [i] Zweite zu vergleichende Variable</param>
    ''' <returns>True bei Gleichheit, ansonsten False</returns>
    ''' <remarks></remarks>
    Private Function Equals_Renamed(ByVal var1 As Object, ByVal var2 As Object) As Boolean

        If IsReference(var1) And IsReference(var2) Then
            'Können nur Referenzen verglichen werden, dann ist der Vergleich von unterschiedlichen
            'Werte-Objekten gleichen Typs (ausser Strings) immer "False".
            Equals_Renamed = (var1 Is var2) OrElse (TypeOf var1 Is String AndAlso TypeOf var2 Is String AndAlso CStr(var1) = CStr(var2))
        ElseIf Not IsReference(var1) And Not IsReference(var2) Then
            'Können nur Variablen verglichen werden, dann muß auf DBNull geprüft werden.
            If IsDBNull(var1) Or IsDBNull(var2) Then
                Equals_Renamed = IsDBNull(var1) And IsDBNull(var2)
            Else
                'Vergleich der Variablen über Standard-VB-Vergleichsoperator.
                'Unterstützt alle von VB unterstützten Datentypen.
                Equals_Renamed = (var1 = var2)
            End If
        Else
            'Bei Vergleich einer Referenz mit einer nicht-Referenz ist das Ergebnis immer "False".
            Equals_Renamed = False
        End If

    End Function

End Module
