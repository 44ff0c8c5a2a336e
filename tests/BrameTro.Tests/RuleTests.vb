Imports System.Windows.Forms
Imports BrameTro
Imports LanleVex.BrameTroWebService
Imports Xunit

''' <summary>
''' The rules the jobs rest on: the registration dialog's evaluation branches, the category's
''' options and price column, the new-results interval and the all-cities entry.
''' </summary>
Public Class RuleTests

    ''' <summary>
    ''' The three cases pair a start 5 days ago with 10 days left and 13.9 days ago with 1 day left,
    ''' so the message counts down the 15 days that the no-record text names. A start of -1 takes
    ''' the branch with no record.
    ''' </summary>
    <Theory>
    <InlineData(5.0, "You have 10 days left in your evaluation period.")>
    <InlineData(13.9, "You have 1 day left in your evaluation period.")>
    <InlineData(-1.0, "Please fill out the form for a 15 day evaluation, or purchase and enter the registration code.")>
    Public Sub EvaluationMessageFollowsTheDaysLeft(ByVal startedDaysAgo As Double, ByVal expected As String)
        ' -1 stands for no record, as when the service gave none: no evaluation started.
        App.oRegV = New RegistrationVehicle With {.Ret = startedDaysAgo >= 0}
        ' The start date is moved back by the fractional number of days, so 13.9 stays short of 14
        ' whole days. A record is attached only when Ret is true, so the no-record case has oReg
        ' left unset.
        If startedDaysAgo >= 0 Then App.oRegV.oReg = New RegistrationInfo With {.StartDate = Date.Now.AddDays(-startedDaysAgo), .UserPhone = ""}
        Dim f As New frmRegister
        f.LoadRegistration()
        Assert.Equal(expected, f.lblEvalMsg.Text)
        ' In every branch, including the one with no record, both buttons must stay enabled after
        ' LoadRegistration.
        Assert.True(f.btnContinue.Enabled)
        Assert.True(f.btnBuy.Enabled)
    End Sub

    <Fact>
    Public Sub EvaluationRequestWithABlankCodeIsRefusedAndTheDialogStaysOpen()
        ' A fresh RegistrationVehicle carries no record and no code, so pressing Continue asks for
        ' an evaluation with a blank code.
        App.oRegV = New RegistrationVehicle
        Dim f As New frmRegister
        f.LoadRegistration()
        f.Show()
        f.txtUserName.Text = "Ann"
        f.txtUserEmail.Text = "ann@example.org"
        ' Message answers the box inside its modal loop and returns "caption: text". The asserts
        ' below check the caption and look for a word in the text.
        Dim msg As String = Message(AddressOf f.btnContinue.PerformClick)
        Assert.StartsWith("Registration Problem: ", msg)
        Assert.Contains("refused", msg)
        ' The typed name reaches oReg even though the request is refused, so the form copies its
        ' fields before it asks.
        Assert.Equal("Ann", App.oRegV.oReg.UserName)
        ' DialogResult None shows that the refusal left the dialog open rather than closing it.
        Assert.Equal(DialogResult.None, f.DialogResult)
        f.Close()
    End Sub

    <Fact>
    Public Sub JobsShowTheirOptionsAndResultsWithoutAPriceColumn()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "JOBS", {"SOFTWARE"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        ' Step 1 is Criteria. For JOBS, the jobs group is shown and the for-sale group is hidden.
        ClickStep(uc, 1)
        Assert.True(uc.grpJobs.Visible)
        Assert.False(uc.grpForSale.Visible)
        Search(uc)
        Assert.True(Rows(uc.grdAllResults) > 0)
        ' The jobs grid has no "colprice" column at all, not just a hidden one.
        Assert.Null(uc.grdAllResults.dgvResults.Columns("colprice"))
        f.Close()
    End Sub

    <Fact>
    Public Sub NewResultsFollowTheIntervalSetting()
        ' This is the program's own Default instance, so any change here reaches every later test
        ' until the Finally block resets it.
        Dim settings As Global.BrameTro.My.MySettings = Global.BrameTro.My.MySettings.Default
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA"}, {"SAN DIEGO"})
        Try
            ' With an interval this large, every fetched row counts as new, so the two grids must
            ' hold the same number of rows.
            settings.NewResultsInterval = 10000
            Search(uc)
            Assert.Equal(Rows(uc.grdAllResults), Rows(uc.grdNewResults))
            settings.NewResultsInterval = 1
            ' Clearing first makes the second search start from an empty table, so its rows are
            ' judged against the 1 interval alone.
            uc.oSearchPkg.ClearAllResults()
            Search(uc)
            Assert.Equal(0, Rows(uc.grdNewResults))
        Finally
            ' Restoring 24 gives later tests the default value whether or not an assert failed.
            settings.NewResultsInterval = 24
        End Try
        f.Close()
    End Sub

    <Fact>
    Public Sub AllCitiesSelectsEveryCityOfTheChosenStates()
        Dim f As frmBrameTro = OpenMain()
        Dim uc As ucSearchPackage = Tab(f, 0)
        Choose(uc, "FOR SALE", {"BICYCLES"}, {"CALIFORNIA", "NEW YORK"}, {"ALL CITIES"})
        ' Choosing ALL CITIES with two states selects each city of both states in list order.
        ' Names upper-cases the values, so the stored casing does not matter.
        Assert.Equal({"SAN DIEGO", "LOS ANGELES", "NEW YORK CITY"}, Names(uc.lstCities.SelectedItems, "City"))
        f.Close()
    End Sub

End Class
