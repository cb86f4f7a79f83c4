''' <summary>
''' Base for tool panels; its background image comes from the designer.
''' </summary>
Public Class TaskPanelBase

End Class
