Imports OpenQA.Selenium
Imports Xunit

''' <summary>The client-side parts of the jobs, in headless chromium.</summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' Field initialisers run in order, so the database is reloaded before the browser signs in;
    ''' xUnit builds a new instance for each test.
    ''' </summary>
    Private ReadOnly site As New Site()
    Private ReadOnly browser As New Browser()

    <Fact>
    Public Sub GroupSelectorFiltersTheListThroughTheUpdatePanel()
        ' A full page reload would clear this flag, so finding it still set at the end shows that
        ' the list was refreshed by a partial postback.
        browser.Open().Run("window.notReloaded = true;")
        browser.Click("input[value='Procedure Groups']")
        ' Clicking twice clears every box, leaving only HAE ticked below.
        browser.Click("#ChkAll")
        browser.Click("#ChkAll")
        browser.Click("li[data-Nscode=HAE] input")
        browser.Click("#btnNurseOk")
        browser.WaitFor("$('[name$=hdnbmcSlno]').length == 1")
        Assert.Equal("T004", browser.Tests())
        ' The hidden field carries the chosen group codes into later postbacks.
        Assert.Equal("HAE", CStr(browser.Run("return $('#hdnNSCode').val()")))
        Assert.True(CBool(browser.Run("return window.notReloaded")))
        Assert.Empty(browser.Errors())
    End Sub

    <Fact>
    Public Sub HeaderBoxSelectsAllRows()
        browser.Open().Click(".SelAll input")
        ' JavaScript numbers come back from Selenium as Long, hence 5L: all five listed rows.
        Assert.Equal(5L, browser.Run("return $('input[id*=chkSelect]:checked').length"))
        browser.Click(".SelAll input")
        Assert.Equal(0L, browser.Run("return $('input[id*=chkSelect]:checked').length"))
    End Sub

    <Fact>
    Public Sub DatePickerAndAltKeysSearch()
        browser.Open().Click("#txtFrmDate")
        ' Picks day 1 of the month shown; the field then reads dd/MM/yyyy followed by 12:00 AM.
        browser.Driver.FindElement(By.XPath("//a[@class='ui-state-default' and text()='1']")).Click()
        Dim picked = CStr(browser.Run("return $('#txtFrmDate').val()"))
        Assert.Matches("^01/\d\d/\d{4} 12:00 AM$", picked)
        ' The bill no is padded with spaces, yet the search below still finds only B1004's test,
        ' T007.
        browser.Run("$('#txtFrmDate').val('" & Date.Today.AddDays(-30).ToString("dd/MM/yyyy") & " 12:00 AM'); $('#txtBillNo').val(' B1004 ').blur();")
        browser.Driver.FindElement(By.TagName("body")).SendKeys(Keys.Alt & "r")
        browser.WaitFor("$('[name$=hdnbmcSlno]').length == 1")
        Assert.Equal("T007", browser.Tests())
        ' No row is checked, so Alt+S saving brings up the Warning dialog.
        browser.Driver.FindElement(By.TagName("body")).SendKeys(Keys.Alt & "s")
        browser.WaitFor("$('.ui-dialog-title').text() == 'Warning'")
        Assert.Contains("Please select test", CStr(browser.Run("return $('.ui-dialog-content').text()")))
        Assert.Empty(browser.Errors())
    End Sub

    <Fact>
    Public Sub PrintIconPrintsItsBatch()
        ' Batch 5 already holds T003 for OL2, so View Previous lists exactly one batch with a
        ' print icon.
        Site.Deliver(5, "OL2", "T003")
        browser.Open().Click("#btnPreview")
        browser.WaitFor("$('img[data-batchno]').length == 1")
        ' Wraps window.open so the popup is kept in window.printed and its print only sets a flag;
        ' no print dialog can block headless chromium.
        browser.Run("var open = window.open; window.open = function (url, name) { window.printed = open(url, name); window.printed.print = function () { window.printed.done = true; }; return window.printed; };")
        browser.Click("img[data-batchno]")
        Assert.Equal("Batch 5", CStr(browser.Run("return window.printed.document.title")))
        Assert.Contains("National Diagnostics", CStr(browser.Run("return window.printed.document.body.innerText")))
        Assert.True(CBool(browser.Run("return window.printed.done")))
        Assert.Empty(browser.Errors())
    End Sub

    <Fact>
    Public Sub CloseClosesTheDialogOfTheHospitalWindow()
        ' Starts from the hospital window, whose button opens the screen in the dialog's iframe;
        ' Close must shut that dialog and hide the frame.
        browser.Click("#btnOpen")
        browser.Driver.SwitchTo().Frame("CallingPageDiv")
        browser.WaitFor("document.getElementById('btnClose') != null")
        browser.Click("#btnClose")
        browser.Driver.SwitchTo().DefaultContent()
        browser.WaitFor("$('.ui-dialog').length == 0 && !$('#CallingPageDiv').is(':visible')")
        Assert.Empty(browser.Errors())
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        browser.Dispose()
    End Sub
End Class
