Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
''' <summary>
''' Every operation returns True on failure and False on success.
''' </summary>
Public Class CBlockDef
#Region "Attribute"
    ' CBlockDef objects point to a particular AutoCAD drawing block
    ' definition.
    Private m_blockDef As AcadBlock
    Private m_blockname As String
#End Region
#Region "Constructors"
    ''' <summary>
    ''' No definition is attached here, so AddBlockEntities reports failure until InsertBlock
    ''' succeeds.
    ''' </summary>
    Sub New()
        m_blockname = String.Empty
    End Sub
    Sub New(ByVal handle As String)
        ' blank the block name to start
        m_blockname = String.Empty
        ' try to assign the block definition object to our handle
        ' any error assigns null to our block definition
        Try
            ' If the handle cannot be resolved, the definition stays Nothing and later calls
            ' report failure.
            m_blockDef = VbHandleToObject(handle)
        Catch ex As Exception
            m_blockDef = Nothing
        End Try
    End Sub
#End Region
#Region "Eigenschaften"
    ''' <summary>
    ''' This reads the definition's current name on every access and falls back to the stored field.
    ''' </summary>
    Public ReadOnly Property Blockname As String
        Get
            ' take the name from the definition when it exists
            If m_blockDef IsNot Nothing Then m_blockname = m_blockDef.Name
            ' otherwise the name is our backing field
            Return m_blockname
        End Get
    End Property
    Public ReadOnly Property BlockDef As AcadBlock
        Get
            Return m_blockDef
        End Get
    End Property
#End Region
#Region "Funktionen"
    Public Function InsertBlock(ByVal blkName As String, ByVal insertPoint() As Double, ByVal blkEntities As AcadSelectionSet, ByVal delEntities As Boolean) As Boolean
        InsertBlock = False
        Try
            ' In VB, Nothing compares equal to String.Empty, so a null name also creates no block
            ' and returns failure.
            If blkName <> String.Empty Then
                m_blockDef = AcadDoc.Blocks.Add(insertPoint, blkName)
                AcadDoc.CopyObjects(blkEntities, m_blockDef)
                ' transfer the selection set entities into a List
                Dim ents As New List(Of AcadEntity)()
                For Each ent As AcadEntity In blkEntities
                    ents.Add(ent)
                Next
                ' True clears what was just copied, so each entity ends up in the definition once.
                InsertBlock = AddBlockEntities(ents, True, delEntities)
            Else
                InsertBlock = True
            End If
        Catch
            ' Failure is returned without showing a message here.
            InsertBlock = True
        End Try
    End Function
    Public Function InsertBlock(ByVal blkName As String, ByVal insertPoint() As Double) As Boolean
        InsertBlock = False
        Try
            If blkName <> String.Empty Then
                m_blockDef = AcadDoc.Blocks.Add(insertPoint, blkName)
            Else
                InsertBlock = True
            End If
        Catch ex As Exception
            Dim Msg As String = ex.Message
            MsgBox(Msg)
            InsertBlock = True
        End Try
    End Function
    Public Function AddBlockEntities(ByVal blkEntities As List(Of AcadEntity), ByVal delBlockEntities As Boolean _
                                     , ByVal delEntities As Boolean) As Boolean
        AddBlockEntities = False
        Try
            If Not IsNothing(m_blockDef) Then
                ' We first build an array of just the selected
                ' entities we are going to add to the block.
                Dim Ents(blkEntities.Count - 1) As AcadEntity
                For i As Integer = 0 To blkEntities.Count - 1
                    Ents(i) = blkEntities(i)
                Next
                ' If delBlockEntities is set, then we delete the
                ' existing block entities as part of the update
                If delBlockEntities Then
                    ' The old contents are cleared before the copy, so the new entities replace
                    ' them.
                    For Each Ent As AcadEntity In m_blockDef
                        Ent.Delete()
                    Next
                End If
                ' now copy our entities into the block
                AcadDoc.CopyObjects(Ents, m_blockDef)
                ' delete the original selected entities
                If delEntities Then
                    ' The originals are deleted only after CopyObjects has used them.
                    For Each ent As AcadEntity In blkEntities
                        ent.Delete()
                    Next
                End If
            Else
                AddBlockEntities = True
            End If
        Catch ex As Exception
            Dim Msg As String = ex.Message
            MsgBox(Msg)
            AddBlockEntities = True
        End Try
    End Function
#End Region
End Class
