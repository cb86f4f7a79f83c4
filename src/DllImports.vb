' Opens a folder in a shell Explorer window through the ShellExecute call with the Explore verb.
Imports System.Runtime.InteropServices
Public Class DllImports
    Private Declare Auto Function ShellExecute Lib "shell32.dll" Alias "ShellExecute" (ByVal hwnd As IntPtr, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As IntPtr
    Private Const SW_SHOWNORMAL As Integer = 1

    Sub OpenExplorer(Optional ByVal InitialDirectory As String = "")
        ' The returned handle and any error are both ignored, so a failure is silent.
        On Error Resume Next
        Call ShellExecute(IntPtr.Zero, "Explore", InitialDirectory, vbNullString, vbNullString, SW_SHOWNORMAL)
    End Sub
End Class
