Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' A stand-in for the hospital's sign-in, which is not part of this project: /Login.ashx takes HoCode, UserCode,
''' UserName and StoreCounter (query or form), puts them into the session and opens the GRN list. Without a
''' UserCode it shows a plain form asking for them. It checks no password.
''' </summary>
Public Class LoginStandIn
    Implements IHttpHandler, IRequiresSessionState

    Private Shared ReadOnly Fields As String() = {"HoCode", "UserCode", "UserName", "StoreCounter"}

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        If String.IsNullOrEmpty(context.Request("UserCode")) Then
            context.Response.ContentType = "text/html"
            context.Response.Write("<!DOCTYPE html><html><head><title>Sign in (stand-in)</title></head><body><h1>Sign in (stand-in)</h1><form method=""post"">")
            For Each field In Fields
                context.Response.Write(String.Format("<p><label>{0} <input name=""{0}"" /></label></p>", field))
            Next
            context.Response.Write("<p><input type=""submit"" value=""Sign in"" /></p></form></body></html>")
            Return
        End If
        For Each field In Fields
            context.Session(field) = context.Request(field)
        Next
        context.Response.Redirect("~/PharmacyStore/GRNListView.aspx", False)
    End Sub
End Class
