Imports Microsoft.Win32

Public Class RepairSystemTests
    Private Const Policies As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Policies\"
    Private Const Advanced As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Explorer\Advanced"
    Private Const ShowAll As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\Windows\CurrentVersion\Explorer\Advanced\Folder\Hidden\SHOWALL"
    ''' <summary>
    ''' This is a relative path, opened under both LocalMachine and CurrentUser, so one constant
    ''' names the machine Run key and the user Run key.
    ''' </summary>
    Private Const Run As String = "SOFTWARE\Microsoft\Windows\CurrentVersion\Run"
    Private tools As ToolsSystem

    <SetUp>
    Public Sub OpenRepairSystemPage()
        ' The page's button is clicked first, so the page is on screen before its buttons are
        ' reached through CreateInstance.
        OpenMainWindow().ButtonFixSystem.PerformClick()
        tools = ToolsSystem.CreateInstance()
    End Sub

    <Test>
    Public Sub RepairRegistryUndoesTheRestrictions()
        ' Each value is seeded opposite to what the repair is expected to leave. NoControlPanel
        ' starts at 0 and must end at 1. Hidden=2 and CheckedValue=0 differ from the 1 that
        ' FixHideFile writes.
        Registry.SetValue(Policies & "System", "DisableRegistryTools", 1, RegistryValueKind.DWord)
        Registry.SetValue(Policies & "System", "DisableTaskMgr", 1, RegistryValueKind.DWord)
        Registry.SetValue(Policies & "Explorer", "NoWindowsUpdate", 1, RegistryValueKind.DWord)
        Registry.SetValue(Policies & "Explorer", "NoControlPanel", 0, RegistryValueKind.DWord)
        Registry.SetValue(Advanced, "Hidden", 2, RegistryValueKind.DWord)
        Registry.SetValue(ShowAll, "CheckedValue", 0, RegistryValueKind.DWord)

        ' Exactly one message box is expected, with the success text. MessagesShownBy closes it so
        ' that PerformClick returns.
        Assert.That(MessagesShownBy(AddressOf tools.Button3.PerformClick), Iz.EqualTo({"Process Completed successfully"}))
        Assert.That(Registry.GetValue(Policies & "System", "DisableRegistryTools", Nothing), Iz.EqualTo(0))
        Assert.That(Registry.GetValue(Policies & "System", "DisableTaskMgr", Nothing), Iz.EqualTo(0))
        Assert.That(Registry.GetValue(Policies & "Explorer", "NoWindowsUpdate", Nothing), Iz.EqualTo(0))
        Assert.That(Registry.GetValue(Policies & "Explorer", "NoControlPanel", Nothing), Iz.EqualTo(1))
        Assert.That(Registry.GetValue(Advanced, "Hidden", Nothing), Iz.EqualTo(1))
        Assert.That(Registry.GetValue(ShowAll, "CheckedValue", Nothing), Iz.EqualTo(1))
    End Sub

    <Test>
    Public Sub RepairSafeModeRecreatesTheSafeBootKeys()
        ' False means no error if SafeBoot is already absent, so both Minimal and Network must be
        ' rebuilt from nothing.
        Registry.LocalMachine.DeleteSubKeyTree("SYSTEM\CurrentControlSet\Control\SafeBoot", False)
        Assert.That(MessagesShownBy(AddressOf tools.Button1.PerformClick), Iz.EqualTo({"Process Completed successfully"}))
        For Each mode As String In {"Minimal", "Network"}
            Using key As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Control\SafeBoot\" & mode)
                ' Only the DiskDrive class GUID is checked, without regard to case. The mode
                ' argument names which subkey failed.
                Assert.That(key.GetSubKeyNames(), Has.Some.EqualTo("{4D36E967-E325-11CE-BFC1-08002BE10318}").IgnoreCase, mode)
            End Using
        Next
    End Sub

    <Test>
    Public Sub AutostartListsAndDisablesRunEntries()
        ' There is one entry in each hive, so each row of the list must show the key it came from.
        Registry.LocalMachine.CreateSubKey(Run).SetValue("AlteRoTestMachine", "machine.exe")
        Registry.CurrentUser.CreateSubKey(Run).SetValue("AlteRoTestUser", "user.exe")
        tools.ButtonAutostart.PerformClick()
        Dim autostart As FrmAutostart = Application.OpenForms.OfType(Of FrmAutostart).Single()
        Try
            Dim rows As List(Of ListViewItem) = autostart.ListView1.Items.Cast(Of ListViewItem).ToList()
            Dim machine As ListViewItem = rows.Single(Function(r) r.Text = "AlteRoTestMachine")
            Dim user As ListViewItem = rows.Single(Function(r) r.Text = "AlteRoTestUser")
            Assert.That(machine.SubItems(1).Text, Iz.EqualTo("machine.exe"))
            ' Column 2 holds the full key path of the entry's source, compared without regard to
            ' case.
            Assert.That(machine.SubItems(2).Text, Iz.EqualTo("HKEY_LOCAL_MACHINE\" & Run).IgnoreCase)
            Assert.That(user.SubItems(2).Text, Iz.EqualTo("HKEY_CURRENT_USER\" & Run).IgnoreCase)

            ' With nothing selected, Disable shows exactly one message, and the machine entry must
            ' stay in place.
            Assert.That(MessagesShownBy(AddressOf autostart.ButtonDisable.PerformClick).Count, Iz.EqualTo(1), "nothing selected")
            Assert.That(Registry.LocalMachine.OpenSubKey(Run).GetValue("AlteRoTestMachine"), Iz.EqualTo("machine.exe"))

            ' Disabling the user row deletes its registry value and removes the row, while the
            ' machine entry survives, so the deletion follows the selected row's own key.
            user.Selected = True
            autostart.ButtonDisable.PerformClick()
            Assert.That(Registry.CurrentUser.OpenSubKey(Run).GetValue("AlteRoTestUser"), Iz.Null)
            Assert.That(autostart.ListView1.Items.Contains(user), Iz.False)
            Assert.That(Registry.LocalMachine.OpenSubKey(Run).GetValue("AlteRoTestMachine"), Iz.EqualTo("machine.exe"))
        Finally
            autostart.Close()
            ' False keeps DeleteValue quiet when the value is already gone.
            Registry.LocalMachine.OpenSubKey(Run, True).DeleteValue("AlteRoTestMachine", False)
        End Try
    End Sub

    <Test>
    Public Sub DiskCleanupDeletesEveryFileOfTheFolder()
        ' a.tmp sits at the top and b.tmp in a subfolder, so ClearFolder must recurse to empty
        ' both.
        Dim folder As String = NewFolder("a.tmp", "sub/b.tmp")
        tools.Button4.PerformClick()
        Dim cleanup As FrmClearTemp = Application.OpenForms.OfType(Of FrmClearTemp).Single()
        ' ClearFolder is called directly on the throwaway folder.
        cleanup.ClearFolder(New DirectoryInfo(folder))
        cleanup.Close()
        Assert.That(Directory.GetFiles(folder, "*", SearchOption.AllDirectories), Iz.Empty)
        ' Rows are compared in any order. Each deleted file appears once, with the status text
        ' Deleteing.
        Assert.That(Rows(cleanup.ListView1), Iz.EquivalentTo({Path.Combine(folder, "a.tmp") & "|Deleteing", Path.Combine(folder, "sub", "b.tmp") & "|Deleteing"}))
    End Sub
End Class
