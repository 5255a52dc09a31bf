Imports System.IO
Imports System.Web
Imports System.Web.UI

Public Class GenFunction

    ''' <summary>
    ''' Registers Script to run in the browser when the page or an asynchronous postback loads; with
    ''' addScriptTag True it is wrapped in a jQuery document-ready handler.
    ''' </summary>
    Public Sub RunScript(ByVal _page As Page, ByVal Script As String, Optional ByVal addScriptTag As Boolean = False)
        Dim myScript As String
        If addScriptTag = True Then
            myScript = "$(document).ready(function() {   " & Script & "});"
        Else
            myScript = Script
        End If
        ' A new Guid key on every call means repeated calls add blocks rather than replacing an
        ' earlier one on the same page.
        ScriptManager.RegisterClientScriptBlock(_page, _page.GetType(), Guid.NewGuid().ToString(), myScript, True)
    End Sub

    ' Appends one entry to the site's App_Data/ErrorLog.txt.
    Public Sub AddToLogFile(ByVal sMessage As String, ByVal ex As Exception, ByVal sExtra1 As String, ByVal sExtra2 As String)
        Dim sFolder As String = Path.Combine(HttpRuntime.AppDomainAppPath, "App_Data")
        Directory.CreateDirectory(sFolder)
        ' Each entry is the local time and message, the exception's full ToString, the two extras,
        ' then a blank line; an ex of Nothing throws here.
        File.AppendAllText(Path.Combine(sFolder, "ErrorLog.txt"), DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & sMessage & vbCrLf & ex.ToString() & vbCrLf & sExtra1 & vbCrLf & sExtra2 & vbCrLf & vbCrLf)
    End Sub
End Class
