Imports System.Web
Imports System.Web.UI
Imports Cylaza.Sysatro.CAS.Domain

Namespace ASP

    ''' <summary>
    ''' The toolbar user control: a link per button with its id, URL and tooltip, the caption shown
    ''' with ShowCaption; with Autohide the bar stays invisible until the pointer is over it.
    ''' </summary>
    Public Class uicomponents_toolbar_ascx
        Inherits UserControl

        Public Property ToolButtonList As New List(Of ToolBarButton)
        Public Property Autohide As Boolean
        Public Property ShowCaption As Boolean

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            writer.Write("<div id='" & ClientID & "' class='ToolBar'" & If(Autohide, " style='opacity:0' onmouseover='this.style.opacity=1' onmouseout='this.style.opacity=0'", "") & ">")
            For Each button As ToolBarButton In ToolButtonList
                writer.Write("<a id='tb" & button.ButtonId & "' class='ToolButton' href='" & HttpUtility.HtmlAttributeEncode(button.ButtonUrl) & _
                             "' title='" & HttpUtility.HtmlAttributeEncode(button.ButtonTooltip) & "'>" & If(ShowCaption, HttpUtility.HtmlEncode(button.ButtonCaption), "") & "</a>")
            Next
            writer.Write("</div>")
        End Sub
    End Class

End Namespace
