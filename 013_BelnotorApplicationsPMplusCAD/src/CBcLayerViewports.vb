' Keeps, for each layout handle, a map of viewport handles to a flag, plus two lists of layer
' names, and freezes those layers in the matching viewports by sending command strings to the
' active document. The Add methods build the nested map without overwriting keys that already
' exist. VbSendCommandAFlayer walks the map, switches to each layout, sorts its viewport handles
' by flag into two selection strings, then freezes each listed layer that exists in the drawing.
' The three collections are reference types, so constructors and properties share them with
' callers rather than copying them.
Imports Bricscad.Windows
Imports Teigha.Colors
Imports Belnotor.Applications.PMplus.Common.IO
Imports BricscadApp
Imports BricscadDb
Imports BricscadGe


Public Class CBcLayerViewports
    ''' <summary>
    ''' The outer key is a layout handle. The inner key is a viewport handle, and its flag picks
    ''' which selection group that viewport joins when layers are frozen.
    ''' </summary>
    Private m_afItems As Dictionary(Of String, Dictionary(Of String, Boolean)) = Nothing
    Private m_layOvItems As List(Of String) = Nothing
    Private m_layItems As List(Of String) = Nothing

    Public Sub New()
        m_afItems = New Dictionary(Of String, Dictionary(Of String, Boolean))
        m_layOvItems = New List(Of String)
        m_layItems = New List(Of String)
    End Sub
    Public Sub New(layerItems As List(Of String), layerOvItems As List(Of String))
        m_afItems = New Dictionary(Of String, Dictionary(Of String, Boolean))
        m_layItems = layerItems
        m_layOvItems = layerOvItems
    End Sub
    Public Sub New(viewportItems As Dictionary(Of String, Dictionary(Of String, Boolean)), layoutItems As List(Of String), layerOvItems As List(Of String))
        m_afItems = viewportItems
        m_layItems = layoutItems
        m_layOvItems = layerOvItems
    End Sub


    Public Property ViewportItems() As Dictionary(Of String, Dictionary(Of String, Boolean))
        Get
            Return m_afItems
        End Get
        Set(value As Dictionary(Of String, Dictionary(Of String, Boolean)))
            m_afItems = value
        End Set
    End Property
    Public Property LayerItems() As List(Of String)
        Get
            Return m_layItems
        End Get
        Set(value As List(Of String))
            m_layItems = value
        End Set
    End Property
    Public Property LayerOvItems() As List(Of String)
        Get
            Return m_layOvItems
        End Get
        Set(value As List(Of String))
            m_layOvItems = value
        End Set
    End Property

    ''' <summary>
    ''' The given inner map is stored only when the layout key is new; for an existing key the old
    ''' map stays and the call still returns False. The function returns True only when an exception
    ''' was caught, for example on a Nothing key.
    ''' </summary>
    Public Function AddLayerViewports(layerRef As String, afRefs As Dictionary(Of String, Boolean)) As Boolean
        Dim bAddLayer As Boolean = False
        Try
            If IsNothing(m_afItems) = True Then
                m_afItems = New Dictionary(Of String, Dictionary(Of String, Boolean))
            End If
            If m_afItems.ContainsKey(layerRef) = False Then
                m_afItems.Add(layerRef, afRefs)
            End If
        Catch
            bAddLayer = True
        End Try
        Return bAddLayer
    End Function
    ''' <summary>
    ''' Creates the layout's inner map on first use. A viewport handle already present keeps its
    ''' first flag, so adding the same handle again with the other flag changes nothing.
    ''' </summary>
    Public Function AddVpIntoLayerViewports(layerRef As String, afRef As String, overview As Boolean) As Boolean
        Dim bAddLayer As Boolean = False
        Try
            Dim layerDict As Dictionary(Of String, Boolean) = Nothing
            If IsNothing(m_afItems) = True Then
                m_afItems = New Dictionary(Of String, Dictionary(Of String, Boolean))
            End If
            If m_afItems.ContainsKey(layerRef) = False Then
                layerDict = New Dictionary(Of String, Boolean)
                layerDict.Add(afRef, overview)
                m_afItems.Add(layerRef, layerDict)
            Else
                layerDict = m_afItems.Item(layerRef)
                If layerDict.ContainsKey(afRef) = False Then
                    layerDict.Add(afRef, overview)
                    m_afItems.Item(layerRef) = layerDict
                End If
            End If
        Catch
            bAddLayer = True
        End Try
        Return bAddLayer
    End Function

    ''' <summary>
    ''' No result is ever assigned, so the function always returns False. An absent key or a Nothing
    ''' map is ignored.
    ''' </summary>
    Public Function DeleteLayoutFromLayerViewports(layerRef As String) As Boolean
        If IsNothing(m_afItems) = False Then
            If m_afItems.ContainsKey(layerRef) = True Then
                m_afItems.Remove(layerRef)
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns True only when an exception was caught, after showing it in a message box.
    ''' laySetBack restores the layout that was active at the start.
    ''' </summary>
    Public Function VbSendCommandAFlayer(laySetBack As Boolean) As Boolean
        Dim bsetCurrent As Boolean = False
        Dim sOverview As String
        Dim sDetails As String
        Try
            Dim layerList As List(Of String) = basCommon.VbGetLayerList(True)
            Dim sync As Boolean = True
            Dim objLayout As AcadLayout = AcadDoc.ActiveLayout
            Dim layoutRefs As String
            ' When the map holds exactly one layout and it is the active one, sync becomes False.
            ' In that case no layout is switched, either in the loop or at the end.
            If m_afItems.Count = 1 Then
                For Each layoutRefs In m_afItems.Keys
                    If layoutRefs = objLayout.Handle Then
                        sync = False
                    End If
                Next
            End If
            Dim objVpLayout As AcadLayout
            For Each layoutRefs In m_afItems.Keys
                objVpLayout = basCommon.VbHandleToObject(layoutRefs)
                If Not IsNothing(objVpLayout) Then
                    If sync = True Then
                        ' Making the layout current first is needed so that VPLAYER acts on that
                        ' layout's viewports. Each vbCr answers one prompt like Enter.
                        AcadDoc.SendCommand("_LAYOUT" & vbCr & "_S" & vbCr & objVpLayout.Name & vbCr)
                    End If
                    sOverview = String.Empty
                    sDetails = String.Empty
                    ' Each handle becomes a LISP (handent "h") expression, and the expressions are
                    ' joined by vbCr, so the select prompt receives the viewport entities one
                    ' after another. For example, detail handles A and B give (handent "A"), a
                    ' return, then (handent "B").
                    For Each vpRefs In m_afItems(layoutRefs)
                        If vpRefs.Value = True Then
                            If sDetails = String.Empty Then
                                sDetails = "(handent """ & vpRefs.Key & """)"
                            Else
                                sDetails = sDetails & vbCr & "(handent """ & vpRefs.Key & """)"
                            End If
                        Else
                            If sOverview = String.Empty Then
                                sOverview = "(handent """ & vpRefs.Key & """)"
                            Else
                                sOverview = sOverview & vbCr & "(handent """ & vpRefs.Key & """)"
                            End If
                        End If
                    Next
                    ' Layers in LayerItems are frozen in the overview viewports (flag False),
                    ' and those in LayerOvItems in the detail viewports (flag True). A layer
                    ' is skipped when its name, in any letter case, is not in the drawing's layer list.
                    For Each sLay In m_layItems
                        If layerList.Contains(sLay, StringComparer.OrdinalIgnoreCase) = True Then
                            ' This answers the VPLAYER prompts in order: freeze, the quoted layer
                            ' name, select, then the viewport list. The closing returns end the
                            ' selection and the command.
                            AcadDoc.SendCommand("_VPLAYER" & vbCr & "_F" & vbCr & """" & sLay & """" & vbCr & "_S" & vbCr & sOverview & vbCr & vbCr & vbCr)
                        End If
                    Next
                    For Each sLay In m_layOvItems
                        If layerList.Contains(sLay, StringComparer.OrdinalIgnoreCase) = True Then
                            AcadDoc.SendCommand("_VPLAYER" & vbCr & "_F" & vbCr & """" & sLay & """" & vbCr & "_S" & vbCr & sDetails & vbCr & vbCr & vbCr)
                        End If
                    Next
                End If
            Next
            ' The original layout is restored by the name captured before the loop. When sync is
            ' False the active layout never changed, so no switch is needed.
            If laySetBack = True And sync = True Then
                AcadDoc.SendCommand("_LAYOUT" & vbCr & "_S" & vbCr & objLayout.Name & vbCr)
            End If
        Catch ex As Exception
            bsetCurrent = True
            MsgBox(ex.ToString)
        End Try
        Return bsetCurrent
    End Function
End Class
