Imports System.Diagnostics
Imports System.IO
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>The page's jobs over HTTP, posting its own form as a browser would.</summary>
Public Class PageTests

    <Fact>
    Public Sub OpensWithItsTitleAndTodayInBothDates()
        Dim page As New PageClient()
        ' Singleline lets the title span lines; Trim drops the whitespace around it.
        Assert.Equal("Missing Chart", Regex.Match(page.Html, "<title>(.*?)</title>", RegexOptions.Singleline).Groups(1).Value.Trim())
        Assert.Equal(Day(0), page.Field("txtFrom"))
        Assert.Equal(Day(0), page.Field("txtTo"))
    End Sub

    <Fact>
    Public Sub ListsTheRangesChartsOfTheChosenVisitType()
        Dim page As New PageClient()
        ' Each row's cells are joined by "|"; the empty time cell is how the page shows the
        ' 8000-01-01 chd_out of a chart never sent out.
        Assert.Equal({"1|" & Day(0) & " 09:30:00 AM|OP|P1001|Mr. Ravi Shankar|ANIL KUMAR , Cardiology|",
                      "2||OP|P1002|Mrs. Lakshmi D'Souza|MEERA NAIR , Obstetrics & Gynaecology|"}, page.Rows())
        ' Rows decodes entities, but the raw HTML must keep the ampersand encoded.
        Assert.Contains("Obstetrics &amp; Gynaecology", page.Html)
        ' Post changes this same client and resends the fields of the previous answer, so later
        ' results depend on what earlier posts left in the form.
        Assert.Equal({"V103", "V105"}, page.Post("btnShow", "hidsel", "1").Charts())
        Assert.Contains("$('#lblselcdoc').addClass('lblchkd');", page.Html)
        ' hidsel 2 and a From date of yesterday widen the list to these six charts.
        Assert.Equal({"V097", "V096", "V101", "V102", "V103", "V105"}, page.Post("btnShow", "hidsel", "2", "txtFrom", Day(-1)).Charts())
        Assert.Equal({"V097", "V096", "V101", "V103"}, page.Post("btnShow", "hiddoccode", "D01,D03").Charts())
    End Sub

    <Fact>
    Public Sub ToBeforeFromShowsAnErrorAndNoRows()
        Dim page = New PageClient().Post("btnShow", "txtTo", Day(-1))
        Assert.Contains("ShowError('Error','To date must be greater than From date.');", page.Html)
        Assert.Empty(page.Rows())
    End Sub

    <Fact>
    Public Sub SavingAReasonStoresItAndASecondSaveReplacesIt()
        Dim page = New PageClient().Post("btnShow", "txtFrom", Day(-3), "txtTo", Day(-3))
        ' RowOf gives the name prefix of the V090 row's fields, so the posted names address that
        ' row.
        Dim row = page.RowOf("V090")
        page.Post("btnSave", row & "hidReasonLIst", "R02", row & "txtReasonList", "Chart in the ward")
        Assert.Contains("ShowError('Info','Data updated successfully')", page.Html)
        Assert.Equal("Chart in the ward", page.Field(page.RowOf("V090") & "txtReasonList"))
        ' The second save reuses the prefix found on the first list.
        page.Post("btnSave", row & "hidReasonLIst", "R05", row & "txtReasonList", "Chart misplaced")
        Assert.Equal("R05", page.Field(page.RowOf("V090") & "hidRSCODE"))
        ' A count of 1 shows the second save replaced the row rather than adding one; with one
        ' row, max returns its values.
        Assert.Equal("R05 Chart misplaced 1", CStr(DatabaseScalar("SELECT max(rs_code) || ' ' || max(rs_desc) || ' ' || count(*) FROM missing_chart_reason WHERE vscslno = 'V090'")))
    End Sub

    <Fact>
    Public Sub SavingWithNoReasonCodeWarns()
        Dim page As New PageClient()
        ' Only the text is posted; the reason code stays as the page wrote it.
        page.Post("btnSave", page.RowOf("V101") & "txtReasonList", "Lost")
        Assert.Contains("ShowError('Warning','Reason cannot be blank')", page.Html)
    End Sub

    <Fact>
    Public Sub ChangingDoctorsShowsTheChoice()
        Dim page = New PageClient().Post("btnChangeDoctor", "hdnDocCodeTemp", "D01", "hdnDocCode", "D01")
        Assert.Matches("<span id=""lblDocName""[^>]*>Dr\. Anil Kumar</span>", page.Html)
        page.Post("btnChangeDoctor", "hdnDocCodeTemp", "D01,D02", "hdnDocCode", "D01,D02")
        ' Two doctors give the shared label, its apostrophe encoded as &#39;.
        Assert.Matches("<span id=""lblDocName""[^>]*>Selected Doctor&#39;s</span>", page.Html)
    End Sub

    <Fact>
    Public Sub WithTheDatabaseStoppedOpeningLogsAndReportsTheFailure()
        Dim log = Path.Combine(WebRoot, "Logs", "ErrorLog.txt")
        ' Only log text written after this point is checked; a missing log counts as empty.
        Dim logged = If(File.Exists(log), File.ReadAllText(log).Length, 0)
        PgCtl("stop -m fast")
        Try
            Dim page As New PageClient()
            Assert.Contains("ShowError('Error','Failed to Load doctor list.');", page.Html)
            Assert.Contains("Method : LoadPreviousVisits", File.ReadAllText(log).Substring(logged))
        Finally
            ' Restarted in Finally with -w, which waits until the server is up, so later tests
            ' find the database even when an assertion fails.
            PgCtl("start -w -l " & Environment.GetEnvironmentVariable("MRD_PGDATA") & "/server.log")
        End Try
    End Sub

    Private Shared Sub PgCtl(ByVal arguments As String)
        ' Runs pg_ctl as the postgres user on the data directory named by MRD_PGDATA.
        Using pgCtl = Process.Start("runuser", "-u postgres -- " & Environment.GetEnvironmentVariable("MRD_PGCTL") & " -D " & Environment.GetEnvironmentVariable("MRD_PGDATA") & " " & arguments)
            pgCtl.WaitForExit()
            ' A failed stop or start fails the calling test.
            Assert.Equal(0, pgCtl.ExitCode)
        End Using
    End Sub

End Class
