' Reads and writes registration records through stored procedures named owner plus qualifier plus
' base name. Besides key access and lists, records can be found by a MAC and CPU pair, by email
' with a registration code, or by email alone. Two further procedures handle a trial sign-up and
' registering an existing record by key. Most text values, and the registration date, pass through
' GetNull before binding, but the trial call passes its values as given. All values bind to
' procedure parameters by position.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.ApplicationBlocks.Data

Namespace SQL
Public Class Registration_Methods
    Inherits DataProvider

    Public Function GetRegistration(ByVal registrationID As Int32) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationGet", registrationID)
    End Function

    Public Function GetRegistrationByMACCPU(ByVal mac As String, ByVal cpu As String) As IDataReader
        ' MAC comes first and CPU second, matching the procedure's parameter order; reversing them
        ' sends each value to the other parameter.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationGetBy_MAC_CPU", mac, cpu)
    End Function

    Public Function GetRegistrationByEmailRegCD(ByVal email As String, ByVal regCD As String) As IDataReader
        ' Both the email and the code are sent, so the lookup is narrower than the email-only one
        ' below.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationGetBy_Email_RegCd", email, regCD)
    End Function

    Public Function GetRegistrationByEmail(ByVal email As String) As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationGetBy_Email", email)
    End Function

    Public Function ListRegistration() As IDataReader
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationList")
    End Function

    Public Function ListRegistrationNotRegistered() As IDataReader
        ' The rows chosen as not registered are decided inside the procedure; this call only
        ' passes the name.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationList_NotRegistered")
    End Function

    Public Function AddRegistration(ByVal computerName As String, ByVal mACAddress As String, ByVal cPUID As String, ByVal userName As String, ByVal userCompany As String, ByVal userEmail As String, ByVal userPhone As String, ByVal registrationCode As String, ByVal registrationDate As DateTime, ByVal startDate As DateTime, ByVal registered As Boolean, ByVal useCount As Int32) As Int32
        ' GetNull wraps the eight text values and the registration date, while startDate,
        ' registered and useCount go as they are. The new key is the first column of the first
        ' result row, or 0 if none comes back.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationAdd", _
            GetNull(computerName), _
            GetNull(mACAddress), _
            GetNull(cPUID), _
            GetNull(userName), _
            GetNull(userCompany), _
            GetNull(userEmail), _
            GetNull(userPhone), _
            GetNull(registrationCode), _
            GetNull(registrationDate), _
            startDate, _
            registered, _
            useCount), Int32)
    End Function

    Public Sub UpdateRegistration(ByVal registrationID As Int32, ByVal computerName As String, ByVal mACAddress As String, ByVal cPUID As String, ByVal userName As String, ByVal userCompany As String, ByVal userEmail As String, ByVal userPhone As String, ByVal registrationCode As String, ByVal registrationDate As DateTime, ByVal startDate As DateTime, ByVal registered As Boolean, ByVal useCount As Int32)
        ' The key comes first, then the same twelve values with the same GetNull wrapping as the
        ' add call.
        SqlHelper.ExecuteNonQuery(connectionstring, DatabaseOwner & ObjectQualifier & "RegistrationUpdate", _
            registrationID, _
            GetNull(computerName), _
            GetNull(mACAddress), _
            GetNull(cPUID), _
            GetNull(userName), _
            GetNull(userCompany), _
            GetNull(userEmail), _
            GetNull(userPhone), _
            GetNull(registrationCode), _
            GetNull(registrationDate), _
            startDate, _
            registered, _
            useCount)
    End Sub

    Public Sub DeleteRegistration(ByVal registrationID As Int32)
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationDelete", registrationID)
    End Sub

    Public Function RegistrationTrial(ByVal computerName As String, ByVal mACAddress As String, ByVal cPUID As String, ByVal userName As String, ByVal userCompany As String, ByVal userEmail As String, ByVal userPhone As String) As Int32
        ' Unlike add and update, no value here goes through GetNull. The result is read as Int32
        ' from the first column, and a missing result gives 0.
        Return CType(SqlHelper.ExecuteScalar(ConnectionString, DatabaseOwner & ObjectQualifier & "Registration_RegisterTrial", _
            computerName, _
            mACAddress, _
            cPUID, _
            userName, _
            userCompany, _
            userEmail, _
            userPhone), Int32)
    End Function

    Public Sub RegistrationRegister(ByVal registrationID As Int32, ByVal computerName As String, ByVal mac As String, ByVal cpu As String, ByVal userName As String, ByVal userCompany As String, ByVal userEmail As String, ByVal userPhone As String, ByVal registrationCode As String)
        ' Needs an existing registrationID. Only the identity, contact and code values are sent,
        ' all through GetNull, and no date, flag or count is sent.
        SqlHelper.ExecuteNonQuery(ConnectionString, DatabaseOwner & ObjectQualifier & "Registration_Register", _
            registrationID, _
            GetNull(computerName), _
            GetNull(mac), _
            GetNull(cpu), _
            GetNull(userName), _
            GetNull(userCompany), _
            GetNull(userEmail), _
            GetNull(userPhone), _
            GetNull(registrationCode))
    End Sub

    Public Function ListUsage() As IDataReader
        ' Runs the usage list procedure; the reader must be closed to release its connection.
        Return SqlHelper.ExecuteReader(ConnectionString, DatabaseOwner & ObjectQualifier & "RegistrationList_Usage")
    End Function

End Class
End Namespace
