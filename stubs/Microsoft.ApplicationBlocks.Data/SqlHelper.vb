' Stand-in for Microsoft.ApplicationBlocks.Data.SqlHelper (the Data Access Application Block), which
' no registry serves and whose SQL Server can't be had here. It keeps only the calls the data
' library makes: a stored procedure named with its values by position. Each call hands on to
' PostgreSQL through Npgsql as SELECT * FROM <procedure>($1, $2, ...), one function per procedure.
Imports Npgsql

Namespace Microsoft.ApplicationBlocks.Data

    Public NotInheritable Class SqlHelper

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The reader owns its connection: closing the reader closes it.
        ''' </summary>
        Public Shared Function ExecuteReader(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As IDataReader
            Dim cn As New NpgsqlConnection(connectionString)
            cn.Open()
            Try
                Return CreateCommand(cn, spName, parameterValues).ExecuteReader(CommandBehavior.CloseConnection)
            Catch
                cn.Dispose()
                Throw
            End Try
        End Function

        Public Shared Function ExecuteScalar(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As Object
            Using cn As New NpgsqlConnection(connectionString)
                cn.Open()
                Dim value As Object = CreateCommand(cn, spName, parameterValues).ExecuteScalar()
                If value Is DBNull.Value Then Return Nothing
                Return value
            End Using
        End Function

        ''' <summary>
        ''' Returns the rows the function reports as affected (PostgreSQL reports the rows it
        ''' returned, so a void function gives 1).
        ''' </summary>
        Public Shared Function ExecuteNonQuery(ByVal connectionString As String, ByVal spName As String, ByVal ParamArray parameterValues() As Object) As Integer
            Using cn As New NpgsqlConnection(connectionString)
                cn.Open()
                Return CreateCommand(cn, spName, parameterValues).ExecuteNonQuery()
            End Using
        End Function

        Private Shared Function CreateCommand(ByVal cn As NpgsqlConnection, ByVal spName As String, ByVal parameterValues() As Object) As NpgsqlCommand
            Dim placeholders As New List(Of String)
            Dim cmd As New NpgsqlCommand()
            cmd.Connection = cn
            If parameterValues IsNot Nothing Then
                For Each value As Object In parameterValues
                    ' Npgsql sends a UTC DateTime as timestamptz; the functions take timestamp.
                    If TypeOf value Is DateTime AndAlso CType(value, DateTime).Kind = DateTimeKind.Utc Then
                        value = DateTime.SpecifyKind(CType(value, DateTime), DateTimeKind.Unspecified)
                    End If
                    cmd.Parameters.Add(New NpgsqlParameter() With {.Value = If(value, DBNull.Value)})
                    placeholders.Add("$" & cmd.Parameters.Count)
                Next
            End If
            cmd.CommandText = "SELECT * FROM " & spName & "(" & String.Join(", ", placeholders) & ")"
            Return cmd
        End Function

    End Class

End Namespace
