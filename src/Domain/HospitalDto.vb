Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>The hospital settings row: name, address, central flag and login validity.</summary>
    Public Class HospitalDto
        Public Property HospitalName As String
        Public Property HospitalAddress1 As String
        Public Property HospitalAddress2 As String
        Public Property HospitalAddress3 As String
        Public Property HospitalAddress4 As String
        Public Property CentralHospital As Boolean
        Public Property UserLoginValidityIntervel As Integer
    End Class

End Namespace
