Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>A doctor; each property is named as its column in the doctor table.</summary>
    Public Class DoctorDto
        Public Property DoCode As String
        Public Property DocName As String
        Public Property Salutation As String
    End Class
End Namespace
