Imports System.IO
Imports System.Net
Imports System.Xml

''' <summary>
''' Stand-in for the classified-ads site the searches read. GET /{place}/search/{subcategory}?...
''' answers an RSS 1.0 feed of the listings in Listings.txt for that place (a city's or a whole
''' state's link) and sub-category, filtered by the query string Search.SearchURL builds: query
''' (in titles only with srchType=T), hasPic=1, minAsk/maxAsk, the job flags (telecommute,
''' contract, internship, parttime, nonprofit) and pay=yes/no. A listing's date is its age in hours
''' before now; its price goes at the end of the title as "$N". GET /{place}/{subcategory}/{n}.html
''' answers the listing's page, the item link.
''' </summary>
Module FeedSite

    Private Class Listing
        Public No As Integer
        Public Place, SubCategory, Title, Description, Flags As String
        Public HoursOld As Double
        Public Price As Integer = -1
        Public HasPic As Boolean
    End Class

    Private listings As New List(Of Listing)

    ''' <summary>
    ''' One listing a line, tab-separated: place, sub-category, hours old, price (blank for none),
    ''' picture (1/0), flags (comma-separated, blank for none), title, description. Lines starting
    ''' with # are comments.
    ''' </summary>
    Sub Load(ByVal file As String)
        Dim no As Integer = 0
        For Each line As String In IO.File.ReadAllLines(file)
            no += 1
            If line.Trim.Length = 0 OrElse line.StartsWith("#") Then Continue For
            Dim f As String() = line.Split(ControlChars.Tab)
            Dim l As New Listing With {.No = no, .Place = f(0), .SubCategory = f(1), .HoursOld = CDbl(f(2)), _
                .HasPic = f(4) = "1", .Flags = "," & f(5) & ",", .Title = f(6), .Description = f(7)}
            If f(3).Length > 0 Then l.Price = CInt(f(3))
            listings.Add(l)
        Next
    End Sub

    Sub Answer(ByVal ctx As HttpListenerContext)
        Dim parts As String() = ctx.Request.Url.AbsolutePath.Trim("/"c).Split("/"c)
        Dim baseUrl As String = ctx.Request.Url.GetLeftPart(UriPartial.Authority) & "/"
        If parts.Length = 3 AndAlso parts(1) = "search" Then
            Program.Reply(ctx, 200, "application/rss+xml; charset=utf-8", Feed(ctx.Request, parts(0), parts(2), baseUrl))
        ElseIf parts.Length = 3 AndAlso parts(2).EndsWith(".html") Then
            For Each l As Listing In listings
                If ItemLink(l, baseUrl) = ctx.Request.Url.GetLeftPart(UriPartial.Path) Then
                    Program.Reply(ctx, 200, "text/html; charset=utf-8", "<html><head><title>" & WebUtility.HtmlEncode(PricedTitle(l)) & "</title></head><body>" & l.Description & "</body></html>")
                    Return
                End If
            Next
            Program.Reply(ctx, 404, "text/plain", "No such listing")
        Else
            Program.Reply(ctx, 404, "text/plain", "Not found")
        End If
    End Sub

    Private Function Feed(ByVal req As HttpListenerRequest, ByVal place As String, ByVal subCategory As String, ByVal baseUrl As String) As String
        Dim q As Specialized.NameValueCollection = req.QueryString
        Dim words As String() = ("" & q("query")).ToUpper.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim found As New List(Of Listing)
        For Each l As Listing In listings
            If l.Place <> place OrElse l.SubCategory <> subCategory Then Continue For
            Dim text As String = l.Title.ToUpper
            If q("srchType") <> "T" Then text &= " " & l.Description.ToUpper
            If words.Any(Function(w) Not text.Contains(w)) Then Continue For
            If q("hasPic") = "1" AndAlso Not l.HasPic Then Continue For
            If IsNumeric(q("minAsk")) AndAlso (l.Price < 0 OrElse l.Price < CInt(q("minAsk"))) Then Continue For
            If IsNumeric(q("maxAsk")) AndAlso (l.Price < 0 OrElse l.Price > CInt(q("maxAsk"))) Then Continue For
            If {"telecommute", "contract", "internship", "parttime", "nonprofit"}.Any(Function(k) q(k) = "1" AndAlso Not l.Flags.Contains("," & k & ",")) Then Continue For
            If q("pay") = "yes" AndAlso Not l.Flags.Contains(",pay,") Then Continue For
            If q("pay") = "no" AndAlso Not l.Flags.Contains(",nopay,") Then Continue For
            found.Add(l)
        Next
        found = found.OrderBy(Function(l) l.HoursOld).ToList

        Const rdf As String = "http://www.w3.org/1999/02/22-rdf-syntax-ns#"
        Const rss As String = "http://purl.org/rss/1.0/"
        Const dc As String = "http://purl.org/dc/elements/1.1/"
        Dim ms As New MemoryStream
        Using w As XmlWriter = XmlWriter.Create(ms, New XmlWriterSettings With {.Indent = True, .Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("rdf", "RDF", rdf)
            w.WriteAttributeString("xmlns", "", Nothing, rss)
            w.WriteAttributeString("xmlns", "dc", Nothing, dc)
            w.WriteStartElement("channel", rss)
            w.WriteAttributeString("rdf", "about", rdf, req.Url.AbsoluteUri)
            w.WriteElementString("title", rss, place & " " & subCategory & " " & q("query"))
            w.WriteElementString("link", rss, req.Url.AbsoluteUri)
            w.WriteElementString("description", rss, "Listings of " & place & " / " & subCategory)
            w.WriteStartElement("items", rss)
            w.WriteStartElement("rdf", "Seq", rdf)
            For Each l As Listing In found
                w.WriteStartElement("rdf", "li", rdf)
                w.WriteAttributeString("rdf", "resource", rdf, ItemLink(l, baseUrl))
                w.WriteEndElement()
            Next
            w.WriteEndElement()
            w.WriteEndElement()
            w.WriteEndElement()
            For Each l As Listing In found
                w.WriteStartElement("item", rss)
                w.WriteAttributeString("rdf", "about", rdf, ItemLink(l, baseUrl))
                w.WriteElementString("title", rss, PricedTitle(l))
                w.WriteElementString("link", rss, ItemLink(l, baseUrl))
                w.WriteElementString("description", rss, l.Description)
                w.WriteElementString("date", dc, DateTime.Now.AddHours(-l.HoursOld).ToString("yyyy-MM-ddTHH:mm:sszzz"))
                w.WriteEndElement()
            Next
            w.WriteEndElement()
        End Using
        Return Text.Encoding.UTF8.GetString(ms.ToArray)
    End Function

    Private Function PricedTitle(ByVal l As Listing) As String
        If l.Price < 0 Then Return l.Title
        Return l.Title & " $" & l.Price
    End Function

    Private Function ItemLink(ByVal l As Listing, ByVal baseUrl As String) As String
        Return baseUrl & l.Place & "/" & l.SubCategory & "/" & l.No & ".html"
    End Function

End Module
