' Maps each application operation to one stored procedure call through SqlHelper, using connection
' settings inherited from DataProvider. Procedure names join owner, qualifier and base name, which
' gives "dbo.ApplicationGet" with the defaults. Argument values are matched to the procedure's
' parameters by position, so their order must follow the procedure.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class Application_Methods
    Inherits DataProvider

    Public Function GetApplication(ByVal appID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationGet", appID)
    End Function

    Public Function ListApplication() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationList")
    End Function

    Public Function AddApplication(ByVal appName As String, ByVal createDate As DateTime) As Int32
        ' ExecuteScalar gives the first column of the first row, and CType turns a Nothing result
        ' into 0.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationAdd", _
            appName, _
            createDate), Int32)
    End Function

    Public Sub UpdateApplication(ByVal appID As Int32, ByVal appName As String, ByVal createDate As DateTime)
        ' connectionstring is the inherited ConnectionString property, because VB ignores case in
        ' names.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "ApplicationUpdate", _
            appID, _
            appName, _
            createDate)
    End Sub

    Public Sub DeleteApplication(ByVal appID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationDelete", appID)
    End Sub

End Class
End Namespace
