Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Stand-in for the hospital program's sign-in, which is not part of this page. It checks no
''' password: it takes a user code and a store counter, puts them into the session as UserCode and
''' StoreCounter, and goes back to ReturnUrl. Without a user code it shows a form asking for both.
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim returnUrl As String = context.Request("ReturnUrl")
        If returnUrl Is Nothing OrElse Not returnUrl.StartsWith("/") Then returnUrl = "/"
        If String.IsNullOrEmpty(context.Request("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body>" &
                                   "<form method=""get""><input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(returnUrl) & """/>" &
                                   "User code <input name=""UserCode""/> Store counter <input name=""StoreCounter"" value=""1""/> " &
                                   "<input type=""submit"" value=""Sign in""/></form></body></html>")
        Else
            context.Session("UserCode") = context.Request("UserCode")
            context.Session("StoreCounter") = context.Request("StoreCounter")
            context.Response.Redirect(returnUrl, False)
        End If
    End Sub

End Class
