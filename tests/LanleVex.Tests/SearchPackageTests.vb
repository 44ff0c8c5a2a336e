Imports System.Configuration
Imports System.Xml
Imports LanleVex
Imports BrameTroData.Data.Business
Imports Xunit

''' <summary>
''' NewResultsInterval as the program's settings carry it, read by name by SearchPackage.NewResults.
''' </summary>
Public Class TestSettings
    Inherits ApplicationSettingsBase

    ''' <summary>
    ''' The setting is application-scoped, so it is read-only here. When no config file supplies a
    ''' value, it reads as the default 24.
    ''' </summary>
    <ApplicationScopedSetting(), DefaultSettingValue("24")>
    Public ReadOnly Property NewResultsInterval() As Integer
        Get
            ' The value is fetched by its name from the settings base and converted to Integer.
            Return CInt(Me("NewResultsInterval"))
        End Get
    End Property
End Class

''' <summary>
''' SearchPackage jobs against the stand-in feed site, with the support lists from the stand-in
''' service (scripts/services.sh start), then the rules they rest on.
''' </summary>
Public Class SearchPackageTests

    Private Shared _support As SupportInfo

    Private Shared Function Support() As SupportInfo
        ' The support lists are fetched from the service only once. Every later call in the same
        ' run reuses the same SupportInfo.
        If _support Is Nothing Then
            _support = New SupportInfo
            _support.LoadSupport(New BrameTroWebService.Registration().GetSupportFiles())
        End If
        Return _support
    End Function

    ' A package over the given states, cities (by ID, from CitiesByState) and sub-categories.
    Private Shared Function Package(ByVal categoryID As Integer, ByVal stateIDs As Integer(), ByVal cityIDs As Integer(), ByVal subCategoryIDs As Integer()) As SearchPackage
        ' A GUID suffix in the name keeps each package's results file distinct from those of
        ' earlier runs.
        Dim sp As New SearchPackage(New TestSettings)
        sp.SearchName = "LanleVex test " & Guid.NewGuid.ToString("N").Substring(0, 8)
        sp.Country = Support.CountryByID(1)
        sp.Category = Support.Categories.Cast(Of FF_CategoryInfo).First(Function(c) c.CategoryID = categoryID)
        ' Only states of country 1 are kept. An ID that is not in StatesByCountry(1) is dropped
        ' without error.
        sp.States = New ArrayList(Support.StatesByCountry(1).Cast(Of FF_StateInfo).Where(Function(s) stateIDs.Contains(s.StateID)).ToList)
        ' Cities come from CitiesByState over the given states. An entry such as -3 is kept only
        ' if that list holds an entry with that ID.
        sp.Cities = New ArrayList(Support.CitiesByState(stateIDs).Cast(Of FF_CityInfo).Where(Function(c) cityIDs.Contains(c.CityID)).ToList)
        sp.SubCategories = New ArrayList(Support.SubCategoriesByCategory(categoryID).Cast(Of FF_SubCategoryInfo).Where(Function(s) subCategoryIDs.Contains(s.SubCategoryID)).ToList)
        Return sp
    End Function

    ' One feed pass, as ucSearchPackage.ExecuteRefreshSearch runs it.
    Private Shared Sub Refresh(ByVal sp As SearchPackage)
        ' The order is build, initialize, one reload per search, then LoadStaged. The asserts read
        ' AllResults only after the last step.
        sp.BuildSearchList()
        sp.InitializeReload()
        For Each s As Search In sp.Searches
            sp.ReloadSearchPackage(s)
        Next
        sp.LoadStaged()
    End Sub

    Private Shared Function Titles(ByVal rows As IEnumerable) As String()
        ' The input can be DataRowViews (from NewResults) or DataRows, and each gives its title.
        ' Sorting makes the comparison independent of feed order.
        Return rows.Cast(Of Object).Select(Function(r) CStr(If(TypeOf r Is DataRowView, CType(r, DataRowView).Row, r)("title"))).OrderBy(Function(t) t).ToArray
    End Function

    <Fact>
    Public Sub SearchRoundTripFetchesSavesAndLoads()
        ' San Diego bicycles about "bike": two listings of the last hours, three older ones.
        Dim sp As SearchPackage = Package(1, {1}, {1}, {1})
        sp.Query = "bike"
        Refresh(sp)
        ' All five listings are stored. Only the two from the last hours count as new under the
        ' default interval of 24.
        Assert.Equal(5, sp.AllResults.Rows.Count)
        Assert.Equal({"Kids bike $80", "Road bike $150"}, Titles(sp.NewResults))
        Assert.Equal(2, sp.NewResultsCount)
        Dim road As DataRow = sp.AllResults.Select("title = 'Road bike $150'")(0)
        ' The description keeps its leading and trailing spaces as fed.
        Assert.Equal(" Red road bike, 54 cm frame ", road("description"))
        ' A note is set here so that the file round trip can check notes and the notes flag.
        road("notes") = "call after six"

        ' Both write and read under the application folder, whatever the current one is.
        Dim folder As String = Environment.CurrentDirectory
        ' The current folder moves to temp. Saving and loading still succeed only if both use the
        ' application folder.
        Environment.CurrentDirectory = IO.Path.GetTempPath
        Try
            sp.SaveResultsToFile()
            Dim loaded As New SearchPackage(New TestSettings)
            loaded.SearchName = sp.SearchName
            loaded.LoadXMLFile()
            ' The file is deleted from the application folder right after loading, so repeated
            ' runs leave nothing behind.
            IO.File.Delete(IO.Path.Combine(My.Application.Info.DirectoryPath, sp.ResultsFileName))
            Assert.Equal(Titles(sp.AllResults.Rows), Titles(loaded.AllResults.Rows))
            Assert.Equal(2, loaded.NewResults.Count)
            ' Rows.Find by the link works because the loaded table keys its rows on link.
            Dim saved As DataRow = loaded.AllResults.Rows.Find(road("link"))
            ' After loading, the price is "150", the note is kept, notesavailable is "X" because a
            ' note exists, and status is "Active".
            Assert.Equal({"150", "call after six", "X", "Active"}, {saved("price").ToString, saved("notes").ToString, saved("notesavailable").ToString, saved("status").ToString})
            ' A saved row without a price reads back as 0.
            Assert.Equal(0, loaded.AllResults.Select("title = 'Bike rack wanted'")(0)("price"))
            ' Another pass over the loaded results adds nothing new.
            Refresh(loaded)
            ' A second pass adds no rows, and none counts as new, so known links are matched
            ' rather than appended.
            Assert.Equal(5, loaded.AllResults.Rows.Count)
            Assert.Equal(0, loaded.NewResultsCount)
        Finally
            Environment.CurrentDirectory = folder
        End Try
    End Sub

    <Fact>
    Public Sub NewResultsLeaveOutDeletedRows()
        Dim sp As SearchPackage = Package(1, {1}, {1}, {1})
        Refresh(sp)
        ' Marking the road bike Deleted removes it from NewResults while the row stays in
        ' AllResults.
        sp.AllResults.Select("title = 'Road bike $150'")(0)("status") = "Deleted"
        Assert.Equal({"Kids bike $80"}, Titles(sp.NewResults))
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub BuildSearchListMakesOneSearchPerCityAndSubCategoryWithTheTypesFilters(ByVal categoryID As Integer)
        ' Each category takes the two sub-category IDs 2c−1 and 2c. For example, category 2 uses 3
        ' and 4.
        Dim subIDs As Integer() = {categoryID * 2 - 1, categoryID * 2}
        ' Two cities times two sub-categories gives the four searches asserted below.
        Dim sp As SearchPackage = Package(categoryID, {1}, {1, 2}, subIDs)
        sp.Query = " bike " : sp.Exclude = "rack" : sp.TitlesOnly = True : sp.HasPicture = True
        sp.MaxPrice = "300" : sp.MinPrice = "100"
        sp.Telecomute = True : sp.Contract = True : sp.Internship = True : sp.PartTime = True : sp.NonProfit = True
        sp.Pay = True : sp.AllPay = False
        sp.BuildSearchList()
        Assert.Equal(4, sp.Searches.Count)
        ' Each search is keyed by its link followed by its sub-category link. The expected order
        ' goes city first, then sub-category.
        Dim pairs = sp.Searches.Cast(Of Search).Select(Function(s) s.Link & s.SubCategory.SubCategoryLink).ToArray
        ' Skip(1) drops the first entry of the list so that the links line up with cities 1 and 2.
        Dim links = Support.CitiesByState({1}).Cast(Of FF_CityInfo).Skip(1).Select(Function(c) c.CityLink).ToArray
        Dim subs = Support.SubCategoriesByCategory(categoryID).Cast(Of FF_SubCategoryInfo).Select(Function(s) s.SubCategoryLink).ToArray
        Assert.Equal({links(0) & subs(0), links(0) & subs(1), links(1) & subs(0), links(1) & subs(1)}, pairs)
        For Each s As Search In sp.Searches
            ' The query " bike " is trimmed to "bike". Exclude and the two flags are copied
            ' unchanged to every search.
            Assert.Equal({"bike", "rack", "True", "True"}, {s.Query, s.Exclude, s.TitlesOnly.ToString, s.HasPicture.ToString})
            ' Price limits reach only category 1's searches. The others keep the defaults "max"
            ' and "min".
            Assert.Equal(If(categoryID = 1, "300|100", "max|min"), s.MaxPrice & "|" & s.MinPrice)
            ' The five job flags reach only category 2, and the pay choice reaches only category
            ' 3.
            Assert.Equal(categoryID = 2, s.Telecomute And s.Contract And s.Internship And s.PartTime And s.NonProfit)
            Assert.Equal(categoryID = 3, s.Pay And Not s.AllPay)
        Next
    End Sub

    <Fact>
    Public Sub SearchURLCarriesTheFilters()
        Dim s As New Search With {.Link = "http://127.0.0.1:8765/sandiego/", .Query = "road & mountain"}
        s.SubCategory.SubCategoryLink = "bik"
        ' The space becomes "+" and "&" becomes "%26". The URL is the link, then "search/", the
        ' sub-category link and the query, with format=rss last.
        Assert.Equal("http://127.0.0.1:8765/sandiego/search/bik?query=road+%26+mountain&format=rss", s.SearchURL)
        s.TitlesOnly = True : s.HasPicture = True : s.MinPrice = "100" : s.MaxPrice = "300"
        s.Telecomute = True : s.NonProfit = True : s.NoPay = True
        ' Each filter adds its own parameter in a fixed order: srchType=T, hasPic=1, minAsk,
        ' maxAsk, telecommute, nonprofit, then pay=no for NoPay. The format parameter stays last.
        Assert.Equal("http://127.0.0.1:8765/sandiego/search/bik?query=road+%26+mountain&srchType=T&hasPic=1&minAsk=100&maxAsk=300&telecommute=1&nonprofit=1&pay=no&format=rss", s.SearchURL)
    End Sub

    <Fact>
    Public Sub NegativeCityIDTakesTheStatesLink()
        ' Wyoming has no cities: its whole-state entry searches the state's link.
        Dim sp As SearchPackage = Package(1, {3}, {-3}, {1})
        Refresh(sp)
        ' City -3 maps to state 3's link "wyoming/". An empty query still writes "query=".
        Assert.Equal("http://127.0.0.1:8765/wyoming/search/bik?query=&format=rss", CType(sp.Searches(0), Search).SearchURL)
        Assert.Equal({"Beach cruiser $90", "Fat bike $300"}, Titles(sp.AllResults.Rows))
        ' A state missing from States gives a blank link, and the feed fails without results.
        sp.States.Clear()
        sp.ClearAllResults()
        Refresh(sp)
        Assert.Null(CType(sp.Searches(0), Search).Link)
        ' A search with a Nothing link produces no rows and does not throw.
        Assert.Equal(0, sp.AllResults.Rows.Count)
    End Sub

    <Fact>
    Public Sub DuplicateLinksAreMerged()
        ' The same city and sub-category twice: each listing once, with ids 1..n.
        Dim sp As SearchPackage = Package(1, {1}, {1}, {1})
        sp.Cities.Add(sp.Cities(0))
        Refresh(sp)
        ' The repeated city yields two searches, but each listing is stored once.
        Assert.Equal(2, sp.Searches.Count)
        Assert.Equal(5, sp.AllResults.Rows.Count)
        ' Item IDs run from 1 to 5 with no gaps, so the duplicate listings use up no IDs.
        Assert.Equal({1, 2, 3, 4, 5}, sp.AllResults.Rows.Cast(Of DataRow).Select(Function(r) CInt(r("_itemID"))).OrderBy(Function(i) i))
    End Sub

    <Fact>
    Public Sub ExcludedItemsAreLeftOut()
        Dim sp As SearchPackage = Package(1, {1}, {1}, {1})
        ' The match ignores case: "RED" drops the two bikes whose descriptions contain "red".
        sp.Exclude = "RED"
        Refresh(sp)
        ' "red" is in the descriptions of the road and mountain bikes.
        Assert.Equal({"Bike rack wanted", "Bike trailer $40 obo", "Kids bike $80"}, Titles(sp.AllResults.Rows))
        ' A description of Nothing is handled, and the title alone still matches.
        Assert.True(sp.ExcludeItem("Red bike", Nothing))
        sp.Exclude = " "
        ' An exclude made only of spaces excludes nothing, even when the word appears.
        Assert.False(sp.ExcludeItem("Red bike", "red"))
    End Sub

    <Fact>
    Public Sub PriceIsTheNumberAfterTheLastDollarOfTheTitle()
        Dim sp As SearchPackage = Package(1, {1}, {1}, {1})
        Refresh(sp)
        Dim price = Function(t As String) sp.AllResults.Select("title = '" & t & "'")(0)("price")
        ' "Road bike $150" gives the number after its last "$", which is 150.
        Assert.Equal(150, price("Road bike $150"))
        Assert.Equal(DBNull.Value, price("Bike rack wanted"))
        ' A title with no "$" gives DBNull. So does text that is not only a number after the "$",
        ' as in "$40 obo".
        Assert.Equal(DBNull.Value, price("Bike trailer $40 obo"))
    End Sub

    <Theory>
    <InlineData("200", "200")>
    <InlineData("abc", "150")>
    <InlineData("", "max")>
    Public Sub MaxPriceKeepsNumbersAndResetsWhenBlank(ByVal value As String, ByVal expected As String)
        Dim sp As New SearchPackage("Prices")
        sp.MaxPrice = "150"
        ' A numeric value replaces "150". Non-numeric text is ignored, so "150" stays. A blank
        ' value resets the field to "max".
        sp.MaxPrice = value
        Assert.Equal(expected, sp.MaxPrice)
        sp.MinPrice = "150"
        ' MinPrice follows the same rule, except that a blank value resets it to "min".
        sp.MinPrice = value
        Assert.Equal(expected.Replace("max", "min"), sp.MinPrice)
    End Sub

    <Fact>
    Public Sub ValidNeedsANameACountryAndACategory()
        Dim sp As New SearchPackage(" ")
        ' A name of only a space leaves the package invalid. Setting a real name makes it valid,
        ' so the constructor already supplies a country and a category.
        Assert.False(sp.Valid)
        sp.SearchName = "Bikes"
        Assert.True(sp.Valid)
        sp.Country = Nothing
        Assert.False(sp.Valid)
        ' Any country object restores validity for the country check, so the assert below fails on
        ' the missing category alone.
        sp.Country = New FF_CountryInfo
        sp.Category = Nothing
        Assert.False(sp.Valid)
    End Sub

    <Fact>
    Public Sub SearchPackageNodeWritesTheCriteria()
        Dim sp As SearchPackage = Package(1, {1, 3}, {1, -3}, {1, 2})
        sp.MaxPrice = "300" : sp.Query = "bike" : sp.TitlesOnly = True : sp.BarName = "Sale"
        Dim doc As New XmlDocument
        Dim node As XmlNode = sp.SearchPackageNode(doc)
        ' The node is created by doc but not appended to it. The caller must attach it.
        Assert.Null(node.ParentNode)
        Dim attr = Function(n As String) node.Attributes(n).Value
        ' Settings that were not set show their defaults: tab "New", panel "Location", not
        ' collapsed, enabled, file named SearchName plus ".xml", minprice "min", haspicture False
        ' and allpay True.
        Assert.Equal({sp.SearchName, "Sale", "New", "Location", "False", "True", "1", "1", sp.SearchName & ".xml", "300", "min", "bike", "True", "False", "True"}, _
                     {attr("searchname"), attr("barname"), attr("selectedresultstab"), attr("selectedpanel"), attr("panelcollapsed"), attr("enabled"), _
                      attr("countryid"), attr("categoryid"), attr("resultsfilename"), attr("maxprice"), attr("minprice"), attr("query"), attr("titlesonly"), attr("haspicture"), attr("allpay")})
        Dim ids = Function(path As String, a As String) node.SelectNodes(path).Cast(Of XmlNode).Select(Function(n) n.Attributes(a).Value).ToArray
        Assert.Equal({"1", "3"}, ids("states/state", "stateid"))
        ' The city list keeps the whole-state entry -3 as it is, next to real city IDs.
        Assert.Equal({"1", "-3"}, ids("cities/city", "cityid"))
        Assert.Equal({"1", "2"}, ids("subcategories/subcategory", "subcategoryid"))
    End Sub

End Class
