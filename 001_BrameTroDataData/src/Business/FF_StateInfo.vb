' Holds one state row in the same shape as the city object, with a country key and a no-city flag.
' The full constructor also sets values through the property setters.
Namespace Business
Public Class FF_StateInfo
    Private _stateID As Int32
    Private _countryID As Int32
    Private _state As String
    Private _stateLink As String
    Private _noCity As Boolean
    Private _createDate As DateTime

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal stateID As Int32, _
		ByVal countryID As Int32, _
		ByVal state As String, _
		ByVal stateLink As String, _
		ByVal noCity As Boolean, _
		ByVal createDate As DateTime)

		Me.StateID = stateID
		Me.CountryID = countryID
		Me.State = state
		Me.StateLink = stateLink
		Me.NoCity = noCity
		Me.CreateDate = createDate
    End Sub

	Public Property StateID() As Int32
		Get
			Return _stateID
		End Get
		Set(ByVal Value As Int32)
			_stateID = Value
		End Set
	End Property

	Public Property CountryID() As Int32
		Get
			Return _countryID
		End Get
		Set(ByVal Value As Int32)
			_countryID = Value
		End Set
	End Property

	Public Property State() As String
		Get
			' Every word is recased on read, so "nEW sOUTH wALES" returns "New South Wales".
			' Writing the getter's value back through the setter stores that recased form in place
			' of the original text.
			Return StrConv(_state, VbStrConv.ProperCase)
		End Get
		Set(ByVal Value As String)
			_state = Value
		End Set
	End Property

	Public Property StateLink() As String
		Get
			Return _stateLink
		End Get
		Set(ByVal Value As String)
			_stateLink = Value
		End Set
	End Property

	Public Property NoCity() As Boolean
		Get
			Return _noCity
		End Get
		Set(ByVal Value As Boolean)
			_noCity = Value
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
