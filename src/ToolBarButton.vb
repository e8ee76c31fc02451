''' <summary>
''' A toolbar button, serializable because ToolBar keeps the list in view state.
''' </summary>
<Serializable()> _
Public Class ToolBarButton
    Public Property ButtonCaption As String
    Public Property ButtonUrl As String
    Public Property ButtonId As String
    Public Property ButtonTooltip As String
End Class
