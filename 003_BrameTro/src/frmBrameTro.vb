Imports System.Xml
Imports BrameTroData.Data.Business
Imports LanleVex

''' <summary>
''' The main window: one tab per search package, each an ucSearchPackage docked in a
''' PanelDockContainer whose DockContainerItem is the control's ParentTab. The searches are kept in
''' SearchesFile beside the program as the searchpackage elements SearchPackageNode writes.
''' </summary>
Public Class frmBrameTro

    Private Const SearchesFile As String = "BrameTroSearches.xml"

    ''' <summary>
    ''' Restores the saved searches, or opens one new search when none were saved.
    ''' </summary>
    Private Sub frmBrameTro_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim path As String = My.Application.Info.DirectoryPath & "\" & SearchesFile
        If My.Computer.FileSystem.FileExists(path) Then
            Dim doc As New XmlDocument
            doc.Load(path)
            Dim node As XmlNode
            For Each node In doc.GetElementsByTagName("searchpackage")
                AddSearch(ReadSearchPackage(node))
            Next
        End If
        If barSearches.Items.Count = 0 Then
            NewSearch()
        Else
            barSearches.SelectedDockContainerItem = barSearches.Items(0)
        End If
    End Sub

    ''' <summary>
    ''' Saves, for each tab, what SaveSearch says to save (Save on exit set and the package valid).
    ''' The file is written even when empty, so a search no longer saved is not restored.
    ''' </summary>
    Private Sub frmBrameTro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        tmrAutoSearch.Stop()
        Dim doc As New XmlDocument
        doc.AppendChild(doc.CreateXmlDeclaration("1.0", Nothing, Nothing))
        Dim root As XmlElement = doc.CreateElement("searchpackages")
        doc.AppendChild(root)
        Dim itm As DevComponents.DotNetBar.DockContainerItem
        For Each itm In barSearches.Items
            Dim uc As ucSearchPackage = SearchOf(itm)
            If uc.SaveSearch(barSearches.Name) Then
                root.AppendChild(uc.oSearchPkg.SearchPackageNode(doc))
            End If
            uc.Cleanup()
        Next
        doc.Save(My.Application.Info.DirectoryPath & "\" & SearchesFile)
    End Sub

    Public Function SearchNameExists(ByVal name As String) As Boolean
        Dim itm As DevComponents.DotNetBar.DockContainerItem
        For Each itm In barSearches.Items
            If SearchOf(itm).oSearchPkg.SearchName = name Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Names the new search "New Search", then "New Search 2" and so on, the first not in use.
    ''' </summary>
    Private Sub NewSearch()
        Dim i As Integer = 1
        Dim name As String = "New Search"
        Do While SearchNameExists(name)
            i += 1
            name = "New Search " & i
        Loop
        Dim oS As New SearchPackage(name)
        oS.Country = My.Application.oSupportInfo.CountryByID(1)
        AddSearch(oS)
    End Sub

    ''' <summary>
    ''' The package waits in the control's Tag until the control's Load has run, because Load clears
    ''' the states and cities of the package it holds. Selecting the new tab shows it, which runs
    ''' that Load.
    ''' </summary>
    Private Sub AddSearch(ByVal oS As SearchPackage)
        Dim itm As New DevComponents.DotNetBar.DockContainerItem
        Dim pnl As New DevComponents.DotNetBar.PanelDockContainer
        Dim uc As New ucSearchPackage
        itm.Name = "dci" & barSearches.Items.Count
        itm.Text = oS.SearchName
        itm.Control = pnl
        uc.ParentTab = itm
        ' Its own binding context, so tabs bound to the same support list keep their own selection.
        uc.BindingContext = New BindingContext
        uc.Dock = DockStyle.Fill
        uc.Tag = oS
        AddHandler uc.Load, AddressOf SearchLoad
        AddHandler uc.SearchFinishedVisualAlert, AddressOf SearchFinishedVisualAlert
        AddHandler uc.SearchFinishedAudioAlert, AddressOf SearchFinishedAudioAlert
        pnl.Controls.Add(uc)
        barSearches.Items.Add(itm)
        barSearches.SelectedDockContainerItem = itm
    End Sub

    ''' <summary>
    ''' LoadSearch is posted to run once the control and its lists are fully created; run inside
    ''' Load, Mono's list boxes fail to select in lists not yet laid out.
    ''' </summary>
    Private Sub SearchLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim uc As ucSearchPackage = CType(sender, ucSearchPackage)
        uc.BeginInvoke(New Action(Of SearchPackage)(AddressOf uc.LoadSearch), uc.Tag)
    End Sub

    Private Function SearchOf(ByVal itm As DevComponents.DotNetBar.DockContainerItem) As ucSearchPackage
        Return CType(itm.Control.Controls(0), ucSearchPackage)
    End Function

    ''' <summary>
    ''' Reads a searchpackage element back. The country, category, states, cities and
    ''' sub-categories are saved as IDs and are taken whole from the support lists.
    ''' </summary>
    Private Function ReadSearchPackage(ByVal node As XmlNode) As SearchPackage
        Dim oS As New SearchPackage(node.Attributes("searchname").Value)
        With node.Attributes
            oS.BarName = .ItemOf("barname").Value
            oS.SelectedResultsTab = .ItemOf("selectedresultstab").Value
            oS.SelectedPanel = .ItemOf("selectedpanel").Value
            oS.PanelCollapsed = CBool(.ItemOf("panelcollapsed").Value)
            oS.SearchDescription = .ItemOf("searchdescription").Value
            oS.Enabled = CBool(.ItemOf("enabled").Value)
            oS.VisualAlert = CBool(.ItemOf("visualalert").Value)
            oS.AudioAlert = CBool(.ItemOf("audioalert").Value)
            oS.MaxPrice = .ItemOf("maxprice").Value
            oS.MinPrice = .ItemOf("minprice").Value
            oS.Query = .ItemOf("query").Value
            oS.Exclude = .ItemOf("exclude").Value
            oS.TitlesOnly = CBool(.ItemOf("titlesonly").Value)
            oS.HasPicture = CBool(.ItemOf("haspicture").Value)
            oS.Telecomute = CBool(.ItemOf("telecomute").Value)
            oS.Contract = CBool(.ItemOf("contract").Value)
            oS.Internship = CBool(.ItemOf("internship").Value)
            oS.PartTime = CBool(.ItemOf("parttime").Value)
            oS.NonProfit = CBool(.ItemOf("nonprofit").Value)
            oS.Pay = CBool(.ItemOf("pay").Value)
            oS.NoPay = CBool(.ItemOf("nopay").Value)
            oS.AllPay = CBool(.ItemOf("allpay").Value)
        End With
        Dim countryID As Integer = CInt(node.Attributes("countryid").Value)
        Dim categoryID As Integer = CInt(node.Attributes("categoryid").Value)
        oS.Country = My.Application.oSupportInfo.CountryByID(countryID)
        Dim oC As FF_CategoryInfo
        For Each oC In My.Application.oSupportInfo.Categories
            If oC.CategoryID = categoryID Then oS.Category = oC
        Next
        Dim stateIDs As ArrayList = SavedIDs(node, "states/state", "stateid")
        Dim oSt As FF_StateInfo
        For Each oSt In My.Application.oSupportInfo.StatesByCountry(countryID)
            If stateIDs.Contains(oSt.StateID) Then oS.States.Add(oSt)
        Next
        Dim cityIDs As ArrayList = SavedIDs(node, "cities/city", "cityid")
        Dim oCt As FF_CityInfo
        For Each oCt In My.Application.oSupportInfo.CitiesByState(CType(stateIDs.ToArray(GetType(Integer)), Integer()))
            If cityIDs.Contains(oCt.CityID) Then oS.Cities.Add(oCt)
        Next
        Dim subCategoryIDs As ArrayList = SavedIDs(node, "subcategories/subcategory", "subcategoryid")
        Dim oSC As FF_SubCategoryInfo
        For Each oSC In My.Application.oSupportInfo.SubCategoriesByCategory(categoryID)
            If subCategoryIDs.Contains(oSC.SubCategoryID) Then oS.SubCategories.Add(oSC)
        Next
        Return oS
    End Function

    Private Function SavedIDs(ByVal node As XmlNode, ByVal path As String, ByVal attr As String) As ArrayList
        Dim ids As New ArrayList
        Dim n As XmlNode
        For Each n In node.SelectNodes(path)
            ids.Add(CInt(n.Attributes(attr).Value))
        Next
        Return ids
    End Function

    Private Sub tsbNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbNewSearch.Click
        NewSearch()
    End Sub

    ''' <summary>
    ''' Start runs the auto searches at once and then on each tick of tmrAutoSearch; Stop ends the
    ''' ticks.
    ''' </summary>
    Private Sub tsbAutoSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAutoSearch.Click
        If tmrAutoSearch.Enabled Then
            tmrAutoSearch.Stop()
            tsbAutoSearch.Text = "Start Auto Search"
        Else
            tmrAutoSearch.Start()
            tsbAutoSearch.Text = "Stop Auto Search"
            tmrAutoSearch_Tick(tmrAutoSearch, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Runs each search set to "Run as Auto Search" that is not already running.
    ''' </summary>
    Private Sub tmrAutoSearch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoSearch.Tick
        Dim itm As DevComponents.DotNetBar.DockContainerItem
        For Each itm In barSearches.Items
            Dim uc As ucSearchPackage = SearchOf(itm)
            If uc.oSearchPkg.Enabled And Not uc.SearchRunning Then
                uc.StartExecuteRefreshSearch()
            End If
        Next
    End Sub

    Private Sub SearchFinishedVisualAlert(ByVal SearchName As String, ByVal Results As Integer)
        MsgBox("The search """ & SearchName & """ found " & Results & " new result(s).", MsgBoxStyle.Information, "New Search Results")
    End Sub

    Private Sub SearchFinishedAudioAlert()
        My.Computer.Audio.PlaySystemSound(System.Media.SystemSounds.Asterisk)
    End Sub

End Class
