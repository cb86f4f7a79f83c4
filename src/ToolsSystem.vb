Partial Public Class ToolsSystem
    Inherits TaskPanelBase
    ' ================================
    ' Singleton pattern for panel object
    ' ================================
    Private Shared panelInstance As ToolsSystem

    ''' <summary>
    ''' Lazily creates one shared panel, so every caller gets the same instance and its state.
    ''' </summary>
    Public Shared Function CreateInstance() As ToolsSystem
        If panelInstance Is Nothing Then
            panelInstance = New ToolsSystem()
        End If

        Return panelInstance
    End Function
    Private Sub ButtonAutostart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonAutostart.Click
        FrmAutostart.Owner = MainForm
        FrmAutostart.Show()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim reg As New ClassRegistry
        Try
            ' Only names containing "Windows 7" or "Vista" use the .reg file; every other name
            ' takes the per-setting repairs.
            If InStr(GetWinName(), "Windows 7") > 0 Or InStr(GetWinName(), "Vista") > 0 Then
                reg.DisableRegistry(True)
                ' Process.Start does not wait, so the success message can appear before the .reg
                ' import is done.
                Diagnostics.Process.Start(Application.StartupPath & "\reg\\Hide.reg")
            Else
                reg.FixHideFile()
                reg.DisableRegistry(True)
                reg.DisableTaskMan(True)
                reg.DisableControlPanel(False)
                reg.DisableWindowsUpdate(True)
            End If
            ' Any exception skips this message and is shown instead.
            MsgBox("Process Completed successfully")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Dim reg As New ClassRegistry
            If InStr(GetWinName(), "Windows 7") > 0 Or InStr(GetWinName(), "Vista") > 0 Then
                reg.DisableRegistry(True)
                Diagnostics.Process.Start(Application.StartupPath & "\reg\\Safe.reg")
                MsgBox("Process Completed successfully")
            Else
                ' A False result ends with no message.
                If reg.FixSafeMode() Then
                    MsgBox("Process Completed successfully")
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FrmClearTemp.Owner = MainForm
        FrmClearTemp.Show()
    End Sub
End Class
