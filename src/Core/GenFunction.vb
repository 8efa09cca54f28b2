Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Helpers shared by pages and data classes: client script registration and the application's
    ''' text log.
    ''' </summary>
    Public Class GenFunction

        Public Sub RunScript(ByVal page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
            If addScriptTag Then
                Script = "$(document).ready(function() {   " & Script & "});"
            End If
            ' The key joins the current second with the next Rnd value, so blocks registered in
            ' one request usually get distinct keys. ScriptManager renders only the first block
            ' for a given type and key.
            ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script, True)
        End Sub

        ' Appends a dated entry to the log file named by the LogFile setting (relative to the application's root).
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal detail1 As String, ByVal detail2 As String)
            ' A relative LogFile setting is resolved under the application root. When the setting
            ' is absent, App_Data/EMRLog.txt is used.
            Dim logFile As String = Path.Combine(HttpRuntime.AppDomainAppPath, If(ConfigurationManager.AppSettings("LogFile"), "App_Data/EMRLog.txt"))
            Dim entry As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & message & Environment.NewLine
            If ex IsNot Nothing Then entry &= ex.ToString() & Environment.NewLine
            ' Each non-empty detail goes on its own line after the message and the exception text.
            For Each detail As String In {detail1, detail2}
                If Not String.IsNullOrEmpty(detail) Then entry &= detail & Environment.NewLine
            Next
            ' Locking on the class's Type serialises appends within the process, so entries from
            ' concurrent requests do not interleave. CreateDirectory does nothing when the folder
            ' already exists.
            SyncLock GetType(GenFunction)
                Directory.CreateDirectory(Path.GetDirectoryName(logFile))
                File.AppendAllText(logFile, entry)
            End SyncLock
        End Sub

    End Class
End Namespace
