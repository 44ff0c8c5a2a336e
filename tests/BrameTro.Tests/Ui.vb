Imports System.Reflection
Imports System.Windows.Forms
Imports BrameTro
Imports BrameTro.Controls

''' <summary>
''' Drives the program's windows as a user would, behind the licence check: the support lists come
''' from the stand-in service (scripts/services.sh start) through frmRegister.LoadSupportFiles, then
''' the main window is created directly. A message box or dialog is answered by a timer that runs
''' inside its modal loop.
''' </summary>
Module Ui

    Private supportLoaded As Boolean = False

    Public ReadOnly Property App As Global.BrameTro.My.MyApplication
        Get
            Return Global.BrameTro.My.MyProject.Application
        End Get
    End Property

    ''' <summary>
    ''' Shows a new main window; unless keepSaved, first removes the saved searches and the result
    ''' files earlier tests left beside the program.
    ''' </summary>
    Function OpenMain(Optional ByVal keepSaved As Boolean = False) As frmBrameTro
        If Not supportLoaded Then
            Call New frmRegister().LoadSupportFiles()
            supportLoaded = True
            ' The program is started from its own folder, where LoadXMLFile finds the result files.
            Environment.CurrentDirectory = App.Info.DirectoryPath
        End If
        If Not keepSaved Then
            For Each file As String In IO.Directory.GetFiles(App.Info.DirectoryPath, "*.xml")
                Dim name As String = IO.Path.GetFileName(file)
                If name = "BrameTroSearches.xml" Or name.StartsWith("New Search") Then IO.File.Delete(file)
            Next
        End If
        Dim f As New frmBrameTro
        f.Show()
        ' Each tab's search is loaded once the tab is created; it then sets the tab's tooltip.
        Pump(Function() f.barSearches.Items.All(Function(i) i.Tooltip <> ""))
        Return f
    End Function

    Function Tab(ByVal f As frmBrameTro, ByVal index As Integer) As ucSearchPackage
        Return CType(f.barSearches.Items(index).Control.Controls(0), ucSearchPackage)
    End Function

    Sub Pump(ByVal until As Func(Of Boolean))
        Dim sw As Stopwatch = Stopwatch.StartNew
        Do Until until()
            If sw.Elapsed.TotalSeconds > 30 Then Throw New TimeoutException
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Runs act and hands the first modal window it opens to answer, which must close it.
    ''' </summary>
    Sub Modal(ByVal act As Action, ByVal answer As Action(Of Form))
        Dim answered As Boolean = False
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(w) w.Modal AndAlso w.Visible)
                                If dlg Is Nothing Then Exit Sub
                                tm.Stop()
                                answer(dlg)
                                answered = True
                            End Sub
        tm.Start()
        act()
        Pump(Function() answered)
        tm.Dispose()
    End Sub

    ''' <summary>
    ''' The caption and text of the message box act shows, as "caption: text"; the box is closed.
    ''' </summary>
    Function Message(ByVal act As Action) As String
        Dim msg As String = Nothing
        Modal(act, Sub(box)
                       ' Mono's message box keeps its text in this field.
                       Dim text As FieldInfo = box.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                       msg = box.Text & ": " & CStr(text.GetValue(box))
                       box.Close()
                   End Sub)
        Return msg
    End Function

    ''' <summary>
    ''' Picks the category, then the sub-categories, states and cities by name, as clicks in the
    ''' lists do.
    ''' </summary>
    Sub Choose(ByVal uc As ucSearchPackage, ByVal category As String, ByVal subCategories As String(), ByVal states As String(), ByVal cities As String())
        uc.cboCategory.SelectedIndex = Names(uc.cboCategory.Items, "Category").IndexOf(category)
        Pick(uc.lstSubCategories, "SubCategory", subCategories)
        Pick(uc.lstStates, "State", states)
        Pick(uc.lstCities, "City", cities)
    End Sub

    Private Sub Pick(ByVal lst As ListBox, ByVal member As String, ByVal picked As String())
        Dim all As List(Of String) = Names(lst.Items, member)
        For i As Integer = 0 To all.Count - 1
            If picked.Contains(all(i)) Then lst.SetSelected(i, True)
        Next
    End Sub

    Function Names(ByVal items As IEnumerable, ByVal member As String) As List(Of String)
        Return items.Cast(Of Object).Select(Function(o) CStr(CallByName(o, member, CallType.Get)).ToUpper).ToList
    End Function

    ''' <summary>
    ''' Presses Search and waits until the run has ended.
    ''' </summary>
    Sub Search(ByVal uc As ucSearchPackage)
        uc.btnRefresh.PerformClick()
        Xunit.Assert.True(uc.SearchRunning)
        Pump(Function() Not uc.SearchRunning)
    End Sub

    ''' <summary>
    ''' Presses a step button (0 Location, 1 Criteria, 2 Options) of the criteria pane.
    ''' </summary>
    Sub ClickStep(ByVal uc As ucSearchPackage, ByVal index As Integer)
        CType(uc.nplSearchCriteria.NavigationBar.Controls(index), Button).PerformClick()
    End Sub

    Function Rows(ByVal grid As ctrlGrid) As Integer
        Return grid.dgvResults.Rows.Count
    End Function

    Function GridRows(ByVal grid As ctrlGrid) As List(Of DataRow)
        Return grid.dgvResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CType(r.DataBoundItem, DataRowView).Row).ToList
    End Function

    ''' <summary>
    ''' A click (or double-click) on a cell, raised as the grid raises it for the mouse.
    ''' </summary>
    Sub ClickCell(ByVal grid As ctrlGrid, ByVal column As String, ByVal row As Integer, Optional ByVal twice As Boolean = False)
        Dim e As New DataGridViewCellEventArgs(grid.dgvResults.Columns(column).Index, row)
        GetType(DataGridView).GetMethod(If(twice, "OnCellDoubleClick", "OnCellClick"), BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid.dgvResults, New Object() {e})
    End Sub

End Module
