''' <summary>
''' Lazy singleton panel: the first CreateInstance call builds a Store, and later calls return it.
''' </summary>
Public Class Store
    Inherits TaskPanelBase
    Private Shared panelInstance As Store

    Public Shared Function CreateInstance() As Store
        If panelInstance Is Nothing Then
            panelInstance = New Store
        End If
        Return panelInstance
    End Function
End Class
