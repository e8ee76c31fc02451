Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.UI

Namespace ASP

<Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()> _
Public Class uicomponents_toolbar_ascx
    Inherits Global.UIComponents_ToolBar

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/UIComponents/ToolBar.ascx"
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "<div id=""" & Me.ClientID & """ class=""ToolBar" & IIf(Me.Autohide, " Autohide", "") & """>")
        For Each button As Global.ToolBarButton In Me.ToolButtonList
            __w.Write(vbCrLf & "    <a id=""tb" & HttpUtility.HtmlAttributeEncode(button.ButtonId) & """ class=""ToolButton"" href=""")
            __w.Write(HttpUtility.HtmlAttributeEncode(button.ButtonUrl))
            __w.Write(""" target=""frmReports"" title=""")
            __w.Write(HttpUtility.HtmlAttributeEncode(button.ButtonTooltip))
            __w.Write(""">")
            If Me.ShowCaption Then __w.Write(HttpUtility.HtmlEncode(button.ButtonCaption))
            __w.Write("</a>")
        Next
        __w.Write(vbCrLf & "</div>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As uicomponents_toolbar_ascx)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
