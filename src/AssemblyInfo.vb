Imports System.Configuration

''' <summary>Product logo, licence type and footer note, from the web.config app settings of those names.</summary>
Public NotInheritable Class AssemblyInfo

    Public Shared Function GetProductLogo() As String
        Return ConfigurationManager.AppSettings("ProductLogo")
    End Function

    Public Shared Function GetLicenseType() As String
        Return ConfigurationManager.AppSettings("LicenseType")
    End Function

    Public Shared Function GetApplicationFooterNote() As String
        Return ConfigurationManager.AppSettings("ApplicationFooterNote")
    End Function

End Class
