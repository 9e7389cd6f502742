' Wraps one AutoCAD text entity, either single-line AcadText or multiline AcadMText, through the
' COM interop API. An instance is bound to an entity in one of two ways: a constructor resolves an
' existing handle, or an Add function creates the entity in the model or paper space of AcadDoc
' and keeps the reference. Once bound, the properties read and write the entity directly and fall
' back to fixed defaults when nothing is bound. All properties except Handle(mText) and MTextObj
' act on the single-line object only. Each function returns True when it caught an exception and
' False otherwise.
Imports Autodesk.AutoCAD.Interop

Public Class CText

#Region "Member"

    Private m_objId As Long
    Private m_handle As String
    ''' <summary>
    ''' Starts as TextModell; the class only stores and returns it through EEDType.
    ''' </summary>
    Private m_eedType As CXData.EEDType = CXData.EEDType.TextModell
    Private m_layout As Autodesk.AutoCAD.Interop.Common.AcadLayout
    Private m_document As AcadDocument
    Private m_textObj As Autodesk.AutoCAD.Interop.Common.AcadText
    Private m_mTextObj As Autodesk.AutoCAD.Interop.Common.AcadMText
    ''' <summary>
    ''' Both references start as empty strings rather than Nothing, so ParentRef and ViewportRef
    ''' always yield a string even when never set.
    ''' </summary>
    Private m_parentRef As String = String.Empty
    Private m_viewportRef As String = String.Empty
    ''' <summary>
    ''' The three legend indexes start at -1 and are only stored and returned by the class.
    ''' </summary>
    Private m_legContext As Integer = -1
    Private m_legLayout As Integer = -1
    Private m_legItem As Integer = -1

