Imports System.IO
Imports System.Xml.Serialization
Imports BrameTroData.Data.Business
Imports BrameTroData.Data.SQL
Imports Xunit

''' <summary>
''' The data library's jobs against the local PostgreSQL (BRAMETRO_DB, or the cluster that
''' scripts/services.sh starts). Each test adds rows under names of its own.
''' </summary>
Public Class DataMethodsTests

    ''' <summary>
    ''' One fixed timestamp with whole seconds is shared by every test. Dates read back from the
    ''' database or from XML are compared to it with Equal, so it must round-trip exactly.
    ''' </summary>
    Private Shared ReadOnly Stamp As New Date(2020, 5, 6, 7, 8, 9)

    ' Each new *_Methods object resets the Shared connection string, so it is set after New.
    Private Shared Function Connect(Of T As DataProvider)(ByVal methods As T) As T
        ' An unset variable gives Nothing, and in VB Nothing = "" is True, so both the unset and
        ' the empty case take the local default below.
        Dim cs As String = Environment.GetEnvironmentVariable("BRAMETRO_DB")
        methods.ConnectionString = If(cs = "", "Host=127.0.0.1;Port=54329;Database=BrameTro;Username=brametro;Password=brametro", cs)
        ' The same object is returned so that a caller can write Connect(New X_Methods) in one
        ' expression.
        Return methods
    End Function

    Private Shared Function Unique(ByVal name As String) As String
        ' Format "N" gives 32 hex digits without hyphens, and the first 8 are kept. For example,
        ' "App" becomes "App 1a2b3c4d", so names from earlier runs in the same database do not
        ' collide.
        Return name & " " & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Reads every row and closes the reader (and with it the connection).
    Private Shared Function Rows(ByVal reader As IDataReader) As DataTable
        Dim table As New DataTable
        Using reader
            ' DataTable.Load reads the reader to its end. A query that finds nothing still gives a
            ' table with zero rows, which the tests use for "not found" checks.
            table.Load(reader)
        End Using
        Return table
    End Function

    ' The *ListXML functions give one row whose XMLString deserializes into the Business type.
    Private Shared Function FromXml(Of T)(ByVal reader As IDataReader) As T()
        Dim table As DataTable = Rows(reader)
        ' Each *ListXML call must return exactly one row. A second row would mean the list was
        ' split, and this assert stops the test there.
        Assert.Equal(1, table.Rows.Count)
        Dim info As New FF_XMLInfo(CStr(table.Rows(0)("XMLString")))
        ' The serializer is built for the array type T(), so the XML root is read as an array of
        ' T. Deserialize throws if the XML does not fit that shape.
        Return CType(New XmlSerializer(GetType(T())).Deserialize(New StringReader(info.XMLString)), T())
    End Function

    <Fact>
    Public Sub ApplicationsAndVersions_AddGetListUpdateDeleteAndLatest()
        Dim apps As Application_Methods = Connect(New Application_Methods)
        Dim name As String = Unique("App")
        Dim appID As Integer = apps.AddApplication(name, Stamp)
        Assert.Equal(name, Rows(apps.GetApplication(appID)).Rows(0)("AppName"))
        apps.UpdateApplication(appID, name & " 2", Stamp.AddDays(1))
        ' ListApplication returns every application. DataTable.Select on AppID picks out this
        ' test's row.
        Dim row As DataRow = Rows(apps.ListApplication()).Select("AppID = " & appID)(0)
        Assert.Equal(name & " 2", row("AppName"))
        ' The update also rewrites CreateDate, so the date passed in replaces the stored one.
        Assert.Equal(Stamp.AddDays(1), row("CreateDate"))

        Dim versions As ApplicationVersion_Methods = Connect(New ApplicationVersion_Methods)
        Dim oldID As Integer = versions.AddApplicationVersion(appID, 1, 9, 0, 0, Stamp)
        Dim newID As Integer = versions.AddApplicationVersion(appID, 1, 10, 2, 3, Stamp.AddDays(2))
        Dim latest As DataTable = Rows(versions.GetLatestApplicationVersionByApplication(appID))
        Assert.Equal(newID, latest.Rows(0)("AppVersionID"))
        ' Columns 2 to 5 of the row hold the four version parts in order, joined here with dots.
        Assert.Equal("1.10.2.3", String.Join(".", latest.Rows(0).ItemArray.Skip(2).Take(4)))
        Assert.Equal(2, Rows(versions.GetApplicationVersionByApplication(appID)).Rows.Count)
        versions.UpdateApplicationVersion(oldID, appID, 2, 0, 0, 0, Stamp)
        Assert.Equal(2, Rows(versions.GetApplicationVersion(oldID)).Rows(0)("Major"))
        Assert.Equal(oldID, Rows(versions.GetLatestApplicationVersionByApplication(appID)).Rows(0)("AppVersionID"))
        versions.DeleteApplicationVersion(newID)
        ' Select on a deleted ID must return an empty array.
        Assert.Empty(Rows(versions.ListApplicationVersion()).Select("AppVersionID = " & newID))

        apps.DeleteApplication(appID)
        ' After the delete, GetApplication gives a table with no rows rather than throwing.
        Assert.Equal(0, Rows(apps.GetApplication(appID)).Rows.Count)
    End Sub

    <Fact>
    Public Sub CountriesAndStates_ByNameByLinkByCountryAndXml()
        Dim countries As FF_Country_Methods = Connect(New FF_Country_Methods)
        Dim country As String = Unique("Country")
        Dim countryID As Integer = countries.AddFF_Country(country, Stamp)
        ' The lookup by name finds the ID that AddFF_Country returned, because the country name is
        ' unique to this run.
        Assert.Equal(countryID, Rows(countries.GetFF_CountryName(country)).Rows(0)("CountryID"))

        Dim states As FF_State_Methods = Connect(New FF_State_Methods)
        Dim link As String = Unique("link")
        Dim stateID As Integer = states.AddFF_State(countryID, "First", link, True, Stamp)
        ' Both states belong to the same country. The second state's link is the first one plus
        ' "2", so the lookup by link below must not return the second state first.
        states.AddFF_State(countryID, "Second", link & "2", False, Stamp)
        Dim byLink As DataTable = Rows(states.GetFF_StateByLink(link))
        Assert.Equal(stateID, byLink.Rows(0)("StateID"))
        ' NoCity comes back as the Boolean True given to AddFF_State.
        Assert.Equal(True, byLink.Rows(0)("NoCity"))
        Dim byCountry As DataTable = Rows(states.GetFF_StateByFF_Country(countryID))
        ' By country, the states come back as First, then Second.
        Assert.Equal({"First", "Second"}, byCountry.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("State"))).ToArray())

        ' The list holds every state in the database, so Single picks this run's state by ID and
        ' fails if it matches none or more than one.
        Dim stateXml As FF_StateInfo = FromXml(Of FF_StateInfo)(states.ListFF_StateXML()).Single(Function(s) s.StateID = stateID)
        Assert.Equal(link, stateXml.StateLink)
        ' CreateDate survives the round trip through XML and equals Stamp exactly.
        Assert.Equal(Stamp, stateXml.CreateDate)
        Assert.Contains(FromXml(Of FF_CountryInfo)(countries.ListFF_CountryXML()), Function(c) c.CountryID = countryID AndAlso c.CreateDate = Stamp)
    End Sub

    <Fact>
    Public Sub CategoriesAndSubCategories_ByCategoryAndXml()
        Dim categories As FF_Category_Methods = Connect(New FF_Category_Methods)
        Dim category As String = Unique("Category")
        Dim categoryID As Integer = categories.AddFF_Category(category, Stamp)
        Dim subCategories As FF_SubCategory_Methods = Connect(New FF_SubCategory_Methods)
        Dim firstID As Integer = subCategories.AddFF_SubCategory(categoryID, "bikes", "bia", Stamp)
        subCategories.AddFF_SubCategory(categoryID, "cars", "cta", Stamp)

        Dim byCategory As DataTable = Rows(subCategories.GetFF_SubCategoryByFF_Category(categoryID))
        ' The sub-categories of one category come back in the order bia, cta.
        Assert.Equal({"bia", "cta"}, byCategory.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("SubCategoryLink"))).ToArray())
        Assert.Contains(FromXml(Of FF_CategoryInfo)(categories.ListFF_CategoryXML()), Function(c) c.CategoryID = categoryID AndAlso c.CreateDate = Stamp)
        Dim subXml As FF_SubCategoryInfo() = FromXml(Of FF_SubCategoryInfo)(subCategories.ListFF_SubCategoryXML())
        Assert.Equal("bia", subXml.Single(Function(s) s.SubCategoryID = firstID).SubCategoryLink)
        ' Exactly the two sub-categories added here carry the new category's ID.
        Assert.Equal(2, subXml.Count(Function(s) s.CategoryID = categoryID))
    End Sub

    <Fact>
    Public Sub RegistrationAdd_StoresEmptyFieldsAsNull_AndLooksUpByMacCpuAndEmail()
        Dim registrations As Registration_Methods = Connect(New Registration_Methods)
        Dim mac As String = Unique("mac"), email As String = Unique("mail")
        ' The blank company, the Nothing phone, the blank code and Date.MinValue as the
        ' registration date are the inputs that the next asserts expect to be stored as NULL.
        Dim id As Integer = registrations.AddRegistration("PC", mac, "cpu", "Pat", "", email, Nothing, "", Date.MinValue, Stamp, False, 3)
        Dim row As DataRow = Rows(registrations.GetRegistrationByMACCPU(mac, "cpu")).Rows(0)
        Assert.Equal(id, row("RegistrationID"))
        Assert.True(row.IsNull("UserCompany") AndAlso row.IsNull("UserPhone") AndAlso row.IsNull("RegistrationCode") AndAlso row.IsNull("RegistrationDate"))
        Assert.Equal(Stamp, row("StartDate"))
        Assert.Equal(3, row("UseCount"))
        ' The lookup needs both MAC and CPU to match. The right MAC with another CPU gives no
        ' rows.
        Assert.Equal(0, Rows(registrations.GetRegistrationByMACCPU(mac, "other cpu")).Rows.Count)
        Assert.Equal(id, Rows(registrations.GetRegistrationByEmail(email)).Rows(0)("RegistrationID"))
    End Sub

    <Fact>
    Public Sub RegistrationTrialThenRegister_DatesAndMarksTheRow()
        Dim registrations As Registration_Methods = Connect(New Registration_Methods)
        Dim mac As String = Unique("mac"), email As String = Unique("mail")
        ' RegistrationTrial takes no dates. It sets StartDate itself and leaves the row
        ' unregistered.
        Dim id As Integer = registrations.RegistrationTrial("PC", mac, "cpu", "Pat", "Co", email, "555")
        Dim trial As DataRow = Rows(registrations.GetRegistration(id)).Rows(0)
        Assert.False(CBool(trial("Registered")))
        Assert.True(trial.IsNull("RegistrationDate"))
        ' A window of plus or minus five minutes allows for clock differences between the test and
        ' the database that set StartDate.
        Assert.InRange(CDate(trial("StartDate")), Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5))
        Assert.Contains(Rows(registrations.ListRegistrationNotRegistered()).Rows.Cast(Of DataRow)(), Function(r) CInt(r("RegistrationID")) = id)

        ' The registration updates the same row by ID. The blank company passed here is stored as
        ' NULL, as checked below.
        registrations.RegistrationRegister(id, "PC", mac, "cpu", "Pat Doe", "", email, "555", "CODE-1")
        Dim registered As DataRow = Rows(registrations.GetRegistrationByEmailRegCD(email, "CODE-1")).Rows(0)
        Assert.Equal(id, registered("RegistrationID"))
        Assert.True(CBool(registered("Registered")))
        Assert.Equal("Pat Doe", registered("UserName"))
        Assert.True(registered.IsNull("UserCompany"))
        Assert.InRange(CDate(registered("RegistrationDate")), Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5))
        ' A wrong code with the right email gives no rows, so both values must match.
        Assert.Equal(0, Rows(registrations.GetRegistrationByEmailRegCD(email, "CODE-2")).Rows.Count)
        ' Once registered, the row drops out of the not-registered list.
        Assert.DoesNotContain(Rows(registrations.ListRegistrationNotRegistered()).Rows.Cast(Of DataRow)(), Function(r) CInt(r("RegistrationID")) = id)
    End Sub

    <Fact>
    Public Sub RegistrationListUsage_TotalsTheUseLog()
        Dim registrations As Registration_Methods = Connect(New Registration_Methods)
        Dim id As Integer = registrations.RegistrationTrial("PC", Unique("mac"), "cpu", "Pat", "", "", "")
        Dim useLog As UseLog_Methods = Connect(New UseLog_Methods)
        useLog.AddUseLog(id, "10.0.0.1", Stamp, 4)
        useLog.AddUseLog(id, "10.0.0.2", Stamp.AddDays(1), 3)
        Dim usage As DataRow = Rows(registrations.ListUsage()).Select("RegistrationID = " & id)(0)
        ' The total is 4 + 3 = 7. It is compared as 7L because the summed count comes back as a
        ' 64-bit integer, and Equal needs the same type.
        Assert.Equal(7L, usage("LogInCount"))
        ' LastLogInDate is the later of the two log dates, Stamp plus one day.
        Assert.Equal(Stamp.AddDays(1), usage("LastLogInDate"))
    End Sub

    <Fact>
    Public Sub UseLog_ByRegistrationByIpUpdateAndDelete()
        Dim registrations As Registration_Methods = Connect(New Registration_Methods)
        Dim id As Integer = registrations.RegistrationTrial("PC", Unique("mac"), "cpu", "Pat", "", "", "")
        Dim useLog As UseLog_Methods = Connect(New UseLog_Methods)
        ' The IP column is matched as plain text. A unique string keeps GetUseLogByIP limited to
        ' this row, even though that lookup spans every registration.
        Dim ip As String = Unique("10.1.1.")
        Dim logID As Long = useLog.AddUseLog(id, ip, Stamp, 1)
        useLog.AddUseLog(id, "127.0.0.1", Stamp, 1)
        ' The registration has two log rows with different IPs. Filtering by IP as well picks out
        ' logID alone.
        Assert.Equal(2, Rows(useLog.GetUseLogByRegistration(id)).Rows.Count)
        Assert.Equal(logID, Rows(useLog.GetUseLogByRegistrationIP(id, ip)).Rows(0)("UseLogID"))
        Assert.Equal(logID, Rows(useLog.GetUseLogByIP(ip)).Rows(0)("UseLogID"))

        ' The update rewrites all fields. The count and date read back must be the new values.
        useLog.UpdateUseLog(logID, id, ip, Stamp.AddDays(1), 2)
        Dim row As DataRow = Rows(useLog.GetUseLog(logID)).Rows(0)
        Assert.Equal(2, row("LogInCount"))
        Assert.Equal(Stamp.AddDays(1), row("LastLogInDate"))
        useLog.DeleteUseLog(logID)
        Assert.Empty(Rows(useLog.ListUseLog()).Select("UseLogID = " & logID))
    End Sub

    <Fact>
    Public Sub NewProvider_HoldsNoBuiltInConnectionString_AndAppendsTheOwnersDotOnce()
        Dim provider As New DataProvider
        ' The connection string comes only from the config file, and the runner's names none.
        Assert.Null(provider.ConnectionString)
        Assert.Equal("dbo.", provider.DatabaseOwner)
        ' The owner is read twice, and both reads give "dbo.", so reading the property does not
        ' change it.
        Assert.Equal("dbo.", provider.DatabaseOwner)
        provider.DatabaseOwner = "sales."
        Assert.Equal("sales.", provider.DatabaseOwner)
        provider.DatabaseOwner = ""
        ' An empty owner stays empty.
        Assert.Equal("", provider.DatabaseOwner)
    End Sub

    <Fact>
    Public Sub StateAndCityNames_ReadProperCased_WhileStoredTextStays()
        Dim states As FF_State_Methods = Connect(New FF_State_Methods)
        Dim link As String = Unique("link")
        ' The name is stored in upper case under a unique link. Country ID 0 is enough for this
        ' check.
        Dim stateID As Integer = states.AddFF_State(0, "NEW YORK", link, False, Stamp)
        Dim row As DataRow = Rows(states.GetFF_State(stateID)).Rows(0)
        ' The state object is built from the raw row values, and its constructor is where the
        ' casing changes.
        Dim state As New FF_StateInfo(row("StateID"), row("CountryID"), row("State"), row("StateLink"), row("NoCity"), row("CreateDate"))
        ' "NEW YORK" reads back as "New York" through FF_StateInfo.
        Assert.Equal("New York", state.State)
        ' The row read straight from the database still holds "NEW YORK", so only the Info object
        ' changes the casing.
        Assert.Equal("NEW YORK", Rows(states.GetFF_StateByLink(link)).Rows(0)("State"))

        Dim city As New FF_CityInfo(1, stateID, "SAN DIEGO", "sandiego", False, Stamp)
        ' FF_CityInfo applies the same rule: "SAN DIEGO" becomes "San Diego".
        Assert.Equal("San Diego", city.City)
    End Sub

End Class
