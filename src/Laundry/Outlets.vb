Imports System.Web
Imports System.Text
Imports Cylaza.Sysatro.CAS.Core

''' <summary>
''' ~/Laundry/Outlets.ashx?hocode=H1, which the master's script loads into DdlOutlet: "--Select--"
''' of value 0, then an option per outlet of the hospital (value OU_CODE, text OUC_DESC).
''' </summary>
Public Class Laundry_Outlets
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim html As New StringBuilder("<option value=""0"">--Select--</option>")
        For Each row As DataRow In New LaundryBLL().GetOutlets(context.Request.QueryString("hocode")).Rows
            html.Append("<option value=""" & HttpUtility.HtmlAttributeEncode(row("OU_CODE").ToString()) & """>" & HttpUtility.HtmlEncode(row("OUC_DESC").ToString()) & "</option>")
        Next
        context.Response.ContentType = "text/html"
        context.Response.Write(html.ToString())
    End Sub

End Class
