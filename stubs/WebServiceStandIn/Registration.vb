Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Stand-in for the registration web service (Registration.asmx): SOAP 1.1, document/literal,
''' wrapped, every element in the service's one namespace. It is a licence server that always
''' refuses: no registration, evaluation or registration code is ever granted, and every
''' registration record sent back reads Registered = False. It answers the version of an
''' application and the support lists from ServiceData.xml.
''' </summary>
Module Registration

    Public Const Ns As String = "http://www.brametrosoftware.com/brametrowebservice/"
    Public Const Refused As String = "Registration is refused: this licence server grants no registration, evaluation or registration code."

    Private data As ServiceData

    Sub Load(ByVal file As String)
        Using fs As New FileStream(file, FileMode.Open, FileAccess.Read)
            data = CType(New XmlSerializer(GetType(ServiceData)).Deserialize(fs), ServiceData)
        End Using
    End Sub

    ''' <summary>
    ''' The operation is the name of the body's first element, or else the last part of SOAPAction.
    ''' </summary>
    Sub Answer(ByVal ctx As HttpListenerContext)
        Dim doc As New XmlDocument
        doc.Load(ctx.Request.InputStream)
        Dim nsm As New XmlNamespaceManager(doc.NameTable)
        nsm.AddNamespace("soap", "http://schemas.xmlsoap.org/soap/envelope/")
        Dim request As XmlElement = CType(doc.SelectSingleNode("/soap:Envelope/soap:Body/*", nsm), XmlElement)
        Dim op As String
        If request Is Nothing Then
            op = ("" & ctx.Request.Headers("SOAPAction")).Trim(""""c)
            op = op.Substring(op.LastIndexOf("/") + 1)
        Else
            op = request.LocalName
        End If

        Dim result As Object
        Select Case op
            Case "GetBrameTroRegistration", "RegisterBrameTroEvaluation", "RegisterBrameTro"
                result = Reply(ReadVehicle(request), False, Refused)
            Case "GetRegistrationByRegID"
                result = Reply(New RegistrationVehicle, False, Refused)
            Case "CreateRegistration", "CreateRegistrationByID"
                result = Refused
            Case "GetVersion"
                Dim inRegV As RegistrationVehicle = ReadVehicle(request)
                Dim ver As RegistrationVehicle = Nothing
                For Each v As RegistrationVehicle In data.Versions
                    If v.AppID = inRegV.AppID Then ver = v
                Next
                If ver Is Nothing Then
                    result = Reply(inRegV, False, "No version is known for AppID " & inRegV.AppID & ".")
                Else
                    Dim rv As RegistrationVehicle = Reply(inRegV, True, "")
                    rv.Ver_Major = ver.Ver_Major
                    rv.Ver_Minor = ver.Ver_Minor
                    rv.Ver_Build = ver.Ver_Build
                    rv.Ver_Revision = ver.Ver_Revision
                    result = rv
                End If
            Case "GetSupportFiles"
                data.Support.Ret = True
                data.Support.RetMsg = ""
                result = data.Support
            Case Else
                Program.Reply(ctx, 500, "text/xml; charset=utf-8", Envelope("<soap:Fault><faultcode>soap:Client</faultcode><faultstring>Unknown operation " & System.Security.SecurityElement.Escape(op) & "</faultstring></soap:Fault>"))
                Return
        End Select

        Dim sw As New StringWriter
        Using xw As XmlWriter = XmlWriter.Create(sw, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            Dim xs As New XmlSerializer(result.GetType, New XmlRootAttribute(op & "Result") With {.Namespace = Ns})
            xs.Serialize(xw, result)
        End Using
        Program.Reply(ctx, 200, "text/xml; charset=utf-8", Envelope("<" & op & "Response xmlns=""" & Ns & """>" & sw.ToString & "</" & op & "Response>"))
    End Sub

    Private Function Envelope(ByVal body As String) As String
        Return "<?xml version=""1.0"" encoding=""utf-8""?><soap:Envelope xmlns:soap=""http://schemas.xmlsoap.org/soap/envelope/"" xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""><soap:Body>" & body & "</soap:Body></soap:Envelope>"
    End Function

    Private Function ReadVehicle(ByVal request As XmlElement) As RegistrationVehicle
        Dim node As XmlNode = request("inRegV", Ns)
        If node Is Nothing Then Return New RegistrationVehicle
        Return CType(New XmlSerializer(GetType(RegistrationVehicle), New XmlRootAttribute("inRegV") With {.Namespace = Ns}).Deserialize(New XmlNodeReader(node)), RegistrationVehicle)
    End Function

    ''' <summary>
    ''' The reply carries back the request's record and AppID; the record never reads as registered.
    ''' </summary>
    Private Function Reply(ByVal inRegV As RegistrationVehicle, ByVal ret As Boolean, ByVal msg As String) As RegistrationVehicle
        Dim rv As New RegistrationVehicle
        rv.oReg = inRegV.oReg
        If rv.oReg IsNot Nothing Then rv.oReg.Registered = False
        rv.AppID = inRegV.AppID
        rv.Ret = ret
        rv.RetMsg = msg
        Return rv
    End Function

End Module

' The service's own types, as it puts them on the wire.

<XmlRoot([Namespace]:=Registration.Ns)> _
Public Class ServiceData
    Public Versions As RegistrationVehicle()
    Public Support As DataVehicle
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class RegistrationVehicle
    Public oReg As RegistrationInfo
    Public RetMsg As String
    Public Ret As Boolean
    Public AppID As Integer
    Public Ver_Major As Integer
    Public Ver_Minor As Integer
    Public Ver_Build As Integer
    Public Ver_Revision As Integer
End Class

''' <summary>
''' Text fields the request leaves out go back as empty strings, as the program reads them with Trim.
''' </summary>
<XmlType([Namespace]:=Registration.Ns)> _
Public Class RegistrationInfo
    Public RegistrationID As Integer
    Public ComputerName As String = ""
    Public MACAddress As String = ""
    Public CPUID As String = ""
    Public UserName As String = ""
    Public UserCompany As String = ""
    Public UserEmail As String = ""
    Public UserPhone As String = ""
    Public RegistrationCode As String = ""
    Public RegistrationDate As Date
    Public StartDate As Date
    Public Registered As Boolean
    Public UseCount As Integer
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class DataVehicle
    Public AppID As Integer
    Public RetMsg As String
    Public Ret As Boolean
    Public Countries As FF_CountryInfo()
    Public States As FF_StateInfo()
    Public Cities As FF_CityInfo()
    Public Categories As FF_CategoryInfo()
    Public SubCategories As FF_SubCategoryInfo()
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class FF_CountryInfo
    Public CountryID As Integer
    Public Country As String
    Public CreateDate As Date
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class FF_StateInfo
    Public StateID As Integer
    Public CountryID As Integer
    Public State As String
    Public StateLink As String
    Public NoCity As Boolean
    Public CreateDate As Date
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class FF_CityInfo
    Public CityID As Integer
    Public StateID As Integer
    Public City As String
    Public CityLink As String
    Public SplitCity As Boolean
    Public CreateDate As Date
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class FF_CategoryInfo
    Public CategoryID As Integer
    Public Category As String
    Public CreateDate As Date
End Class

<XmlType([Namespace]:=Registration.Ns)> _
Public Class FF_SubCategoryInfo
    Public SubCategoryID As Integer
    Public CategoryID As Integer
    Public SubCategory As String
    Public SubCategoryLink As String
    Public CreateDate As Date
End Class
