Public Class UIComponents_Alerts
    Inherits System.Web.UI.UserControl

    ' Minutes between two pings that keep the session alive.
    Public Property PingInterval As Integer
    Public Property CurrentModule As String

End Class
