Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Reads the hospital settings rows (table HOSPITAL_SETTINGS).</summary>
    Public Class HospitalBLL
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of HospitalDto)
            Dim list As New List(Of HospitalDto)
            For Each row As DataRow In DataAccess.GetDataTable("SELECT * FROM HOSPITAL_SETTINGS", criteria).Rows
                list.Add(New HospitalDto With {
                    .HospitalName = row("HOSPITAL_NAME").ToString(),
                    .HospitalAddress1 = row("ADDRESS1").ToString(),
                    .HospitalAddress2 = row("ADDRESS2").ToString(),
                    .HospitalAddress3 = row("ADDRESS3").ToString(),
                    .HospitalAddress4 = row("ADDRESS4").ToString(),
                    .CentralHospital = CBool(row("CENTRAL_HOSPITAL")),
                    .UserLoginValidityIntervel = CInt(row("LOGIN_VALIDITY_INTERVAL"))})
            Next
            Return list
        End Function
    End Class

    ''' <summary>The installation's settings: the first hospital settings row.</summary>
    Public Class SettingsBLL
        Public Function GetHospitalSettings() As HospitalDto
            Return New HospitalBLL().Retrieve(New Criteria)(0)
        End Function
    End Class

    ''' <summary>The hospitals of a central installation (table MULTI_HOSPITAL).</summary>
    Public Class MultiHospitalBLL
        Public Function RetrieveAsDt(ByVal criteria As Criteria) As DataTable
            Return DataAccess.GetDataTable("SELECT MH_CODE, MHC_DESC AS MultiHospitalName, MH_ADDRESS1 AS MultiAddress1, MH_ADDRESS2 AS MultiAddress2," & _
                                           " MH_ADDRESS3 AS MultiAddress3, MH_ADDRESS4 AS MultiAddress4 FROM MULTI_HOSPITAL", criteria)
        End Function
    End Class

    Public Class PharmacyStoreBLL
        ''' <summary>
        ''' Every hospital a user of a central installation can switch to; the caller selects hoCode
        ''' among them.
        ''' </summary>
        Public Function GetHospital(ByVal hoCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT MH_CODE, MHC_DESC FROM MULTI_HOSPITAL ORDER BY MH_CODE", Nothing)
        End Function
    End Class

End Namespace
