Imports System.Web

' ~/MRD/MRDSession.ashx (registered in Web.config): the MRD page's small server calls.
' Outlet=code stores the outlet that the user chose in Session("MRDOutletCode"); the page checks it when it reloads.
' Ping=module is the alerts control's keep-alive: the request itself renews the session.
Public Class MRDSessionHandler
    Implements IHttpHandler, SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request("Outlet") IsNot Nothing Then context.Session("MRDOutletCode") = context.Request("Outlet")
        context.Response.ContentType = "text/plain"
        context.Response.Write("OK")
    End Sub

End Class
