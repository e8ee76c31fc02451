Imports System.Collections.Generic

Public Class UIComponents_ToolBar
    Inherits System.Web.UI.UserControl

    ' Kept in the view state: the master sets the buttons on the first request only.
    Public Property ToolButtonList As List(Of ToolBarButton)
        Get
            If ViewState("ToolButtonList") Is Nothing Then Return New List(Of ToolBarButton)
            Return ViewState("ToolButtonList")
        End Get
        Set(ByVal value As List(Of ToolBarButton))
            ViewState("ToolButtonList") = value
        End Set
    End Property

    Public Property Autohide As Boolean
    Public Property ShowCaption As Boolean

End Class
