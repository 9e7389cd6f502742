''' <summary>
''' Holds a plotter name with an X and a Y offset, both Double and zero unless set. The three
''' constructors set nothing, the name only, or the name and both offsets. Each property reads and
''' writes its field directly without checks, so any value, including an empty name or negative
''' offsets, is kept as given.
''' </summary>
Public Class PlotterOffset

#Region "Privat Variablen"

    Private m_plotter As String = String.Empty
    Private m_offsetX As Double = 0
    Private m_offsetY As Double = 0

#End Region

#Region "Konstruktor"

    Public Sub New()

    End Sub

    Public Sub New(ByVal plotter As String)
        m_plotter = plotter
    End Sub

    Public Sub New(ByVal plotter As String, ByVal offsetX As Double, ByVal offsetY As Double)
        m_plotter = plotter
        m_offsetX = offsetX
        m_offsetY = offsetY
    End Sub

#End Region

#Region "Public Properties"

    Public Property PlotterName() As String
        Get
            Return m_plotter
        End Get
        Set(ByVal value As String)
            m_plotter = value
        End Set
    End Property

    Public Property OffsetX() As Double
        Get
            Return m_offsetX
        End Get
        Set(ByVal value As Double)
            m_offsetX = value
        End Set
    End Property

    Public Property OffsetY() As Double
        Get
            Return m_offsetY
        End Get
        Set(ByVal value As Double)
            m_offsetY = value
        End Set
    End Property

#End Region

End Class
