Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The served site under test: its address, its database and its error log.</summary>
Public Module Site
    Public ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public ReadOnly Folder As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../../site"))
    Public Const Page As String = "/Laundry/LaundryHome.aspx"

    ''' <summary>Runs SQL on the site's database with the sqlite3 command.</summary>
    Public Sub Sql(ByVal script As String)
        Dim info As New ProcessStartInfo("sqlite3", Path.Combine(Folder, "App_Data", "laundry.db")) With {.RedirectStandardInput = True}
        Using sqlite As Process = Process.Start(info)
            sqlite.StandardInput.Write(script)
            sqlite.StandardInput.Close()
            sqlite.WaitForExit()
        End Using
    End Sub

    ''' <summary>Puts back the sample data and empties the error log.</summary>
    Public Sub Reset()
        Dim db As String = Path.Combine(Folder, "..", "db")
        Sql("DROP TABLE IF EXISTS HOSPITAL_SETTINGS; DROP TABLE IF EXISTS MULTI_HOSPITAL; DROP TABLE IF EXISTS OUTLET; DROP TABLE IF EXISTS MODULES;" &
            " DROP TABLE IF EXISTS MENU_GROUP; DROP TABLE IF EXISTS MENU; DROP TABLE IF EXISTS MENU_OFF; DROP TABLE IF EXISTS USER_MENU_RIGHTS;" &
            File.ReadAllText(Path.Combine(db, "schema.sql")) & File.ReadAllText(Path.Combine(db, "sample.sql")))
        If Directory.Exists(LogFolder) Then Directory.Delete(LogFolder, True)
    End Sub

    Public ReadOnly Property LogFolder As String
        Get
            Return Path.Combine(Folder, "App_Data", "Logs")
        End Get
    End Property

    Public Function ReadLog() As String
        Return If(Directory.Exists(LogFolder), String.Concat(Directory.GetFiles(LogFolder).Select(AddressOf File.ReadAllText)), "")
    End Function

    ''' <summary>The sign-in stand-in's address for user U1 in the hospital, going on to the master's page.</summary>
    Public Function SignInUrl(ByVal hoCode As String, Optional ByVal realName As String = "ward nurse") As String
        Return Url & "/stubs/SignIn.aspx?HoCode=" & hoCode & "&UserCode=U1&UserName=wnurse&UserRealName=" & Uri.EscapeDataString(realName) &
               "&Designation=staff%20nurse&ReturnUrl=" & Uri.EscapeDataString(Page)
    End Function

    ''' <summary>Signs in through the stand-in with a new session and returns the master's page.</summary>
    Public Function SignInAndOpen(ByVal hoCode As String, Optional ByVal realName As String = "ward nurse") As String
        Using client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
            Return client.GetStringAsync(SignInUrl(hoCode, realName)).Result
        End Using
    End Function

    ''' <summary>The inner HTML of the element with the id, up to its first closing tag of the same name.</summary>
    Public Function Element(ByVal html As String, ByVal tag As String, ByVal id As String) As String
        Return Regex.Match(html, "<" & tag & " [^>]*id=[""']" & id & "[""'][^>]*>(.*?)</" & tag & ">", RegexOptions.Singleline).Groups(1).Value.Trim()
    End Function
End Module
