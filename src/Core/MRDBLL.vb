Imports System.Data
Imports Cylaza.Sysatro.CAS.Domain
Imports Npgsql

Namespace Cylaza.Sysatro.CAS.Core
    Public Class MRDBLL

        Private _db As New ClassDbFunctions

        ''' <summary>
        ''' One row for each visit chart dated fromDate to toDate that has not come back to the
        ''' records department. flag "N" gives OP charts, "Y" IP charts and "B" both; doctorCodes is
        ''' a comma-separated list of doctor codes, empty for every doctor. The last two arguments
        ''' are taken for the callers' form and have no meaning here. A chart never sent out has
        ''' chd_out 01/01/8000 23:59:59, the value the page shows blank.
        ''' </summary>
        Public Function GetMissingChartSeldocList(ByVal fromDate As Date, ByVal toDate As Date, ByVal doctorCodes As String, ByVal flag As String, ByVal unused1 As String, ByVal unused2 As String) As DataTable
            Return _db.GetDataTable(
                "SELECT COALESCE(c.chd_out, TIMESTAMP '8000-01-01 23:59:59') AS chd_out," &
                " CASE c.chc_type WHEN 'I' THEN 'IP' ELSE 'OP' END AS typ, c.chc_type, c.vscslno," &
                " d.docode AS dctr_code, d.docname AS dctr_name, d.speciality AS descr," &
                " p.pt_no, p.salutation, p.pt_name AS ptc_ptname," &
                " COALESCE(r.rs_code, '') AS rs_code, COALESCE(r.rs_desc, '') AS rsc_desc" &
                " FROM visit_chart c JOIN doctor d ON d.docode = c.docode JOIN patient p ON p.pt_no = c.pt_no" &
                " LEFT JOIN missing_chart_reason r ON r.pt_no = c.pt_no AND r.vscslno = c.vscslno AND r.chc_type = c.chc_type" &
                " WHERE c.chd_in IS NULL AND c.visit_date BETWEEN CAST(@fromdate AS date) AND CAST(@todate AS date)" &
                " AND (@flag = 'B' OR c.chc_type = CASE @flag WHEN 'Y' THEN 'I' ELSE 'O' END)" &
                " AND (@doctors = '' OR c.docode = ANY (string_to_array(@doctors, ',')))" &
                " ORDER BY c.visit_date, p.pt_no",
                New NpgsqlParameter("fromdate", fromDate), New NpgsqlParameter("todate", toDate),
                New NpgsqlParameter("flag", flag), New NpgsqlParameter("doctors", doctorCodes))
        End Function

        ''' <summary>Columns DO_CODE and DOC_NAME; every doctor when code is empty.</summary>
        Public Function GetDoctor(ByVal code As String) As DataTable
            Return _db.GetDataTable("SELECT docode AS do_code, docname AS doc_name FROM doctor WHERE @code = '' OR docode = @code ORDER BY docname",
                New NpgsqlParameter("code", code))
        End Function

        ''' <summary>
        ''' Stores each chart's reason, replacing an earlier one for the same chart, in one
        ''' transaction. True when all are saved.
        ''' </summary>
        Public Function SaveMissingChart(ByVal charts As List(Of MRDMissingChartDto)) As Boolean
            Try
                Using con As NpgsqlConnection = _db.OpenConnection(), tran As NpgsqlTransaction = con.BeginTransaction()
                    For Each chart As MRDMissingChartDto In charts
                        Using cmd As New NpgsqlCommand("INSERT INTO missing_chart_reason (pt_no, vscslno, chc_type, docode, chd_out, rs_code, rs_desc)" &
                                " VALUES (@ptno, @vscslno, @chctype, @docode, @chdout, @rscode, @rsdesc) ON CONFLICT (pt_no, vscslno, chc_type)" &
                                " DO UPDATE SET docode = EXCLUDED.docode, chd_out = EXCLUDED.chd_out, rs_code = EXCLUDED.rs_code, rs_desc = EXCLUDED.rs_desc", con, tran)
                            cmd.Parameters.AddWithValue("ptno", chart.PTNO)
                            cmd.Parameters.AddWithValue("vscslno", chart.VSCSLNO)
                            cmd.Parameters.AddWithValue("chctype", chart.CHCTYPE)
                            cmd.Parameters.AddWithValue("docode", chart.DOCODE)
                            cmd.Parameters.AddWithValue("chdout", chart.CHDOUT)
                            cmd.Parameters.AddWithValue("rscode", chart.RSCODE)
                            cmd.Parameters.AddWithValue("rsdesc", chart.RSDESC)
                            cmd.ExecuteNonQuery()
                        End Using
                    Next
                    tran.Commit()
                End Using
                Return True
            Catch ex As Exception
                Dim genFun As New GenFunction
                genFun.AddToLogFile("Method : SaveMissingChart , Exception: " & ex.Message, ex, "", "")
                Return False
            End Try
        End Function

    End Class
End Namespace
