' Scans the top level of a removable drive for executable and script files, flags the hidden ones
' in ListView1, and lets the user delete what was found. Hidden files that also carry the System
' attribute are marked Risky, and hidden files without it are marked Suspicious; files without the
' Hidden attribute are not listed. A root autorun.inf is always marked Risky, and the program
' named by its AutoRun open key is added once if it lies inside the scanned folder. The shared
' methods reach the form through the single instance kept by CreateInstance, so that must run
' before any scan. ShowThreats reads the finished list to set the status label, MainForm.foundVir
' and the popup.
Imports AlteRo.IniRW
Imports System.IO

Public Class USBShield

    ''' <summary>
    ''' The one instance used by every shared method below. It stays Nothing until CreateInstance is
    ''' first called, and any scan before then fails on the first access to ListView1.
    ''' </summary>
    Private Shared panelInstance As USBShield

    ''' <summary>
    ''' Creates the form lazily on the first call and returns the same object on every later call,
    ''' so all scans write into one ListView1.
    ''' </summary>
    Public Shared Function CreateInstance() As USBShield
        If panelInstance Is Nothing Then
            panelInstance = New USBShield
        End If

        Return panelInstance
    End Function

#Region "Scan"


    ''' <summary>
    ''' Runs ten passes, one per extension, each over the top-level files of dir_name only, and then
    ''' checks autorun.inf. dir_name should end with a directory separator, because GetAutorun
    ''' builds paths by plain concatenation: "E:\" gives "E:\autorun.inf", while "E:" would give
    ''' "E:autorun.inf". Rows are appended and never cleared here, so a repeated scan adds to the
    ''' earlier results.
    ''' </summary>
    Public Shared Sub GetFilesUSB(ByVal dir_name As String) ' THIS SUB FIND FILE OF DRIVE BUT DON'T SCAN DLL FILES

        ' Each pass reads the attributes again by full path. For example, a file with Hidden and
        ' System becomes a Risky row, Hidden alone gives a Suspicious row, and ReadOnly or Archive
        ' alone adds no row.
        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.exe")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)
            Dim cItem As ListViewItem

            ' Each flag is tested through a mask, so other bits such as Archive do not affect the
            ' match. The Hidden-plus-System test must come first; with the branches swapped, every
            ' such file would be labelled Suspicious.
            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        ' The same classification repeats for .com, then .bat, .cmd, .pif, .scr, .vbs, .vmx, .lnk
        ' and .js, so rows appear grouped by extension in that order.
        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.com")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.bat")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.cmd")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.pif")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.scr")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.vbs")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If

        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.vmx")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If

        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.lnk")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        For Each sFile As String In My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "*.js")
            Dim InfFile As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(sFile)
            Dim path As String = InfFile.FullName
            Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(path)

            Dim cItem As ListViewItem

            If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                cItem = New ListViewItem()
                cItem.Text = path
                cItem.SubItems.Add("Suspicious")
                USBShield.panelInstance.ListView1.Items.Add(cItem)
            End If
        Next

        ' Runs last, so the duplicate search in GetAutorun sees every row the extension passes
        ' have already added.
        USBShield.panelInstance.GetAutorun(dir_name)

    End Sub

    Public Sub GetAutorun(ByVal dir_name As String)
        ' Ends at once when the root has no autorun.inf, so no INI read happens on a drive without
        ' one.
        If My.Computer.FileSystem.GetFiles(dir_name, FileIO.SearchOption.SearchTopLevelOnly, "autorun.inf").Count = 0 Then
            Exit Sub
        End If
        Dim cItem As New ListViewItem
        ' This row is always Risky, whatever the attributes of autorun.inf are.
        cItem.Text = dir_name & "autorun.inf"
        cItem.SubItems.Add("Risky")
        USBShield.panelInstance.ListView1.Items.Add(cItem)
        Dim INIHandle As New INIFile
        INIHandle.path = dir_name & "autorun.inf"
        ' Only the open key of the AutoRun section is read. An empty result means no target is
        ' checked.
        Dim str1 As String = INIHandle.IniReadValue("AutoRun", "open")
        If str1 <> "" Then
            Dim siExists As Boolean = System.IO.File.Exists(dir_name & str1)
            ' The target must exist and must resolve inside dir_name. A value such as "..\x.exe"
            ' that leads outside the scanned folder adds no row.
            If siExists AndAlso IsInsideFolder(dir_name, str1) Then
                Dim item As New ListViewItem
                Dim booInsert As Boolean = True
                Dim i As Integer
                ' An exact-text linear search over all rows. A hidden target already listed by the
                ' extension passes keeps its Risky or Suspicious label and is not added twice.
                For i = 0 To USBShield.panelInstance.ListView1.Items.Count - 1
                    item = USBShield.panelInstance.ListView1.Items(i)
                    If item.Text = dir_name & str1 Then
                        booInsert = False
                        Exit For
                    End If
                Next i
                If booInsert Then
                    cItem = New ListViewItem
                    ' Stored as dir_name & value, the same text the duplicate search compares
                    ' against.
                    cItem.Text = dir_name & str1
                    cItem.SubItems.Add("Risky")
                    USBShield.panelInstance.ListView1.Items.Add(cItem)
                End If
            End If
        End If
        INIHandle = Nothing

    End Sub

    Private Shared Function IsInsideFolder(ByVal baseDir As String, ByVal relPath As String) As Boolean
        Try
            ' An empty or null base falls back to the current directory, which is also where
            ' GetFullPath resolves a relative target.
            Dim basePath As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseDir), ".", baseDir))
            If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                basePath &= Path.DirectorySeparatorChar
            End If
            Dim target As String = Path.GetFullPath(baseDir & relPath)
            ' The ordinal, case-insensitive comparison means a difference in letter case alone
            ' does not reject a path inside the folder.
            Return target.StartsWith(basePath, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            ' Any exception from path resolution, such as illegal characters in the INI value,
            ' counts as outside.
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Call this after a scan. The row count alone decides the outcome, and the two tests cover
    ''' every possible count, so exactly one branch runs.
    ''' </summary>
    Public Shared Sub ShowThreats()
        If USBShield.panelInstance.ListView1.Items.Count > 0 Then
            USBShield.panelInstance.lblShield.Text = "Threats have been detected"
            MainForm.foundVir = True
            FrmPopup.Show()
            FrmPopup.Lbthreats.Text = "Threats have been detected"
            FrmPopup.PictureBox1.Image = My.Resources.Warning
            ' The sound file is looked up in a sounds folder beside the executable. Only the
            ' threat branch plays it.
            My.Computer.Audio.Play(System.Windows.Forms.Application.StartupPath & "\sounds\Infected.wav")
        ElseIf USBShield.panelInstance.ListView1.Items.Count = 0 Then
            USBShield.panelInstance.lblShield.Text = "No threats found"
            MainForm.foundVir = False
            FrmPopup.Show()
            FrmPopup.Lbthreats.Text = "No threats found"
        End If
    End Sub

    ''' <summary>
    ''' Checks eleven patterns in one loop, including *.inf. Unlike GetFilesUSB, it never reads the
    ''' contents of autorun.inf, so its labels come from attributes alone.
    ''' </summary>
    Public Shared Sub ScanUSBBoot(ByVal pattern As String, ByVal dir_name As String)

        Dim dirs As New DirectoryInfo(dir_name)
        Dim files() As FileInfo

        ' The order here differs from GetFilesUSB, so rows from this scan appear in a different
        ' extension order.
        Dim ext() As String = {"*.exe", "*.com", "*.scr", "*.bat", "*.cmd", "*.lnk", "*.vbs", "*.pif", "*.js", "*.vmx", "*.inf"}
        Dim i As Int32

        ' The bound 0 To 10 matches the eleven entries of ext, so adding a pattern also needs the
        ' bound raised.
        For i = 0 To 10
            files = dirs.GetFiles(ext(i))
            For Each file As FileInfo In files
                Dim Attr As System.IO.FileAttributes = System.IO.File.GetAttributes(file.FullName)
                If (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden And (Attr And System.IO.FileAttributes.System) = System.IO.FileAttributes.System Then
                    Dim cItem As New ListViewItem
                    cItem.Text = file.FullName
                    cItem.SubItems.Add("Risky")
                    USBShield.panelInstance.ListView1.Items.Add(cItem)
                ElseIf (Attr And System.IO.FileAttributes.Hidden) = System.IO.FileAttributes.Hidden Then
                    Dim cItem As New ListViewItem
                    cItem.Text = file.FullName
                    cItem.SubItems.Add("Suspicious")
                    USBShield.panelInstance.ListView1.Items.Add(cItem)
                End If
            Next
            files = Nothing
            ' Lets the form repaint and handle input between patterns during a long scan.
            My.Application.DoEvents()
        Next


    End Sub

    ''' <summary>
    ''' Adds autorun.inf and its open target in the same way as GetAutorun, then shows the popup
    ''' with a verdict taken from the row count. Any exception inside is caught and dropped, so a
    ''' failure ends the method without a message.
    ''' </summary>
    Private Shared Sub INFVSignatures(ByVal sPath As String)
        Dim boovirus As Integer
        Try
            Dim siExists As Boolean
            siExists = System.IO.File.Exists(sPath & "autorun.inf")
            If siExists Then
                Dim item As New ListViewItem()
                item.Text = sPath & "autorun.inf"
                item.SubItems.Add("Risky")
                USBShield.panelInstance.ListView1.Items.Add(item)
            End If


            Dim INIHandle As New INIFile
            INIHandle.path = sPath & "autorun.inf"
            Dim str1 As String = INIHandle.IniReadValue("AutoRun", "open")
            If str1 <> "" Then
                siExists = System.IO.File.Exists(sPath & str1)
                ' The same existence and containment checks as GetAutorun apply, with sPath as the
                ' base folder.
                If siExists AndAlso IsInsideFolder(sPath, str1) Then
                    Dim item As New ListViewItem()
                    Dim booInsert As Boolean = True
                    Dim i As Integer

                    For i = 0 To USBShield.panelInstance.ListView1.Items.Count - 1
                        item = USBShield.panelInstance.ListView1.Items(i)
                        If item.Text = sPath & str1 Then
                            booInsert = False
                            Exit For
                        End If
                    Next i
                    If booInsert = True Then
                        Dim item1 As New ListViewItem()
                        item1.Text = sPath & str1
                        item1.SubItems.Add("Risky")
                        USBShield.panelInstance.ListView1.Items.Add(item1)
                    End If
                End If
            End If
            INIHandle = Nothing
            If boovirus = 0 Then
                ' The verdict counts every row in the list, including rows left from earlier
                ' scans, not only this drive's autorun entries.
                If USBShield.panelInstance.ListView1.Items.Count = 0 Then
                    MainForm.foundVir = False
                    FrmPopup.Show()
                    FrmPopup.Lbthreats.Text = "No threats found"
                Else
                    MainForm.foundVir = True
                    FrmPopup.Show()
                    FrmPopup.Lbthreats.Text = "Threats have been detected"
                End If
                boovirus = 1
            End If
        Catch ex As Exception
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Deletes each listed file permanently, bypassing the Recycle Bin. Only error dialogs are
    ''' shown, and a user cancel is ignored.
    ''' </summary>
    Private Sub ButtonDeletAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeletAll.Click
        ' Any failing line resumes at the next line; a row stays while its file is still there.
        On Error Resume Next

        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If
        Dim i As Integer
        Dim listItem As New ListViewItem
        For i = Me.ListView1.Items.Count - 1 To 0 Step -1
            ' This reads from the last row up, so a Remove shifts no row that is still to be read.
            listItem = ListView1.Items(i)
            Dim siExists As Boolean = System.IO.File.Exists(listItem.Text)
            If siExists Then
                My.Computer.FileSystem.DeleteFile(listItem.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                ' Keeps the form responsive between deletions.
                My.Application.DoEvents()
            End If
            ' The file is checked again after the delete attempt. This also removes rows whose
            ' file was already gone before the click.
            If Not System.IO.File.Exists(listItem.Text) Then listItem.Remove()
        Next i
    End Sub

    ''' <summary>
    ''' Deletes only the selected files, permanently, using the same options as ButtonDeletAll.
    ''' </summary>
    Private Sub ButtonDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDelete.Click

        If ListView1.Items.Count = 0 Then
            Exit Sub
        End If
        If ListView1.SelectedItems.Count >= 1 Then
            For Each cList As ListViewItem In ListView1.SelectedItems
                ' The first failing delete jumps to ShowError and ends the loop. Rows removed
                ' before the failure stay removed, and the failing row and any after it stay
                ' listed.
                On Error GoTo ShowError
                My.Computer.FileSystem.DeleteFile(cList.Text, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.DeletePermanently, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                cList.Remove()
            Next
            ' Skips the error message when every delete succeeded.
            Exit Sub
ShowError:
            MsgBox("Malware cannot be deleted, check whether the disk is write protected or it has already been removed")
        Else
            ' Reached when the list has rows but none is selected.
            MsgBox("Please select file", MsgBoxStyle.Exclamation)
        End If

    End Sub
End Class
