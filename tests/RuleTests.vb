Imports System.Net
Imports Xunit

''' <summary>The rules, branches and error paths that the jobs rest on.</summary>
Public Class RuleTests
    ''' <summary>
    ''' A new instance per test reloads the database and signs in.
    ''' </summary>
    Private ReadOnly site As Site = New Site().SignIn()

    <Fact>
    Public Sub SaveWarnsWhenNothingIsSelectedOrListed()
        ' With no row checked, Save only warns.
        site.PostBack("btnSave")
        Assert.Contains("ShowError('Warning','Please select test ');", site.Html)
        ' No test matches bill B9999, so the list is empty and Save reports no data.
        site.PostBack("btnSearch", "txtBillNo=B9999").PostBack("btnSave")
        Assert.Contains("ShowError('Warning','No data to save.');", site.Html)
        Assert.Empty(Site.Query("SELECT bmc_slno FROM outlab_delivery"))
    End Sub

    <Fact>
    Public Sub BadDateIsReported()
        ' Text not in the dd/MM/yyyy form fails to parse and is reported.
        site.PostBack("btnSearch", "txtToDate=2026-12-31 23:59")
        Assert.Contains("ShowError('Warning','Invalid To date ');", site.Html)
    End Sub

    <Fact>
    Public Sub SavedTestsLeaveTheListInOneBatchPerLab()
        ' Two tests for OL1 and one for OL2 give two batches, with two rows in OL1's.
        site.PostBack("btnSave", site.Choose("T001", "OL1").Concat(site.Choose("T004", "OL1")).Concat(site.Choose("T003", "OL2")).ToArray())
        Assert.Equal(2, site.Batches().Count)
        Assert.Equal({"OL1 2", "OL2 1"}, Site.Query("SELECT lb_code || ' ' || count(*) FROM outlab_delivery GROUP BY lb_code, od_batchno ORDER BY 1"))
        ' After Back the delivered tests are gone, leaving T005 and T006.
        site.PostBack("btnCancel")
        Assert.Equal({"T005", "T006"}, site.Tests().OrderBy(Function(t) t))
    End Sub

    <Fact>
    Public Sub SaveOfATestDeliveredMeanwhileFails()
        ' The form is read before T001 is delivered elsewhere, so the save posts a test that has
        ' already been delivered.
        Dim chosen = site.Choose("T001", "OL1")
        Site.Deliver(1, "OL2", "T001")
        site.PostBack("btnSave", chosen)
        Assert.Contains("ShowError('Error','Data not saved')", site.Html)
        ' Nothing of the failed save is kept; only the earlier OL2 row remains.
        Assert.Equal({"OL2"}, Site.Query("SELECT lb_code FROM outlab_delivery"))
    End Sub

    <Fact>
    Public Sub ViewPreviousFiltersByTheChosenGroupsAndPatientNo()
        Site.Deliver(7, "OL1", "T001")
        Site.Deliver(8, "OL1", "T004")
        Site.Deliver(9, "OL2", "T003")
        ' Only batch 8 holds a test of group HAE.
        site.PostBack("btnPreview", "hdnNSCode=HAE")
        Assert.Equal({"8 City Reference Lab"}, site.Batches())
        ' Patient PT002 together with groups BIO and HAE leaves batches 8 and 9.
        site.PostBack("btnSearch", "hdnNSCode=BIO,HAE", "txtPtNo=PT002")
        Assert.Equal({"8 City Reference Lab", "9 National Diagnostics"}, site.Batches())
    End Sub

    <Fact>
    Public Sub UnsignedVisitorIsSentToSignIn()
        ' A new Site without sign-in, whose client does not follow redirects, so the 302 itself is
        ' seen.
        Dim response = New Site().Client.GetAsync(Site.ScreenPath).Result
        Assert.Equal(HttpStatusCode.Redirect, response.StatusCode)
        Assert.Equal("/SignIn.aspx", response.Headers.Location.OriginalString)
    End Sub
End Class
