' Reads and writes use-log records through stored procedures named owner plus qualifier plus base
' name. Each record ties a registration key to an IP string with a last log-in date and a count.
' Lookups go by log key, by registration, by IP, or by registration and IP together. Log keys are
' passed as Int64, while registration keys are Int32. Values bind to procedure parameters by
' position, and returned readers hold their connection until closed.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class UseLog_Methods
    Inherits DataProvider

    Public Function GetUseLog(ByVal useLogID As Int64) As IDataReader
        ' The log key is a 64-bit integer, unlike the 32-bit registration key.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogGet", useLogID)
    End Function

    Public Function ListUseLog() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogList")
    End Function

    Public Function GetUseLogByRegistration(ByVal registrationID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogGetByRegistration", registrationID)
    End Function

    Public Function GetUseLogByRegistrationIP(ByVal registrationID As Int32, ByVal ip As String) As IDataReader
        ' Both values are sent, registration first and IP second, to match the procedure's
        ' parameter order.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogGetByRegistrationIP", registrationID, ip)
    End Function

    Public Function GetUseLogByIP(ByVal ip As String) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogGetByIP", ip)
    End Function

    Public Function AddUseLog(ByVal registrationID As Int32, ByVal iP As String, ByVal lastLogInDate As DateTime, ByVal logInCount As Int32) As Int32
        ' The value returned is the first result column, converted with CType to Int32.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogAdd", _
            registrationID, _
            iP, _
            lastLogInDate, _
            logInCount), Int32)
    End Function

    Public Sub UpdateUseLog(ByVal useLogID As Int64, ByVal registrationID As Int32, ByVal iP As String, ByVal lastLogInDate As DateTime, ByVal logInCount As Int32)
        ' The log key leads, then the same four values in the same order as the add call.
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogUpdate", _
            useLogID, _
            registrationID, _
            iP, _
            lastLogInDate, _
            logInCount)
    End Sub

    Public Sub DeleteUseLog(ByVal useLogID As Int64)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "UseLogDelete", useLogID)
    End Sub

End Class
End Namespace
