Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Functions shared by the laboratory pages: session check, client scripts, logging and dates.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request with no signed-in user to the sign-in page named by the LoginUrl setting,
        ''' with the current URL to come back to, and ends the request.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers a script with the page's ScriptManager, so that it runs after full and partial
        ''' postbacks alike. Each call has its own key and adds to the others; each script is closed
        ''' with a semicolon, as the host joins them. With runNow False the script waits until the
        ''' document is ready.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal runNow As Boolean)
            If Not runNow Then
                script = "$(function(){" & script & ";})"
            End If
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript" & Guid.NewGuid().ToString("N"), script & ";", True)
        End Sub

        ''' <summary>
        ''' Appends the time, the message and the exception to the day's log file in the folder named
        ''' by the LogFolder setting. The page passes "" for the last two arguments, which add nothing.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal notUsed1 As String, ByVal notUsed2 As String)
            Dim folder As String = HostingEnvironment.MapPath(ConfigurationManager.AppSettings("LogFolder"))
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, Date.Today.ToString("yyyyMMdd") & ".log"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' True, with the date in value, when text matches format exactly (invariant culture).
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

    End Class

End Namespace
