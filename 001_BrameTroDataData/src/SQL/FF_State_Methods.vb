' Maps each state operation to one stored procedure, named owner plus qualifier plus base name,
' for example "dbo.FF_StateGet". States can be found by key, by link text or by parent country.
' Add and update take the same columns FF_StateInfo holds, with add omitting the key. Values are
' bound to procedure parameters by position. Each returned reader holds an open connection until
' the caller closes it.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class FF_State_Methods
    Inherits DataProvider

    Public Function GetFF_State(ByVal stateID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateGet", stateID)
    End Function

    Public Function GetFF_StateByLink(ByVal stateLink As String) As IDataReader
        ' Finds a state by its link text rather than its numeric key.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateGetByLink", stateLink)
    End Function

    Public Function ListFF_State() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateList")
    End Function

    Public Function GetFF_StateByFF_Country(ByVal countryID As Int32) As IDataReader
        ' Filters by the parent country key, the value FF_StateInfo.CountryID holds.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateGetByFF_Country", countryID)
    End Function

    Public Function AddFF_State(ByVal countryID As Int32, ByVal state As String, ByVal stateLink As String, ByVal noCity As Boolean, ByVal createDate As DateTime) As Int32
        ' The order is country, state, link, flag, date. Swapping state and stateLink would still
        ' run, because both are strings, and the two values would land in each other's columns.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateAdd", _
            countryID, _
            state, _
            stateLink, _
            noCity, _
            createDate), Int32)
    End Function

    Public Sub UpdateFF_State(ByVal stateID As Int32, ByVal countryID As Int32, ByVal state As String, ByVal stateLink As String, ByVal noCity As Boolean, ByVal createDate As DateTime)
        ' The key comes first, then the same five values in the same order as the add call.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "FF_StateUpdate", _
            stateID, _
            countryID, _
            state, _
            stateLink, _
            noCity, _
            createDate)
    End Sub

    Public Sub DeleteFF_State(ByVal stateID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateDelete", stateID)
    End Sub

	Public Function ListFF_StateXML() As IDataReader
		' Must be closed like the other readers to release its connection.
		Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "FF_StateListXML")
	End Function
End Class
End Namespace
