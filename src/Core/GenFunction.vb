Namespace Cylaza.Sysatro.CAS.Core
    ' The site's general functions: session check, client scripts, the log file and dates.
    Public Class GenFunction
        ' Requests log at the same time: one append at a time, so that none is lost.
        Private Shared ReadOnly LogLock As New Object

        ' Sends a request with no signed-in user to the sign-in page, to come back here afterwards.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If Convert.ToString(context.Session("UserCode")) = "" Then
                context.Response.Redirect(VirtualPathUtility.ToAbsolute("~/Login.aspx") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ' Registers a script that runs after a full or a partial (UpdatePanel) postback.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addScriptTag As Boolean)
            If addScriptTag Then
                script = "$(document).ready(function() {   " & script & "});"
            End If
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), script, True)
        End Sub

        ' Appends the time, the message and the exception to the log file (setting "LogFile"); never throws.
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal userCode As String)
            Try
                Dim path As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFile"))
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
                SyncLock LogLock
                    IO.File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf & If(ex Is Nothing, "", ex.ToString() & vbCrLf))
                End SyncLock
            Catch
            End Try
        End Sub

        ' Parses the text in exactly the given format.
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, value)
        End Function
    End Class
End Namespace
