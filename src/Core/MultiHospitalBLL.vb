Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' Declares no members, so it has only what Object provides.
    ''' </summary>
    Public Class MultiHospitalBLL
    End Class
End Namespace
