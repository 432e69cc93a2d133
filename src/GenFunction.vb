''' <summary>
''' General functions of the pharmacy-store pages: the session check, startup scripts, the error
''' log and date text.
''' </summary>
Public Class GenFunction

    ''' <summary>
    ''' Lets the request go on only for a user signed in to a store counter; anyone else is sent to
    ''' the sign-in page and the request ends there.
    ''' </summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If String.IsNullOrEmpty(Convert.ToString(context.Session("StoreCounter"))) Then
            context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl"), True)
        End If
    End Sub

    ''' <summary>
    ''' Registers a script that runs when the response arrives, on a first load and after a
    ''' partial postback alike. The script is its own key, so several scripts of one request all run.
    ''' </summary>
    Public Sub RunScript(ByVal page As System.Web.UI.Page, ByVal script As String, ByVal addScriptTags As Boolean)
        System.Web.UI.ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, addScriptTags)
    End Sub

    ''' <summary>
    ''' Appends the message, the time and the exception's detail to the error log that the
    ''' ErrorLogFile setting names, relative to the web application's folder.
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal text1 As String, ByVal text2 As String)
        Dim logFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, ConfigurationManager.AppSettings("ErrorLogFile"))
        Directory.CreateDirectory(Path.GetDirectoryName(logFile))
        File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & text1 & " " & text2 & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Writes a date in the given format with the invariant culture, so that the separator is
    ''' always "/".
    ''' </summary>
    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function
End Class
