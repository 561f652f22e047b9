' Stand-in for the larger program's sign-in page (~/Login.aspx), which is not part of this repository.
' It checks no password: it puts UserCode, UserName, HoCode and StoreCounter, as given, into the session
' and returns to ReturnUrl. Mapped to Login.aspx in src/web.config.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStub
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim request As HttpRequest = context.Request
        Dim fields() As String = {"UserCode", "UserName", "HoCode", "StoreCounter"}
        If String.IsNullOrEmpty(request("UserCode")) Then
            context.Response.Write("<html><body><h3>Sign in (stand-in)</h3><form method=""post"">")
            For Each field As String In fields
                context.Response.Write(field & " <input name=""" & field & """ id=""" & field & """ /><br/>")
            Next
            context.Response.Write("<input type=""hidden"" name=""ReturnUrl"" value=""" & HttpUtility.HtmlAttributeEncode(request("ReturnUrl")) & """ />")
            context.Response.Write("<input type=""submit"" id=""SignIn"" value=""Sign in"" /></form></body></html>")
            Return
        End If
        For Each field As String In fields
            context.Session(field) = request(field)
        Next
        Dim returnUrl As String = request("ReturnUrl")
        context.Response.Redirect(If(String.IsNullOrEmpty(returnUrl), "~/PharmacyStore/QuotationSupplierWise.aspx", returnUrl))
    End Sub
End Class
