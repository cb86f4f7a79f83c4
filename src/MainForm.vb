' Runs a tray-resident window that scans removable drives when they are plugged in and switches
' its central panel between pages. UsbMonitor raises an arrival event whose drive letter goes
' through Invoke to UpdateStatus. UpdateStatus gathers every ready removable drive plus the new
' one, passes each root to USBShield.GetFilesUSB, then calls ShowThreats and reads the shared
' foundVir flag to choose the USB Shield page or the home page. At startup, CallUSBShield runs the
' same scan when foundUSBdrive reports a drive. Closing the window only hides it, while the tray
' menu or a shutdown stops detection and ends the process.
Imports System.IO

Public Class MainForm

    Private Declare Function WinExec Lib "kernel32" (ByVal lpCmdLine As String, ByVal nCmdShow As Long) As Long

    ''' <summary>
    ''' WithEvents lets the Handles clause below bind to the monitor's event; detection is started
    ''' in MainForm_Load and stopped on every exit path.
    ''' </summary>
    Dim WithEvents UsbMonitor As New UsbDriveDetect()

    ''' <summary>
    ''' Shared and not set in this file; it is read right after USBShield.ShowThreats to decide
    ''' which page stays in Panel1.
    ''' </summary>
    Public Shared foundVir As Boolean = False

    Private Sub UsbMonitor_UsbDeviceArrivedRemoved(ByVal sender As Object, ByVal e As UsbDriveDetect.UsbDriveEeventArgs) Handles UsbMonitor.UsbDeviceArrivedRemoved

        ' An empty drive letter means there is nothing to scan, so the event is ignored.
        If e.DriveLetter.ToString() = "" Then

        Else
            Try
                ' An error playing the sound is shown, and the drive is scanned all the same.
                Try
                    My.Computer.Audio.Play(Application.StartupPath & "\sounds\Infected.wav")
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try

                ' Invoke runs UpdateStatus on the form's own thread and waits for it. A trailing
                ' backslash is added to the letter, so "E:" arrives as "E:\".
                Me.Invoke(New UpdateStatusCallback(AddressOf Me.UpdateStatus), New Object() {e.DriveLetter & "\"})
            Catch ex As Exception

            End Try

        End If

    End Sub

    Delegate Sub UpdateStatusCallback(ByVal strMessage As String)

    Public Sub UpdateStatus(str As String)
        Dim driveList As New myArrayList

        ' A root such as "E:\" passes both tests, while an empty or one-character string skips the
        ' scan entirely.
        If str <> "" And Len(str) > 1 Then
            ButtonUSBShield.PerformClick()
            ' Results from earlier scans are cleared first, so the list shows only this scan.
            USBShield.CreateInstance().ListView1.Items.Clear()

            For Each drive As DriveInfo In DriveInfo.GetDrives()
                ' Drive A:\ is skipped, and only ready removable drives are collected.
                If drive.Name <> "A:\" Then
                    If drive.IsReady AndAlso drive.DriveType = DriveType.Removable Then
                        driveList.Add(drive.Name)
                    End If
                End If
            Next

            driveList.Add(str)
            driveList.EliminateDuplicates()
            ' The combined list string is split on backslashes, so each non-empty piece gets its
            ' backslash put back before it is scanned, and empty pieces are skipped.
            Dim driveFolders() As String = driveList.GetString.Split("\")
            For Each c As String In driveFolders
                If c <> "" Then

                    USBShield.GetFilesUSB(c & "\")

                    ' Lets the window process pending messages between drives, so it stays
                    ' responsive during a long scan.
                    Application.DoEvents()

                End If

            Next

            USBShield.ShowThreats()
            If foundVir Then
                Me.Panel1.Controls.Clear()
                Me.Panel1.Controls.Add(USBShield.CreateInstance())
            Else

                ButtonHome.PerformClick()
            End If


        End If


    End Sub

    Private Sub MainForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Only a Task Manager close or a Windows shutdown really ends the program, and the tray
        ' icon is disposed first so it does not linger.
        If e.CloseReason = CloseReason.TaskManagerClosing Or e.CloseReason = CloseReason.WindowsShutDown Then
            NotifyIcon1.Dispose()

            UsbMonitor.StopDetection()
            End
        Else

            ' Any other close, such as the title-bar button, just hides the window and cancels the
            ' close, leaving the tray icon and USB detection running.
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' UBound is one less than the count, so it exceeds zero only when two or more processes
        ' share this name. A second copy then ends at once; a lone copy gets UBound 0 and
        ' continues.
        If UBound(Diagnostics.Process.GetProcessesByName(Diagnostics.Process.GetCurrentProcess.ProcessName)) > 0 Then
            End

        End If
        UsbMonitor.StartDetection()


        NotifyIcon1.Icon = Me.Icon
        ' The form starts fully transparent so nothing flashes before MainForm_Shown hides it.
        Me.Opacity = 0
        NotifyIcon1.Text = Application.ProductName
        NotifyIcon1.Visible = True

        ButtonHome.PerformClick()


        If foundUSBdrive() = True Then

            My.Computer.Audio.Play(Application.StartupPath & "\sounds\Infected.wav")
            CallUSBShield()

        End If

    End Sub

    Private Sub NotifyIcon1_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Show()
            Me.WindowState = FormWindowState.Normal

        End If


        If e.Button = Windows.Forms.MouseButtons.Right Then

            ContextMenuStrip1.Show()
        End If

    End Sub
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick

    End Sub

    Private Sub ListFiles(ByVal lst As ListBox, _
        ByVal pattern As String, ByVal dir_info As System.IO.DirectoryInfo, ByVal target As String)
        Try

            ' List the files.
            Dim file_infos() As System.IO.FileInfo = _
                dir_info.GetFiles(pattern)
            ' ReadAllText loads each whole matching file, and the case-insensitive search runs
            ' only when target is non-empty.
            For Each file_info As System.IO.FileInfo In file_infos

                ' If the search is for a string, check this file.

                If target.Length = 0 Then

                Else
                    ' Read the file text.
                    Dim ftext As String = _
                        System.IO.File.ReadAllText(file_info.FullName)

                    ' See if target is anywhere in the file.
                    If ftext.IndexOf(target, _
                        StringComparison.OrdinalIgnoreCase) >= 0 Then
                        ' The string was found.

                    End If
                End If
            Next file_info
   
            ' Erase the old file list.

            file_infos = Nothing

            ' Process the subdirectories.
            Dim dir_infos() As System.IO.DirectoryInfo = _
                dir_info.GetDirectories()
            For Each new_dir_info As System.IO.DirectoryInfo In dir_infos
 
            Next new_dir_info
 
        Catch ex As Exception
            ' Any exception, whether from listing or reading a file, ends the whole walk with a
            ' message box.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Files with the Hidden attribute, with or without System, are marked Risky and listed on the
    ''' USB Shield page. Nothing else is tagged.
    ''' </summary>
    Sub ScanUSBBoot(ByVal pattern As String, ByVal dir_info As System.IO.DirectoryInfo)

        ' GetFiles with only a pattern searches just this directory, not its subfolders.
        Dim file_infos() As System.IO.FileInfo = _
            dir_info.GetFiles(pattern)
        For Each file_info As System.IO.FileInfo In file_infos
            ' See if this file is infected.
            Dim attr As System.IO.FileAttributes = System.IO.File.GetAttributes(file_info.FullName)

            If (attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                Dim lst As New ListViewItem

                lst.Text = file_info.FullName

                lst.SubItems.Add("Risky")
                ' The row is added to the list view of the instance returned by CreateInstance,
                ' which is the same call the pages use.
                USBShield.CreateInstance().ListView1.Items.Add(lst)

            ElseIf (attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then

                Dim lst As New ListViewItem

                lst.Text = file_info.FullName

                lst.SubItems.Add("Risky")
                USBShield.CreateInstance().ListView1.Items.Add(lst)

            Else


            End If

        Next file_info


        file_infos = Nothing

    End Sub
    Shared Function RemoveAttribute(attributes As FileAttributes, attributesToRemove As FileAttributes) As FileAttributes
        ' Clears only the given bits. For example, Hidden|System|ReadOnly (7) with Hidden|System
        ' (6) removed gives 7 And Not 6 = 1, which is ReadOnly.
        Return attributes And (Not attributesToRemove)
    End Function

 
    Private Sub ButtonUSBTools_Click(sender As Object, e As EventArgs) Handles ButtonUSBTools.Click

        ' Each page button empties Panel1 and adds one page control, so only one page is shown at
        ' a time.
        Panel1.Controls.Clear()
        ' Process here is the page type with CreateInstance, which is why other calls spell out
        ' Diagnostics.Process.
        Panel1.Controls.Add(Process.CreateInstance())

    End Sub

    Private Sub ButtonHome_Click(sender As Object, e As EventArgs) Handles ButtonHome.Click

        Panel1.Controls.Clear()
        Panel1.Controls.Add(Home.CreateInstance())

    End Sub

    Private Sub Store_Click(sender As Object, e As EventArgs) Handles ButtonStore.Click

        Panel1.Controls.Clear()
        Panel1.Controls.Add(Store.CreateInstance())

    End Sub

    Private Sub ButtonUpdate_Click(sender As Object, e As EventArgs) Handles ButtonUpdate.Click
        ' If the browser cannot be started, the error is ignored without a message.
        On Error Resume Next
        Diagnostics.Process.Start("http://www.softvendor.example/free_usb_disk_security.html")
    End Sub

    Private Sub ButtonFixSystem_Click(sender As Object, e As EventArgs) Handles ButtonFixSystem.Click

        Panel1.Controls.Clear()
        Panel1.Controls.Add(ToolsSystem.CreateInstance())

    End Sub

    Private Sub ButtonUSBScan_Click(sender As Object, e As EventArgs) Handles ButtonUSBScan.Click

        Panel1.Controls.Clear()
        Panel1.Controls.Add(USBScan.CreateInstance())

    End Sub

    Private Sub CallUSBShield()
        Try

            Panel1.Controls.Clear()
            ' Shows the shield page before scanning, but unlike UpdateStatus it does not clear
            ' ListView1 first.
            Panel1.Controls.Add(USBShield.CreateInstance())

            For Each drive As DriveInfo In DriveInfo.GetDrives()
                If drive.Name <> "A:\" Then
                    If drive.IsReady AndAlso drive.DriveType = DriveType.Removable Then
                        ' Each ready removable drive except A:\ is scanned from its root.
                        USBShield.GetFilesUSB(drive.Name)
                    End If
                End If
            Next

            USBShield.ShowThreats()
            If foundVir Then
                Me.Panel1.Controls.Clear()
                Me.Panel1.Controls.Add(USBShield.CreateInstance())
            Else

                ButtonHome.PerformClick()
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonUSBShield_Click(sender As Object, e As EventArgs) Handles ButtonUSBShield.Click
        Try

            Panel1.Controls.Clear()
            Panel1.Controls.Add(USBShield.CreateInstance())


        Catch ex As Exception

        End Try
    End Sub

    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
 
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click

        ' With errors ignored, a drive that fails to open does not stop the loop from opening the
        ' rest.
        On Error Resume Next

        For Each drive As DriveInfo In DriveInfo.GetDrives()
            If drive.Name <> "A:\" Then
                If drive.IsReady AndAlso drive.DriveType = DriveType.Removable Then
                    Shell("explorer " & drive.Name, AppWinStyle.NormalFocus)
                End If
            End If

        Next

    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' Detection stops and the tray icon is disposed before the process ends.
        UsbMonitor.StopDetection()
        NotifyIcon1.Dispose()
        Application.ExitThread()
        Application.Exit()
        End
    End Sub

    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The first Shown event hides the form, so the program starts in the tray.
        Me.Hide()
        Me.WindowState = FormWindowState.Minimized
        ' Opacity is raised from zero so that later Show calls from the tray display the form.
        Me.Opacity = 100

    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs)
        AboutBox1.ShowDialog()
    End Sub

  
    Private Sub LinkLabel1_MouseDown(sender As Object, e As MouseEventArgs) Handles LinkLabel1.MouseDown

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click

        Me.Show()
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        ' The tray menu item reuses the update button's handler.
        ButtonUpdate_Click(sender, e)
    End Sub


    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Setting Owner keeps the modeless about box tied to the main form while both stay open.
        AboutBox1.Owner = Me
        AboutBox1.Show()
    End Sub


    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        On Error Resume Next

        Diagnostics.Process.Start("http://www.otherproducts.example/")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Panel1.Controls.Clear()
        Panel1.Controls.Add(USBScan.CreateInstance())
        ' Clicking the page's scan button starts a scan straight from the tray menu.
        USBScan.CreateInstance().ButtonScan.PerformClick()
    End Sub
End Class
