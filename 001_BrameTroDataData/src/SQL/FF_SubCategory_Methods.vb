' Maps each subcategory operation to one stored procedure, named owner plus qualifier plus base
' name, for example "dbo.FF_SubCategoryGet" by default. Subcategories hang under a category key
' that can be used as a filter, and they carry a link string beside the display name. Argument
' values bind to procedure parameters by position. Every returned reader keeps its connection open
' until the caller closes it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class FF_SubCategory_Methods
    Inherits DataProvider

    Public Function GetFF_SubCategory(ByVal subCategoryID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryGet", subCategoryID)
    End Function

    Public Function ListFF_SubCategory() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryList")
    End Function

    Public Function GetFF_SubCategoryByFF_Category(ByVal categoryID As Int32) As IDataReader
        ' Returns only the rows under the given parent category key.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryGetByFF_Category", categoryID)
    End Function

    Public Function AddFF_SubCategory(ByVal categoryID As Int32, ByVal subCategory As String, ByVal subCategoryLink As String, ByVal createDate As DateTime) As Int32
        ' subCategory and subCategoryLink are both strings, so swapping them still runs and stores
        ' each value in the other's column. The new key is read from the first result column, and
        ' an empty result gives 0.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryAdd", _
            categoryID, _
            subCategory, _
            subCategoryLink, _
            createDate), Int32)
    End Function

    Public Sub UpdateFF_SubCategory(ByVal subCategoryID As Int32, ByVal categoryID As Int32, ByVal subCategory As String, ByVal subCategoryLink As String, ByVal createDate As DateTime)
        ' The key leads, followed by the same four values in the same order as the add call.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "FF_SubCategoryUpdate", _
            subCategoryID, _
            categoryID, _
            subCategory, _
            subCategoryLink, _
            createDate)
    End Sub

    Public Sub DeleteFF_SubCategory(ByVal subCategoryID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryDelete", subCategoryID)
    End Sub

	Public Function ListFF_SubCategoryXML() As IDataReader
		' Close this reader like the others so its connection is released.
		Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_SubCategoryListXML")
	End Function
End Class
End Namespace
