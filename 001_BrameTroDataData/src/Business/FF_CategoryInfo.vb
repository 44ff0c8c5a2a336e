Namespace Business
''' <summary>
''' Holds one category row; only Category is changed when read.
''' </summary>
Public Class FF_CategoryInfo
    Private _categoryID As Int32
    Private _category As String
    Private _createDate As DateTime

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal categoryID As Int32, _
		ByVal category As String, _
		ByVal createDate As DateTime)

		Me.CategoryID = categoryID
		Me.Category = category
		Me.CreateDate = createDate
    End Sub

	Public Property CategoryID() As Int32
		Get
			Return _categoryID
		End Get
		Set(ByVal Value As Int32)
			_categoryID = Value
		End Set
	End Property

	Public Property Category() As String
		Get
			' Proper-cases only the returned copy, as the state and city names do.
			Return StrConv(_category, VbStrConv.ProperCase)
		End Get
		Set(ByVal Value As String)
			_category = Value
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
