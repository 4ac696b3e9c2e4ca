Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>
    ''' Conditions for a BLL's Retrieve: each names a property of the data class, an operator
    ''' ("=" or "like") and the value it is compared with.
    ''' </summary>
    Public Class Criteria

        Public Class Criterion
            Public Field As String
            Public [Operator] As String
            Public Value As Object
        End Class

        Public ReadOnly Items As New List(Of Criterion)

        Public Sub Clear()
            Items.Clear()
        End Sub

        ''' <summary>The fourth argument is taken for the callers' form and has no meaning here.</summary>
        Public Sub Add(ByVal field As String, ByVal [operator] As String, ByVal value As Object, ByVal unused As String)
            Items.Add(New Criterion With {.Field = field, .Operator = [operator], .Value = value})
        End Sub

    End Class
End Namespace
