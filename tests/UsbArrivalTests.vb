''' <summary>
''' Checks that creating and then deleting a folder under USB_MEDIA_ROOT raises
''' UsbDeviceArrivedRemoved as Arrived and then Removed, with the folder's path as DriveLetter. It
''' also checks that UpdateStatus scans that folder into the shield page and puts that page in the
''' main panel.
''' </summary>
Public Class UsbArrivalTests

    <Test>
    Public Sub NewFolderUnderMediaRootArrivesAndIsScanned()
        Dim main As MainForm = OpenMainWindow()
        Dim media As String = NewFolder()
        ' The root is set before StartDetection because the watcher reads it once, when it starts.
        Environment.SetEnvironmentVariable("USB_MEDIA_ROOT", media)
        ' Events arrive on the watcher's worker thread, hence a concurrent queue.
        Dim seen As New Concurrent.ConcurrentQueue(Of UsbDriveDetect.UsbDriveEeventArgs)
        Dim detect As New UsbDriveDetect()
        AddHandler detect.UsbDeviceArrivedRemoved, Sub(sender, e) seen.Enqueue(e)
        detect.StartDetection()
        Try
            Dim stick As String = Path.Combine(media, "STICK")
            Directory.CreateDirectory(stick)
            File.WriteAllText(Path.Combine(stick, ".evil.exe"), "")
            Assert.That(WaitFor(Function() seen.Count = 1))
            Dim arrived As UsbDriveDetect.UsbDriveEeventArgs = seen.Single()
            Assert.That(arrived.ArrivedRemoved, Iz.EqualTo(UsbDriveDetect.EnUsbArrivedRemoved.Arrived))
            Assert.That(arrived.DriveLetter, Iz.EqualTo(stick))

            Directory.Delete(stick, True)
            Assert.That(WaitFor(Function() seen.Count = 2))
            Assert.That(seen.Last().ArrivedRemoved, Iz.EqualTo(UsbDriveDetect.EnUsbArrivedRemoved.Removed))

            Directory.CreateDirectory(stick)
            File.WriteAllText(Path.Combine(stick, ".evil.exe"), "")
            ' The folder is recreated because it was deleted above. UpdateStatus takes a path that
            ' ends in a backslash.
            main.UpdateStatus(arrived.DriveLetter & "\")
            Assert.That(Rows(USBShield.CreateInstance().ListView1), Iz.EqualTo({Path.Combine(stick, ".evil.exe") & "|Suspicious"}))
            Assert.That(main.Panel1.Controls(0), Iz.SameAs(USBShield.CreateInstance()))
        Finally
            detect.StopDetection()
        End Try
    End Sub
End Class
