Imports System.Windows.Forms
Imports BrameTro
Imports DevComponents.DotNetBar
Imports Xunit

''' <summary>
''' One test per job of the program's windows, driven through their own controls.
''' </summary>
Public Class JobTests

    <Fact>
    Public Sub RegistrationAsksForNameEmailAndCodeAndStaysOpenWhenRefused()
        ' As start-up does: identify the machine, check the version, then show the dialog.
        App.oRegV.oReg = New LanleVex.BrameTroWebService.RegistrationInfo
        ' The steps run in start-up order and each is checked on the way: the dialog must report a
        ' connection, report no update needed and see the fresh record unregistered before
        ' LoadRegistration and Show fill the form, after which the evaluation label holds the
        ' ended-period text.
        Dim f As New frmRegister
        Assert.True(f.ConnectionEstablished())
        Assert.False(f.NeedsUpdate())
        Assert.False(App.oRegV.oReg.Registered)
        f.LoadRegistration()
        f.Show()
        Assert.Equal("Your evaluation period has ended.", f.lblEvalMsg.Text)

        ' Each Continue press stops at the first empty required field, so the fields are filled in
        ' the order the messages come (name, then email, then code), and every press gets one
        ' check further than the one before it.
        Assert.Equal("User Name Required: You must provide a User Name.", Message(AddressOf f.btnContinue.PerformClick))
        f.txtUserName.Text = "Ann"
        Assert.Equal("User Email Required: You must provide a User Email address.", Message(AddressOf f.btnContinue.PerformClick))
        f.txtUserEmail.Text = "ann@example.org"
        Assert.Equal("Registration Code Required: You must provide a valid Registration Code.", Message(AddressOf f.btnContinue.PerformClick))
        f.txtRegistrationCode.Text = "ABCD-1234"
        ' With all three fields filled, the press gets past the field checks. The refusal comes
        ' back as a Registration Problem message whose text contains refused, DialogResult stays
        ' None so the dialog does not close, and the shared record is still unregistered.
        Dim msg As String = Message(AddressOf f.btnContinue.PerformClick)
        Assert.StartsWith("Registration Problem: ", msg)
        Assert.Contains("refused", msg)
        Assert.Equal(DialogResult.None, f.DialogResult)
        Assert.False(App.oRegV.oReg.Registered)
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchButtonRunsEveryCityAndSubCategoryIntoBothGridsAndStops()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        ' Two sub-categories in two cities of one state make four place and sub-category pairs.
        ' The two titles checked below are one furniture listing and one bicycle listing, so rows
        ' from both sub-categories must have been fetched.
        Choose(uc, "FOR SALE", {"BICYCLES", "FURNITURE"}, {"CALIFORNIA"}, {"SAN DIEGO", "LOS ANGELES"})
        Search(uc)
        Assert.Equal("New Search", uc.ParentTab.Text)
        Assert.Equal(eTabItemColor.Green, uc.ParentTab.PredefinedTabColor)
        ' Listings of each city and sub-category chosen; the new ones are those of the last 24 hours.
        Dim all As List(Of DataRow) = GridRows(uc.grdAllResults)
        ' StartsWith is used rather than Equal, because a listing with a price comes back with a
        ' space, a dollar sign and the price after its title.
        Assert.Contains(all, Function(r) r("title").ToString.StartsWith("Oak table"))
        Assert.Contains(all, Function(r) r("title").ToString.StartsWith("Carbon road bike"))
        ' The new-results grid must hold exactly the rows dated after the 24-hour cutoff, and
        ' fewer than all rows; with, say, 6 rows of which 2 are under a day old, it must show 2.
        Dim cutoff As Date = Date.Now.AddHours(-24)
        Assert.Equal(all.Where(Function(r) CDate(r("date")) > cutoff).Count, Rows(uc.grdNewResults))
        Assert.True(Rows(uc.grdNewResults) < all.Count)
        ' The caption carries the count of all rows, as in All Search Results (6), and the grid
        ' must have built a price column.
        Assert.Equal("All Search Results (" & all.Count & ")", uc.grdAllResults.lblCaption.Text)
        Assert.NotNull(uc.grdAllResults.dgvResults.Columns("colprice"))

        ' Stop, pressed as soon as the next run has started (its start disables the results): the
        ' run ends without results.
        uc.btnClearResults.PerformClick()
        Dim during As String = Nothing
        ' The handler acts only when the results are disabled, which the next run does at its
        ' start, and ignores the re-enabling at the end. It records the tab text at that moment
        ' and queues the Refresh click with BeginInvoke, so the click is handled after the start
        ' code has returned, while the run is under way.
        AddHandler uc.tcSearchResults.EnabledChanged, Sub()
                                                          If uc.tcSearchResults.Enabled Then Exit Sub
                                                          during = uc.ParentTab.Text
                                                          uc.BeginInvoke(New MethodInvoker(AddressOf uc.btnRefresh.PerformClick))
                                                      End Sub
        uc.btnRefresh.PerformClick()
        ' The asserts below are read once SearchRunning is False. The tab read New Search -
        ' Searching while running, the button Tag is back to SEARCH, and the tab text and location
        ' picker are restored. The grid has no rows, since it was cleared and the stopped run
        ' added none.
        Pump(Function() Not uc.SearchRunning)
        Assert.Equal("New Search - Searching", during)
        Assert.Equal("SEARCH", uc.btnRefresh.Tag)
        Assert.Equal("New Search", uc.ParentTab.Text)
        Assert.True(uc.nppLocation.Enabled)
        Assert.Equal(0, Rows(uc.grdAllResults))
        f.Close()
    End Sub

    <Fact>
    Public Sub SearchWithoutSelectionsNamesWhatIsMissing()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        ' With nothing chosen, a single message names all four missing selections rather than one
        ' message per selection.
        Dim msg As String = Message(AddressOf uc.btnRefresh.PerformClick)
        Assert.StartsWith("Search Criteria: You must ", msg)
        For Each missing As String In {"Select a State", "Select a City", "Select a Category", "Select a Sub-Category"}
            Assert.Contains(missing, msg)
        Next
        ' Category, sub-category and state are chosen but no city, so only the city is named.
        ' DoesNotContain Category covers both Select a Category and Select a Sub-Category, and no
        ' run may have started.
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {})
        msg = Message(AddressOf uc.btnRefresh.PerformClick)
        Assert.Contains("Select a City", msg)
        Assert.DoesNotContain("Select a State", msg)
        Assert.DoesNotContain("Category", msg)
        Assert.False(uc.SearchRunning)
        f.Close()
    End Sub

    <Fact>
    Public Sub ClosedSearchesAreRestoredWithTheirCriteriaAndResults()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        ' Wyoming has no cities: its entry in the city list stands for the whole state.
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA", "WYOMING"}, {"SAN DIEGO", "WYOMING"})
        uc.txtQuery.Text = "bike"
        Search(uc)
        ' The row count after the first search is the figure that both the restored grid and the
        ' repeated search must match.
        Dim found As Integer = Rows(uc.grdAllResults)
        ' A second search with Save on exit off is not kept.
        f.tsbNewSearch.PerformClick()
        Choose(Tab(f, 1), "JOBS", {"SOFTWARE"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        ' Only the second tab has Save on exit off, so closing the window keeps the first search
        ' and drops this one.
        Tab(f, 1).chkSaveOnExit.Checked = False
        f.Close()

        ' With keepSaved True the main window reopens with what the close kept, so exactly one
        ' search tab comes back, under its old name.
        f = OpenMain(keepSaved:=True)
        Assert.Equal(1, f.barSearches.Items.Count)
        uc = Tab(f, 0)
        Assert.Equal("New Search", uc.ParentTab.Text)
        ' The selections come back in the order they were made, with Wyoming both as a state and
        ' as its own city entry, and the query text comes back too.
        Assert.Equal({"CALIFORNIA", "WYOMING"}, Names(uc.lstStates.SelectedItems, "State"))
        Assert.Equal({"SAN DIEGO", "WYOMING"}, Names(uc.lstCities.SelectedItems, "City"))
        Assert.Equal({"BICYCLES"}, Names(uc.lstSubCategories.SelectedItems, "SubCategory"))
        Assert.Equal("bike", uc.txtQuery.Text)
        ' The restored grid holds the rows found before the close, without any search having run
        ' since the reopening.
        Assert.Equal(found, Rows(uc.grdAllResults))
        ' The restored package searches the same places: nothing new turns up.
        Search(uc)
        Assert.Equal(found, Rows(uc.grdAllResults))
        f.Close()
    End Sub

    <Fact>
    Public Sub NewSearchGetsAUniqueNameAndADuplicateNameIsRefused()
        Dim f As frmBrameTro = OpenMain()
        f.tsbNewSearch.PerformClick()
        ' The second tab's default name gets the suffix 2, since New Search is already taken by
        ' the first tab.
        Assert.Equal({"New Search", "New Search 2"}, f.barSearches.Items.Select(Function(i) i.Text))
        Dim uc As ucSearchPackage = Tab(f, 1)
        ' Renaming to the first tab's name and leaving the box brings up the duplicate message,
        ' and the box falls back to the name the tab had.
        uc.txtSearchName.Text = "New Search"
        Assert.Equal("Duplicate Search name: A search with the same name already exists. Please make the name of the current search unique.", Message(Sub() LeaveName(uc)))
        Assert.Equal("New Search 2", uc.txtSearchName.Text)
        ' A unique name is taken on leaving the box: the tab shows it, and the old name no longer
        ' counts as in use.
        uc.txtSearchName.Text = "Bikes"
        LeaveName(uc)
        Assert.Equal("Bikes", uc.ParentTab.Text)
        Assert.True(f.SearchNameExists("Bikes"))
        Assert.False(f.SearchNameExists("New Search 2"))
        f.Close()
    End Sub

    ''' <summary>
    ''' Selecting the name box and then the description box moves focus out of the name box, so the
    ''' checks that run when it loses focus see the text just set.
    ''' </summary>
    Private Sub LeaveName(ByVal uc As ucSearchPackage)
        uc.txtSearchName.Select()
        uc.txtSearchDesc.Select()
    End Sub

    <Fact>
    Public Sub AutoSearchRunsOnlyTheSearchesSetToRunAndAlerts()
        Dim f As frmBrameTro = OpenMain()
        Dim auto As ucSearchPackage = Tab(f, 0)
        Choose(auto, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"LOS ANGELES"})
        ' Only the first search has chkEnabled set, with the visual alert on; the second is left
        ' off, so the auto search must skip it.
        auto.chkEnabled.Checked = True
        auto.chkVisualAlert.Checked = True
        ClickStep(auto, 2)
        f.tsbNewSearch.PerformClick()
        Dim manual As ucSearchPackage = Tab(f, 1)
        Choose(manual, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        manual.chkEnabled.Checked = False
        ClickStep(manual, 2)

        ' Pressing the auto-search button runs the enabled search and gives one alert naming the
        ' first tab with its count of new results. That count is then checked against the rows in
        ' its new-results grid.
        Assert.Equal("New Search Results: The search ""New Search"" found 1 new result(s).", Message(AddressOf f.tsbAutoSearch.PerformClick))
        Pump(Function() Not auto.SearchRunning)
        Assert.Equal(1, Rows(auto.grdNewResults))
        ' The disabled search never ran: it is not running, and its results table, not merely its
        ' grid, has no rows.
        Assert.False(manual.SearchRunning)
        Assert.Equal(0, manual.oSearchPkg.AllResults.Rows.Count)
        ' The first press started the auto-search timer and a second press stops it, so the button
        ' toggles.
        Assert.True(f.tmrAutoSearch.Enabled)
        f.tsbAutoSearch.PerformClick()
        Assert.False(f.tmrAutoSearch.Enabled)
        f.Close()
    End Sub

    <Fact>
    Public Sub ItemDetailMarksReadSavesNotesAndDeleteHidesTheRow()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        Search(uc)
        Dim grid As BrameTro.Controls.ctrlGrid = uc.grdAllResults
        ' The DataRow is taken before the dialog opens and the asserts read that same row, so they
        ' see what the dialog wrote into the table behind the grid.
        Dim row As DataRow = GridRows(grid)(0)
        ' Modal is given the click that opens the dialog and the steps to run against it. Here the
        ' notes are typed and OK is pressed, which marks the row read and flags it as having
        ' notes.
        Modal(Sub() ClickCell(grid, "coldate", 0, True), Sub(w)
                                                             Dim d As frmDesc = CType(w, frmDesc)
                                                             d.txtNotes.Text = "Call after six"
                                                             d.btnOK.PerformClick()
                                                         End Sub)
        Assert.Equal("X", row("read"))
        Assert.Equal("Call after six", row("notes"))
        Assert.Equal("X", row("notesavailable"))

        ' Delete sets the row's status to deleted and the grid shows one row fewer, but the row
        ' itself stays in the table, as its status can still be read.
        Dim shown As Integer = Rows(grid)
        Modal(Sub() ClickCell(grid, "coldate", 0, True), Sub(w) CType(w, frmDesc).btnDelete.PerformClick())
        Assert.Equal("deleted", row("status"))
        Assert.Equal(shown - 1, Rows(grid))
        f.Close()
    End Sub

    <Fact>
    Public Sub ClickOnATitleHandsItsLinkToTheBrowserAndTheWindowStaysOpen()
        ' Where no desktop runs, xdg-open hands a web address to $BROWSER: here a script that writes it down.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath, "brametro-browser")
        Dim opened As String = IO.Path.Combine(dir, "opened.txt")
        IO.Directory.CreateDirectory(dir)
        IO.File.Delete(opened)
        ' The script writes its first argument and a newline to opened.txt. The old file is
        ' removed first so that a link left by an earlier run can't pass the test.
        IO.File.WriteAllText(IO.Path.Combine(dir, "browser.sh"), "echo ""$1"" > """ & opened & """" & vbLf)
        ' BROWSER holds sh and the script path, and it is cleared once the link is written so that
        ' later tests don't inherit it.
        Environment.SetEnvironmentVariable("BROWSER", "sh " & IO.Path.Combine(dir, "browser.sh"))
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        Search(uc)
        Dim grid As BrameTro.Controls.ctrlGrid = uc.grdAllResults
        ' The title of the second row is clicked, and the file must hold exactly that row's link.
        ' Waiting for the trailing newline keeps the test from reading a half-written file.
        ClickCell(grid, "coltitle", 1)
        Pump(Function() IO.File.Exists(opened) AndAlso IO.File.ReadAllText(opened).EndsWith(vbLf))
        Environment.SetEnvironmentVariable("BROWSER", Nothing)
        Assert.Equal(GridRows(grid)(1)("link").ToString & vbLf, IO.File.ReadAllText(opened))
        ' The main window must still be open and visible after the link is handed on.
        Assert.Contains(f, Application.OpenForms.Cast(Of Form))
        Assert.True(f.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub NotesDialogSavesOnOkOnly()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        Search(uc)
        Dim grid As BrameTro.Controls.ctrlGrid = uc.grdAllResults
        Dim row As DataRow = GridRows(grid)(1)
        ' Before any click the tab is green from the search; the notes click below must turn it
        ' back to the default colour.
        Assert.Equal(eTabItemColor.Green, uc.ParentTab.PredefinedTabColor)
        Modal(Sub() ClickCell(grid, "colnotesavailable", 1), Sub(w)
                                                                 CType(w, frmNotes).txtNotes.Text = "Ask for photos"
                                                                 CType(w, frmNotes).btnOK.PerformClick()
                                                             End Sub)
        Assert.Equal("Ask for photos", row("notes"))
        ' Any click on the grid puts the tab back to its normal colour.
        Assert.Equal(eTabItemColor.Default, uc.ParentTab.PredefinedTabColor)

        Dim opened As String = Nothing
        ' The second opening shows the saved notes through the Notes property, and a changed text
        ' followed by Cancel leaves the row's notes as they were.
        Modal(Sub() ClickCell(grid, "colnotesavailable", 1), Sub(w)
                                                                 opened = CType(w, frmNotes).Notes
                                                                 CType(w, frmNotes).Notes = "Not this"
                                                                 CType(w, frmNotes).btnCancel.PerformClick()
                                                             End Sub)
        Assert.Equal("Ask for photos", opened)
        Assert.Equal("Ask for photos", row("notes"))
        f.Close()
    End Sub

    <Fact>
    Public Sub ClearResultsEmptiesBothGrids()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        Search(uc)
        ' Clear empties both grids and the AllResults table behind them, unlike Delete, which only
        ' hides a row through its status.
        Assert.True(Rows(uc.grdAllResults) > 0)
        uc.btnClearResults.PerformClick()
        Assert.Equal(0, Rows(uc.grdAllResults))
        Assert.Equal(0, Rows(uc.grdNewResults))
        Assert.Equal(0, uc.oSearchPkg.AllResults.Rows.Count)
        f.Close()
    End Sub

End Class
