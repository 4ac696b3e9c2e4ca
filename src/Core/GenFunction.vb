Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core
    Public Class GenFunction

        ''' <summary>
        ''' Runs the script in the browser once the page, or an UpdatePanel's async postback, has
        ''' loaded. With addScriptTag it is also wrapped in jQuery's document ready, as the page's
        ''' own RunScript does.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        ''' <summary>
        ''' Appends a dated entry with the message and the exception to Logs/ErrorLog.txt under the
        ''' web root. The last two arguments are taken for the callers' form and have no meaning here.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal unused1 As String, ByVal unused2 As String)
            Dim folder As String = HttpContext.Current.Server.MapPath("~/Logs")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>Parses text exactly in the given format; value is Date.MinValue when it does not fit.</summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

    End Class
End Namespace
