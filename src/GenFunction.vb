' Shared helpers of the EMR's pages: client scripts, the error log, date parsing and the sign-in check.
Public Class GenFunction

    Public Sub RunScript(ByVal Page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        If addScriptTag = True Then
            Script = "$(document).ready(function() {   " & Script & "});"
        End If
        ScriptManager.RegisterClientScriptBlock(Page, Page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & CStr(Rnd(1500)), Script, True)
    End Sub

    ' Reserved1 and Reserved2 are passed by the pages; nothing tells what they are for.
    Public Sub AddToLogFile(ByVal Message As String, ByVal Ex As Exception, ByVal Reserved1 As String, ByVal Reserved2 As String)
        Dim LogPath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("LogFile"))
        SyncLock GetType(GenFunction)
            File.AppendAllText(LogPath, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & Message & Environment.NewLine & Convert.ToString(Ex) & Environment.NewLine)
        End SyncLock
    End Sub

    Public Function ConvertToDate(ByVal Text As String, ByRef Value As DateTime, ByVal Format As String) As Boolean
        Return DateTime.TryParseExact(Text, Format, CultureInfo.InvariantCulture, DateTimeStyles.None, Value)
    End Function

    Public Sub CheckSession()
        Dim Context As HttpContext = HttpContext.Current
        If Len(Context.Session("UserCode")) <= 0 Then
            Context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(Context.Request.RawUrl))
        End If
    End Sub

End Class
