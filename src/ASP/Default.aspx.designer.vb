Option Strict Off
Option Explicit On

Imports System.Web.UI

Namespace ASP

' The start page: a content page of the MRD master that fills none of its placeholders.
<Global.System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()> _
Public Class mrd_default_aspx
    Inherits Global.System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    <DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        Me.AppRelativeVirtualPath = "~/MRD/Default.aspx"
    End Sub

    <DebuggerNonUserCode()> _
    Private Sub __BuildControlTree(ByVal __ctrl As mrd_default_aspx)
        __ctrl.MasterPageFile = "~/MRD/MRDMaster.master"
    End Sub

    <DebuggerNonUserCode()> _
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.__BuildControlTree(Me)
    End Sub
End Class
End Namespace
