Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One button of the toolbar user control.</summary>
    Public Class ToolBarButton
        Public Property ButtonCaption As String
        Public Property ButtonUrl As String
        Public Property ButtonId As String
        Public Property ButtonTooltip As String
    End Class

End Namespace
