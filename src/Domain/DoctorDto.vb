Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>Created by the master's FillHospitalInfo, which uses none of its members.</summary>
    Public Class DoctorDto
    End Class

    ''' <summary>Created by the master's FillHospitalInfo, which uses none of its members.</summary>
    Public Class SpecialityDto
    End Class

End Namespace