#End Region

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Resolves an existing single-line text from its handle string; if the lookup or the
    ''' conversion to AcadText throws, the instance stays unbound and the text properties return
    ''' their defaults.
    ''' </summary>
    Public Sub New(ByVal handle As String)

        Try
            m_textObj = basCommon.VbHandleToObject(handle)
        Catch ex As Exception
            m_textObj = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Works like the single-argument constructor, but mText selects whether the resolved handle is
    ''' stored in the multiline field or the single-line field.
    ''' </summary>
    Public Sub New(ByVal handle As String, ByVal mText As Boolean)

        Try

            If mText Then
                m_mTextObj = basCommon.VbHandleToObject(handle)
            Else
                m_textObj = basCommon.VbHandleToObject(handle)
            End If

        Catch ex As Exception
            m_textObj = Nothing
        End Try

    End Sub

#Region "Properties"

    Property ObjId() As Long
        Get
            Return m_objId
        End Get
        Set(ByVal Value As Long)
            m_objId = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns an empty string when no single-line text is bound, so callers can test for binding
    ''' without a null check.
    ''' </summary>
    ReadOnly Property Handle As String
        Get

            Handle = ""
            If Not m_textObj Is Nothing Then
                Handle = m_textObj.Handle
            End If

        End Get
    End Property

    ''' <summary>
    ''' mText picks which wrapped object's handle is returned; an empty string means that object is
    ''' not bound.
    ''' </summary>
    ReadOnly Property Handle(ByVal mText As Boolean) As String
        Get

            Handle = ""

            If mText Then
                If Not m_mTextObj Is Nothing Then
                    Handle = m_mTextObj.Handle
                End If
            Else
                If Not m_textObj Is Nothing Then
                    Handle = m_textObj.Handle
                End If
            End If

        End Get
    End Property

    Property EEDType() As CXData.EEDType
        Get
            Return m_eedType
        End Get
        Set(ByVal Value As CXData.EEDType)
            m_eedType = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads True when nothing is bound, and writing does nothing without a bound text.
    ''' </summary>
    Property Visible As Boolean
        Get

            Visible = True

            If Not m_textObj Is Nothing Then
                Visible = m_textObj.Visible
            End If

        End Get
        Set(ByVal Value As Boolean)
            If Not m_textObj Is Nothing Then
                m_textObj.Visible = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning an existing AcadText here binds the wrapper without creating or resolving
    ''' anything.
    ''' </summary>
    Property TextObj() As Autodesk.AutoCAD.Interop.Common.AcadText
        Get
            Return m_textObj
        End Get
        Set(ByVal Value As Autodesk.AutoCAD.Interop.Common.AcadText)
            m_textObj = Value
        End Set
    End Property

    Property MTextObj() As Autodesk.AutoCAD.Interop.Common.AcadMText
        Get
            Return m_mTextObj
        End Get
        Set(ByVal Value As Autodesk.AutoCAD.Interop.Common.AcadMText)
            m_mTextObj = Value
        End Set
    End Property

    Property ParentRef() As String
        Get
            Return m_parentRef
        End Get
        Set(ByVal Value As String)
            m_parentRef = Value
        End Set
    End Property

    Property ViewportRef() As String
        Get
            Return m_viewportRef
        End Get
        Set(ByVal Value As String)
            m_viewportRef = Value
        End Set
    End Property

    ''' <summary>
    ''' Writing goes through basCommon.VbSetLayer instead of assigning Layer directly; reading gives
    ''' String.Empty when unbound.
    ''' </summary>
    Property Layer As String
        Get

            Layer = String.Empty
            If Not m_textObj Is Nothing Then
                Layer = m_textObj.Layer
            End If

        End Get
        Set(ByVal Value As String)
            If Not m_textObj Is Nothing Then
                basCommon.VbSetLayer(Value, m_textObj)
            End If

        End Set
    End Property

    Property TextString As String
        Get

            TextString = String.Empty
            If Not m_textObj Is Nothing Then
                TextString = m_textObj.TextString
            End If

        End Get
        Set(ByVal Value As String)

            If Not m_textObj Is Nothing Then
                m_textObj.TextString = Value
            End If

        End Set
    End Property

    Property Height As Double
        Get

            Height = 0.0
            If Not m_textObj Is Nothing Then
                Height = m_textObj.Height
            End If

        End Get
        Set(ByVal Value As Double)
            If Not m_textObj Is Nothing Then
                m_textObj.Height = Value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like Layer, writing delegates to basCommon.VbSetTextStyle and reading gives String.Empty
    ''' when unbound.
    ''' </summary>
    Property StyleName As String
        Get

            StyleName = String.Empty
            If Not m_textObj Is Nothing Then
                StyleName = m_textObj.StyleName
            End If

        End Get
        Set(ByVal Value As String)
            If Not m_textObj Is Nothing Then
                basCommon.VbSetTextStyle(Value, m_textObj)
            End If
        End Set
    End Property

    ''' <summary>
    ''' AutoCAD places left-aligned text by InsertionPoint and every other alignment by
    ''' TextAlignmentPoint, so the setter writes the point that actually positions the text. The
    ''' getter returns InsertionPoint, or Nothing when unbound.
    ''' </summary>
    Property InsertPoint As Double()
        Get

            InsertPoint = Nothing
            If Not m_textObj Is Nothing Then
                InsertPoint = CType(m_textObj.InsertionPoint, Double())
            End If

        End Get
        Set(ByVal Value As Double())
            If Not m_textObj Is Nothing Then
                If m_textObj.Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then
                    m_textObj.InsertionPoint = Value
                Else
                    m_textObj.TextAlignmentPoint = Value
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Reads Left when unbound; writing delegates to SetTextAlignment so the text keeps its anchor
    ''' coordinates across the change.
    ''' </summary>
    Property Alignment As Autodesk.AutoCAD.Interop.Common.AcAlignment
        Get

            Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft
            If Not m_textObj Is Nothing Then
                Alignment = m_textObj.Alignment
            End If
        End Get
        Set(value As Autodesk.AutoCAD.Interop.Common.AcAlignment)
            Call SetTextAlignment(value)
        End Set
    End Property

    Property LegendenContext() As Integer
        Get
            Return m_legContext
        End Get
        Set(ByVal Value As Integer)
            m_legContext = Value
        End Set
    End Property

    Property LegendenLayout() As Integer
        Get
            Return m_legLayout
        End Get
        Set(ByVal Value As Integer)
            m_legLayout = Value
        End Set
    End Property

    Property LegendenItem() As Integer
        Get
            Return m_legItem
        End Get
        Set(ByVal Value As Integer)
            m_legItem = Value
        End Set
    End Property

    ''' <summary>
    ''' Rotation is in radians, as in the AutoCAD COM API, and reads 0.0 when unbound.
    ''' </summary>
    Property Rotation As Double
        Get

            Rotation = 0.0
            If Not m_textObj Is Nothing Then
                Rotation = m_textObj.Rotation
            End If

        End Get
        Set(ByVal Value As Double)
            If Not m_textObj Is Nothing Then
                m_textObj.Rotation = Value
            End If
        End Set
    End Property

