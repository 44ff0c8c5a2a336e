Namespace Business
''' <summary>
''' Holds one sub-category row; CategoryID links it to a category, and only SubCategory is changed
''' when read.
''' </summary>
Public Class FF_SubCategoryInfo
    Private _subCategoryID As Int32
    Private _categoryID As Int32
    Private _subCategory As String
    Private _subCategoryLink As String
    Private _createDate As DateTime

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal subCategoryID As Int32, _
		ByVal categoryID As Int32, _
		ByVal subCategory As String, _
		ByVal subCategoryLink As String, _
		ByVal createDate As DateTime)

		Me.SubCategoryID = subCategoryID
		Me.CategoryID = categoryID
		Me.SubCategory = subCategory
		Me.SubCategoryLink = subCategoryLink
		Me.CreateDate = createDate
    End Sub

	Public Property SubCategoryID() As Int32
		Get
			Return _subCategoryID
		End Get
		Set(ByVal Value As Int32)
			_subCategoryID = Value
		End Set
	End Property

	Public Property CategoryID() As Int32
		Get
			Return _categoryID
		End Get
		Set(ByVal Value As Int32)
			_categoryID = Value
		End Set
	End Property

	Public Property SubCategory() As String
		Get
			' Proper-cases only the returned copy, as the state and city names do.
			Return StrConv(_subCategory, VbStrConv.ProperCase)
		End Get
		Set(ByVal Value As String)
			_subCategory = Value
		End Set
	End Property

	Public Property SubCategoryLink() As String
		Get
			Return _subCategoryLink
		End Get
		Set(ByVal Value As String)
			_subCategoryLink = Value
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
