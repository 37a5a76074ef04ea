' STAND-IN for sign-in, which belongs to the larger hospital program and is not part of this project.
' Served at ~/Login.aspx (web.config): it takes a user code and a hospital code, keeps them in the
' session as UserCode and HoCode, and returns to the address it was given. It checks no password.
Public Class LoginStub
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message As String = ""
        Dim returnUrl As String = context.Request.QueryString("ReturnUrl")
        If context.Request.HttpMethod = "POST" Then
            Dim userCode As String = Convert.ToString(context.Request.Form("UserCode")).Trim()
            Dim hoCode As String = Convert.ToString(context.Request.Form("HoCode")).Trim()
            If userCode = "" OrElse hoCode = "" Then
                message = "Enter the user code and the hospital code."
            Else
                context.Session("UserCode") = userCode
                context.Session("HoCode") = hoCode
                context.Response.Redirect(If(String.IsNullOrEmpty(returnUrl), VirtualPathUtility.ToAbsolute("~/"), returnUrl), False)
                Return
            End If
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><form method=""post"">" &
            "<p id=""message"">" & HttpUtility.HtmlEncode(message) & "</p>" &
            "<label>User code <input name=""UserCode"" /></label> <label>Hospital code <input name=""HoCode"" /></label> " &
            "<input type=""submit"" id=""signIn"" value=""Sign in"" /></form></body></html>")
    End Sub
End Class
