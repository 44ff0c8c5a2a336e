' Maps each country operation to one stored procedure whose name is built from the inherited owner
' and qualifier, for example "dbo.FF_CountryGet" by default. Lookup is by key or by name.
' Arguments bind to procedure parameters in the order written, so adding or moving a parameter in
' a procedure means changing the matching call. Each returned reader holds its connection until it
' is closed.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class FF_Country_Methods
    Inherits DataProvider

    Public Function GetFF_Country(ByVal countryID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryGet", countryID)
    End Function

    Public Function GetFF_CountryName(ByVal country As String) As IDataReader
        ' Looks a country up by its name text rather than its key; how names are matched is left
        ' to the procedure.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryGetByName", country)
    End Function

    Public Function ListFF_Country() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryList")
    End Function

    Public Function AddFF_Country(ByVal country As String, ByVal createDate As DateTime) As Int32
        ' The procedure's first result column is read and converted to Int32; if no row comes
        ' back, the result is 0.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryAdd", _
            country, _
            createDate), Int32)
    End Function

    Public Sub UpdateFF_Country(ByVal countryID As Int32, ByVal country As String, ByVal createDate As DateTime)
        ' connectionstring is the inherited ConnectionString, since VB names ignore case.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "FF_CountryUpdate", _
            countryID, _
            country, _
            createDate)
    End Sub

    Public Sub DeleteFF_Country(ByVal countryID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryDelete", countryID)
    End Sub

	Public Function ListFF_CountryXML() As IDataReader
		' Like the plain list, this reader keeps its connection open until the caller closes it.
		Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_CountryListXML")
	End Function
End Class
End Namespace
