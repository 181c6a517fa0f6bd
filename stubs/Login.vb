' Stand-in for the sign-in service, which is outside this project: no password check. It takes a user code,
' a hospital code and an outlet code (which may be left empty), puts them in the session under the names the
' screens read and sends the user on to the Medicine Acceptance page. Served at /Login.aspx (see web.config).
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        If String.IsNullOrEmpty(request("UserCode")) Then
            context.Response.Write("<form method=""post"">User <input name=""UserCode"" /> Hospital <input name=""HoCode"" />" &
                                   " Outlet <input name=""OutletCode"" /> <input type=""submit"" value=""Sign in"" /></form>")
            Return
        End If
        context.Session("UserCode") = request("UserCode")
        context.Session("HoCode") = request("HoCode")
        context.Session("OutletCode") = request("OutletCode")
        context.Response.Redirect("~/Theatre/TheatreMedicineAcceptance.aspx", False)
    End Sub
End Class
