' STAND-IN, not the real thing: the hospital system's sign-in is not part of this page and is not rebuilt here.
' It checks no password. It takes a user name and a patient visit, signs the user in for this session
' (Session UserCode, UserName and HoCode) and opens Code Blue Entry for that visit. Served as SignIn.axd (web.config).

''' <summary>
''' Without a user name, a form for one and a patient visit; with one, signs in and opens the page with the visit's query string
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Private Shared ReadOnly VisitFields() As String = {"Pt_No", "VisitNo", "DoCode", "VisitDate"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        If String.IsNullOrEmpty(request("UserName")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<html><head><title>Sign in (stand-in)</title></head><body><form method=""post"">")
            For Each field As String In {"UserName"}.Concat(VisitFields)
                context.Response.Write(String.Format("<p>{0} <input name=""{0}"" value=""{1}"" /></p>", field, HttpUtility.HtmlEncode(request(field))))
            Next
            context.Response.Write("<input type=""submit"" id=""btSignIn"" value=""Sign in"" /></form></body></html>")
            Return
        End If

        context.Session("UserCode") = request("UserName")
        context.Session("UserName") = request("UserName")
        context.Session("HoCode") = ConfigurationManager.AppSettings("HoCode")
        context.Response.Redirect("~/Casualty/CodeBlueEntry.aspx?" & String.Join("&", VisitFields.Select(Function(field) field & "=" & HttpUtility.UrlEncode(request(field)))))
    End Sub

End Class
