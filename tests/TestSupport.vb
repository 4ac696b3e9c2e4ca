Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Npgsql

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Where the started program is (site.sh test sets these), and its database.</summary>
Public Module Site
    Public ReadOnly Url As String = If(Environment.GetEnvironmentVariable("MRD_URL"), "http://127.0.0.1:8080/MRD/MissingChart.aspx")
    Public ReadOnly WebRoot As String = If(Environment.GetEnvironmentVariable("MRD_WEBROOT"), Path.GetFullPath("../../../../src"))

    ''' <summary>The date offset days from today, as the page writes it.</summary>
    Public Function Day(ByVal offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    Public Function DatabaseScalar(ByVal sql As String) As Object
        Dim config = XDocument.Load(Path.Combine(WebRoot, "web.config"))
        Dim connection = config.Descendants("add").First(Function(e) e.Attribute("name")?.Value = "MRD").Attribute("connectionString").Value
        Using con As New NpgsqlConnection(connection)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function
End Module

''' <summary>
''' The page over HTTP as a browser without script posts it: each post sends back the fields of
''' the last answer, with the named ones changed, as a click on eventTarget.
''' </summary>
Public Class PageClient
    Private ReadOnly _http As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    Public Html As String

    Public Sub New()
        Html = _http.GetStringAsync(Url).Result
    End Sub

    Public Function Post(ByVal eventTarget As String, ParamArray changes() As String) As PageClient
        Dim fields = Regex.Matches(Html, "<input [^>]*>").
            Where(Function(tag) Not Regex.IsMatch(tag.Value, "type=""(button|submit|checkbox)""") AndAlso Attribute(tag.Value, "name") IsNot Nothing).
            ToDictionary(Function(tag) Attribute(tag.Value, "name"), Function(tag) If(Attribute(tag.Value, "value"), ""))
        fields("__EVENTTARGET") = eventTarget
        For i = 0 To changes.Length - 1 Step 2
            fields(changes(i)) = changes(i + 1)
        Next
        Html = _http.PostAsync(Url, New FormUrlEncodedContent(fields)).Result.Content.ReadAsStringAsync().Result
        Return Me
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found = Regex.Match(tag, " " & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The value of the first input whose name ends with nameEnd.</summary>
    Public Function Field(ByVal nameEnd As String) As String
        Return Attribute(Regex.Match(Html, "<input name=""[^""]*" & Regex.Escape(nameEnd) & """[^>]*>").Value, "value")
    End Function

    ''' <summary>The listed charts' visit serial numbers, in the list's order.</summary>
    Public Function Charts() As String()
        Return Regex.Matches(Html, "\$hidvscslno""[^>]*value=""([^""]*)""").Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    ''' <summary>The listed rows, each as its cells' text joined with "|".</summary>
    Public Function Rows() As String()
        Return Regex.Matches(Html, "<tr class=""RwData"">(.*?)</tr>", RegexOptions.Singleline).Select(
            Function(row) String.Join("|", Regex.Matches(row.Groups(1).Value, "<td[^>]*>(.*?)</td>", RegexOptions.Singleline).Select(
                Function(cell) Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(cell.Groups(1).Value, "<[^>]+>", " ")), "\s+", " ").Trim()))).ToArray()
    End Function

    ''' <summary>The name prefix of the row fields of the listed chart with that visit serial number.</summary>
    Public Function RowOf(ByVal vscslno As String) As String
        Return Regex.Match(Html, "name=""([^""]*\$)hidvscslno""[^>]*value=""" & vscslno & """").Groups(1).Value
    End Function
End Class