#End Region

#Region "Functions"

    ''' <summary>
    ''' Chooses model or paper space from the document's active space, then delegates to the
    ''' three-argument overload, which applies the Def.Optionen offset, height, layer and
    ''' visibility.
    ''' </summary>
    Function AddText(ByVal txtString As String, ByVal insertpoint As CKoordinate) As Boolean

        AddText = False

        Try

            Dim modelSpace As Boolean = True
            If AcadDoc.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace Then
                modelSpace = True
            Else
                modelSpace = False
            End If

            AddText = AddText(txtString, insertpoint, modelSpace)

        Catch ex As Exception
            AddText = True
        End Try


    End Function

    ''' <summary>
    ''' Chooses the space from AcadDoc.ActiveSpace in the same way and delegates to the
    ''' five-argument AddMText.
    ''' </summary>
    Function AddMText(txtString As String, height As Double, width As Double, ByVal insertpoint As CKoordinate) As Boolean

        AddMText = False

        Try

            Dim modelSpace As Boolean = True
            If AcadDoc.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace Then
                modelSpace = True
            Else
                modelSpace = False
            End If

            AddMText = AddMText(txtString, height, width, insertpoint, modelSpace)

        Catch ex As Exception
            AddMText = True
        End Try


    End Function

    ''' <summary>
    ''' Shifts the point by Def.Optionen.PlanBezPosX and PlanBezPosY before creating the text; for
    ''' example, a point at (100, 50) with offsets 2 and -3 is placed at (102, 47). Height comes
    ''' from PlanBezGroesse, layer from PlanBezLayer and visibility from PlanBezAnzeige.
    ''' </summary>
    Function AddText(ByVal txtString As String, ByVal insertpoint As CKoordinate, ByVal modelSpace As Boolean) As Boolean

        AddText = False

        Try
            ' The offset is written into insertpoint before its Point is read, so both the
            ' creation call and TextAlignmentPoint below use the shifted position.
            insertpoint.X = insertpoint.X + Def.Optionen.PlanBezPosX
            insertpoint.Y = insertpoint.Y + Def.Optionen.PlanBezPosY

            If modelSpace Then
                m_textObj = AcadDoc.ModelSpace.AddText(txtString, insertpoint.Point, Def.Optionen.PlanBezGroesse)

            Else
                m_textObj = AcadDoc.PaperSpace.AddText(txtString, insertpoint.Point, Def.Optionen.PlanBezGroesse)
            End If

            basCommon.VbSetLayer(Def.Optionen.PlanBezLayer, m_textObj)
            ' Once alignment is no longer left, AutoCAD positions the text by TextAlignmentPoint,
            ' so that point is set to the shifted position and the text is centred on it both
            ' ways.
            m_textObj.Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentMiddleCenter
            m_textObj.TextAlignmentPoint = insertpoint.Point
            m_textObj.Visible = Def.Optionen.PlanBezAnzeige

        Catch ex As Exception
            AddText = True
        End Try

    End Function

    ''' <summary>
    ''' Creates multiline text whose box is width wide; height is applied afterwards because
    ''' AddMText takes only position, width and content.
    ''' </summary>
    Function AddMText(txtString As String, ByVal height As Double, width As Double, ByVal insertpoint As CKoordinate, ByVal modelSpace As Boolean) As Boolean

        AddMText = False

        Try

            If modelSpace Then
                m_mTextObj = AcadDoc.ModelSpace.AddMText(insertpoint.Point, width, txtString)

            Else
                m_mTextObj = AcadDoc.PaperSpace.AddMText(insertpoint.Point, width, txtString)
            End If

            ' A null result from the add call surfaces here as an exception and makes the function
            ' return True.
            m_mTextObj.Height = height

        Catch ex As Exception
            AddMText = True
        End Try

    End Function

    ''' <summary>
    ''' This variant applies no Def.Optionen offset or visibility; layer, height, rotation and
    ''' alignment all come from the arguments.
    ''' </summary>
    Function AddText(ByVal txtString As String, ByVal insertPoint As CKoordinate, ByVal modelSpace As Boolean, ByVal txtLayer As String, ByVal txtHeight As Double, ByVal txtRotation As Double, ByVal txtAligment As Autodesk.AutoCAD.Interop.Common.AcAlignment) As Boolean

        AddText = False

        Try

            If modelSpace Then
                m_textObj = AcadDoc.ModelSpace.AddText(txtString, insertPoint.Point, txtHeight)

            Else
                m_textObj = AcadDoc.PaperSpace.AddText(txtString, insertPoint.Point, txtHeight)
            End If

            basCommon.VbSetLayer(txtLayer, m_textObj)
            m_textObj.Rotation = txtRotation
            m_textObj.Alignment = txtAligment
            ' Set after Alignment, so the chosen alignment decides where the text sits relative to
            ' insertPoint.
            m_textObj.TextAlignmentPoint = insertPoint.Point

        Catch ex As Exception
            AddText = True
        End Try

    End Function

    ''' <summary>
    ''' Creates a bare text with the given height in the active space and leaves layer, alignment
    ''' and rotation untouched.
    ''' </summary>
    Function AddText(ByVal txtString As String, ByVal height As Double, ByVal insertPoint As CKoordinate) As Boolean

        AddText = False

        Try
            If AcadDoc.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace Then
                m_textObj = AcadDoc.ModelSpace.AddText(txtString, insertPoint.Point, height)

            Else
                m_textObj = AcadDoc.PaperSpace.AddText(txtString, insertPoint.Point, height)
            End If
        Catch ex As Exception
            AddText = True
        End Try

    End Function

    ''' <summary>
    ''' Re-applies content, visibility and the same Def.Optionen offset used by the three-argument
    ''' AddText to an already bound text. With nothing bound, the null access is caught and True is
    ''' returned. Moving the text through TextAlignmentPoint suits the middle-centre alignment that
    ''' AddText sets.
    ''' </summary>
    Function UpdateText(ByVal txtString As String, ByVal insertpoint As CKoordinate) As Boolean

        UpdateText = False

        Try
            insertpoint.X = insertpoint.X + Def.Optionen.PlanBezPosX
            insertpoint.Y = insertpoint.Y + Def.Optionen.PlanBezPosY

            m_textObj.TextString = txtString
            m_textObj.Visible = Def.Optionen.PlanBezAnzeige
            m_textObj.TextAlignmentPoint = insertpoint.Point

        Catch ex As Exception
            UpdateText = True
        End Try

    End Function

    ''' <summary>
    ''' Returns False also when nothing is bound; only the single-line entity is deleted, and a
    ''' bound MText is left as it is.
    ''' </summary>
    Function DeleteText() As Boolean

        Try

            If Not m_textObj Is Nothing Then
                m_textObj.Delete()
            End If

            DeleteText = False

        Catch ex As Exception
            DeleteText = True
        End Try

    End Function

    ''' <summary>
    ''' Captures the anchor in use before the change (InsertionPoint for left, TextAlignmentPoint
    ''' otherwise) and writes it to the anchor the new alignment uses. For example, left text at
    ''' (10, 5) switched to MiddleCenter gets TextAlignmentPoint (10, 5), so its centre lands at
    ''' those coordinates. On success the unset result is False.
    ''' </summary>
    Function SetTextAlignment(textAlignment As Autodesk.AutoCAD.Interop.Common.AcAlignment) As Boolean

        Try

            If Not m_textObj Is Nothing Then
                Dim point = m_textObj.TextAlignmentPoint
                If m_textObj.Alignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then point = m_textObj.InsertionPoint

                m_textObj.Alignment = textAlignment
                If textAlignment = Autodesk.AutoCAD.Interop.Common.AcAlignment.acAlignmentLeft Then m_textObj.InsertionPoint = point Else m_textObj.TextAlignmentPoint = point

            End If
        Catch ex As Exception
            SetTextAlignment = True
        End Try

    End Function


    ''' <summary>
    ''' Adds a text style named styleName to the document's TextStyles collection; any exception
    ''' from the add is reported as True.
    ''' </summary>
    Function AddTextstyle(styleName As String) As Boolean

        AddTextstyle = False

        Try

            AcadDoc.TextStyles.Add(styleName)

        Catch ex As Exception
            AddTextstyle = True
        End Try

    End Function

#End Region

End Class
