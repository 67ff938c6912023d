''' <summary>
''' Helpers shared by the pages: client script registration, dates as text in a given format and the error log.
''' </summary>
Public Class GenFunction
    ''' <summary>
    ''' Registers the script to run in the browser once the page, or the response of an asynchronous postback,
    ''' has loaded. The script text is its key, so a script registered twice in one request runs once; a message
    ''' (isMessage True) gets a key of its own and runs each time it is registered.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal isMessage As Boolean)
        Dim key As String = If(isMessage, Guid.NewGuid().ToString(), script)
        ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
    End Sub

    ''' <summary>
    ''' Parses text written in exactly the given format, as GetDateString writes it. Returns False when it does
    ''' not parse.
    ''' </summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Appends the message and the exception, with the time, to App_Data/ErrorLog.txt in the site. It never
    ''' throws, so a failure to log does not break the page that reports.
    ''' </summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal caption As String, ByVal details As String)
        Try
            Dim folder As String = Path.Combine(System.Web.HttpRuntime.AppDomainAppPath, "App_Data")
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, "ErrorLog.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & " " & caption & " " & details & Environment.NewLine & Convert.ToString(ex) & Environment.NewLine)
        Catch
        End Try
    End Sub
End Class
