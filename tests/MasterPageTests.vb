''' <summary>The master page served through a content page, over HTTP.</summary>
Public Class MasterPageTests

    ''' <summary>
    ''' Tests change tables, so each one starts from the sample data and an empty log.
    ''' </summary>
    Public Sub New()
        Site.Reset()
    End Sub

    ''' <summary>
    ''' A single page for H1 checks each part the master fills: the title, logo, hospital name and
    ''' joined address, module title, and the alerts control's data attributes. It also checks the
    ''' Dashboard link ahead of the top menu, the default outlet, server date and time, and the user
    ''' name and designation title-cased. The side menu, toolbar, content placeholders and footer
    ''' are checked as well.
    ''' </summary>
    <Fact>
    Public Sub PageShowsTheSignedInUsersLaundryHome()
        Dim html As String = SignInAndOpen("H1")
        Assert.Contains("Linen and Laundry Management System", Regex.Match(html, "<title>(.*?)</title>", RegexOptions.Singleline).Value)
        Assert.Contains("<img src=""../Img/logo.png""", html)
        Assert.Equal("City General Hospital", Element(html, "h1", "lblHospital"))
        Assert.Equal("12 Park Road, Riverside, Springfield", Element(html, "h2", "lblHospitalAddress"))
        Assert.Equal("Linen and Laundry", Element(html, "h1", "lblModuleTitle"))
        Assert.Contains("data-module='LD' data-ping-interval='300'", html)
        Assert.Matches("^<ul>\s*<li><a href='../Laundry/LaundryHome.aspx'   id='mnuDashboard'>Dashboard</a></li>", Element(html, "div", "DivTopMenu"))
        Assert.Equal("Main Laundry", Element(html, "span", "lbloutletName"))
        ' The date uses the invariant culture. Only the pattern of the time is checked, since its
        ' value changes.
        Assert.Contains(DateTime.Today.ToString("dd dddd, MMM yyyy", Globalization.CultureInfo.InvariantCulture), Element(html, "span", "spnServerDate"))
        Assert.Matches("\d\d:\d\d [AP]M", Element(html, "span", "spnServerTime"))
        Assert.Contains("Ward Nurse", Element(html, "span", "spnUserName"))
        Assert.Matches("Ward Nurse</span><br />\s*<span class=""TextNormal"">\s*Staff Nurse", html)
        Assert.Contains("class='SMenu '>Stock Report</div>", html)
        Assert.Contains("<a id='tb21' class='ToolButton'", html)
        Assert.Contains("<meta name=""description"" content=""Laundry dashboard"" /></head>", html)
        Assert.Contains("<div id=""Dashboard"">Laundry dashboard</div>", html)
        Assert.Contains("id=""DdlSelOutLet""", html)
        Assert.Contains("id=""DdlHospital""", html)
        Assert.Contains("id=""hdnCenteralHospitalParam"" type=""hidden"" value=""N""", html)
        Assert.Matches("<div id=""FooterDiv"" class='Enterprise'>\s*<p style=""margin-top: 12px;"">\s*Linen and Laundry Management System", html)
        ' The log stays empty only when no step of the page failed.
        Assert.Equal("", ReadLog())
    End Sub

    ''' <summary>
    ''' A real name of spaces counts as blank, so the user name wnurse is shown instead,
    ''' capitalised.
    ''' </summary>
    <Fact>
    Public Sub UserNameStandsInForABlankRealName()
        Assert.Contains("Wnurse", Element(SignInAndOpen("H1", "  "), "span", "spnUserName"))
    End Sub

    ''' <summary>
    ''' Without a session, CheckSession answers 302 to the SignInUrl page with the raw URL as
    ''' ReturnUrl; HttpUtility.UrlEncode writes the lower-case %2f. The body lacks the page's markup
    ''' because the handler was hidden before the redirect.
    ''' </summary>
    <Fact>
    Public Sub NoSessionIsSentToTheSignInPage()
        Using client As New HttpClient(New HttpClientHandler With {.AllowAutoRedirect = False})
            Dim response As HttpResponseMessage = client.GetAsync(Site.Url & Page).Result
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.Equal("/stubs/SignIn.aspx?ReturnUrl=%2fLaundry%2fLaundryHome.aspx", response.Headers.Location.OriginalString)
            Assert.DoesNotContain("lblHospital", response.Content.ReadAsStringAsync().Result)
        End Using
    End Sub

    ''' <summary>
    ''' With the central flag, the heading names the session's hospital H2. DdlHospital lists every
    ''' hospital after "--Select--", with H2 selected.
    ''' </summary>
    <Fact>
    Public Sub CentralHospitalShowsTheSessionHospitalAndTheHospitalChoice()
        Sql("UPDATE HOSPITAL_SETTINGS SET CENTRAL_HOSPITAL = 1;")
        Dim html As String = SignInAndOpen("H2")
        Assert.Equal("North Wing Hospital", Element(html, "h1", "lblHospital"))
        ' MH_ADDRESS3 is NULL and skipped; the empty MH_ADDRESS4 leaves a trailing comma, trimmed.
        Assert.Equal("4 Hill Street, Northside", Element(html, "h2", "lblHospitalAddress"))
        Assert.Matches("<option value=""0"">--Select--</option>\s*<option value=""H1"">City General Hospital</option>\s*<option selected=""selected"" value=""H2"">North Wing Hospital</option>", Element(html, "select", "DdlHospital"))
        ' The hidden field hands the central flag to the script as Y or N.
        Assert.Contains("id=""hdnCenteralHospitalParam"" type=""hidden"" value=""Y""", html)
    End Sub

    ''' <summary>
    ''' Each top-menu row links its MenuUrl with Module added and gets a data-index from 0. With no
    ''' rows left, the whole menu div is empty, Dashboard link included.
    ''' </summary>
    <Fact>
    Public Sub TopMenuLinksEachRowAfterTheDashboard()
        Dim menu As String = Element(SignInAndOpen("H1"), "div", "DivTopMenu")
        Assert.Contains("<li><a href='LinenIssue.aspx?Module=LD'  id='11' data-index='0'>Linen Issue</a></li>", menu)
        ' The name is cut at 38 characters.
        Assert.Contains("id='12' data-index='1'>Linen Receipt and Washing Register of </a>", menu)
        Sql("DELETE FROM USER_MENU_RIGHTS WHERE MenuId IN (11, 12);")
        Assert.Equal("", Element(SignInAndOpen("H1"), "div", "DivTopMenu"))
    End Sub

    ''' <summary>
    ''' Rows 21 to 24 form two groups. Each data-url adds the MenuId as Nsubmenuid, and a URL with
    ''' ExtUrl=Y also gets the ExtUrl class.
    ''' </summary>
    <Fact>
    Public Sub SideMenuBuildsAGroupBlockAndUrlPerRow()
        Dim html As String = SignInAndOpen("H1")
        Dim menu As String = Element(html, "section", "menuContainer")
        Assert.Equal(2, Regex.Matches(menu, "<div class='divMenuGroup'>").Count)
        Assert.Contains("<label class='GroupTitle' for='ac-2'>Reports</label>", menu)
        Assert.Contains("data-url='LinenIssue.aspx?Nsubmenuid=21&Submenuid=1&Module=LD' class='SMenu '", menu)
        Assert.Contains("data-url='LinenReturn.aspx?Mode=R&Nsubmenuid=22&Submenuid=1&Module=LD'", menu)
        Assert.Contains("data-url='Report.aspx?Nsubmenuid=23&Code=7&Submenuid=2&Module=LD'", menu)
        Assert.Contains("data-url='LaundryHome.aspx?ExtUrl=Y&Nsubmenuid=24&Submenuid=2&Module=LD' class='SMenu ExtUrl'", menu)
        ' Only the WMC_TOOLBUTTON "Y" row becomes a toolbar button, with the side menu's URL.
        Assert.Matches("<div id='ToolBar1' [^>]*><a id='tb21' class='ToolButton' href='LinenIssue.aspx\?Nsubmenuid=21&amp;Submenuid=1&amp;Module=LD' title='Linen Issue'>Linen Issue</a></div>", html)
        ' Removing the rights to every side-menu row brings the no-rights message and removes
        ' every toolbar button, since the buttons come from those rows.
        Sql("DELETE FROM USER_MENU_RIGHTS WHERE MenuId > 20;")
        html = SignInAndOpen("H1")
        Assert.Contains("There is no menu available for you. You have no rights !", Element(html, "section", "menuContainer"))
        Assert.DoesNotContain("class='ToolButton'", html)
    End Sub

    ''' <summary>
    ''' H1's default outlet O1 reaches the script twice: as LLCounter and as the selected option's
    ''' text.
    ''' </summary>
    <Fact>
    Public Sub DefaultOutletFillsTheOutletPanelAndScript()
        Dim html As String = SignInAndOpen("H1")
        Assert.Contains("var LLCounter = 'O1'", html)
        Assert.Contains("$('#DdlOutlet option:selected').text('Main Laundry');", html)
        ' H2 has no default outlet: the panel stays empty and the script falls back to localStorage.
        html = SignInAndOpen("H2")
        Assert.Equal("", Element(html, "span", "lbloutletName"))
        Assert.Contains("if (''.length == 0) {", html)
    End Sub

    ''' <summary>
    ''' With MENU renamed, both menu loaders fail and each logs its method and the request path. The
    ''' page still renders, and the menu failure reaches the browser as a ShowError call.
    ''' </summary>
    <Fact>
    Public Sub FailingStepsAreLoggedAndThePageStillRenders()
        Sql("ALTER TABLE MENU RENAME TO MENU_OFF;")
        Dim html As String = SignInAndOpen("H1")
        Assert.Equal("City General Hospital", Element(html, "h1", "lblHospital"))
        Assert.Contains("ShowError('Error','Failed to Load Menu.');", html)
        Dim log As String = ReadLog()
        Assert.Contains("Method : LoadTopMenu , Exception: ", log)
        Assert.Contains("Method : LoadMenu , Exception: ", log)
        Assert.Contains("Exception Path : /Laundry/LaundryHome.aspx", log)
        ' A failure outside the menus is only logged.
        Site.Reset()
        ' Reset restored MENU and emptied the log, so the Page_Load entry read below comes from
        ' this request only.
        Sql("DROP TABLE OUTLET;")
        html = SignInAndOpen("H1")
        Assert.Equal("", Element(html, "span", "lbloutletName"))
        Assert.DoesNotContain("ShowError('Error'", html)
        Assert.Contains("Method : Page_Load , Exception: ", ReadLog())
    End Sub

    ''' <summary>
    ''' The list always starts with "--Select--" of value 0. The unknown hospital H9 matches no
    ''' OUTLET row, so it gets that option alone.
    ''' </summary>
    <Fact>
    Public Sub OutletListGivesTheHospitalsOutlets()
        Using client As New HttpClient()
            Assert.Equal("<option value=""0"">--Select--</option><option value=""O3"">North Laundry</option><option value=""O4"">North Ward Store</option>",
                         client.GetStringAsync(Site.Url & "/Laundry/Outlets.ashx?hocode=H2").Result)
            Assert.Equal("<option value=""0"">--Select--</option>", client.GetStringAsync(Site.Url & "/Laundry/Outlets.ashx?hocode=H9").Result)
        End Using
    End Sub

End Class
