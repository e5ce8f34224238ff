Imports System.Web.UI

Namespace ASP

    ''' <summary>The alerts user control: renders its module and ping interval for client script.</summary>
    Public Class uicomponents_alerts_ascx
        Inherits UserControl

        Public Property CurrentModule As String
        Public Property PingInterval As Integer

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            writer.Write("<div id='" & ClientID & "' data-module='" & CurrentModule & "' data-ping-interval='" & PingInterval & "'></div>")
        End Sub
    End Class

End Namespace
