Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class DoctorBLL

        Private _db As New ClassDbFunctions

        ''' <summary>
        ''' The doctors matching every criterion. A criterion's field is a DoctorDto property, which
        ''' is also its column's name; its operator is "=" or "like".
        ''' </summary>
        Public Function Retrieve(ByVal criteria As Criteria) As List(Of DoctorDto)
            ' WHERE TRUE lets every criterion be appended with the same " AND " prefix; with no
            ' criteria every doctor is returned, ordered by name.
            Dim sql As String = "SELECT docode, docname, salutation FROM doctor WHERE TRUE"
            Dim parameters As New List(Of NpgsqlParameter)
            For Each item As Criteria.Criterion In criteria.Items
                ' Field and operator go into the SQL text itself, so only a DoctorDto property
                ' name and "=" or any casing of "like" get through; anything else throws before a
                ' query runs.
                If GetType(DoctorDto).GetProperty(item.Field) Is Nothing OrElse Not (item.Operator = "=" OrElse item.Operator.ToLower() = "like") Then
                    Throw New ArgumentException("Unknown criterion: " & item.Field & " " & item.Operator)
                End If
                ' The name uses the count before Add, so placeholder and parameter match: criteria
                ' docname like "A%" then docode = "D01" give "AND docname like @p0 AND docode =
                ' @p1".
                sql &= " AND " & item.Field & " " & item.Operator & " @p" & parameters.Count
                parameters.Add(New NpgsqlParameter("p" & parameters.Count, If(item.Value, DBNull.Value)))
            Next
            Dim doctors As New List(Of DoctorDto)
            For Each row As DataRow In _db.GetDataTable(sql & " ORDER BY docname", parameters.ToArray()).Rows
                doctors.Add(New DoctorDto With {.DoCode = row("docode"), .DocName = row("docname"), .Salutation = row("salutation")})
            Next
            Return doctors
        End Function

    End Class
End Namespace
