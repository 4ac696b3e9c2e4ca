Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>The reason entered for one chart that has not come back to the records department.</summary>
    Public Class MRDMissingChartDto
        Public Property PTNO As String
        Public Property DOCODE As String
        Public Property CHCTYPE As String
        Public Property VSCSLNO As String
        Public Property CHDOUT As Date
        Public Property RSCODE As String
        Public Property RSDESC As String
    End Class
End Namespace
