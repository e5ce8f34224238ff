Imports System.Web

Namespace ASP

    ''' <summary>The site's application class, mapped to ~/global.asax by bin/App_global.asax.compiled.</summary>
    Public Class global_asax
        Inherits HttpApplication
    End Class

End Namespace
