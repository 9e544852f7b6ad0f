Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome
Imports OpenQA.Selenium.Support.UI
Imports Xunit

''' <summary>Debian's headless chromium, signed in at the sign-in stand-in.</summary>
Public Class Browser
    Implements IDisposable

    ''' <summary>
    ''' Public so tests can switch frames, send keys or find elements by XPath themselves.
    ''' </summary>
    Public ReadOnly Driver As ChromeDriver

    Public Sub New()
        ' Uses the chromium and chromedriver under /usr/bin; headless needs no display, and the
        ' other flags keep the browser from starting background work of its own.
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-dev-shm-usage", "--no-first-run",
                             "--disable-background-networking", "--disable-component-update", "--disable-sync")
        ' Keeps console entries of every level, so Errors can read them afterwards.
        options.SetLoggingPreference(LogType.Browser, LogLevel.All)
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        Driver.Navigate().GoToUrl(Site.BaseUrl & "/SignIn.aspx")
        For Each field In Site.SignInValues
            Driver.FindElement(By.Name(field.Key)).SendKeys(field.Value)
        Next
        Driver.FindElement(By.CssSelector("input[type=submit]")).Click()
        WaitFor("document.getElementById('btnOpen') != null")
    End Sub

    Public Function Open() As Browser
        ' Loads the screen straight into the top window, not into the dialog iframe that btnOpen
        ' uses.
        Driver.Navigate().GoToUrl(Site.BaseUrl & Site.ScreenPath)
        Return Me
    End Function

    Public Function Run(script As String) As Object
        Return Driver.ExecuteScript(script)
    End Function

    Public Sub Click(css As String)
        Driver.FindElement(By.CssSelector(css)).Click()
    End Sub

    ''' <summary>Waits until the script returns true.</summary>
    Public Sub WaitFor(script As String)
        ' The script is prefixed with return, so it must be an expression; a null result counts as
        ' false, and after 15 seconds the wait throws and the test fails.
        Call New WebDriverWait(Driver, TimeSpan.FromSeconds(15)).Until(Function(d) CBool(Run("return " & script)))
    End Sub

    ''' <summary>The tests listed, by bill serial no.</summary>
    Public Function Tests() As String
        ' Matching names that end in hdnbmcSlno finds each row's hidden field whatever prefix the
        ' repeater adds; sorting and joining, e.g. "T001,T004", makes row order irrelevant.
        Return CStr(Run("return $('[name$=hdnbmcSlno]').map(function () { return this.value; }).get().sort().join(',')"))
    End Function

    ''' <summary>Script errors in the console (missing images aside).</summary>
    Public Function Errors() As IEnumerable(Of String)
        Return Driver.Manage().Logs.GetLog(LogType.Browser).Where(Function(e) e.Level = LogLevel.Severe AndAlso Not e.Message.Contains("Failed to load resource")).Select(Function(e) e.Message)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Quit ends both chromium and chromedriver, which would otherwise outlive the test.
        Driver.Quit()
    End Sub
End Class
