Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
''' <summary>
''' Wraps the application-version stored procedures behind typed calls, using the connection string
''' and name prefixes inherited from DataProvider. Each method builds the procedure name by joining
''' DatabaseOwner, ObjectQualifier and a fixed base name, then passes its arguments by position
''' through SqlHelper. Read methods hand back an open IDataReader that the caller must close. The
''' add method returns the procedure's scalar result as an Int32, while update and delete return
''' nothing.
''' </summary>
Public Class ApplicationVersion_Methods
    Inherits DataProvider

    ''' <summary>
    ''' Looks up one version by its key and returns whatever rows the procedure yields, which may be
    ''' none.
    ''' </summary>
    Public Function GetApplicationVersion(ByVal appVersionID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionGet", appVersionID)
    End Function

    ''' <summary>
    ''' Takes no filter, so the procedure alone decides which rows are listed and in what order.
    ''' </summary>
    Public Function ListApplicationVersion() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionList")
    End Function

    ''' <summary>
    ''' Returns every version row for one application, in the order the procedure gives them.
    ''' </summary>
    Public Function GetApplicationVersionByApplication(ByVal appID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionGetByApplication", appID)
    End Function

    ''' <summary>
    ''' Which version counts as latest is decided inside the procedure, not by this code.
    ''' </summary>
    Public Function GetLatestApplicationVersionByApplication(ByVal appID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionGetLatestByApplication", appID)
    End Function

    Public Function AddApplicationVersion(ByVal appID As Int32, ByVal major As Int32, ByVal minor As Int32, ByVal build As Int32, ByVal revision As Int32, ByVal releaseDate As DateTime) As Int32
        ' The arguments are bound by position, so this order must match the procedure's parameter
        ' list. No row returned gives 0.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionAdd", _
            appID, _
            major, _
            minor, _
            build, _
            revision, _
            releaseDate), Int32)
    End Function

    Public Sub UpdateApplicationVersion(ByVal appVersionID As Int32, ByVal appID As Int32, ByVal major As Int32, ByVal minor As Int32, ByVal build As Int32, ByVal revision As Int32, ByVal releaseDate As DateTime)
        ' appVersionID comes first and selects the row. The rest follow AddApplicationVersion's
        ' order.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "ApplicationVersionUpdate", _
            appVersionID, _
            appID, _
            major, _
            minor, _
            build, _
            revision, _
            releaseDate)
    End Sub

    ''' <summary>
    ''' Passes only the key, and the affected-row count from ExecuteNonQuery is discarded, so
    ''' callers cannot tell whether a row was removed.
    ''' </summary>
    Public Sub DeleteApplicationVersion(ByVal appVersionID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "ApplicationVersionDelete", appVersionID)
    End Sub

End Class
End Namespace
