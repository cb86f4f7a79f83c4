''' <summary>
''' Tests the USB scan page. GetFilesVir walks a folder tree and lists hidden files as Suspicious,
''' Stop ends a walk in progress, and Delete and Delete All remove listed files together with their
''' rows. Each setup clears the list and resets StopScan so that state from an earlier test does not
''' carry over.
''' </summary>
Public Class USBScanTests
    Private scan As USBScan

    <SetUp>
    Public Sub OpenScanPage()
        OpenMainWindow().ButtonUSBScan.PerformClick()
        scan = USBScan.CreateInstance()
        scan.ListView1.Items.Clear()
        scan.StopScan = False
    End Sub

    <Test>
    Public Sub GetFilesVirListsHiddenFilesOfSubfolders()
        Dim drive As String = NewFolder(".a.exe", "b.exe", "sub/.c.js", "sub/deeper/.d.inf", "sub/e.txt")
        scan.GetFilesVir(New DirectoryInfo(drive))
        ' Only dot-prefixed names are expected, at every depth. b.exe and e.txt are not hidden and
        ' stay out.
        Assert.That(Rows(scan.ListView1), Iz.EquivalentTo({
            Path.Combine(drive, ".a.exe") & "|Suspicious", Path.Combine(drive, "sub", ".c.js") & "|Suspicious",
            Path.Combine(drive, "sub", "deeper", ".d.inf") & "|Suspicious"}))
    End Sub

    <Test>
    Public Sub ScanButtonWithoutUSBDriveFindsNoThreats()
        scan.ListView1.Items.Add("left from an earlier scan")
        ' With no removable drive, one message is expected. The stale row must also be cleared,
        ' and the scan button enabled again.
        Assert.That(MessagesShownBy(AddressOf scan.ButtonScan.PerformClick), Iz.EqualTo({"USB drive not  found"}))
        Assert.That(scan.Lbthreats.Text, Iz.EqualTo("No threats found"))
        Assert.That(scan.ListView1.Items, Iz.Empty)
        Assert.That(scan.ButtonScan.Enabled)
    End Sub

    <Test>
    Public Sub StopEndsARunningScan()
        Dim drive As String = NewFolder(".a.exe", ".b.vbs", "sub/.c.vbs")
        ' The click waits in the message queue until the scan lets messages through.
        scan.BeginInvoke(New Action(AddressOf scan.ButtonStop.PerformClick))
        ' The queued Stop click runs at the first point where the walk pumps messages, so only
        ' .a.exe, the first file found, is listed.
        scan.GetFilesVir(New DirectoryInfo(drive))
        Assert.That(Rows(scan.ListView1), Iz.EqualTo({Path.Combine(drive, ".a.exe") & "|Suspicious"}))
    End Sub

    <Test>
    Public Sub DeleteRemovesTheSelectedFileAndDeleteAllTheRest()
        Dim drive As String = NewFolder(".a.exe", ".b.bat", "sub/.c.pif")
        scan.GetFilesVir(New DirectoryInfo(drive))
        RowOf(scan.ListView1, ".b.bat").Selected = True
        scan.ButtonDelete.PerformClick()
        Assert.That(File.Exists(Path.Combine(drive, ".b.bat")), Iz.False)
        Assert.That(scan.ListView1.Items.Count, Iz.EqualTo(2))

        ' The deleted row took its selection with it, so a second click has nothing selected and
        ' only asks for a file.
        Assert.That(MessagesShownBy(AddressOf scan.ButtonDelete.PerformClick), Iz.EqualTo({"Please select file"}))
        Assert.That(File.Exists(Path.Combine(drive, ".a.exe")))

        scan.ButtonDeletAll.PerformClick()
        Assert.That(Directory.GetFiles(drive, "*", SearchOption.AllDirectories), Iz.Empty)
        Assert.That(scan.ListView1.Items, Iz.Empty)
    End Sub

    <Test>
    Public Sub DeleteAndDeleteAllKeepWhatCannotBeDeleted()
        Dim drive As String = NewFolder(".a.exe", ".b.bat", ".c.cmd")
        scan.GetFilesVir(New DirectoryInfo(drive))
        RowOf(scan.ListView1, ".a.exe").Selected = True
        RowOf(scan.ListView1, ".b.bat").Selected = True
        File.Delete(Path.Combine(drive, ".a.exe"))
        File.Delete(Path.Combine(drive, ".b.bat"))
        ' Both selected files are already gone, so Delete is expected to report each of them, two
        ' messages, rather than stop at the first.
        Assert.That(MessagesShownBy(AddressOf scan.ButtonDelete.PerformClick).Count, Iz.EqualTo(2), "two files already removed")

        ' /proc/version stands for a file on read-only media.
        scan.ListView1.Items.Add("/proc/version").SubItems.Add("Risky")
        scan.ButtonDeletAll.PerformClick()
        Assert.That(File.Exists(Path.Combine(drive, ".c.cmd")), Iz.False)
        ' Delete All removes .c.cmd but keeps the row whose file it cannot delete.
        Assert.That(Rows(scan.ListView1), Iz.EqualTo({"/proc/version|Risky"}))
    End Sub
End Class
