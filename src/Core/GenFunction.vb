Imports System.Configuration
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Session check, error log and client script helpers shared by the pages.</summary>
    Public Class GenFunction
        Private Shared ReadOnly _logLock As New Object

        ''' <summary>
        ''' Ends a request that has no signed-in user (no Session("UserCode")) with a redirect to the
        ''' page named by the SignInUrl setting, which gets the requested URL as ReturnUrl.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(CStr(context.Session("UserCode"))) Then
                ' Hidden first, so that none of the page renders where the host lets the request
                ' run on after the redirect.
                DirectCast(context.Handler, Control).Visible = False
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>
        ''' Appends a dated entry with the message, the two notes and the exception to the day's file
        ''' in the folder named by the LogFolder setting. The thread abort that ends a redirected
        ''' request is no error and is not written.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal remarks As String)
            If TypeOf ex Is Threading.ThreadAbortException Then Return
            Dim folder As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFolder"))
            Dim now As DateTime = DateTime.Now
            SyncLock _logLock
                Directory.CreateDirectory(folder)
                File.AppendAllText(Path.Combine(folder, "Error_" & now.ToString("yyyyMMdd") & ".log"), _
                                   now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & userCode & " " & remarks & _
                                   Environment.NewLine & ex.ToString() & Environment.NewLine)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Registers the script to run when the page loads in the browser, on a full request or an
        ''' UpdatePanel postback; with onReady it waits for jQuery's ready event.
        ''' </summary>
        Public Sub RunScript(ByVal control As Control, ByVal script As String, ByVal onReady As Boolean)
            ScriptManager.RegisterStartupScript(control, control.GetType(), script, If(onReady, "$(function () { " & script & " });", script), True)
        End Sub

    End Class

End Namespace
