''' <summary>
''' Holds a 3D point as three doubles, with string formatting helpers, an array view for AutoCAD
''' point arguments, and in-place offset and negation. The parameterless constructor sets the format
''' to "0.00". The coordinate constructors leave it Nothing, so the parameterless StrX, StrY and
''' StrZ then fall back to the general numeric format.
''' </summary>
Public Class CKoordinate
    Private m_X As Double
    Private m_Y As Double
    Private m_Z As Double
    Private m_format As String

    Public Sub New()
        m_format = "0.00"
    End Sub

    Public Sub New(format As String)
        m_format = format
    End Sub

    Public Sub New(xValue As Double, yValue As Double, zValue As Double)
        m_X = xValue
        m_Y = yValue
        m_Z = zValue
    End Sub

    Public Sub New(xValue As Double, yValue As Double)
        m_X = xValue
        m_Y = yValue
        m_Z = 0
    End Sub

    Public Property Format() As String
        Get
            Return m_format
        End Get
        Set(value As String)
            m_format = value
        End Set
    End Property

    Public Property X() As Double
        Get
            Return m_X
        End Get
        Set(value As Double)
            m_X = value
        End Set
    End Property

    ''' <summary>
    ''' CInt rounds to the nearest integer with halves going to the even one, so 2.5 gives 2 and 3.5
    ''' gives 4; values beyond the Int32 range throw.
    ''' </summary>
    Public Property IntX() As Int32
        Get
            Return CInt(m_X)
        End Get
        Set(value As Int32)
            m_X = CDbl(value)
        End Set
    End Property
    Public Property Y() As Double
        Get
            Return m_Y
        End Get
        Set(value As Double)
            m_Y = value
        End Set
    End Property

    Public Property IntY() As Int32
        Get
            Return CInt(m_Y)
        End Get
        Set(value As Int32)
            m_Y = CDbl(value)
        End Set
    End Property

    Public Property Z() As Double
        Get
            Return m_Z
        End Get
        Set(value As Double)
            m_Z = value
        End Set
    End Property

    Public Property IntZ() As Int32
        Get
            Return CInt(m_Z)
        End Get
        Set(value As Int32)
            m_Z = CDbl(value)
        End Set
    End Property

    ''' <summary>
    ''' On Error Resume Next swallows failures such as a digit count outside 0 to 15, leaving the
    ''' result Nothing; the text uses the current culture's decimal separator.
    ''' </summary>
    Public Function StrX(digitsValue As Int32) As String
        On Error Resume Next

        StrX = Math.Round(m_X, digitsValue).ToString
    End Function

    Public Function StrX() As String
        On Error Resume Next

        StrX = m_X.ToString(m_format)
    End Function

    Public Function StrY(digitsValue As Int32) As String
        On Error Resume Next

        StrY = Math.Round(m_Y, digitsValue).ToString
    End Function

    Public Function StrY() As String
        On Error Resume Next

        StrY = m_Y.ToString(m_format)
    End Function

    Public Function StrZ(digitsValue As Int32) As String
        On Error Resume Next

        StrZ = Math.Round(m_Z, digitsValue).ToString
    End Function

    Public Function StrZ() As String
        On Error Resume Next

        StrZ = m_Z.ToString(m_format)
    End Function

    ''' <summary>
    ''' Each read returns a fresh array, so changing it does not move the point; setting reads the
    ''' first three elements of any indexable value.
    ''' </summary>
    Public Property Point() As Object
        Get
            Return New Double() {m_X, m_Y, m_Z}
        End Get
        Set(value As Object)
            m_X = CDbl(value(0))
            m_Y = CDbl(value(1))
            m_Z = CDbl(value(2))
        End Set
    End Property

    ''' <summary>
    ''' Moves the point in place; the 2D overload passes 0 for Z, so Z is unchanged.
    ''' </summary>
    Public Function PointOffset(offsetX As Double, offsetY As Double, offsetZ As Double) As Boolean
        m_X = m_X + offsetX
        m_Y = m_Y + offsetY
        m_Z = m_Z + offsetZ
    End Function

    Public Function PointOffset(offsetX As Double, offsetY As Double) As Boolean
        PointOffset = PointOffset(offsetX, offsetY, 0)
    End Function

    Public Function Negative() As Boolean
        m_X = m_X * -1
        m_Y = m_Y * -1
        m_Z = m_Z * -1
    End Function

End Class
