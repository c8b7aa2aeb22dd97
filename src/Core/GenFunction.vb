Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Sysatro.CAS.Core

    Public Class GenFunction

        ' Sends the browser to the sign-in page when the session holds no signed-in user.
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse Len(context.Session("UserCode")) <= 0 Then
                context.Response.Redirect("~/Login.aspx")
            End If
        End Sub

        ' Runs the script in the browser after this request, on a full or a partial postback.
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal flag As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ' Appends the message and the exception to the log file in the folder that the LogFolder setting names.
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal detail As String)
            Dim folder As String = Path.Combine(HttpRuntime.AppDomainAppPath, System.Configuration.ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), Date.Now.ToString("dd/MM/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & source & " " & detail & vbCrLf & Convert.ToString(ex) & vbCrLf)
        End Sub

    End Class

End Namespace
