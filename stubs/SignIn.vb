' Stand-in for the hospital's sign-in service, which is not part of this project: it signs in
' whoever it is told, with no password, by putting the session keys that the master reads.
Imports System.Web.UI

''' <summary>
''' ~/stubs/SignIn.aspx?HoCode=..&amp;UserCode=..&amp;UserName=..&amp;UserRealName=..&amp;Designation=..&amp;ReturnUrl=..
''' </summary>
Public Class Stubs_SignIn
    Inherits Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        For Each key As String In New String() {"HoCode", "UserCode", "UserName", "UserRealName", "Designation"}
            Session(key) = If(Request.QueryString(key), "")
        Next
        Response.Redirect(If(Request.QueryString("ReturnUrl"), "~/Laundry/LaundryHome.aspx"), False)
    End Sub
End Class
