Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>The laundry outlets of a hospital (table OUTLET).</summary>
    Public Class LaundryBLL
        ''' <summary>The hospital's default outlet: OU_CODE and OUC_DESC, no row when it has none.</summary>
        Public Function GetDfltOUCInfo(ByVal hoCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT OU_CODE, OUC_DESC FROM OUTLET WHERE MH_CODE = @p0 AND OU_DEFAULT = 'Y'", Nothing, hoCode)
        End Function

        ''' <summary>The hospital's outlets, OU_CODE and OUC_DESC, in code order.</summary>
        Public Function GetOutlets(ByVal hoCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT OU_CODE, OUC_DESC FROM OUTLET WHERE MH_CODE = @p0 ORDER BY OU_CODE", Nothing, hoCode)
        End Function
    End Class

End Namespace
