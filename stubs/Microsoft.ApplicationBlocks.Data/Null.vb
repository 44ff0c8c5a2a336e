' Stand-in for DataUtilities.Null, the helper that turns an unset value into a database null. Not
' served by any registry; only GetNull, the one member the data library calls, is kept.
Namespace DataUtilities

    Public NotInheritable Class Null

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Nothing, an empty string and Date.MinValue count as unset and give nullValue; any other
        ''' value is passed through.
        ''' </summary>
        Public Shared Function GetNull(ByVal field As Object, ByVal nullValue As Object) As Object
            If field Is Nothing OrElse field Is DBNull.Value Then Return nullValue
            If TypeOf field Is String AndAlso CStr(field) = "" Then Return nullValue
            If TypeOf field Is DateTime AndAlso CType(field, DateTime) = DateTime.MinValue Then Return nullValue
            Return field
        End Function

    End Class

End Namespace
