' Stand-in for the hospital application's sign-in, which is not part of this project: it puts the
' user name and hospital code it is given (form or query string) into the session keys that the
' payment mode page reads, and returns to ReturnUrl.
Public Class LoginStub
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        If Request("UserName") <> "" Then
            Session("UserName") = Request("UserName")
            Session("HoCode") = Request("HoCode")
            Response.Redirect(If(Request.QueryString("ReturnUrl"), "~/Login.aspx"))
        End If
    End Sub
End Class
