''' <summary>
''' Stand-in for the hospital's sign-in, which is not part of this program: it signs in anyone, putting the
''' HoCode it is given into the session, and returns to ReturnUrl, the page that sent the user here.
''' Without a HoCode it shows a form that asks for one.
''' </summary>
Public Class Login
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If String.IsNullOrEmpty(context.Request("HoCode")) Then
            context.Response.Write("<form>HoCode <input name=""HoCode"" /><input type=""hidden"" name=""ReturnUrl"" value=""" &
                HttpUtility.HtmlAttributeEncode(context.Request("ReturnUrl")) & """ /> <input type=""submit"" value=""Sign in"" /></form>")
        Else
            context.Session("HoCode") = context.Request("HoCode")
            context.Response.Redirect(context.Request("ReturnUrl"))
        End If
    End Sub
End Class
