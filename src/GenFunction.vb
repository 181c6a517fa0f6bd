''' <summary>
''' Page helpers shared by the screens: the session check, scripts sent to the browser and the fault log.
''' </summary>
Public Class GenFunction

    ''' <summary>Sends a request with no signed-in user to the sign-in page and ends it there.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session("UserCode") Is Nothing Then
            context.Response.Redirect("~/Login.aspx", True)
        End If
    End Sub

    ''' <summary>Runs the script in the browser once the response is rendered, on full and partial postbacks alike.</summary>
    Public Sub RunScript(page As Page, script As String, addScriptTags As Boolean)
        ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, addScriptTags)
    End Sub

    ''' <summary>Appends the time, the message and the exception's details to App_Data/Log/App.log.</summary>
    Public Sub AddToLogFile(message As String, ex As Exception, userCode As String, formName As String)
        Dim folder As String = HttpContext.Current.Server.MapPath("~/App_Data/Log")
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "App.log"),
            DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & userCode & " " & formName & " " & message & vbCrLf & ex.ToString() & vbCrLf)
    End Sub
End Class
