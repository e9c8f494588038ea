Imports System.IO
Imports System.Web.Hosting

Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>
    ''' Writes error details to a text file under the running web application's own folder.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>Appends a dated entry with the message and the exception to App_Data\ErrorLog.txt.</summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal userName As String, ByVal pageName As String)
            ' HostingEnvironment.ApplicationPhysicalPath is only filled in when the code runs
            ' inside ASP.NET hosting, so this path only resolves there.
            Dim logFile As String = Path.Combine(HostingEnvironment.ApplicationPhysicalPath, "App_Data", "ErrorLog.txt")
            ' AppendAllText creates the file on first use; ex must not be Nothing, since
            ' ex.ToString() is called on it.
            File.AppendAllText(logFile, Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userName & " " & pageName & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

    End Class

End Namespace
