' Holds one city row as a plain data object with an empty constructor and a constructor that takes
' every column. The full constructor assigns through the properties rather than the fields, so any
' logic later added to a setter also runs at construction.
Namespace Business
Public Class FF_CityInfo
    Private _cityID As Int32
    Private _stateID As Int32
    Private _city As String
    Private _cityLink As String
    Private _splitCity As Boolean
    Private _createDate As DateTime

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal cityID As Int32, _
		ByVal stateID As Int32, _
		ByVal city As String, _
		ByVal cityLink As String, _
		ByVal splitCity As Boolean, _
		ByVal createDate As DateTime)

		' Argument names match the properties apart from case, and VB ignores case, so Me. is what
		' makes these lines set the properties rather than the parameters.
		Me.CityID = cityID
		Me.StateID = stateID
		Me.City = city
		Me.CityLink = cityLink
		Me.SplitCity = splitCity
		Me.CreateDate = createDate
    End Sub

	Public Property CityID() As Int32
		Get
			Return _cityID
		End Get
		Set(ByVal Value As Int32)
			_cityID = Value
		End Set
	End Property

	Public Property StateID() As Int32
		Get
			Return _stateID
		End Get
		Set(ByVal Value As Int32)
			_stateID = Value
		End Set
	End Property

	Public Property City() As String
		Get
			' Only reads are recased; the field keeps the text exactly as set. "NEW YORK" stored
			' here comes back as "New York", so comparing the getter's result with the raw input
			' can fail.
			Return StrConv(_city, VbStrConv.ProperCase)
		End Get
		Set(ByVal Value As String)
			_city = Value
		End Set
	End Property

	Public Property CityLink() As String
		Get
			Return _cityLink
		End Get
		Set(ByVal Value As String)
			_cityLink = Value
		End Set
	End Property

	Public Property SplitCity() As Boolean
		Get
			Return _splitCity
		End Get
		Set(ByVal Value As Boolean)
			_splitCity = Value
		End Set
	End Property

	Public Property CreateDate() As DateTime
		Get
			Return _createDate
		End Get
		Set(ByVal Value As DateTime)
			_createDate = Value
		End Set
	End Property

End Class
End Namespace
