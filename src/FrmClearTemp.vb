''' <summary>
''' Tries to delete each file under the Internet cache folder tree and logs every attempt in
''' ListView1. Refresh clears the list and calls ClearFolder, which handles a folder's files one by
''' one, then recurses into each subfolder; the folders themselves are kept.
''' </summary>
Public Class FrmClearTemp

    Public Function sFileDelete(ByVal sPath As String) As Boolean
        Try
            System.IO.File.Delete(sPath)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub ClearFolder(ByVal diPath As System.IO.DirectoryInfo)
        ' An exception from GetFiles or GetDirectories silently ends work in this folder, and the
        ' caller moves on to its next subfolder.
        Try
            For Each fiFile As System.IO.FileInfo In diPath.GetFiles
                Dim lvDelit As New ListViewItem
                lvDelit.Text = fiFile.FullName
                ' The Boolean result is ignored; the status comes from whether the file still
                ' exists after a 100 ms pause, so 50 files take at least 5 seconds.
                sFileDelete(fiFile.FullName)
                System.Threading.Thread.Sleep(100)
                If System.IO.File.Exists(fiFile.FullName) Then
                    lvDelit.SubItems.Add("error")
                Else
                    lvDelit.SubItems.Add("Deleteing")
                End If
                ListView1.Items.Add(lvDelit)
                ' Lets the form repaint and show each row while this loop runs on the UI thread.
                My.Application.DoEvents()
            Next
            For Each diSubDir As System.IO.DirectoryInfo In diPath.GetDirectories
                ClearFolder(diSubDir)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        ListView1.Items.Clear()
        ClearFolder(New System.IO.DirectoryInfo(System.Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)))
    End Sub

    Private Sub FrmClearTemp_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
End Class
