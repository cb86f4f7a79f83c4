''' <summary>
''' Lazy singleton panel: the first CreateInstance call builds a Home, and later calls return it.
''' </summary>
Public Class Home
    Inherits TaskPanelBase
    Private Shared panelInstance As Home

    Public Shared Function CreateInstance() As Home
        If panelInstance Is Nothing Then
            panelInstance = New Home
        End If
        Return panelInstance
    End Function
End Class
