' Scans removable drives for files with program, script, shortcut or autorun-type extensions, and
' lists those marked hidden, with a label of Risky or Suspicious. GetDrives passes the root of
' each ready removable drive to GetFilesVir, which then goes down through every subfolder. The
' delete buttons work on the resulting list. The shared StopScan flag is checked between files,
' patterns, folders and drives. The scan runs on the UI thread, so the DoEvents calls are what let
' a Stop click be handled while a scan is running.
Imports System.IO

Public Class USBScan
    Inherits AlteRo.TaskPanelBase
    ''' <summary>
    ''' Set by the first CreateInstance call and reused after that. The scan writes its results
    ''' through it, so CreateInstance must run before any scan.
    ''' </summary>
    Private Shared panelInstance As USBScan
    Public StopScan As Boolean
    Public Shared Function CreateInstance() As USBScan
        If panelInstance Is Nothing Then
            panelInstance = New USBScan
        End If
        Return panelInstance
    End Function

    Public Sub GetDrives()
        ' A statement that fails, such as a query on a drive that is going away, is skipped, and
        ' the loop goes on.
        On Error Resume Next
        Dim Drives As DriveInfo() = System.IO.DriveInfo.GetDrives()
        For Each F As DriveInfo In Drives
            If F.Name = "A:\" Then Continue For
            If F.IsReady AndAlso F.DriveType = DriveType.Removable Then
                If StopScan = True Then Exit Sub
                GetFilesVir(New DirectoryInfo(F.Name))
            End If
        Next
    End Sub

    Function GetFilesVir(ByVal diPath As DirectoryInfo)
        Try
            ' Declaring index 10 gives eleven slots, 0 to 10, which matches the loop bound below.
            Dim SearchPattern(10) As String
            SearchPattern(0) = "*.exe"
            SearchPattern(1) = "*.com"
            SearchPattern(2) = "*.scr"
            SearchPattern(3) = "*.bat"
            SearchPattern(4) = "*.cmd"
            SearchPattern(5) = "*.lnk"
            SearchPattern(6) = "*.vbs"
            SearchPattern(7) = "*.pif"
            SearchPattern(8) = "*.js"
            SearchPattern(9) = "*.vmx"
            SearchPattern(10) = "*.inf"

            Dim ifiles As FileInfo()
            For i As Integer = 0 To 10
                ' Get all files which fit the pattern
                ifiles = diPath.GetFiles(SearchPattern(i))

                For Each iFile As FileInfo In ifiles
                    Dim attributes As System.IO.FileAttributes
                    attributes = System.IO.File.GetAttributes(iFile.FullName)

                    ' A file with both Hidden and System set matches only this branch and is
                    ' listed once as Risky. Hidden alone gives Suspicious. A file without Hidden
                    ' is never listed, whatever its extension.
                    If (attributes And FileAttributes.Hidden) = FileAttributes.Hidden And (attributes And FileAttributes.System) = FileAttributes.System Then
                        Dim item = New ListViewItem
                        item.Text = iFile.FullName
                        item.SubItems.Add("Risky")
                        panelInstance.ListView1.Items.Add(item)
                    ElseIf (attributes And FileAttributes.Hidden) = FileAttributes.Hidden Then
                        Dim item = New ListViewItem
                        item.Text = iFile.FullName
                        item.SubItems.Add("Suspicious")
                        panelInstance.ListView1.Items.Add(item)
                    End If
                    Lbthreats.Text = "Scan is running"
                    ' This leaves only the file loop. The checks after it leave the pattern loop
                    ' and then the folder loop, so a stop unwinds one level at a time.
                    If StopScan = True Then Exit For
                Next
                ifiles = Nothing

                My.Application.DoEvents()
                If StopScan = True Then Exit For
            Next

            Dim subdirs As DirectoryInfo()
            ' The method calls itself once for each subfolder. An exception, such as a folder that
            ' cannot be read, ends only that call in the Catch, and the caller goes on with the
            ' next sibling folder.
            subdirs = diPath.GetDirectories()
            For Each sub_diPath As DirectoryInfo In subdirs
                GetFilesVir(sub_diPath)
                If StopScan = True Then Exit For
            Next
        Catch ex As Exception

        Finally

        End Try
    End Function

    ''' <summary>
    ''' The button stays disabled while GetDrives runs, so DoEvents cannot start a second scan
    ''' inside the first. The summary text is set from the item count only after GetDrives returns.
    ''' </summary>
    Private Sub ButtonScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonScan.Click
        If foundUSBdrive() = False Then
            MsgBox("USB drive not  found", MsgBoxStyle.Exclamation)
        End If
        panelInstance.ListView1.Items.Clear()
        StopScan = False
        ButtonScan.Enabled = False
        Lbthreats.Text = ""
        GetDrives()
        If panelInstance.ListView1.Items.Count > 0 Then Lbthreats.Text = "Threats have been detected" Else Lbthreats.Text = "No threats found"
        ButtonScan.Enabled = True
    End Sub

    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click
        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If
        If ListView1.SelectedItems.Count >= 1 Then
            For Each eachitem As ListViewItem In ListView1.SelectedItems
                ' If DeleteFile fails, control jumps to the message label and the entry stays
                ' listed. If it succeeds, the entry is removed, and Continue For skips the
                ' message.
                On Error GoTo message
                My.Computer.FileSystem.DeleteFile(eachitem.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                eachitem.Remove()
                Continue For
message:
                MsgBox("Malware cannot be deleted, check whether the disk is write protected or it has already been removed")
                ' Resume ends the handling of this error, so the next failing file is caught too.
                Resume NextFile
NextFile:
            Next
        Else
            MsgBox("Please select file", MsgBoxStyle.Exclamation)
        End If

    End Sub

    Private Sub ButtonDeletAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeletAll.Click
        On Error Resume Next
        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If
        Dim Item As ListViewItem = New ListViewItem
        Dim i As Integer
        For i = ListView1.Items.Count - 1 To 0 Step -1
            ' Goes from the last item up, so removing an item shifts none of those still to come.
            ' The loop count is fixed when the loop starts, so with 3 items it runs three times.
            Item = ListView1.Items(i)

            ' An entry whose file no longer exists is not deleted. The check below simply drops it
            ' from the list.
            If System.IO.File.Exists(Item.Text) Then
                My.Computer.FileSystem.DeleteFile(Item.Text, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently, FileIO.UICancelOption.DoNothing)
                My.Application.DoEvents()
            End If
            ' A file that could not be deleted keeps its entry.
            If Not System.IO.File.Exists(Item.Text) Then Item.Remove()
        Next
    End Sub

    Private Sub ButtonStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonStop.Click
        ' This only sets the flag. The running scan stops at its next check, which it reaches
        ' after the DoEvents call that let this click run.
        StopScan = True

    End Sub

    ''' <summary>
    ''' Clears the status text each time the panel loads.
    ''' </summary>
    Private Sub USBScan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lbthreats.Text = ""
    End Sub
End Class
