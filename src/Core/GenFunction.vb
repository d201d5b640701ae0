Namespace Cylaza.Mediware.CAS.Core
    Public Class GenFunction

        ''' <summary>
        ''' Appends the message and the exception, with the time, to the file named by the LogFile
        ''' setting, or to App_Data/ErrorLog.txt when the setting is empty.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userCode As String, ByVal pageName As String)
            Dim logFile As String = Configuration.ConfigurationManager.AppSettings("LogFile")
            If String.IsNullOrEmpty(logFile) Then
                logFile = IO.Path.Combine(System.Web.HttpRuntime.AppDomainAppPath, "App_Data", "ErrorLog.txt")
            End If
            IO.File.AppendAllText(logFile, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") + " " + userCode + " " + pageName + " " + message + Environment.NewLine + Convert.ToString(ex) + Environment.NewLine)
        End Sub

    End Class
End Namespace
