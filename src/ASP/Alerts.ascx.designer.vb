Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.UI

Namespace ASP

<Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()> _
Public Class uicomponents_alerts_ascx
    Inherits Global.UIComponents_Alerts

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/UIComponents/Alerts.ascx"
    End Sub

    Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        __w.Write(vbCrLf & "<script type=""text/javascript"">" & vbCrLf & "    setInterval(function () { $.get('")
        __w.Write(Me.ResolveUrl("~/MRD/MRDSession.ashx"))
        __w.Write("', { Ping: '")
        __w.Write(HttpUtility.JavaScriptStringEncode(Me.CurrentModule))
        __w.Write("' }); }, ")
        __w.Write(Me.PingInterval)
        __w.Write(" * 60000);" & vbCrLf & "</script>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As uicomponents_alerts_ascx)
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control1))
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
