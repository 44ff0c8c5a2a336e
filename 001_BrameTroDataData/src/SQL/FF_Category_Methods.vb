' Maps each category operation to one stored procedure named owner, qualifier and base name, for
' example "dbo.FF_CategoryGet". Values are bound to parameters by position. SqlHelper readers
' opened from a connection string keep that connection open until the caller closes the reader, so
' every reader returned here must be closed.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class FF_Category_Methods
    Inherits DataProvider

    Public Function GetFF_Category(ByVal categoryID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CategoryGet", categoryID)
    End Function

    Public Function ListFF_Category() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CategoryList")
    End Function

    Public Function AddFF_Category(ByVal category As String, ByVal createDate As DateTime) As Int32
        ' The new key is read from the first column of the first result row; a result with no rows
        ' yields 0 through CType.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CategoryAdd", _
            category, _
            createDate), Int32)
    End Function

    Public Sub UpdateFF_Category(ByVal categoryID As Int32, ByVal category As String, ByVal createDate As DateTime)
        ' Same property as ConnectionString, because VB ignores case in names.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "FF_CategoryUpdate", _
            categoryID, _
            category, _
            createDate)
    End Sub

    Public Sub DeleteFF_Category(ByVal categoryID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CategoryDelete", categoryID)
    End Sub

	Public Function ListFF_CategoryXML() As IDataReader
		' Returns a reader like the plain list, and it must be closed the same way.
		Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CategoryListXML")
	End Function
End Class
End Namespace
