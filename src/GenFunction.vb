Imports System.Configuration
Imports System.IO
Imports System.Web

Public Class GenFunction

    ' Sends a request that has no signed-in user to the sign-in page.
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If Len(context.Session("UserCode")) = 0 Then context.Response.Redirect("~/Login.aspx")
    End Sub

    ' Appends the time, message and exception to the log file that Web.config's "LogFile" names.
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal source As String, ByVal extra As String)
        Dim path As String = HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFile"))
        Directory.CreateDirectory(System.IO.Path.GetDirectoryName(path))
        File.AppendAllText(path, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & message & vbCrLf & ex.ToString() & vbCrLf)
    End Sub

End Class
