Imports BrameTroData.Data.SQL

''' <summary>
''' Adds a country with two states, a category with two sub-categories, an application with a
''' version, a trial registration and a use-log row through the data library, then reads them back.
''' The database comes from BRAMETRO_DB, or the local PostgreSQL the scripts start.
''' </summary>
Module Program

    Sub Main()
        Dim cs As String = Environment.GetEnvironmentVariable("BRAMETRO_DB")
        If cs = "" Then cs = "Host=127.0.0.1;Port=54329;Database=BrameTro;Username=brametro;Password=brametro"
        Dim countries As New FF_Country_Methods, states As New FF_State_Methods
        Dim categories As New FF_Category_Methods, subCategories As New FF_SubCategory_Methods
        Dim apps As New Application_Methods, versions As New ApplicationVersion_Methods
        Dim registrations As New Registration_Methods, useLog As New UseLog_Methods
        ' Every new *_Methods object resets the Shared connection string, so it is set after the last one.
        countries.ConnectionString = cs

        Dim countryID As Integer = countries.AddFF_Country("United States", Date.Now)
        states.AddFF_State(countryID, "NEW YORK", "newyork", False, Date.Now)
        states.AddFF_State(countryID, "SOUTH DAKOTA", "southdakota", True, Date.Now)
        Dim categoryID As Integer = categories.AddFF_Category("for sale", Date.Now)
        subCategories.AddFF_SubCategory(categoryID, "bicycles", "bia", Date.Now)
        subCategories.AddFF_SubCategory(categoryID, "computers", "sya", Date.Now)
        Dim appID As Integer = apps.AddApplication("BrameTro", Date.Now)
        versions.AddApplicationVersion(appID, 1, 0, 0, 0, Date.Now.AddMonths(-1))
        versions.AddApplicationVersion(appID, 1, 2, 3, 4, Date.Now)
        Dim registrationID As Integer = registrations.RegistrationTrial("DESK-01", "00-11-22-33-44-55", "BFEBFBFF000306A9", "Pat Doe", "", "pat@example.com", "")
        useLog.AddUseLog(registrationID, "127.0.0.1", Date.Now, 1)

        Show("Countries", countries.ListFF_Country())
        Show("Country " & countryID, countries.GetFF_Country(countryID))
        Show("States of country " & countryID, states.GetFF_StateByFF_Country(countryID))
        Show("State by link southdakota", states.GetFF_StateByLink("southdakota"))
        Show("Sub-categories of category " & categoryID, subCategories.GetFF_SubCategoryByFF_Category(categoryID))
        Show("Latest version of application " & appID, versions.GetLatestApplicationVersionByApplication(appID))
        Show("Registration by MAC and CPU", registrations.GetRegistrationByMACCPU("00-11-22-33-44-55", "BFEBFBFF000306A9"))
        Show("Use log of registration " & registrationID, useLog.GetUseLogByRegistration(registrationID))
    End Sub

    ' Prints each row as name=value pairs and closes the reader, which frees its connection.
    Private Sub Show(ByVal title As String, ByVal reader As IDataReader)
        Console.WriteLine(title & ":")
        Using reader
            While reader.Read()
                Dim fields As New List(Of String)
                For i As Integer = 0 To reader.FieldCount - 1
                    fields.Add(reader.GetName(i) & "=" & Convert.ToString(reader.GetValue(i)))
                Next
                Console.WriteLine("  " & String.Join("; ", fields))
            End While
        End Using
    End Sub

End Module
