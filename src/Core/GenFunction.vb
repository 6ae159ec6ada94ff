Imports System.Globalization
Imports System.IO
Imports System.Web.Hosting

Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction

        ''' <summary>
        ''' Registers the script to run once the page, or the UpdatePanel's partial update, has rendered.
        ''' Messages (False) run at once; state changes (True) run after them, so that they act on the
        ''' page as the messages and set-up scripts left it.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal afterOthers As Boolean)
            If afterOthers Then script = "setTimeout(function(){" & script & "},0);"
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script, True)
        End Sub

        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal detail As String)
            Dim folder As String = HostingEnvironment.MapPath("~/App_Data")
            If folder Is Nothing Then folder = Path.GetTempPath()
            File.AppendAllText(Path.Combine(folder, "Log.txt"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & source & " " & detail & vbCrLf & If(ex Is Nothing, "", ex.ToString() & vbCrLf))
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Sends a visitor who has not signed in to the sign-in page, which brings them back.</summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session Is Nothing OrElse context.Session("UserCode") Is Nothing Then
                context.Response.Redirect("~/SignIn.axd?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub
    End Class
End Namespace
