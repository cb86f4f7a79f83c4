''' <summary>
''' Tests the shield page. GetFilesUSB lists hidden program files as Suspicious and lists
''' autorun.inf and its open= target as Risky. ShowThreats reports the outcome on the page label, on
''' the popup and in MainForm.foundVir. Delete and Delete All remove files and rows. Scan appends a
''' separator because GetFilesUSB expects a drive path that ends in one.
''' </summary>
Public Class USBShieldTests
    Private shield As USBShield

    ''' <summary>The shield page on the open main window, its list emptied.</summary>
    <SetUp>
    Public Sub OpenShieldPage()
        OpenMainWindow().ButtonUSBShield.PerformClick()
        shield = USBShield.CreateInstance()
        shield.ListView1.Items.Clear()
    End Sub

    ''' <summary>Scans the folder as a drive, with a separator at its end as the code asks.</summary>
    Private Function Scan(folder As String) As List(Of String)
        USBShield.GetFilesUSB(folder & Path.DirectorySeparatorChar)
        Return Rows(shield.ListView1)
    End Function

    <Test>
    Public Sub ScanListsHiddenProgramsAndAutorunAndShowsThreats()
        Dim drive As String = NewFolder(".a.exe", ".b.vbs", "c.exe", "d.txt")
        File.WriteAllText(Path.Combine(drive, "autorun.inf"), "[AutoRun]" & vbCrLf & "open=c.exe" & vbCrLf)
        Dim d As String = drive & Path.DirectorySeparatorChar
        ' c.exe is not hidden but is listed as Risky because autorun's open= names it. d.txt
        ' matches nothing.
        Assert.That(Scan(drive), Iz.EquivalentTo({d & ".a.exe|Suspicious", d & ".b.vbs|Suspicious", d & "autorun.inf|Risky", d & "c.exe|Risky"}))

        USBShield.ShowThreats()
        Assert.That(shield.lblShield.Text, Iz.EqualTo("Threats have been detected"))
        Assert.That(MainForm.foundVir, Iz.True)
        ' After each ShowThreats call, exactly one popup must be open, showing the same text as
        ' the page label.
        Assert.That(Application.OpenForms.OfType(Of FrmPopup).Single().Lbthreats.Text, Iz.EqualTo("Threats have been detected"))

        shield.ListView1.Items.Clear()
        ' The same visible files without autorun.inf give no rows, which must turn the label, the
        ' flag and the popup back to the no-threat state.
        Assert.That(Scan(NewFolder("c.exe", "d.txt")), Iz.Empty)
        USBShield.ShowThreats()
        Assert.That(shield.lblShield.Text, Iz.EqualTo("No threats found"))
        Assert.That(MainForm.foundVir, Iz.False)
        Assert.That(Application.OpenForms.OfType(Of FrmPopup).Single().Lbthreats.Text, Iz.EqualTo("No threats found"))
    End Sub

    <Test>
    Public Sub AutorunTargetRules()
        Dim parent As String = NewFolder("x.exe")
        Dim outside As String = Path.Combine(parent, "drive")
        Directory.CreateDirectory(outside)
        File.WriteAllText(Path.Combine(outside, "autorun.inf"), "[AutoRun]" & vbCrLf & "open=..\x.exe" & vbCrLf)
        ' open= climbs out of the drive with ..\, so only autorun.inf is listed, and x.exe in the
        ' parent folder is not.
        Assert.That(Scan(outside), Iz.EqualTo({outside & Path.DirectorySeparatorChar & "autorun.inf|Risky"}), "a target outside the drive")

        shield.ListView1.Items.Clear()
        Dim listed As String = NewFolder(".t.exe")
        File.WriteAllText(Path.Combine(listed, "autorun.inf"), "[AutoRun]" & vbCrLf & "open=.t.exe" & vbCrLf)
        ' The target is already listed as a hidden file, so it must not be added a second time.
        Assert.That(Scan(listed).FindAll(Function(row) row.Contains(".t.exe")).Count, Iz.EqualTo(1), "a target already listed")

        shield.ListView1.Items.Clear()
        Dim anyCase As String = NewFolder("c.exe")
        File.WriteAllText(Path.Combine(anyCase, "autorun.inf"), " [autorun] " & vbCrLf & " OPEN = c.exe " & vbCrLf)
        ' Padding and case differ here. The same trimming and case rules that IniReadValue keeps
        ' must still find c.exe.
        Assert.That(Scan(anyCase), Has.Member(anyCase & Path.DirectorySeparatorChar & "c.exe|Risky"), "section and key in another case")

        shield.ListView1.Items.Clear()
        Dim otherSection As String = NewFolder("c.exe")
        File.WriteAllText(Path.Combine(otherSection, "autorun.inf"), "[Other]" & vbCrLf & "open=c.exe" & vbCrLf)
        ' An open= key under a section other than AutoRun names no target.
        Assert.That(Scan(otherSection), Iz.EqualTo({otherSection & Path.DirectorySeparatorChar & "autorun.inf|Risky"}), "open= in another section")
    End Sub

    <Test>
    Public Sub DeleteRemovesTheSelectedFileAndDeleteAllTheRest()
        Dim drive As String = NewFolder(".a.exe", ".b.exe", ".c.cmd")
        Scan(drive)
        RowOf(shield.ListView1, ".a.exe").Selected = True
        shield.ButtonDelete.PerformClick()
        Assert.That(File.Exists(Path.Combine(drive, ".a.exe")), Iz.False)
        Assert.That(shield.ListView1.Items.Count, Iz.EqualTo(2))

        Assert.That(MessagesShownBy(AddressOf shield.ButtonDelete.PerformClick), Iz.EqualTo({"Please select file"}))
        ' The second click deleted nothing, so both remaining files are still on disk.
        Assert.That(Directory.GetFiles(drive).Length, Iz.EqualTo(2))

        shield.ButtonDeletAll.PerformClick()
        Assert.That(Directory.GetFiles(drive), Iz.Empty)
        Assert.That(shield.ListView1.Items, Iz.Empty)
    End Sub

    <Test>
    Public Sub DeleteAllGoesPastFilesAlreadyGoneAndKeepsWhatCannotBeDeleted()
        Dim drive As String = NewFolder(".a.exe", ".b.exe", ".c.cmd")
        Scan(drive)
        ' The first listed file is removed outside the page, so Delete All must go past a path
        ' that no longer exists.
        File.Delete(shield.ListView1.Items(0).Text)
        ' /proc/version stands for a file on read-only media.
        shield.ListView1.Items.Add("/proc/version").SubItems.Add("Risky")
        shield.ButtonDeletAll.PerformClick()
        Assert.That(Directory.GetFiles(drive), Iz.Empty)
        Assert.That(Rows(shield.ListView1), Iz.EqualTo({"/proc/version|Risky"}))
    End Sub

    <Test>
    Public Sub MainWindowScanUSBBootListsHiddenFilesAsRisky()
        Dim drive As String = NewFolder(".a.exe", "b.exe")
        ' Only the hidden file that matches the pattern is listed, and it goes into the shield
        ' list as Risky, not Suspicious.
        OpenMainWindow().ScanUSBBoot("*.exe", New DirectoryInfo(drive))
        Assert.That(Rows(shield.ListView1), Iz.EqualTo({Path.Combine(drive, ".a.exe") & "|Risky"}))
    End Sub
End Class
