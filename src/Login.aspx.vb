' A plain stand-in for the product's sign-in: checks the user name and password through UserProfileBLL, fills the
' session fields that the MRD page reads and sends the user to the start page.
Imports Cylaza.Mediware.CAS.Domain

Public Class Login
    Inherits System.Web.UI.Page

    Protected WithEvents txtUserName As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtPassword As System.Web.UI.HtmlControls.HtmlInputPassword
    Protected WithEvents btnLogin As System.Web.UI.HtmlControls.HtmlInputSubmit
    Protected WithEvents lblMessage As System.Web.UI.HtmlControls.HtmlGenericControl

    Protected Sub btnLogin_ServerClick(sender As Object, e As EventArgs) Handles btnLogin.ServerClick
        Dim dtUser As DataTable = New UserProfileBLL().ValidateUser(txtUserName.Value.Trim, txtPassword.Value)
        If dtUser.Rows.Count = 0 Then
            lblMessage.InnerText = "Invalid user name or password."
            Exit Sub
        End If
        For Each key As String In New String() {"HoCode", "UserCode", "UserName", "UserRealName", "Designation", "DoCode", "OutletCode"}
            Session(key) = dtUser.Rows(0)(key)
        Next
        Response.Redirect("~/MRD/Default.aspx")
    End Sub

End Class
