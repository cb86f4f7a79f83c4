Imports Microsoft.Win32

''' <summary>
''' Restores the registry settings that USB malware changes. For the Disable members, True leaves
''' the tool usable (0) and False restricts it (1).
''' </summary>
Public Class ClassRegistry
    Private Const PoliciesKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\"
    Private Const SafeBootKey As String = "HKEY_LOCAL_MACHINE\SYSTEM\CurrentControlSet\Control\SafeBoot\"

    ''' <summary>
    ''' The driver classes that Safe Mode loads: class GUID and class name.
    ''' </summary>
    Private Shared ReadOnly SafeBootClasses(,) As String = {
        {"{4D36E967-E325-11CE-BFC1-08002BE10318}", "DiskDrive"},
        {"{4D36E96A-E325-11CE-BFC1-08002BE10318}", "hdc"},
        {"{4D36E96B-E325-11CE-BFC1-08002BE10318}", "Keyboard"},
        {"{4D36E96F-E325-11CE-BFC1-08002BE10318}", "Mouse"},
        {"{4D36E97D-E325-11CE-BFC1-08002BE10318}", "System"},
        {"{71A27CDD-812A-11D0-BEC7-08002BE2092F}", "Volume"}}

    Public Sub DisableRegistry(ByVal enable As Boolean)
        SetPolicy("System", "DisableRegistryTools", enable)
    End Sub

    Public Sub DisableTaskMan(ByVal enable As Boolean)
        SetPolicy("System", "DisableTaskMgr", enable)
    End Sub

    Public Sub DisableControlPanel(ByVal enable As Boolean)
        SetPolicy("Explorer", "NoControlPanel", enable)
    End Sub

    Public Sub DisableWindowsUpdate(ByVal enable As Boolean)
        SetPolicy("Explorer", "NoWindowsUpdate", enable)
    End Sub

    Private Sub SetPolicy(ByVal keyName As String, ByVal valueName As String, ByVal enable As Boolean)
        Registry.SetValue(PoliciesKey & keyName, valueName, If(enable, 0, 1), RegistryValueKind.DWord)
    End Sub

    ''' <summary>
    ''' Lets Explorer show hidden files again.
    ''' </summary>
    Public Sub FixHideFile()
        Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced", "Hidden", 1, RegistryValueKind.DWord)
        Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\Folder\Hidden\SHOWALL", "CheckedValue", 1, RegistryValueKind.DWord)
    End Sub

    ''' <summary>
    ''' Recreates the SafeBoot Minimal and Network keys whose loss stops Windows from starting in
    ''' Safe Mode. False when the registry refuses the write.
    ''' </summary>
    Public Function FixSafeMode() As Boolean
        Try
            For Each mode As String In {"Minimal", "Network"}
                For i As Integer = 0 To SafeBootClasses.GetUpperBound(0)
                    Registry.SetValue(SafeBootKey & mode & "\" & SafeBootClasses(i, 0), "", SafeBootClasses(i, 1))
                Next
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
