' Serves as the base of every method class. The settings live in shared fields behind instance
' properties, so a value set on one instance is seen by all, and each new instance resets all
' three.
Imports Microsoft.VisualBasic
Namespace SQL
Public Class DataProvider

	Public Sub New()
		' The caller's config file holds the connection string (connectionStrings, name "BrameTro").
		ConnectionString = System.Configuration.ConfigurationManager.ConnectionStrings("BrameTro")?.ConnectionString
		DatabaseOwner = "dbo"
		ObjectQualifier = ""
	End Sub

	Public Property ConnectionString() As String
		Get
			Return _connectionString
		End Get
		Set(ByVal Value As String)
			_connectionString = Value
		End Set
	End Property
	Private Shared _connectionString As String

	Public Property ObjectQualifier() As String
		Get
			Return _objectQualifier
		End Get
		Set(ByVal Value As String)
			_objectQualifier = Value
		End Set
	End Property
    Private Shared _objectQualifier As String

	Public Property DatabaseOwner() As String
		Get
			' The dot is appended once and stored back in the shared field, so "dbo" becomes
			' "dbo." and later reads skip the append.
			If _databaseOwner <> "" And _databaseOwner.EndsWith(".") = False Then _databaseOwner += "."
			Return _databaseOwner
		End Get
		Set(ByVal Value As String)
			_databaseOwner = Value
		End Set
	End Property
    Private Shared _databaseOwner As String

    Public Shared Function GetNull(ByVal Field As Object) As Object
        ' Hands the value and DBNull.Value to DataUtilities.Null.GetNull and returns its result.
        Return DataUtilities.Null.GetNull(Field, DBNull.Value)
    End Function

End Class
End Namespace
