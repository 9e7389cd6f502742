' Wraps layer access on the active AutoCAD document: it lists layer names by name, on-state and
' freeze filters, and adds a layer by name.
Imports Autodesk.AutoCAD.Interop.Common

Public Class CLayer
    ''' <summary>
    ''' filterOption 1 matches a prefix, 2 the whole name, and any other value a substring, all
    ''' case-insensitive. An empty nameFilter skips the name test. layerOn keeps only layers that
    ''' are on, and freezeOut drops frozen layers.
    ''' </summary>
    Public Function VbLayerList(nameFilter As String, filterOption As Short, layerOn As Boolean, freezeOut As Boolean) As List(Of String)
        On Error GoTo L1
        Dim myList As List(Of String)
        Dim myLayer As AcadLayer
        Dim myListeintrag As Boolean

        myList = New List(Of String)
        For Each myLayer In basMain.AcadDoc.Layers
            myListeintrag = True

            If nameFilter <> "" Then
                Select Case filterOption
                    Case 1
                        If UCase(Left(myLayer.Name, Len(nameFilter))) <> UCase(nameFilter) Then
                            myListeintrag = False
                        End If
                    Case 2
                        If UCase(myLayer.Name) <> UCase(nameFilter) Then
                            myListeintrag = False
                        End If
                    Case Else
                        If InStr(UCase(myLayer.Name), UCase(nameFilter)) = 0 Then
                            myListeintrag = False
                        End If
                End Select
            End If

            If layerOn And Not myLayer.LayerOn Then
                myListeintrag = False
            End If

            If freezeOut And myLayer.Freeze Then
                myListeintrag = False
            End If

            If myListeintrag = True Then
                myList.Add(myLayer.Name)
            End If
        Next

        Return myList

' Reached only on an error. It shows the message and returns the names collected so far.
L1:
        MsgBox(ErrorToString())
        Return myList
    End Function

    ''' <summary>
    ''' Returns True only when Layers.Add throws.
    ''' </summary>
    Public Function AddLayer(layerName As String) As Boolean
        AddLayer = False

        Try
            basMain.AcadDoc.Layers.Add(layerName)
        Catch ex As Exception
            AddLayer = True
        End Try
    End Function
End Class
