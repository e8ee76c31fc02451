Option Strict Off
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP

<Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()> _
Public Class login_aspx
    Inherits Global.Login
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/Login.aspx"
    End Sub

    <DebuggerNonUserCode()> _
    Private Function __BuildControlform1() As HtmlForm
        Dim __ctrl As HtmlForm = New HtmlForm()
        __ctrl.ID = "form1"
        Me.txtUserName = New HtmlInputText()
        Me.txtUserName.ID = "txtUserName"
        Me.txtPassword = New HtmlInputPassword()
        Me.txtPassword.ID = "txtPassword"
        Me.btnLogin = New HtmlInputSubmit()
        Me.btnLogin.ID = "btnLogin"
        Me.btnLogin.Value = "Sign in"
        Me.lblMessage = New HtmlGenericControl("span")
        Me.lblMessage.ID = "lblMessage"
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(Me.txtUserName)
        __parser.AddParsedSubObject(Me.txtPassword)
        __parser.AddParsedSubObject(Me.btnLogin)
        __parser.AddParsedSubObject(Me.lblMessage)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Renderform1))
        Return __ctrl
    End Function

    Private Sub __Renderform1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "    <table>" & vbCrLf & "        <tr><td>User name</td><td>")
        parameterContainer.Controls(0).RenderControl(__w)
        __w.Write("</td></tr>" & vbCrLf & "        <tr><td>Password</td><td>")
        parameterContainer.Controls(1).RenderControl(__w)
        __w.Write("</td></tr>" & vbCrLf & "        <tr><td></td><td>")
        parameterContainer.Controls(2).RenderControl(__w)
        __w.Write(" ")
        parameterContainer.Controls(3).RenderControl(__w)
        __w.Write("</td></tr>" & vbCrLf & "    </table>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As login_aspx)
        Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
        __parser.AddParsedSubObject(New LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf & "<head><title>MRD - Sign in</title></head>" & vbCrLf & "<body>" & vbCrLf & "    "))
        __parser.AddParsedSubObject(Me.__BuildControlform1())
        __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
