Imports BrameTroData.Data.Business

''' <summary>
''' One feed search: a city's or whole state's link and one sub-category, with the package's
''' filters as SearchPackage.BuildSearchList copies them.
''' </summary>
Public Class Search

    Public Link As String = ""
    Public SubCategory As New FF_SubCategoryInfo
    Public HasPicture As Boolean = False
    Public TitlesOnly As Boolean = False
    Public Query As String = ""
    Public Exclude As String = ""
    Public MaxPrice As String = "max"
    Public MinPrice As String = "min"
    Public Telecomute As Boolean = False
    Public Contract As Boolean = False
    Public Internship As Boolean = False
    Public PartTime As Boolean = False
    Public NonProfit As Boolean = False
    Public Pay As Boolean = False
    Public NoPay As Boolean = False
    Public AllPay As Boolean = True

    ''' <summary>
    ''' The RSS address: Link (ending in "/") & "search/" & the sub-category's link, then the query
    ''' string. Prices go in only when numeric, so the "min" and "max" placeholders are left out;
    ''' AllPay asks for no pay filter. Exclude is not sent: SearchPackage.ExcludeItem applies it.
    ''' </summary>
    Public ReadOnly Property SearchURL() As String
        Get
            Dim url As String = Link & "search/" & SubCategory.SubCategoryLink & "?query=" & System.Web.HttpUtility.UrlEncode(Query)
            If TitlesOnly Then url &= "&srchType=T"
            If HasPicture Then url &= "&hasPic=1"
            If IsNumeric(MinPrice) Then url &= "&minAsk=" & MinPrice
            If IsNumeric(MaxPrice) Then url &= "&maxAsk=" & MaxPrice
            If Telecomute Then url &= "&telecommute=1"
            If Contract Then url &= "&contract=1"
            If Internship Then url &= "&internship=1"
            If PartTime Then url &= "&parttime=1"
            If NonProfit Then url &= "&nonprofit=1"
            If Pay Then url &= "&pay=yes"
            If NoPay Then url &= "&pay=no"
            Return url & "&format=rss"
        End Get
    End Property

End Class
