Imports System.Threading
Imports LanleVex
Imports LanleVex.BrameTroWebService
Imports Biz = BrameTroData.Data.Business
Imports Xunit

''' <summary>
''' The registration proxy against the stand-in service (scripts/services.sh start), at the
''' address of its setting, and SupportInfo built from a real GetSupportFiles reply.
''' </summary>
Public Class ServiceTests

    <Fact>
    Public Sub SyncCallGetsTheRefusalWithItsMessageAndTheRecordBack()
        Dim inRegV As New RegistrationVehicle With {.AppID = 1, .oReg = New RegistrationInfo With {.UserName = "Ann", .UserEmail = "ann@example.org", .Registered = True}}
        Dim rv As RegistrationVehicle = New Registration().GetBrameTroRegistration(inRegV)
        Assert.False(rv.Ret)
        Assert.Contains("refused", rv.RetMsg)
        Assert.Equal(1, rv.AppID)
        Assert.Equal("ann@example.org", rv.oReg.UserEmail)
        Assert.False(rv.oReg.Registered)
    End Sub

    ''' <summary>
    ''' The handler stores the event args and then signals the ManualResetEvent, and the test thread
    ''' blocks on that event. The handler is attached before CreateRegistrationAsync starts, so a
    ''' reply that arrives quickly still reaches it.
    ''' </summary>
    <Fact>
    Public Sub AsyncCallRaisesItsCompletedEvent()
        Dim proxy As New Registration
        Dim done As New ManualResetEvent(False)
        Dim args As CreateRegistrationCompletedEventArgs = Nothing
        AddHandler proxy.CreateRegistrationCompleted, Sub(sender, e)
                                                          args = e
                                                          done.Set()
                                                      End Sub
        ' The third argument is the caller's user state, and it comes back unchanged as
        ' args.UserState. The test checks that echo to pair a completion with the call that
        ' started it.
        proxy.CreateRegistrationAsync("ann@example.org", "Ann", "call 1")
        ' WaitOne returns False after 20 seconds without a signal, which fails the test here
        ' before args, still Nothing, is read.
        Assert.True(done.WaitOne(20000))
        Assert.Null(args.Error)
        Assert.Equal("call 1", args.UserState)
        Assert.Contains("refused", args.Result)
    End Sub

    ''' <summary>
    ''' GetSupportFiles returns the raw lists with upper-case names. Each row's fields are turned
    ''' into strings with ToString so that one array comparison covers ints, strings, booleans and
    ''' dates together.
    ''' </summary>
    <Fact>
    Public Sub GetSupportFilesListsArriveWithEveryField()
        Dim dv As DataVehicle = New Registration().GetSupportFiles()
        Assert.True(dv.Ret)
        ' The five lengths are compared as one array, in order: countries, states, cities,
        ' categories and subcategories.
        Assert.Equal({2, 4, 4, 3, 6}, {dv.Countries.Length, dv.States.Length, dv.Cities.Length, dv.Categories.Length, dv.SubCategories.Length})
        Dim created As New Date(2008, 1, 1)
        ' The arrays are zero-based, so Countries(1) is the second row, whose CountryID is 2.
        Dim c As FF_CountryInfo = dv.Countries(1)
        Assert.Equal({"2", "CANADA", created.ToString}, {c.CountryID.ToString, c.Country, c.CreateDate.ToString})
        Dim s As FF_StateInfo = dv.States(2)
        Assert.Equal({"3", "1", "WYOMING", "http://127.0.0.1:8765/wyoming/", "True", created.ToString}, _
                     {s.StateID.ToString, s.CountryID.ToString, s.State, s.StateLink, s.NoCity.ToString, s.CreateDate.ToString})
        Dim ct As FF_CityInfo = dv.Cities(0)
        Assert.Equal({"1", "1", "SAN DIEGO", "http://127.0.0.1:8765/sandiego/", "False", created.ToString}, _
                     {ct.CityID.ToString, ct.StateID.ToString, ct.City, ct.CityLink, ct.SplitCity.ToString, ct.CreateDate.ToString})
        Dim cg As FF_CategoryInfo = dv.Categories(2)
        Assert.Equal({"3", "GIGS", created.ToString}, {cg.CategoryID.ToString, cg.Category, cg.CreateDate.ToString})
        Dim sc As FF_SubCategoryInfo = dv.SubCategories(2)
        Assert.Equal({"3", "2", "SOFTWARE", "sof", created.ToString}, _
                     {sc.SubCategoryID.ToString, sc.CategoryID.ToString, sc.SubCategory, sc.SubCategoryLink, sc.CreateDate.ToString})
    End Sub

    ''' <summary>
    ''' LoadSupport turns the raw reply into the business types, and the names come out in title
    ''' case, so "CANADA" reads "Canada". CountryByID returns a row with CountryID 0 for an unknown
    ''' ID rather than Nothing.
    ''' </summary>
    <Fact>
    Public Sub SupportInfoListsFromARealReply()
        Dim si As New SupportInfo
        si.LoadSupport(New Registration().GetSupportFiles())
        Assert.Equal({"United States", "Canada"}, si.Countries.Cast(Of Biz.FF_CountryInfo).Select(Function(c) c.Country))
        Assert.Equal({"For Sale", "Jobs", "Gigs"}, si.Categories.Cast(Of Biz.FF_CategoryInfo).Select(Function(c) c.Category))
        Assert.Equal("Canada", si.CountryByID(2).Country)
        Assert.Equal(0, si.CountryByID(99).CountryID)
        Assert.Equal({"California", "New York", "Wyoming"}, si.StatesByCountry(1).Cast(Of Biz.FF_StateInfo).Select(Function(s) s.State))
        Assert.Equal({"Software", "Writing"}, si.SubCategoriesByCategory(2).Cast(Of Biz.FF_SubCategoryInfo).Select(Function(s) s.SubCategory))
        ' All cities first; then California's cities; Wyoming (NoCity) as one whole-state entry.
        Dim cities = si.CitiesByState({1, 3, 0}).Cast(Of Biz.FF_CityInfo).ToList
        ' The whole-state entry gets a CityID that is its StateID negated, so Wyoming with StateID
        ' 3 gives -3. This keeps it apart from real city IDs while the next checks still find
        ' StateID 3 and the state name.
        Assert.Equal({0, 1, 2, -3}, cities.Select(Function(c) c.CityID))
        Assert.Equal({"San Diego", "Los Angeles", "Wyoming"}, cities.Skip(1).Select(Function(c) c.City))
        Assert.Equal(3, cities(3).StateID)
        ' A reply with Ret False keeps the lists already loaded.
        si.LoadSupport(New DataVehicle)
        ' The count is still 2, so the countries from the first load remain.
        Assert.Equal(2, si.Countries.Count)
    End Sub

    ''' <summary>
    ''' The computer name must equal Environment.MachineName. The MAC address must be pairs of
    ''' upper-case hex digits with no separators, and an empty string also matches that pattern.
    ''' </summary>
    <Fact>
    Public Sub MachineIdentifiersAreRead()
        Dim si As New SupportInfo
        Assert.Equal(Environment.MachineName, si.GetComputerName)
        Assert.NotNull(si.GetProcessorId)
        Assert.Matches("^([0-9A-F]{2})*$", si.GetMACAddress)
    End Sub

End Class
