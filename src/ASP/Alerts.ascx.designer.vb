Option Strict Off
Option Explicit On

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
End Class
End Namespace
