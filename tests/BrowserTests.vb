Imports System.IO

''' <summary>The master page's script and markup in headless Chromium.</summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own Chromium profile folder, which Dispose deletes, so no localStorage
    ''' value such as LLOuCode is left over from another test.
    ''' </summary>
    Private ReadOnly _profile As String = Directory.CreateTempSubdirectory("chromium").FullName
    Private ReadOnly _browser As ChromeDriver
    Private ReadOnly _wait As WebDriverWait

    ''' <summary>
    ''' Reset runs before the browser starts, so each test begins with the sample data and an empty
    ''' error log. Every wait gives up after ten seconds.
    ''' </summary>
    Public Sub New()
        Site.Reset()
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--user-data-dir=" & _profile)
        _browser = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), options)
        _wait = New WebDriverWait(_browser, TimeSpan.FromSeconds(10))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _browser.Quit()
        Directory.Delete(_profile, True)
    End Sub

    ''' <summary>
    ''' Signing in lands on the master's page. The wait holds until DdlOutlet has more than its
    ''' "--Select--" option, which means the page's script has loaded the hospital's outlets.
    ''' </summary>
    Private Sub SignIn(ByVal hoCode As String)
        _browser.Navigate().GoToUrl(SignInUrl(hoCode))
        _wait.Until(Function(d) d.FindElements(By.CssSelector("#DdlOutlet option")).Count > 1)
    End Sub

    ''' <summary>
    ''' The list is waited for because script shows the panel that holds it. Clicking the option
    ''' selects it, and that runs the page's handlers for the choice.
    ''' </summary>
    Private Sub Choose(ByVal list As String, ByVal value As String)
        _wait.Until(Function(d) d.FindElement(By.Id(list)).Displayed)
        _browser.FindElement(By.CssSelector("#" & list & " option[value='" & value & "']")).Click()
    End Sub

    Private Function Script(ByVal js As String) As Object
        Return _browser.ExecuteScript(js)
    End Function

    ''' <summary>
    ''' H2 has no default outlet, so after the refresh O4 can only come back from what the script
    ''' kept in the browser for the earlier choice.
    ''' </summary>
    <Fact>
    Public Sub ChosenOutletIsShownAndKeptWhenTheSessionHasNone()
        SignIn("H2")
        _browser.FindElement(By.Id("lbloutletName")).Click()
        Choose("DdlOutlet", "O4")
        Assert.Equal("North Ward Store", _browser.FindElement(By.Id("lbloutletName")).Text)
        Assert.False(_browser.FindElement(By.Id("divOutlet")).Displayed)
        _browser.Navigate().Refresh()
        _wait.Until(Function(d) CStr(Script("return $('#DdlOutlet').val();")) = "O4")
        Assert.Equal("North Ward Store", _browser.FindElement(By.Id("lbloutletName")).Text)
    End Sub

    ''' <summary>
    ''' The session's outlet O1 is selected by script only after the list loads, so the test waits
    ''' on the value and not on the page.
    ''' </summary>
    <Fact>
    Public Sub SessionOutletIsSelectedAndNamedOnLoad()
        SignIn("H1")
        _wait.Until(Function(d) CStr(Script("return $('#DdlOutlet').val();")) = "O1")
        Assert.Equal("Main Laundry", _browser.FindElement(By.Id("lbloutletName")).Text)
    End Sub

    ''' <summary>
    ''' ChangeRadioOutlet switches to the single DdlSelOutLet list. A choice there must rename the
    ''' label and also be stored as LLOuCode.
    ''' </summary>
    <Fact>
    Public Sub RadioOutletChoiceUsesTheSingleList()
        SignIn("H1")
        Script("ChangeRadioOutlet();")
        Choose("DdlSelOutLet", "O2")
        Assert.Equal("Theatre Linen Store", _browser.FindElement(By.Id("lbloutletName")).Text)
        Assert.Equal("O2", CStr(Script("return localStorage.LLOuCode;")))
    End Sub

    ''' <summary>
    ''' The central flag is set before signing in, so the page is built as central. DdlHospital
    ''' starts on the session's H1, and choosing H2 reloads DdlOutlet with H2's outlets, joined here
    ''' as "0,O3,O4".
    ''' </summary>
    <Fact>
    Public Sub CentralChooserLoadsTheChosenHospitalsOutlets()
        Sql("UPDATE HOSPITAL_SETTINGS SET CENTRAL_HOSPITAL = 1;")
        SignIn("H1")
        _browser.FindElement(By.Id("lbloutletName")).Click()
        Assert.True(_browser.FindElement(By.CssSelector(".ui-dialog-titlebar-close")).Displayed)
        Assert.Equal("H1", CStr(Script("return $('#DdlHospital').val();")))
        _wait.Until(Function(d) CStr(Script("return $('#DdlOutlet').val();")) = "O1")
        Choose("DdlHospital", "H2")
        _wait.Until(Function(d) CStr(Script("return $('#DdlOutlet option').map(function () { return this.value; }).get().join();")) = "0,O3,O4")
    End Sub

    ''' <summary>
    ''' The side menu starts hidden. Item 24, the ExtUrl row, opens a second window, while item 23
    ''' opens in the same window. SignIn then returns to the master's page for the toolbar check.
    ''' </summary>
    <Fact>
    Public Sub MenuItemsAndToolbarButtonsOpenTheirUrls()
        SignIn("H1")
        Assert.False(_browser.FindElement(By.Id("divLeftMenu")).Displayed)
        _browser.FindElement(By.Id("btnLeftMenu")).Click()
        _browser.FindElement(By.Id("24")).Click()
        _wait.Until(Function(d) d.WindowHandles.Count = 2)
        _browser.FindElement(By.Id("23")).Click()
        _wait.Until(Function(d) d.Url.EndsWith("/Laundry/Report.aspx?Nsubmenuid=23&Code=7&Submenuid=2&Module=LD"))
        SignIn("H1")
        Dim button As IWebElement = _browser.FindElement(By.Id("tb21"))
        ' Moving onto the button first raises the bar's mouseover, which makes an Autohide bar
        ' visible before the click.
        Call New Interactions.Actions(_browser).MoveToElement(button).Click().Perform()
        _wait.Until(Function(d) d.Url.EndsWith("/Laundry/LinenIssue.aspx?Nsubmenuid=21&Submenuid=1&Module=LD"))
    End Sub

    ''' <summary>
    ''' With MENU renamed, the menu queries fail and the page emits ShowError. The test waits only
    ''' for the jQuery UI dialog, not for the outlet list.
    ''' </summary>
    <Fact>
    Public Sub FailedMenuShowsTheErrorDialog()
        Sql("ALTER TABLE MENU RENAME TO MENU_OFF;")
        _browser.Navigate().GoToUrl(SignInUrl("H1"))
        Dim dialog As IWebElement = _wait.Until(Function(d) d.FindElement(By.CssSelector(".ui-dialog")))
        Assert.True(dialog.Displayed)
        Assert.Equal("Error", dialog.FindElement(By.CssSelector(".ui-dialog-title")).Text)
        Assert.Equal("Failed to Load Menu.", _browser.FindElement(By.Id("divErrorMessage")).Text)
    End Sub

End Class
