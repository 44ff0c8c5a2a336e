Namespace Business
''' <summary>
''' Holds one country row; only Country is changed when read.
''' </summary>
Public Class FF_CountryInfo
    Private _countryID As Int32
    Private _country As String
    Private _createDate As DateTime

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal countryID As Int32, _
		ByVal country As String, _
		ByVal createDate As DateTime)

		Me.CountryID = countryID
		Me.Country = country
		Me.CreateDate = createDate
    End Sub

	Public Property CountryID() As Int32
		Get
			Return _countryID
		End Get
		Set(ByVal Value As Int32)
			_countryID = Value
		End Set
	End Property

	Public Property Country() As String
		Get
			' Proper-cases only the returned copy, as the state and city names do.
			Return StrConv(_country, VbStrConv.ProperCase)
		End Get
		Set(ByVal Value As String)
			_country = Value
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
