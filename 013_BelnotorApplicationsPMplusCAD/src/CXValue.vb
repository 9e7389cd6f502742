''' <summary>
''' Pairs an integer code with a value of any type; both properties store and return exactly what is
''' set, without checks or conversion.
''' </summary>
Public Class CXValue
	Private m_XType As Integer
	Private m_XValue As Object

	Public Property XType() As Integer
		Get
			Return m_XType
		End Get
		Set(Value As Integer)
			m_XType = Value
		End Set
	End Property

	Public Property XValue() As Object
		Get
			Return m_XValue
		End Get
		Set(Value As Object)
			m_XValue = Value
		End Set
	End Property
End Class
