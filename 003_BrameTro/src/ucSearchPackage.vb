' Hosts the editor and runner for one saved search: criteria panels on one side, new and
' all-results grids on the other, all backed by the SearchPackage held in oSearchPkg. Criteria
' flow from the controls into the package through SaveSearchPackage, and back out through
' LoadPackage when LoadSearch is given a stored package. A search runs on a worker thread
' (ExecuteRefreshSearch) that reloads each search and marshals every screen update back to the UI
' thread with Me.Invoke through the delegate fields. The _loading flag is shared by the list and
' combo handlers and suppresses their cascading reloads while code, rather than the user, changes
' selections. ParentTab must be set before searching or building the tooltip, since the tab text,
' colour and tooltip are written there.
Imports BrameTroData.Data.Business
Imports LanleVex
Imports System.Threading
Imports System.ComponentModel

Public Class ucSearchPackage

    ''' <summary>
    ''' Parameterless signatures for the UI-thread callbacks that the worker thread passes to
    ''' Me.Invoke; delBlinkTab matches the timer Tick handler.
    ''' </summary>
    Private Delegate Sub delShowStatus()
    Private Delegate Sub delStartSearch()
    Private Delegate Sub delEndSearch()
    Private Delegate Sub delShowProgress()
    Private Delegate Sub delSetupProgress()
    Private Delegate Sub delBlinkTab(ByVal sender As Object, ByVal e As System.EventArgs)

    Public Event SearchCriteriaChange(ByRef itm As DevComponents.DotNetBar.DockContainerItem, ByVal tt As String)
    ''' <summary>
    ''' Raised from ShowMsg only when the finished search found new results and the package has the
    ''' visual alert switched on; the audio event below follows the same rule with the audio flag.
    ''' </summary>
    Public Event SearchFinishedVisualAlert(ByVal SearchName As String, ByVal Results As Integer)
    Public Event SearchFinishedAudioAlert()

    ''' <summary>
    ''' Replaced with a fresh timer in StartSearch and set to Nothing when a search ends or is
    ''' stopped, so it can be Nothing between searches.
    ''' </summary>
    Private WithEvents timBlink As New System.Windows.Forms.Timer
    ''' <summary>
    ''' Start and end colours of the navigation bar item gradient applied in the constructor.
    ''' </summary>
    Private color1 As Color = Color.FromArgb(234, 230, 0)
    Private color2 As Color = Color.FromArgb(255, 126, 0)

    ''' <summary>
    ''' While True, the SelectedValueChanged handlers for the category, country, states and cities
    ''' return at once, so code can set selections without setting off list reloads.
    ''' </summary>
    Private _loading As Boolean = True
    ''' <summary>
    ''' Starts as an empty package built from the application settings and is replaced wholesale by
    ''' LoadSearch.
    ''' </summary>
    Public oSearchPkg As SearchPackage = New SearchPackage(My.Settings)
    ''' <summary>
    ''' The dock tab that shows this control; StartSearch, EndSearch, Blink, SetToolTip and
    ''' NormalTab all dereference it.
    ''' </summary>
    Public ParentTab As DevComponents.DotNetBar.DockContainerItem

    ''' <summary>
    ''' Non-Nothing from the moment a search starts until EndSearch or EndExecuteRefreshSearch
    ''' clears it; SearchRunning and Blink treat it as the running flag.
    ''' </summary>
    Private thExecuteTaskAsync As Thread = Nothing

    ''' <summary>
    ''' Delegates created once, so the worker thread can hand the same instances to Me.Invoke on
    ''' every call.
    ''' </summary>
    Private ShowStatus As delShowStatus = AddressOf ShowMsg
    Private ShowStart As delStartSearch = AddressOf StartSearch
    Private ShowEnd As delEndSearch = AddressOf EndSearch
    Private ShowProgress As delShowProgress = AddressOf Progress
    Private SetupProgress As delSetupProgress = AddressOf ProgressSetup
    Private BlinkTab As delBlinkTab = AddressOf Blink

    ''' <summary>
    ''' Wires both result grids to the same handlers, so opening links, notes and descriptions
    ''' behaves the same on either tab.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        AddHandler grdNewResults.OpenItem, AddressOf Me.OpenItem
        AddHandler grdAllResults.OpenItem, AddressOf Me.OpenItem

        AddHandler grdNewResults.OpenNotes, AddressOf OpenNotes
        AddHandler grdAllResults.OpenNotes, AddressOf OpenNotes

        ' A click on either grid resets the tab colour, clearing the green "finished" or
        ' orange/yellow "searching" highlight.
        AddHandler grdAllResults.GridClicked, AddressOf NormalTab
        AddHandler grdNewResults.GridClicked, AddressOf NormalTab

        AddHandler grdAllResults.ShowDescription, AddressOf Me.ShowDescription
        AddHandler grdNewResults.ShowDescription, AddressOf Me.ShowDescription

        ' Uses the yellow-to-orange gradient for idle items and grey or silver for hot, pressed
        ' and checked items, with black borders throughout.
        With nplSearchCriteria.NavigationBar.ColorScheme
            .ItemBackground = color1
            .ItemBackground2 = color2
            .ItemPressedBackground2 = Color.Gray
            .ItemPressedBackground = Color.Gray
            .ItemHotBackground = Color.LightGray
            .ItemHotBackground2 = Color.LightGray
            .ItemCheckedBackground = Color.Silver
            .ItemCheckedBackground2 = Color.Silver
            .ItemExpandedBorder = Color.Black
            .ItemHotBorder = Color.Black
            .ItemPressedBorder = Color.Black
            .ItemCheckedBorder = Color.Black
            .BarDockedBorder = Color.Black
            .ItemSeparator = Color.Black
            .ItemSeparatorShade = Color.Black
            .MenuBorder = Color.Black
            .PanelBorder = Color.Black
        End With

    End Sub

    ''' <summary>
    ''' Reports only whether the thread field is set, not whether the thread is still alive; the
    ''' field is cleared in EndSearch and EndExecuteRefreshSearch.
    ''' </summary>
    Public Function SearchRunning() As Boolean
        If thExecuteTaskAsync Is Nothing Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Starts a refresh on a new background thread, first tearing down any earlier one.
    ''' </summary>
    Public Sub StartExecuteRefreshSearch()
        If Not (thExecuteTaskAsync Is Nothing) Then
            ' Join after Abort blocks until the old thread has actually ended, so two workers
            ' never update the same package and controls at once.
            thExecuteTaskAsync.Abort()
            thExecuteTaskAsync.Join()
            thExecuteTaskAsync = Nothing
        End If
        thExecuteTaskAsync = New Thread(New ThreadStart(AddressOf ExecuteRefreshSearch))
        thExecuteTaskAsync.Start()
    End Sub

    ''' <summary>
    ''' Stops the worker without waiting for it and clears the field, so SearchRunning turns False
    ''' at once.
    ''' </summary>
    Public Sub EndExecuteRefreshSearch()
        If Not (thExecuteTaskAsync Is Nothing) Then
            thExecuteTaskAsync.Abort()
            thExecuteTaskAsync = Nothing
            ' Any timer still ticking is no longer reachable through the field; Blink stops it
            ' through its sender once it sees the thread field is Nothing.
            timBlink = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. Every control change goes through Me.Invoke, which runs the
    ''' delegate on the UI thread and waits for it, so the steps below happen strictly in order.
    ''' </summary>
    Public Sub ExecuteRefreshSearch()

        Me.Invoke(ShowStart)
        ' ProgressSetup also calls BuildSearchList, so the Searches list iterated below is
        ' complete before the loop starts.
        Me.Invoke(SetupProgress)
        ' Prepares the package for reloading before any single search is reloaded.
        oSearchPkg.InitializeReload()
        Dim oSearch As LanleVex.Search
        ' One ShowProgress per search, so the progress bar reaches its Maximum (set to
        ' Searches.Count) exactly when the loop finishes.
        For Each oSearch In oSearchPkg.Searches
            oSearchPkg.ReloadSearchPackage(oSearch)
            Me.Invoke(ShowProgress)
        Next
        ' Staged results are loaded only after every search has reloaded, so ShowMsg below sees
        ' the combined new and all-results data.
        oSearchPkg.LoadStaged()
        Me.Invoke(ShowStatus)
        ' EndSearch runs last and clears the thread field, which is what lets SearchRunning, and
        ' the blink timer through it, see that the search is over.
        Me.Invoke(ShowEnd)


    End Sub

    ''' <summary>
    ''' Toggles the parent tab between orange and yellow on each 1500 ms tick. It stops itself once
    ''' no search thread is set, leaving the colour as it is.
    ''' </summary>
    Private Sub Blink(ByVal sender As Object, ByVal e As EventArgs)
        If (thExecuteTaskAsync Is Nothing) Then
            ' The timer is reached through sender rather than timBlink, because
            ' EndExecuteRefreshSearch may already have set the field to Nothing.
            DirectCast(sender, System.Windows.Forms.Timer).Stop()
            Exit Sub
        End If
        If ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Orange Then
            ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Yellow
        Else
            ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Orange
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke. The total count is kept in the label's Tag so Progress
    ''' can rebuild the text without asking the package again.
    ''' </summary>
    Private Sub ProgressSetup()
        oSearchPkg.BuildSearchList()
        prgSearchProgress.Step = 1
        prgSearchProgress.Maximum = oSearchPkg.Searches.Count
        prgSearchProgress.Value = 0
        prgSearchProgress.Visible = True
        lblSearchStatus.Visible = True
        lblSearchStatus.Tag = oSearchPkg.Searches.Count
        ' Shows "Search 1 of N" before any step has been taken, so the first search already
        ' appears as in progress.
        lblSearchStatus.Text = "Search 1 of " & lblSearchStatus.Tag.ToString
    End Sub

    ''' <summary>
    ''' Advances the bar by its Step of 1 and rewrites the label. With 3 searches, Value goes 1, 2,
    ''' 3 and the label reads "Search 1 of 3", "Search 2 of 3", "Search 3 of 3"; the first reading
    ''' repeats what ProgressSetup showed.
    ''' </summary>
    Private Sub Progress()
        prgSearchProgress.PerformStep()
        lblSearchStatus.Text = "Search " & prgSearchProgress.Value & " of " & lblSearchStatus.Tag.ToString
    End Sub

    ''' <summary>
    ''' Raises the finished-search alerts, then rebinds both grids to the package's refreshed
    ''' results.
    ''' </summary>
    Private Sub ShowMsg()

        ' No alert of either kind is raised when the search brought no new results.
        If oSearchPkg.NewResultsCount > 0 Then
            If oSearchPkg.VisualAlert Then
                RaiseEvent SearchFinishedVisualAlert(oSearchPkg.SearchName, oSearchPkg.NewResultsCount)
            End If
            If oSearchPkg.AudioAlert Then
                RaiseEvent SearchFinishedAudioAlert()
            End If
        End If

        ' The new-results grid keeps rows dated after now minus NewResultsInterval hours; with an
        ' interval of 24 it shows the last day's rows. Both grids hide rows whose status is
        ' 'deleted'.
        grdNewResults.LoadResults(oSearchPkg.NewResults, oSearchPkg.ShowPrice, "date > '" & DateTime.Now.AddHours(-1 * My.Settings.NewResultsInterval) & "' AND status <> 'deleted'")
        grdAllResults.LoadResults(oSearchPkg.AllResults.DefaultView, oSearchPkg.ShowPrice, "status <> 'deleted'")

    End Sub

    ''' <summary>
    ''' Marks the tab as busy and locks the criteria panels, Clear button and results tabs for the
    ''' length of the search. EndSearch and the stop branch of btnRefresh_Click undo all of this.
    ''' </summary>
    Private Sub StartSearch()
        ParentTab.Text &= " - Searching"
        ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Orange
        ' A new timer is built on each start, because the previous one is set to Nothing when a
        ' search ends.
        timBlink = New System.Windows.Forms.Timer
        AddHandler timBlink.Tick, AddressOf Blink
        timBlink.Interval = 1500
        timBlink.Start()
        nppLocation.Enabled = False
        nppCriteria.Enabled = False
        nppOptions.Enabled = False
        btnRefresh.Image = My.Resources.Resources.stop_gray
        btnRefresh.HoverImage = My.Resources.Resources.stop_highlight
        btnRefresh.PressedImage = My.Resources.Resources.stop_highlight
        ' btnRefresh_Click reads this Tag to decide whether a click starts or stops a search.
        btnRefresh.Tag = "STOP"
        btnClearResults.Enabled = False
        tcSearchResults.Enabled = False
    End Sub

    Private Sub EndSearch()
        ' Strips the 12-character suffix " - Searching" that StartSearch appended. For example,
        ' "Boats - Searching" (17 characters) becomes its first 5 characters, "Boats".
        ParentTab.Text = ParentTab.Text.Substring(0, ParentTab.Text.Trim().Length - 12)
        ' Green marks a finished search until NormalTab resets it on the next grid click.
        ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Green
        nppLocation.Enabled = True
        nppCriteria.Enabled = True
        nppOptions.Enabled = True
        btnRefresh.Image = My.Resources.Resources.button_gray_search
        btnRefresh.HoverImage = My.Resources.Resources.button_highlight_search
        btnRefresh.PressedImage = My.Resources.Resources.button_highlight_search
        btnRefresh.Tag = "SEARCH"
        btnClearResults.Enabled = True
        tcSearchResults.Enabled = True
        prgSearchProgress.Visible = False
        prgSearchProgress.Value = 0
        lblSearchStatus.Visible = False
        timBlink.Stop()
        timBlink = Nothing
        ' Clearing the field last is what SearchRunning reports, and what makes any later Blink
        ' tick stop its timer.
        thExecuteTaskAsync = Nothing
    End Sub

    ''' <summary>
    ''' The package must be assigned before LoadPackage, which reads it to fill the controls; the
    ''' tooltip is built last, from the filled controls.
    ''' </summary>
    Public Sub LoadSearch(ByVal oS As SearchPackage)
        oSearchPkg = oS
        LoadPackage()
        lblTitle.Text = oSearchPkg.SearchName
        SetToolTip()

    End Sub

    ''' <summary>
    ''' Copies the controls into the package, applying a non-empty bar name, then writes results to
    ''' file only when "save on exit" is checked and the package is valid. The return value is True
    ''' only when the file was written.
    ''' </summary>
    Public Function SaveSearch(ByVal bar As String, Optional ByRef msg As String = "") As Boolean
        SaveSearchPackage(bar)
        ' And, not AndAlso, so Valid is called, and msg can be filled, even when the checkbox is
        ' off.
        If (chkSaveOnExit.Checked And oSearchPkg.Valid(msg)) Then
            oSearchPkg.SaveResultsToFile()
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Aborts a running worker but leaves the field set, so SearchRunning still returns True
    ''' afterwards.
    ''' </summary>
    Public Sub Cleanup()
        If Not (thExecuteTaskAsync Is Nothing) Then
            thExecuteTaskAsync.Abort()
        End If
    End Sub

    ''' <summary>
    ''' Builds a multi-line summary of the current criteria from the controls (not from the package)
    ''' and puts it on the parent tab.
    ''' </summary>
    Public Sub SetToolTip()
        Dim bHasData As Boolean = False
        Dim tt As String = "Search Name - " & txtSearchName.Text.Trim() & _
                                vbCrLf & "State(s) - "
        Dim oS As FF_StateInfo
        Dim oT As FF_CityInfo
        Dim oST As FF_SubCategoryInfo
        For Each oS In ToArrayList(lstStates.SelectedItems)
            tt &= oS.State & ", "
            bHasData = True
        Next
        ' Each list appends "item, ", so the final two characters are removed only when something
        ' was added. For states A and B, "A, B, " becomes "A, B". bHasData is reset so the next
        ' list starts clean.
        If bHasData Then
            bHasData = False
            tt = tt.Remove(tt.Length - 2)
        End If
        tt &= vbCrLf & "City(s) - "
        For Each oT In ToArrayList(lstCities.SelectedItems)
            tt &= oT.City & ", "
            bHasData = True
        Next
        If bHasData Then
            bHasData = False
            tt = tt.Remove(tt.Length - 2)
        End If
        tt &= vbCrLf & "Category - "
        ' The category line is left blank after its label when no category is chosen.
        If Not IsNothing(cboCategory.SelectedItem) Then
            tt &= (CType(cboCategory.SelectedItem, FF_CategoryInfo)).Category
        End If
        tt &= vbCrLf & "Sub-Category(s) - "
        For Each oST In ToArrayList(lstSubCategories.SelectedItems)
            tt &= oST.SubCategory & ", "
            bHasData = True
        Next
        If bHasData Then
            bHasData = False
            tt = tt.Remove(tt.Length - 2)
        End If

        tt &= vbCrLf & "Search Text - " & txtQuery.Text.Trim()
        tt &= vbCrLf & "Exclude Text - " & txtExclude.Text.Trim()

        ParentTab.Tooltip = tt

    End Sub
    ''' <summary>
    ''' Fills every criteria control from oSearchPkg. The _loading toggles are ordered so that list
    ''' reloads happen only where wanted.
    ''' </summary>
    Private Sub LoadPackage()

        ' Left False so that setting the category and the country sets off their change handlers,
        ' which load the sub-category and state lists before the saved selections are applied. The
        ' package already holds that same category and country, so the handlers keep its saved
        ' sub-categories, states and cities instead of clearing them.
        _loading = False

        cboCategory.SelectedValue = oSearchPkg.Category.CategoryID
        SetSubCategories(False)

        cboCountry.SelectedValue = oSearchPkg.Country.CountryID
        ' Held True while states are selected, so each selection does not reload the city list;
        ' LoadCities is called once instead, after all states are set.
        _loading = True
        SetStates(False)
        LoadCities()
        SetCities(False)
        _loading = False

        txtSearchName.Text = oSearchPkg.SearchName
        txtSearchDesc.Text = oSearchPkg.SearchDescription
        chkTitlesOnly.Checked = oSearchPkg.TitlesOnly
        chkHasPicture.Checked = oSearchPkg.HasPicture
        txtQuery.Text = oSearchPkg.Query
        txtExclude.Text = oSearchPkg.Exclude
        chkEnabled.Checked = oSearchPkg.Enabled
        chkVisualAlert.Checked = oSearchPkg.VisualAlert
        chkAudioAlert.Checked = oSearchPkg.AudioAlert


        ' Shows only the options group for the package's search type and fills just that group's
        ' fields. Any other type changes nothing here.
        Select Case oSearchPkg.SearchType
            Case SearchPackage.eSearchType.ForSale
                grpForSale.Visible = True
                grpGigs.Visible = False
                grpJobs.Visible = False
                mtxtMinPrice.Text = oSearchPkg.MinPrice
                mtxtMaxPrice.Text = oSearchPkg.MaxPrice
            Case SearchPackage.eSearchType.Gigs
                grpForSale.Visible = False
                grpGigs.Visible = True
                grpJobs.Visible = False
                ' Select Case True checks the pay flags in order and ticks the radio button for
                ' the first one that is True.
                Select Case True
                    Case oSearchPkg.Pay : rdoPay.Checked = True
                    Case oSearchPkg.NoPay : rdoNoPay.Checked = True
                    Case oSearchPkg.AllPay : rdoAllPay.Checked = True
                End Select

            Case SearchPackage.eSearchType.Jobs
                grpForSale.Visible = False
                grpGigs.Visible = False
                grpJobs.Visible = True
                chkTelecomute.Checked = oSearchPkg.Telecomute
                chkContract.Checked = oSearchPkg.Contract
                chkInternship.Checked = oSearchPkg.Internship
                chkPartTime.Checked = oSearchPkg.PartTime
                chkNonProfit.Checked = oSearchPkg.NonProfit
        End Select

        ' Results are read from the package's XML file before both grids are bound to them with
        ' the same filters as ShowMsg.
        oSearchPkg.LoadXMLFile()

        grdNewResults.LoadResults(oSearchPkg.NewResults, oSearchPkg.ShowPrice, "date > '" & DateTime.Now.AddHours(-1 * My.Settings.NewResultsInterval) & "' AND status <> 'deleted'")
        grdAllResults.LoadResults(oSearchPkg.AllResults.DefaultView, oSearchPkg.ShowPrice, "status <> 'deleted'")

    End Sub

    ''' <summary>
    ''' Returns the StateID of each selected state, in selection order, for the city lookup in
    ''' LoadCities.
    ''' </summary>
    Private Function GetSelectedStates() As Integer()
        Dim i As Integer
        Dim ints((lstStates.SelectedItems.Count)) As Integer
        i = 0
        Dim oS As FF_StateInfo
        For Each oS In lstStates.SelectedItems
            ints(i) = oS.StateID
            i += 1
        Next
        Return ints
    End Function

    ''' <summary>
    ''' Copies every criteria control into the package, including which results tab and criteria
    ''' panel are showing and whether the panel is collapsed, then refreshes the tab tooltip.
    ''' </summary>
    Private Sub SaveSearchPackage(ByVal bar As String)

        ' An empty bar name leaves the package's existing BarName as it is.
        If bar = "" Then
        Else
            oSearchPkg.BarName = bar
        End If

        oSearchPkg.SelectedResultsTab = tcSearchResults.SelectedTab.Name
        oSearchPkg.SelectedPanel = nplSearchCriteria.SelectedPanel.Name
        oSearchPkg.PanelCollapsed = Not (nplSearchCriteria.Expanded)
        oSearchPkg.SearchName = txtSearchName.Text.Trim()
        oSearchPkg.SearchDescription = txtSearchDesc.Text.Trim()
        oSearchPkg.Country = cboCountry.SelectedItem
        oSearchPkg.Category = cboCategory.SelectedItem
        oSearchPkg.States = ToArrayList(lstStates.SelectedItems)
        oSearchPkg.Cities = ToArrayList(lstCities.SelectedItems)
        oSearchPkg.SubCategories = ToArrayList(lstSubCategories.SelectedItems)
        oSearchPkg.AllPay = rdoAllPay.Checked
        oSearchPkg.Pay = rdoPay.Checked
        oSearchPkg.NoPay = rdoNoPay.Checked
        oSearchPkg.Telecomute = chkTelecomute.Checked
        oSearchPkg.Contract = chkContract.Checked
        oSearchPkg.Internship = chkInternship.Checked
        oSearchPkg.PartTime = chkPartTime.Checked
        oSearchPkg.NonProfit = chkNonProfit.Checked
        oSearchPkg.MinPrice = mtxtMinPrice.Text.Trim()
        oSearchPkg.MaxPrice = mtxtMaxPrice.Text.Trim()
        oSearchPkg.Query = txtQuery.Text.Trim()
        oSearchPkg.Exclude = txtExclude.Text.Trim()
        oSearchPkg.HasPicture = chkHasPicture.Checked
        oSearchPkg.TitlesOnly = chkTitlesOnly.Checked
        oSearchPkg.Enabled = chkEnabled.Checked
        oSearchPkg.VisualAlert = chkVisualAlert.Checked
        oSearchPkg.AudioAlert = chkAudioAlert.Checked


        SetToolTip()


    End Sub

    ''' <summary>
    ''' Copies a list box's selected items into a new ArrayList, in selection order.
    ''' </summary>
    Private Function ToArrayList(ByVal col As Windows.Forms.ListBox.SelectedObjectCollection) As ArrayList
        Dim oItem As Object
        Dim al As New ArrayList
        For Each oItem In col
            al.Add(oItem)
        Next
        Return al
    End Function

    ''' <summary>
    ''' Rebinds the city list to the cities of the currently selected states, with _loading held
    ''' True so the rebinding does not run the city selection handler.
    ''' </summary>
    Private Sub LoadCities()
        _loading = True
        ' The source is detached before DisplayMember and ValueMember are set, so the new binding
        ' uses City and CityID from the start.
        lstCities.DataSource = Nothing
        lstCities.DisplayMember = "City"
        lstCities.ValueMember = "CityID"
        lstCities.DataSource = My.Application.oSupportInfo.CitiesByState(GetSelectedStates)
        _loading = False
        ' Runs after _loading is cleared; the city handler then sees no selected value and leaves
        ' the list as it is.
        lstCities.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Clears all city selections, then selects each list entry whose CityID matches a city saved
    ''' in the package. Saved cities that are not in the current list are skipped.
    ''' </summary>
    Private Sub SetCities(ByVal preserve As Boolean)
        _loading = True
        Dim i As Integer
        For i = 0 To lstCities.Items.Count - 1
            lstCities.SetSelected(i, False)
        Next
        Dim oS As FF_CityInfo
        Dim oLS As FF_CityInfo
        ' Matching is by ID, not by object, so entries from a fresh lookup still match saved ones.
        ' The inner Exit For stops at the first matching list entry.
        For Each oS In oSearchPkg.Cities
            For i = 0 To lstCities.Items.Count - 1
                oLS = lstCities.Items(i)
                If oLS.CityID = oS.CityID Then
                    lstCities.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next
        _loading = False
    End Sub

    ''' <summary>
    ''' Treats selecting the entry with CityID 0 as "all cities": every city with a positive ID is
    ''' selected and the 0 entry itself is deselected. _loading stops these changes from running the
    ''' handler again.
    ''' </summary>
    Private Sub SetAllCities()
        _loading = True
        lstCities.SetSelected(0, False)
        For i = 0 To lstCities.Items.Count - 1
            Dim oCityInfo As FF_CityInfo = lstCities.Items(i)
            If oCityInfo.CityID > 0 Then
                lstCities.SetSelected(i, True)
            Else
                lstCities.SetSelected(i, False)
            End If
        Next
        _loading = False
    End Sub

    ''' <summary>
    ''' Same clear-then-match-by-ID pass as SetCities, for states. It does not touch _loading, so
    ''' the caller decides whether the city handler runs.
    ''' </summary>
    Private Sub SetStates(ByVal preserve As Boolean)
        Dim i As Integer
        For i = 0 To lstStates.Items.Count - 1
            lstStates.SetSelected(i, False)
        Next
        Dim oS As FF_StateInfo
        Dim oLS As FF_StateInfo
        For Each oS In oSearchPkg.States
            For i = 0 To lstStates.Items.Count - 1
                oLS = lstStates.Items(i)
                If oLS.StateID = oS.StateID Then
                    lstStates.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Same clear-then-match-by-ID pass, for sub-categories saved in the package.
    ''' </summary>
    Private Sub SetSubCategories(ByVal preserve As Boolean)
        Dim i As Integer
        For i = 0 To lstSubCategories.Items.Count - 1
            lstSubCategories.SetSelected(i, False)
        Next
        Dim oS As FF_SubCategoryInfo
        Dim oLS As FF_SubCategoryInfo
        For Each oS In oSearchPkg.SubCategories
            For i = 0 To lstSubCategories.Items.Count - 1
                oLS = lstSubCategories.Items(i)
                If oLS.SubCategoryID = oS.SubCategoryID Then
                    lstSubCategories.SetSelected(i, True)
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Clears the finished or searching colour once the user clicks a results grid.
    ''' </summary>
    Private Sub NormalTab()
        ParentTab.PredefinedTabColor = DevComponents.DotNetBar.eTabItemColor.Default
    End Sub

    ''' <summary>
    ''' Shows the row's description modally. EndEdit commits any edits the dialog made through the
    ''' binding source before the caption of the visible grid is refreshed.
    ''' </summary>
    Private Sub ShowDescription(ByRef bs As Windows.Forms.BindingSource)
        Dim frm As New frmDesc
        frm.LoadItem(bs)
        frm.ShowDialog(Me.ParentForm)
        bs.EndEdit()
        frm.Close()
        frm = Nothing
        If tcSearchResults.SelectedTab.Name = "tabNewResults" Then
            grdNewResults.SetCaption()
        Else
            grdAllResults.SetCaption()
        End If
    End Sub

    ''' <summary>
    ''' Collects one line for each missing state, city, category or sub-category and shows them
    ''' together. With no state and no category chosen, the box lists "Select a State" and "Select a
    ''' Category".
    ''' </summary>
    Private Function ValidSearch() As Boolean
        Dim sMsg As String = ""

        If lstStates.SelectedItems.Count <= 0 Then
            sMsg = "Select a State" & vbCrLf
        End If
        If lstCities.SelectedItems.Count <= 0 Then
            sMsg &= "Select a City" & vbCrLf
        End If
        If IsNothing(cboCategory.SelectedItem) Then
            sMsg &= "Select a Category" & vbCrLf
        End If
        If lstSubCategories.SelectedItems.Count <= 0 Then
            sMsg &= "Select a Sub-Category"
        End If
        ' The message is shown and the search refused only when at least one check failed.
        If sMsg.Trim.Length > 0 Then
            MsgBox("You must " & vbCrLf & vbCrLf & sMsg & vbCrLf & vbCrLf & "before you can search.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Search Criteria")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Binds the category and country combos and loads states for country 1, all under _loading so
    ''' none of the change handlers fire. The package's states and cities are cleared to match.
    ''' </summary>
    Private Sub ucSearchPackage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _loading = True
        cboCategory.DisplayMember = "Category"
        cboCategory.ValueMember = "CategoryID"
        cboCategory.DataSource = My.Application.oSupportInfo.Categories

        cboCountry.DisplayMember = "Country"
        cboCountry.ValueMember = "CountryID"
        cboCountry.DataSource = My.Application.oSupportInfo.Countries
        oSearchPkg.Country = My.Application.oSupportInfo.CountryByID(1)
        oSearchPkg.States.Clear()
        oSearchPkg.Cities.Clear()
        lstStates.DataSource = Nothing
        lstStates.DisplayMember = "State"
        lstStates.ValueMember = "StateID"
        lstStates.DataSource = My.Application.oSupportInfo.StatesByCountry(1)
        ' Nothing is left selected, so the user must choose a category and states, which
        ' ValidSearch requires.
        cboCategory.SelectedIndex = -1
        lstStates.SelectedIndex = -1
        _loading = False
    End Sub

    ''' <summary>
    ''' Runs only for user changes. A different category resets the package's sub-categories and
    ''' shows the options group for its search type; the sub-category list is rebound either way.
    ''' </summary>
    Private Sub cboCategory_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCategory.SelectedValueChanged
        If _loading Then Exit Sub
        ' A package with no category yet always counts as changed.
        If IsNothing(oSearchPkg.Category) OrElse oSearchPkg.Category.CategoryID <> CInt(cboCategory.SelectedValue) Then
            oSearchPkg.Category = cboCategory.SelectedItem
            oSearchPkg.SubCategories.Clear()
            Select Case oSearchPkg.SearchType
                Case SearchPackage.eSearchType.ForSale
                    grpForSale.Visible = True
                    grpJobs.Visible = False
                    grpGigs.Visible = False
                Case SearchPackage.eSearchType.Gigs
                    grpForSale.Visible = False
                    grpJobs.Visible = False
                    grpGigs.Visible = True
                Case SearchPackage.eSearchType.Jobs
                    grpForSale.Visible = False
                    grpJobs.Visible = True
                    grpGigs.Visible = False
                Case Else
                    grpForSale.Visible = False
                    grpJobs.Visible = False
                    grpGigs.Visible = False
            End Select
        End If
        lstSubCategories.DataSource = Nothing
        lstSubCategories.DisplayMember = "SubCategory"
        lstSubCategories.ValueMember = "SubCategoryID"
        lstSubCategories.DataSource = My.Application.oSupportInfo.SubCategoriesByCategory(cboCategory.SelectedValue)

    End Sub

    ''' <summary>
    ''' A different country clears the package's states and cities; the state list is then rebound
    ''' to the selected country either way.
    ''' </summary>
    Private Sub cboCountry_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCountry.SelectedValueChanged
        If _loading Then Exit Sub
        If (oSearchPkg.Country.CountryID <> CInt(cboCountry.SelectedValue)) Then
            oSearchPkg.Country = cboCountry.SelectedItem
            oSearchPkg.States.Clear()
            oSearchPkg.Cities.Clear()
        End If
        lstStates.DataSource = Nothing
        lstStates.DisplayMember = "State"
        lstStates.ValueMember = "StateID"
        lstStates.DataSource = My.Application.oSupportInfo.StatesByCountry(cboCountry.SelectedValue)

    End Sub

    ''' <summary>
    ''' Focus on hover lets the list take mouse-wheel and keyboard input without a click; the
    ''' handlers below do the same for the other lists and panels.
    ''' </summary>
    Private Sub lstStates_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStates.MouseHover
        lstStates.Focus()
    End Sub

    ''' <summary>
    ''' Any user change to the state selection reloads the city list for the new set of states.
    ''' </summary>
    Private Sub lstStates_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstStates.SelectedValueChanged
        If _loading Then Exit Sub
        LoadCities()
    End Sub

    Private Sub lstCities_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCities.MouseHover
        lstCities.Focus()
    End Sub

    Private Sub lstCities_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCities.SelectedValueChanged
        If _loading Then Exit Sub
        ' Selecting the entry whose value is 0 selects every real city via SetAllCities.
        If Not IsNothing(lstCities.SelectedValue) And CInt(lstCities.SelectedValue) = 0 Then
            SetAllCities()
        End If
    End Sub

    Private Sub lstSubCategories_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSubCategories.MouseHover
        lstSubCategories.Focus()
    End Sub

    Private Sub nppOptions_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles nppOptions.MouseHover
        nppOptions.Focus()
    End Sub

    Private Sub nppCriteria_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles nppCriteria.MouseHover
        nppCriteria.Focus()
    End Sub

    Private Sub nppLocation_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles nppLocation.MouseHover
        nppLocation.Focus()
    End Sub

    ''' <summary>
    ''' The button's Tag toggles it between starting a search and stopping one.
    ''' </summary>
    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        If btnRefresh.Tag.ToString = "SEARCH" Then
            ' A search starts only when the criteria pass ValidSearch; the controls are copied
            ' into the package first, so the worker searches with the current criteria.
            If Not ValidSearch() Then Exit Sub
            SaveSearchPackage("")
            StartExecuteRefreshSearch()
        Else

            ' Stopping does not run EndSearch, so the steps below undo StartSearch's changes here
            ' instead. The tab goes back to the default colour rather than green.
            EndExecuteRefreshSearch()

            ' Parent must be a PanelDockContainer; the " - Searching" suffix is cut from its dock
            ' item's text the same way EndSearch does it.
            Dim str As String = CType(Parent, DevComponents.DotNetBar.PanelDockContainer).DockContainerItem.Text
            CType(Parent, DevComponents.DotNetBar.PanelDockContainer).DockContainerItem.Text = str.Substring(0, str.Trim.Length - 12)
            nppLocation.Enabled = True
            nppCriteria.Enabled = True
            nppOptions.Enabled = True
            btnRefresh.Image = My.Resources.Resources.button_gray_search
            btnRefresh.HoverImage = My.Resources.Resources.button_highlight_search
            btnRefresh.PressedImage = My.Resources.Resources.button_highlight_search
            btnRefresh.Tag = "SEARCH"
            btnClearResults.Enabled = True
            tcSearchResults.Enabled = True
            prgSearchProgress.Visible = False
            lblSearchStatus.Visible = False
            NormalTab()

        End If

    End Sub

    ''' <summary>
    ''' Clears the package's results; the grids are not rebound here.
    ''' </summary>
    Private Sub btnClearResults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearResults.Click
        oSearchPkg.ClearAllResults()
    End Sub

    ''' <summary>
    ''' Renaming is accepted only when the trimmed name is non-empty, differs from the current name
    ''' and is not used by another search on the main form. A duplicate name reverts the text box.
    ''' </summary>
    Private Sub txtSearchName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearchName.Leave
        If txtSearchName.Text.Trim.Length <= 0 Then Exit Sub
        If oSearchPkg.SearchName = txtSearchName.Text.Trim Then Exit Sub
        ' ParentForm must be a frmBrameTro, which does the duplicate lookup.
        If CType(ParentForm, frmBrameTro).SearchNameExists(txtSearchName.Text.Trim) Then
            MsgBox("A search with the same name already exists. Please make the name of the current search unique.", MsgBoxStyle.Information, "Duplicate Search name")
            txtSearchName.Text = oSearchPkg.SearchName
        Else
            oSearchPkg.SearchName = txtSearchName.Text.Trim
            ParentTab.Text = txtSearchName.Text.Trim
            lblTitle.Text = txtSearchName.Text.Trim
        End If
    End Sub

    ''' <summary>
    ''' Opens a result link in the desktop's browser. Anything that is not an absolute http or https
    ''' address is ignored without a message.
    ''' </summary>
    Private Sub OpenItem(ByVal itemLink As String)
        Dim link As System.Uri = Nothing
        If System.Uri.TryCreate(itemLink, System.UriKind.Absolute, link) AndAlso _
           (link.Scheme = System.Uri.UriSchemeHttp OrElse link.Scheme = System.Uri.UriSchemeHttps) Then
            Try
                System.Diagnostics.Process.Start(link.AbsoluteUri)
            Catch ex As System.ComponentModel.Win32Exception
                ' Mono on Linux no longer hands an address to the desktop's opener, so give it to xdg-open.
                System.Diagnostics.Process.Start("xdg-open", link.AbsoluteUri)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Edits a row's notes in a modal dialog and writes them to the Notes column of the binding
    ''' source's current row only when the dialog returns OK.
    ''' </summary>
    Private Sub OpenNotes(ByVal notes As String, ByRef bs As BindingSource)
        Dim f As New frmNotes
        f.Notes = notes
        f.ShowDialog(Me.ParentForm)
        If f.DialogResult = System.Windows.Forms.DialogResult.OK Then
            CType(bs.CurrencyManager.Current(), DataRowView)("Notes") = f.Notes
        End If
        f.Close()
        f = Nothing
    End Sub

    ''' <summary>
    ''' Refreshes the caption of the grid about to be shown, using the tab being switched to rather
    ''' than the one being left.
    ''' </summary>
    Private Sub tcSearchResults_SelectedTabChanging(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangingEventArgs) Handles tcSearchResults.SelectedTabChanging
        If e.NewTab.Name = "tabNewResults" Then
            grdNewResults.SetCaption()
        Else
            grdAllResults.SetCaption()
        End If

    End Sub


    ''' <summary>
    ''' Switching criteria panels copies the controls into the package and refreshes the tooltip;
    ''' the location and options buttons below do the same.
    ''' </summary>
    Private Sub btnCriteria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCriteria.Click
        SaveSearchPackage("")
    End Sub

    Private Sub btnLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLocation.Click
        SaveSearchPackage("")
    End Sub

    Private Sub btnOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOptions.Click
        SaveSearchPackage("")
    End Sub

    ''' <summary>
    ''' Keeps the city list stretched to 25 pixels above the bottom of the location panel as it
    ''' resizes.
    ''' </summary>
    Private Sub nppLocation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles nppLocation.Resize
        lstCities.Height = nppLocation.Bottom - lstCities.Top - 25
    End Sub
End Class
