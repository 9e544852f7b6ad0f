Imports Xunit

''' <summary>One test a job of the screen, through the page as the site serves it.</summary>
Public Class JobTests
    ''' <summary>
    ''' Each test gets a new Site, so the database is reloaded, the visitor signed in and the screen
    ''' opened afresh.
    ''' </summary>
    Private ReadOnly site As Site = New Site().SignIn()

    <Fact>
    Public Sub OpenListsUndeliveredOutsideTestsOfTheLastSevenDays()
        ' The sample data holds five undelivered outside tests inside the default range.
        Assert.Equal({"T001", "T003", "T004", "T005", "T006"}, site.Tests().OrderBy(Function(t) t))
        ' The default range runs from midnight seven days back to 11:59 PM today.
        Assert.Equal(Date.Today.AddDays(-7).ToString("dd/MM/yyyy") & " 12:00 AM", site.Value("txtFrmDate"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy") & " 11:59 PM", site.Value("txtToDate"))
        Assert.Contains("Thyroid Profile", site.Html)
        ' Amounts show thousands separators and two decimals.
        Assert.Contains(">1,250.50<", site.Html)
        ' T003's lab list preselects OL2, the lab first in that test's order.
        Assert.Equal("OL2", site.LabOf("T003"))
        Assert.Contains("data-Nscode=HAE", site.Html)
    End Sub

    <Fact>
    Public Sub SearchFiltersByDatesAndBillNo()
        site.PostBack("btnSearch", "txtFrmDate=" & Date.Today.AddDays(-30).ToString("dd/MM/yyyy") & " 12:00 AM", "txtBillNo=B1004")
        Assert.Equal({"T007"}, site.Tests())
    End Sub

    <Fact>
    Public Sub SaveDeliversTheSelectedTestsAndShowsTheNewBatches()
        ' Choose gives the checkbox and lab fields; two different labs should make two batches.
        site.PostBack("btnSave", site.Choose("T001", "OL2").Concat(site.Choose("T005", "OL1")).ToArray())
        Assert.Contains("ShowError('Info','Data saved successfully');", site.Html)
        Assert.Equal({"City Reference Lab", "National Diagnostics"}, site.Batches().Select(Function(b) b.Substring(b.IndexOf(" "c) + 1)).OrderBy(Function(b) b))
        ' The scheme rate is stored with each test, e.g. T001 at 480.00 from OL2.
        Assert.Equal({"T001 OL2 480.00", "T005 OL1 800.00"}, Site.Query("SELECT bmc_slno || ' ' || lb_code || ' ' || odn_schemerate FROM outlab_delivery ORDER BY 1"))
    End Sub

    <Fact>
    Public Sub ViewPreviousListsTheBatches()
        ' Batches are written straight to the database, so View Previous has two to list.
        Site.Deliver(7, "OL1", "T001", "T004")
        Site.Deliver(8, "OL2", "T003")
        site.PostBack("btnPreview")
        Assert.Equal({"7 City Reference Lab", "8 National Diagnostics"}, site.Batches())
        ' Preview mode shows the batch no box and hides Save.
        Assert.Contains("id=""txtbatchno""", site.Html)
        Assert.DoesNotContain("id=""btnSave""", site.Html)
    End Sub

    <Fact>
    Public Sub BackReturnsToTheListWithTheDatesReset()
        ' Back drops the posted from date and restores the seven-day default.
        site.PostBack("btnPreview", "txtFrmDate=01/01/2026 12:00 AM").PostBack("btnCancel")
        Assert.Equal(Date.Today.AddDays(-7).ToString("dd/MM/yyyy") & " 12:00 AM", site.Value("txtFrmDate"))
        Assert.Equal(5, site.Tests().Count)
        Assert.Contains("id=""btnSave""", site.Html)
        Assert.DoesNotContain("id=""btnCancel""", site.Html)
    End Sub
End Class
