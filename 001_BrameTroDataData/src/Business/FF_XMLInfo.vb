' Wraps a single string that is set through the constructor or the property and returned
' unchanged.
Namespace Business
Public Class FF_XMLInfo
    Private _xmlString As String

	Public Sub New()
    End Sub

	Public Sub New( _
		ByVal xmlString As String)

		Me.XMLString = xmlString
    End Sub

	Public Property XMLString() As String
		Get
			Return _xmlString
		End Get
		Set(ByVal Value As String)
			_xmlString = Value
		End Set
	End Property

End Class
End Namespace
