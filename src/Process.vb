''' <summary>
''' Lazy singleton panel: the first CreateInstance call builds a Process, and later calls return
''' that instance.
''' </summary>
Public Class Process
    Inherits TaskPanelBase
    Private Shared panelInstance As Process

    Public Shared Function CreateInstance() As Process
        If panelInstance Is Nothing Then
            panelInstance = New Process
        End If
        Return panelInstance
    End Function
End Class
