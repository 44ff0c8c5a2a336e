' Holds one saved search: where to look (country, states, cities), what to look for (category,
' subcategories, keyword and filter flags) and the listings it has found. BuildSearchList expands
' the location and subcategory choices into Search objects. Each Search's feed is read into a
' staged table; one reload pass is InitializeReload, then ReloadSearchPackage for each search,
' then LoadStaged. LoadStaged copies the staged rows into the results table and counts how many
' are newly recent. Results round-trip through an XML file named after the search, and
' SearchPackageNode writes the settings as a single XML element.
Imports System.Xml
Imports System.Configuration
Imports System.Text.RegularExpressions
Imports System.Data.DataTable
Imports System.ComponentModel
Imports BrameTroData.Data.Business

Public Class SearchPackage

    ''' <summary>
    ''' SearchType derives a value from Category.CategoryID: 1, 2 and 3 map to ForSale, Jobs and
    ''' Gigs, and any other ID maps to Unknown.
    ''' </summary>
    Public Enum eSearchType
        Unknown = 0
        ForSale = 1
        Jobs = 2
        Gigs = 3
    End Enum
    Public Enum ItemStatus
        UnKnown = 0
        Active = 1
        ReplyTo = 2
        Deleted = 3
    End Enum

#Region " Search Package "

    ''' <summary>
    ''' Does nothing when the file name is blank or the file is not found. Reads from the
    ''' application folder, where SaveResultsToFile writes.
    ''' </summary>
    Public Sub LoadXMLFile()
        ' The path is built before the blank-name check, but it is only used once that check
        ' passes.
        Dim path As String = My.Application.Info.DirectoryPath & "\" & ResultsFileName
        If ResultsFileName.Trim.Length > 0 Then
            If My.Computer.FileSystem.FileExists(path) Then
                Dim doc As New XmlDocument
                ' A malformed file makes Load throw, and nothing here catches it. Loaded rows are
                ' added to whatever is already in the results table, which is not cleared first.
                doc.Load(path)
                GetXMLResults(doc)
            End If
        End If
    End Sub

    Public Sub SaveResultsToFile()
        ' Get results into xmldocument
        If AllResults.Rows.Count > 0 Then
            Dim doc As New XmlDocument()
            Dim xmlDeclaration As XmlDeclaration = doc.CreateXmlDeclaration("1.0", Nothing, Nothing)
            doc.AppendChild(xmlDeclaration)
            Dim root As XmlElement = doc.CreateElement("items")
            doc.AppendChild(root)
            Dim dr As DataRow
            For Each dr In AllResults.Rows
                root.AppendChild(GetNode(dr, doc))
            Next
            ' The file goes to the same folder and name that LoadXMLFile reads, so a later load
            ' restores these rows.
            doc.Save(My.Application.Info.DirectoryPath & "\" & ResultsFileName)
        End If

    End Sub

    ''' <summary>
    ''' Searches is replaced wholesale by each BuildSearchList call. States is searched by StateByID
    ''' and written out by SearchPackageNode.
    ''' </summary>
    Public Searches As New ArrayList
    Public Country As New FF_CountryInfo
    Public States As New ArrayList
    Public Cities As New ArrayList
    Public Category As New FF_CategoryInfo
    Public SubCategories As New ArrayList
    Public BarName As String = ""
    Public SelectedResultsTab As String = "New"
    Public SelectedPanel As String = "Location"
    Public PanelCollapsed As Boolean = False
    Public FeedNumber As Integer = 0

    ''' <summary>
    ''' Builds one Search for every city paired with every subcategory, so 2 cities and 3
    ''' subcategories give 6 searches. The type-specific filters copied depend on SearchType. An
    ''' Unknown type gets only the common query, exclude, picture and titles-only settings.
    ''' </summary>
    Public Sub BuildSearchList()
        Searches = New ArrayList
        Dim ci As FF_CityInfo
        Dim s As Search
        Dim sc As FF_SubCategoryInfo
        For Each ci In Cities
            For Each sc In SubCategories
                s = New Search
                ' A negative CityID stands for a whole state, so the state's link is used.
                ' StateByID returns an empty FF_StateInfo when the state is not in States.
                If ci.CityID < 0 Then
                    Dim st As FF_StateInfo = StateByID(ci.StateID)
                    s.Link = st.StateLink
                Else
                    s.Link = ci.CityLink
                End If
                s.SubCategory = sc
                s.HasPicture = Me.HasPicture
                s.TitlesOnly = Me.TitlesOnly
                s.Query = Me.Query
                s.Exclude = Me.Exclude
                Select Case SearchType
                    Case eSearchType.ForSale
                        s.MaxPrice = Me.MaxPrice
                        s.MinPrice = Me.MinPrice
                    Case eSearchType.Jobs
                        s.Telecomute = Me.Telecomute
                        s.Contract = Me.Contract
                        s.Internship = Me.Internship
                        s.PartTime = Me.PartTime
                        s.NonProfit = Me.NonProfit
                    Case eSearchType.Gigs
                        s.Pay = Me.Pay
                        s.NoPay = Me.NoPay
                        s.AllPay = Me.AllPay
                End Select
                Searches.Add(s)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Starts a reload by replacing the staged table with a copy of the current results. Feed rows
    ''' whose link is already present are then skipped as duplicates.
    ''' </summary>
    Public Sub InitializeReload()
        CopyDataTable(_allResults, _stagedResults)
    End Sub

    ''' <summary>
    ''' A feed that cannot be loaded comes back as Nothing, and GetRSSResults then returns without
    ''' changing anything.
    ''' </summary>
    Public Sub ReloadSearchPackage(ByVal searchItem As Search)
        ' Reload the data
        Dim doc As XmlDocument = GetFeed(searchItem.SearchURL)
        GetRSSResults(doc)
    End Sub

    ''' <summary>
    ''' Counts the recent rows before and after the staged rows replace the results. If 5 rows were
    ''' recent before and 8 after, NewResultsCount becomes 3. It can be negative if rows aged past
    ''' the interval meanwhile.
    ''' </summary>
    Public Sub LoadStaged()

        _newResultsCount = NewResults.Count
        ' The results field is replaced by a new table, so any DataTable obtained earlier from
        ' AllResults keeps pointing at the old rows.
        CopyDataTable(_stagedResults, _allResults)
        _newResultsCount = NewResults.Count - _newResultsCount
    End Sub

    ''' <summary>
    ''' Fails when the name is blank or Country or Category is Nothing. The msg argument is not
    ''' written.
    ''' </summary>
    Public Function Valid(Optional ByRef msg As String = "") As Boolean
        Dim isValid As Boolean = True
        If SearchName.Trim.Length <= 0 Then
            isValid = False
        End If

        If IsNothing(Country) Then
            isValid = False
        End If

        If IsNothing(Category) Then
            isValid = False
        End If

        Return isValid
    End Function

    ''' <summary>
    ''' Country and Category are dereferenced without a check, so Valid should hold before this is
    ''' called. Every setting becomes a string attribute, and booleans use Boolean.ToString.
    ''' </summary>
    Public Function SearchPackageNode(ByRef Doc As System.Xml.XmlDocument) As System.Xml.XmlNode

        Dim packageNode As XmlNode
        packageNode = Doc.CreateElement("searchpackage")

        Dim searchnameAttr As XmlAttribute
        searchnameAttr = Doc.CreateAttribute("searchname")
        searchnameAttr.Value = SearchName
        packageNode.Attributes.Append(searchnameAttr)

        Dim barnameAttr As XmlAttribute
        barnameAttr = Doc.CreateAttribute("barname")
        barnameAttr.Value = BarName
        packageNode.Attributes.Append(barnameAttr)

        Dim selectedResultsTabAttr As XmlAttribute
        selectedResultsTabAttr = Doc.CreateAttribute("selectedresultstab")
        selectedResultsTabAttr.Value = SelectedResultsTab
        packageNode.Attributes.Append(selectedResultsTabAttr)

        Dim selectedPanelAttr As XmlAttribute
        selectedPanelAttr = Doc.CreateAttribute("selectedpanel")
        selectedPanelAttr.Value = SelectedPanel
        packageNode.Attributes.Append(selectedPanelAttr)

        Dim panelCollapsedAttr As XmlAttribute
        panelCollapsedAttr = Doc.CreateAttribute("panelcollapsed")
        panelCollapsedAttr.Value = PanelCollapsed.ToString
        packageNode.Attributes.Append(panelCollapsedAttr)

        Dim searchdescriptionAttr As XmlAttribute
        searchdescriptionAttr = Doc.CreateAttribute("searchdescription")
        searchdescriptionAttr.Value = SearchDescription
        packageNode.Attributes.Append(searchdescriptionAttr)

        Dim enabledAttr As XmlAttribute
        enabledAttr = Doc.CreateAttribute("enabled")
        enabledAttr.Value = Enabled.ToString
        packageNode.Attributes.Append(enabledAttr)

        Dim visualAlertAttr As XmlAttribute
        visualAlertAttr = Doc.CreateAttribute("visualalert")
        visualAlertAttr.Value = VisualAlert.ToString
        packageNode.Attributes.Append(visualAlertAttr)

        Dim audioAlertAttr As XmlAttribute
        audioAlertAttr = Doc.CreateAttribute("audioalert")
        audioAlertAttr.Value = AudioAlert.ToString
        packageNode.Attributes.Append(audioAlertAttr)

        Dim countryidAttr As XmlAttribute
        countryidAttr = Doc.CreateAttribute("countryid")
        countryidAttr.Value = Country.CountryID.ToString
        packageNode.Attributes.Append(countryidAttr)

        Dim categoryidAttr As XmlAttribute
        categoryidAttr = Doc.CreateAttribute("categoryid")
        categoryidAttr.Value = Category.CategoryID.ToString
        packageNode.Attributes.Append(categoryidAttr)

        Dim resultsfilenameAttr As XmlAttribute
        resultsfilenameAttr = Doc.CreateAttribute("resultsfilename")
        resultsfilenameAttr.Value = ResultsFileName
        packageNode.Attributes.Append(resultsfilenameAttr)

        Dim maxpriceAttr As XmlAttribute
        maxpriceAttr = Doc.CreateAttribute("maxprice")
        ' MaxPrice and MinPrice are strings holding either a number or the placeholder "max" or
        ' "min".
        maxpriceAttr.Value = MaxPrice
        packageNode.Attributes.Append(maxpriceAttr)

        Dim minpriceAttr As XmlAttribute
        minpriceAttr = Doc.CreateAttribute("minprice")
        minpriceAttr.Value = MinPrice
        packageNode.Attributes.Append(minpriceAttr)

        Dim queryAttr As XmlAttribute
        queryAttr = Doc.CreateAttribute("query")
        queryAttr.Value = Query
        packageNode.Attributes.Append(queryAttr)

        Dim excludeAttr As XmlAttribute
        excludeAttr = Doc.CreateAttribute("exclude")
        excludeAttr.Value = Exclude
        packageNode.Attributes.Append(excludeAttr)

        Dim titlesonlyAttr As XmlAttribute
        titlesonlyAttr = Doc.CreateAttribute("titlesonly")
        titlesonlyAttr.Value = TitlesOnly.ToString
        packageNode.Attributes.Append(titlesonlyAttr)

        Dim haspictureAttr As XmlAttribute
        haspictureAttr = Doc.CreateAttribute("haspicture")
        haspictureAttr.Value = HasPicture.ToString
        packageNode.Attributes.Append(haspictureAttr)

        Dim telecomuteAttr As XmlAttribute
        telecomuteAttr = Doc.CreateAttribute("telecomute")
        telecomuteAttr.Value = Telecomute.ToString
        packageNode.Attributes.Append(telecomuteAttr)

        Dim contractAttr As XmlAttribute
        contractAttr = Doc.CreateAttribute("contract")
        contractAttr.Value = Contract.ToString
        packageNode.Attributes.Append(contractAttr)

        Dim internshipAttr As XmlAttribute
        internshipAttr = Doc.CreateAttribute("internship")
        internshipAttr.Value = Internship.ToString
        packageNode.Attributes.Append(internshipAttr)

        Dim parttimeAttr As XmlAttribute
        parttimeAttr = Doc.CreateAttribute("parttime")
        parttimeAttr.Value = PartTime.ToString
        packageNode.Attributes.Append(parttimeAttr)

        Dim nonprofitAttr As XmlAttribute
        nonprofitAttr = Doc.CreateAttribute("nonprofit")
        nonprofitAttr.Value = NonProfit.ToString
        packageNode.Attributes.Append(nonprofitAttr)

        Dim payAttr As XmlAttribute
        payAttr = Doc.CreateAttribute("pay")
        payAttr.Value = Pay.ToString
        packageNode.Attributes.Append(payAttr)

        Dim nopayAttr As XmlAttribute
        nopayAttr = Doc.CreateAttribute("nopay")
        nopayAttr.Value = NoPay.ToString
        packageNode.Attributes.Append(nopayAttr)

        Dim allpayAttr As XmlAttribute
        allpayAttr = Doc.CreateAttribute("allpay")
        allpayAttr.Value = AllPay.ToString
        packageNode.Attributes.Append(allpayAttr)

        ' States, cities and subcategories are written as ID-only child elements, so rebuilding
        ' the objects requires looking the IDs up elsewhere.
        Dim sts As FF_StateInfo
        Dim stsNode As XmlNode
        stsNode = Doc.CreateElement("states")
        Dim stsNodeID As XmlNode
        Dim stsAttr As XmlAttribute
        For Each sts In States
            stsNodeID = Doc.CreateElement("state")
            stsAttr = Doc.CreateAttribute("stateid")
            stsAttr.Value = sts.StateID.ToString
            stsNodeID.Attributes.Append(stsAttr)
            stsNode.AppendChild(stsNodeID)
        Next
        packageNode.AppendChild(stsNode)

        Dim cts As FF_CityInfo
        Dim ctsNode As XmlNode
        ctsNode = Doc.CreateElement("cities")
        Dim ctsNodeID As XmlNode
        Dim ctsAttr As XmlAttribute
        For Each cts In Cities
            ctsNodeID = Doc.CreateElement("city")
            ctsAttr = Doc.CreateAttribute("cityid")
            ctsAttr.Value = cts.CityID.ToString
            ctsNodeID.Attributes.Append(ctsAttr)
            ctsNode.AppendChild(ctsNodeID)
        Next
        packageNode.AppendChild(ctsNode)

        Dim subcts As FF_SubCategoryInfo
        Dim subctsNode As XmlNode
        subctsNode = Doc.CreateElement("subcategories")
        Dim subctsNodeID As XmlNode
        Dim subctsAttr As XmlAttribute
        For Each subcts In SubCategories
            subctsNodeID = Doc.CreateElement("subcategory")
            subctsAttr = Doc.CreateAttribute("subcategoryid")
            subctsAttr.Value = subcts.SubCategoryID.ToString
            subctsNodeID.Attributes.Append(subctsAttr)
            subctsNode.AppendChild(subctsNodeID)
        Next
        packageNode.AppendChild(subctsNode)

        Return packageNode
    End Function

#End Region

#Region " Alert Properties "

    ''' <summary>
    ''' The field is Shared, so every package reads the settings passed to the most recent
    ''' New(settings). NewResults reads "NewResultsInterval" from it, so a package made only with
    ''' New(searchName) depends on an earlier New(settings) call.
    ''' </summary>
    Public Shared AppSettings As ApplicationSettingsBase

#End Region

#Region " Search Item Properties and Methods "

    Private searchItem As Search

#End Region

    ''' <summary>
    ''' The settings are passed ByRef but only stored, so the caller's variable is not changed.
    ''' </summary>
    Public Sub New(ByRef settings As ApplicationSettingsBase)
        AppSettings = settings
    End Sub

#Region " Search Results "

    ''' <summary>
    ''' Rows count as new when their date falls within NewResultsInterval hours of now and their
    ''' status is not 'deleted'. They are sorted by date. With an interval of 24, a row dated 30
    ''' hours ago is left out. The cutoff is embedded as text, and rows with no date fail the
    ''' comparison.
    ''' </summary>
    Public ReadOnly Property NewResults() As DataView
        Get
            Return New DataView(_allResults, _
                                "date > '" & _
                                DateTime.Now.AddHours(-1 * CInt(AppSettings("NewResultsInterval"))).ToString() & _
                                "' AND status <> 'deleted'", _
                               "date", _
                                DataViewRowState.CurrentRows)
        End Get
    End Property

    ''' <summary>
    ''' Numbers the rows taken from feeds. GetXMLResults resets it to the ID of the last row it adds
    ''' from the file.
    ''' </summary>
    Private lastItemID As Integer = 0

    ''' <summary>
    ''' Both tables share the schema from CreateResultsTable. CopyDataTable replaces them rather
    ''' than filling them in place.
    ''' </summary>
    Private _allResults As DataTable = CreateResultsTable()
    Private _stagedResults As DataTable = CreateResultsTable()
    Private _newResultsCount As Integer = 0

    Public ReadOnly Property AllResults() As DataTable
        Get
            Return _allResults
        End Get
    End Property
    ''' <summary>
    ''' Recomputed on every read from the current Category, so changing Category changes which
    ''' filters BuildSearchList copies and whether ShowPrice is true.
    ''' </summary>
    Public ReadOnly Property SearchType() As eSearchType
        Get
            Select Case Category.CategoryID
                Case 1
                    Return eSearchType.ForSale
                Case 2
                    Return eSearchType.Jobs
                Case 3
                    Return eSearchType.Gigs
                Case Else
                    Return eSearchType.Unknown
            End Select
        End Get
    End Property


    Public ReadOnly Property ResultsFileName() As String
        Get
            Return _filename
        End Get
    End Property

    ''' <summary>
    ''' lastItemID is not reset here, so rows fetched afterwards keep counting from the previous
    ''' highest number.
    ''' </summary>
    Public Sub ClearAllResults()
        _allResults.Clear()
        _stagedResults.Clear()
    End Sub

    Private _filename As String = ""

#End Region

    ''' <summary>
    ''' AppSettings is not set by this constructor.
    ''' </summary>
    Public Sub New(ByVal searchName As String)
        Me.SearchName = searchName
    End Sub

#Region " Search Package "

    Public Property SearchName() As String
        Get
            Return _searchName
        End Get
        Set(ByVal Value As String)
            _searchName = Value
            _filename = Value & ".xml"
        End Set
    End Property

    Private _searchName As String = ""

    Public Property SearchDescription() As String
        Get
            Return _searchDescription
        End Get
        Set(ByVal Value As String)
            _searchDescription = Value
        End Set
    End Property

    Private _searchDescription As String = ""

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
        End Set
    End Property

    Private _enabled As Boolean = True

    Public Property VisualAlert() As Boolean
        Get
            Return _visualAlert
        End Get
        Set(ByVal Value As Boolean)
            _visualAlert = Value
        End Set
    End Property

    Private _visualAlert As Boolean = False

    Public Property AudioAlert() As Boolean
        Get
            Return _audioAlert
        End Get
        Set(ByVal Value As Boolean)
            _audioAlert = Value
        End Set
    End Property

    Private _audioAlert As Boolean = False

#End Region

#Region " Search alerts "

    Public Property MaxPrice() As String
        Get
            Return _maxPrice
        End Get
        Set(ByVal Value As String)
            If IsNumeric(Value) Then
                _maxPrice = Value
            Else
                If Value.Trim.Length = 0 Then
                    _maxPrice = "max"
                End If
            End If
        End Set
    End Property


    Public Property MinPrice() As String
        Get
            Return _minPrice
        End Get
        Set(ByVal Value As String)
            If IsNumeric(Value) Then
                _minPrice = Value
            Else
                If Value.Trim.Length = 0 Then
                    _minPrice = "min"
                End If
            End If
        End Set
    End Property

    Private _minPrice As String = "min"
    Private _maxPrice As String = "max"

    Public Property Query() As String
        Get
            Return _query
        End Get
        Set(ByVal Value As String)
            ' Trimmed on every set, so ExcludeItem and the Search objects never see leading or
            ' trailing spaces.
            _query = Value.Trim
        End Set
    End Property


    Public Property Exclude() As String
        Get
            Return _exclude
        End Get
        Set(ByVal Value As String)
            _exclude = Value.Trim
        End Set
    End Property

    Private _query As String = ""
    Private _exclude As String = ""

    Public Property TitlesOnly() As Boolean
        Get
            Return _titlesOnly
        End Get
        Set(ByVal Value As Boolean)
            _titlesOnly = Value
        End Set
    End Property
    Public Property HasPicture() As Boolean
        Get
            Return _hasPicture
        End Get
        Set(ByVal Value As Boolean)
            _hasPicture = Value
        End Set
    End Property

    Private _titlesOnly As Boolean = False
    Private _hasPicture As Boolean = False

    Public Property Telecomute() As Boolean
        Get
            Return _telecomute
        End Get
        Set(ByVal Value As Boolean)
            _telecomute = Value
        End Set
    End Property

    Public Property Contract() As Boolean
        Get
            Return _contract
        End Get
        Set(ByVal Value As Boolean)
            _contract = Value
        End Set
    End Property
    Public Property Internship() As Boolean
        Get
            Return _internship
        End Get
        Set(ByVal Value As Boolean)
            _internship = Value
        End Set
    End Property
    Public Property PartTime() As Boolean
        Get
            Return _partTime
        End Get
        Set(ByVal Value As Boolean)
            _partTime = Value
        End Set
    End Property
    Public Property NonProfit() As Boolean
        Get
            Return _nonProfit
        End Get
        Set(ByVal Value As Boolean)
            _nonProfit = Value
        End Set
    End Property

    Private _telecomute As Boolean = False
    Private _contract As Boolean = False
    Private _internship As Boolean = False
    Private _partTime As Boolean = False
    Private _nonProfit As Boolean = False

    Public Property Pay() As Boolean
        Get
            Return _pay
        End Get
        Set(ByVal Value As Boolean)
            _pay = Value
        End Set
    End Property
    Public Property NoPay() As Boolean
        Get
            Return _noPay
        End Get
        Set(ByVal Value As Boolean)
            _noPay = Value
        End Set
    End Property
    Public Property AllPay() As Boolean
        Get
            Return _allPay
        End Get
        Set(ByVal Value As Boolean)
            _allPay = Value
        End Set
    End Property

    Private _pay As Boolean = False
    Private _noPay As Boolean = False
    ''' <summary>
    ''' Gig searches default to all pay types, while every job and picture filter starts off.
    ''' </summary>
    Private _allPay As Boolean = True
    ''' <summary>
    ''' True only for ForSale, the one search type that sets MaxPrice and MinPrice on its searches.
    ''' </summary>
    Public ReadOnly Property ShowPrice() As Boolean
        Get
            If SearchType = eSearchType.ForSale Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    Public ReadOnly Property NewResultsCount() As Integer
        Get
            Return _newResultsCount
        End Get
    End Property

#End Region

#Region " Helpers "

    ''' <summary>
    ''' Both tables are ByRef because the target argument is reassigned to a brand-new table.
    ''' Passing a field replaces that field. Values are copied by column index, which relies on both
    ''' tables coming from CreateResultsTable. AcceptChanges marks each copied row Unchanged.
    ''' </summary>
    Private Sub CopyDataTable(ByRef fromTB As DataTable, ByRef toTB As DataTable)

        toTB = CreateResultsTable()
        Dim fromDR As DataRow
        Dim toDR As DataRow
        Dim idx As Integer
        For Each fromDR In fromTB.Rows
            toDR = toTB.NewRow
            For idx = 0 To fromTB.Columns.Count - 1
                toDR.Item(idx) = fromDR(idx)
            Next
            toTB.Rows.Add(toDR)
            toDR.AcceptChanges()
        Next
    End Sub

    ''' <summary>
    ''' A linear scan that keeps the last match. When no state has the ID, the result is a new,
    ''' empty FF_StateInfo rather than Nothing.
    ''' </summary>
    Private Function StateByID(ByVal inStateID As Integer) As FF_StateInfo
        ' May want to move to database if this does not work well
        StateByID = New FF_StateInfo
        Dim s As FF_StateInfo
        For Each s In States
            If s.StateID = inStateID Then StateByID = s
        Next
        Return StateByID
    End Function

    ''' <summary>
    ''' The link column is the primary key. Rows.Find on a link locates an existing listing, and
    ''' adding a second row with the same link throws, which the loaders catch.
    ''' </summary>
    Public Function CreateResultsTable() As DataTable

        CreateResultsTable = New DataTable
        Dim pks(1) As DataColumn

        CreateResultsTable.Columns.Add("_itemID", System.Type.GetType("System.Int32"))
        CreateResultsTable.Columns.Add("_selectRow", System.Type.GetType("System.Boolean"))
        CreateResultsTable.Columns.Add("read", System.Type.GetType("System.String"))
        CreateResultsTable.Columns.Add("title", System.Type.GetType("System.String"))
        Dim colLink As New DataColumn
        colLink.DataType = System.Type.GetType("System.String")
        colLink.ColumnName = "link"
        CreateResultsTable.Columns.Add(colLink)
        pks(0) = colLink
        CreateResultsTable.Columns.Add("description", System.Type.GetType("System.String"))
        CreateResultsTable.Columns.Add("price", System.Type.GetType("System.Int32"))
        CreateResultsTable.Columns.Add("date", System.Type.GetType("System.DateTime"))
        CreateResultsTable.Columns.Add("notes", System.Type.GetType("System.String"))
        CreateResultsTable.Columns.Add("notesavailable", System.Type.GetType("System.String"))
        CreateResultsTable.Columns.Add("status", System.Type.GetType("System.String"))
        CreateResultsTable.PrimaryKey = pks
    End Function

    ''' <summary>
    ''' Writes nine of the columns. _selectRow and notesavailable are left out because GetXMLResults
    ''' rebuilds them on load. The capitalised names such as "Title" still resolve, because DataRow
    ''' falls back to a case-insensitive column match.
    ''' </summary>
    Private Function GetNode(ByVal dr As DataRow, ByRef Doc As XmlDocument) As XmlNode
        Dim itemNode As XmlNode
        itemNode = Doc.CreateElement("item")
        Dim itemIDAttr As XmlAttribute
        itemIDAttr = Doc.CreateAttribute("itemid")
        itemIDAttr.Value = dr.Item("_itemID").ToString
        itemNode.Attributes.Append(itemIDAttr)

        Dim titleAttr As XmlAttribute
        titleAttr = Doc.CreateAttribute("title")
        titleAttr.Value = dr.Item("Title").ToString
        itemNode.Attributes.Append(titleAttr)

        Dim linkAttr As XmlAttribute
        linkAttr = Doc.CreateAttribute("link")
        linkAttr.Value = dr.Item("Link").ToString
        itemNode.Attributes.Append(linkAttr)

        Dim descriptionAttr As XmlAttribute
        descriptionAttr = Doc.CreateAttribute("description")
        descriptionAttr.Value = dr.Item("Description").ToString
        itemNode.Attributes.Append(descriptionAttr)

        Dim priceAttr As XmlAttribute
        priceAttr = Doc.CreateAttribute("price")
        priceAttr.Value = dr.Item("Price").ToString
        itemNode.Attributes.Append(priceAttr)

        Dim dateAttr As XmlAttribute
        dateAttr = Doc.CreateAttribute("date")
        dateAttr.Value = dr.Item("Date").ToString
        itemNode.Attributes.Append(dateAttr)

        Dim statusAttr As XmlAttribute
        statusAttr = Doc.CreateAttribute("status")
        statusAttr.Value = dr.Item("Status").ToString
        itemNode.Attributes.Append(statusAttr)

        Dim notesAttr As XmlAttribute
        notesAttr = Doc.CreateAttribute("notes")
        notesAttr.Value = dr.Item("Notes").ToString
        itemNode.Attributes.Append(notesAttr)

        Dim readAttr As XmlAttribute
        readAttr = Doc.CreateAttribute("read")
        readAttr.Value = dr.Item("Read").ToString
        itemNode.Attributes.Append(readAttr)

        Return itemNode
    End Function

    ''' <summary>
    ''' Any exception from building or loading the document becomes a Nothing return, so callers
    ''' must treat Nothing as no feed.
    ''' </summary>
    Private Function GetFeed(ByVal url As String) As XmlDocument

        Dim doc As XmlDocument
        Try
            doc = New XmlDocument
            doc.XmlResolver = Nothing
            doc.Load(url)
        Catch ex As Exception
            doc = Nothing
        End Try
        Return doc

    End Function

    ''' <summary>
    ''' Reads RSS "item" elements, or Atom "entry" elements when there are no items, into the staged
    ''' table. isXML is True on the RSS path. A listing whose link is already staged is skipped, so
    ''' reloading the same feed adds nothing twice.
    ''' </summary>
    Private Sub GetRSSResults(ByVal feed As XmlDocument)
        If IsNothing(feed) Then Exit Sub
        Dim link As String = ""
        Dim description As String = ""
        Dim nodes As XmlNodeList
        Dim dr As DataRow
        Dim isXML As Boolean = True

        nodes = feed.GetElementsByTagName("item")

        If nodes.Count = 0 Then
            nodes = feed.GetElementsByTagName("entry")
            isXML = False
        End If
        For Each node As XmlNode In nodes
            If isXML Then
                link = GetChildNodeValue(node, "link")
                description = GetChildNodeValue(node, "description")
            Else
                ' Atom keeps the URL in the href attribute of its link element and the text in
                ' summary.
                link = GetAttributeValue(GetChildNode(node, "link"), "href")
                description = GetChildNodeValue(node, "summary")
            End If
            If IsNothing(_stagedResults.Rows.Find(link)) Then 'if not found, create a new result
                dr = _stagedResults.NewRow
                ' The ID is taken before the exclude check, so an excluded item still uses up a
                ' number and leaves a gap.
                lastItemID += 1
                dr.Item("_itemID") = lastItemID
                dr.Item("_selectRow") = False
                dr.Item("read") = ""
                dr.Item("title") = GetChildNodeValue(node, "title")
                dr.Item("link") = link
                dr.Item("description") = ParseDescription(description)
                ' Matches a child literally named "dc:date". An unparsable date is swallowed and
                ' leaves the column empty.
                Dim datestr As String = GetChildNodeValue(node, "dc:date")
                If datestr <> "" Then
                    Try
                        Dim datedate As DateTime = DateTime.Parse(datestr)
                        dr.Item("date") = datedate
                    Catch
                    End Try
                End If
                ' The price is whatever follows the last '$' in the title, and only if all of it
                ' parses as an integer. "Bike $120" gives 120. "Bike $120 obo" and a title ending
                ' in "$" leave the price empty.
                Dim titleDollarPrice As Integer = dr.Item("title").ToString.LastIndexOf("$")
                If titleDollarPrice <> -1 Then
                    Dim priceStr As String = dr.Item("title").ToString.Substring(titleDollarPrice + 1)
                    Dim price As Integer
                    If Integer.TryParse(priceStr, price) Then dr.Item("price") = price
                End If
                dr.Item("status") = "Active"
                dr.Item("notes") = ""
                dr.Item("notesavailable") = ""
                If ExcludeItem(dr.Item("title").ToString, dr.Item("description").ToString) Then Continue For
                Try
                    _stagedResults.Rows.Add(dr)
                    dr.AcceptChanges()
                Catch ex As Exception
                    ' A failed add, such as a duplicate link, gives the ID back so the next item
                    ' reuses it.
                    lastItemID -= 1
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds rows from the file's item attributes. A non-numeric price becomes 0, where a feed
    ''' row would leave it empty. notesavailable is set to "X" when notes are present. Rows that
    ''' fail to add, such as duplicate links, are dropped silently. The finished results are then
    ''' copied to the staged table.
    ''' </summary>
    Private Sub GetXMLResults(ByVal feed As XmlDocument)
        If IsNothing(feed) Then Exit Sub
        Dim nodes As XmlNodeList = feed.GetElementsByTagName("item")
        Dim datestr As String
        Dim dr As DataRow
        For Each node As XmlNode In nodes
            dr = _allResults.NewRow
            dr.Item("_itemID") = CInt(GetAttributeValue(node, "itemid"))
            dr.Item("_selectRow") = False
            dr.Item("read") = GetAttributeValue(node, "read")
            dr.Item("title") = GetAttributeValue(node, "title")
            dr.Item("link") = GetAttributeValue(node, "link")
            dr.Item("description") = GetAttributeValue(node, "description")
            datestr = GetAttributeValue(node, "date")
            If datestr <> "" Then
                Try
                    Dim datedate As DateTime = DateTime.Parse(datestr)
                    dr.Item("date") = datedate
                Catch
                End Try
            End If
            Dim priceStr As String = GetAttributeValue(node, "price")
            If IsNumeric(priceStr) Then
                dr.Item("price") = CInt(priceStr)
            Else
                dr.Item("price") = 0
            End If
            dr.Item("status") = GetAttributeValue(node, "status")
            dr.Item("notes") = GetAttributeValue(node, "notes")
            If dr.Item("notes").ToString.Trim.Length > 0 Then
                dr.Item("notesavailable") = "X"
            Else
                dr.Item("notesavailable") = ""
            End If
            Try
                _allResults.Rows.Add(dr)
                dr.AcceptChanges()
                ' Updated only after a successful add, so it ends as the ID of the last row
                ' accepted in file order.
                lastItemID = CInt(dr.Item("_itemID"))
            Catch ex As Exception
            End Try
        Next
        CopyDataTable(_allResults, _stagedResults)
    End Sub

    ''' <summary>
    ''' Compares the full qualified name and returns the first match, or Nothing when no child has
    ''' that name.
    ''' </summary>
    Private Function GetChildNode(ByVal node As XmlNode, ByVal name As String) As XmlNode
        Dim subnode As XmlNode
        For Each subnode In node.ChildNodes
            If subnode.Name = name Then
                Return subnode
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the text of the first child with that exact name, or an empty string when none
    ''' matches.
    ''' </summary>
    Private Function GetChildNodeValue(ByVal node As XmlNode, ByVal name As String) As String
        Dim subnode As XmlNode
        For Each subnode In node.ChildNodes
            If subnode.Name = name Then
                Return subnode.InnerText
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Returns the first attribute with that exact name, or an empty string when none matches.
    ''' </summary>
    Private Function GetAttributeValue(ByVal node As XmlNode, ByVal name As String) As String
        Dim subnode As XmlAttribute
        For Each subnode In node.Attributes
            If subnode.Name = name Then
                Return subnode.Value
            End If
        Next
        Return ""
    End Function

    ''' <summary>
    ''' The whole Exclude string is one phrase, matched case-insensitively in the title or
    ''' description. "broken screen" excludes "BROKEN SCREEN phone" but not "screen broken". A blank
    ''' Exclude excludes nothing.
    ''' </summary>
    Public Function ExcludeItem(ByVal title As String, ByVal desc As String) As Boolean
        Dim myExclude As String = Exclude.ToUpper
        ExcludeItem = False
        If myExclude.Trim.Length > 0 Then
            ' In Visual Basic an empty string equals Nothing, so empty titles and descriptions are
            ' skipped as well as missing ones.
            If Not title = Nothing Then
                If title.ToUpper.IndexOf(myExclude) <> -1 Then
                    Return True
                End If
            End If
            If Not desc = Nothing Then
                If desc.ToUpper.IndexOf(myExclude) <> -1 Then
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Case-insensitive substring test for one keyword. The description is searched only when
    ''' OnlySearchTitles is False. An empty keyword is found at index 0, so it matches any non-empty
    ''' title.
    ''' </summary>
    Public Function MatchOne(ByVal title As String, ByVal desc As String, ByVal kw As String, ByVal OnlySearchTitles As Boolean) As Boolean
        Dim myKeyword As String = kw.ToUpper
        MatchOne = False
        If Not title = Nothing Then
            If title.ToUpper.IndexOf(myKeyword) <> -1 Then
                Return True
            End If
        End If
        If Not OnlySearchTitles Then
            If Not desc = Nothing Then
                If desc.ToUpper.IndexOf(myKeyword) <> -1 Then
                    Return True
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Replaces each markup tag with a space, so "&lt;b&gt;Hi&lt;/b&gt;" becomes " Hi ". The lazy
    ''' match stops at the first '&gt;', and (.|\n) lets one tag span lines.
    ''' </summary>
    Public Function ParseDescription(ByVal inDesc As String) As String

        Dim strPattern As String = "<(.|\n)+?>"

        Dim myRegex As New Regex(strPattern)
        Return myRegex.Replace(inDesc, " ")

    End Function

#End Region

End Class
