' Lists the programs registered to start at logon under the machine-wide and per-user Run keys,
' and lets the user remove one. Load runs Refresh so the list is filled on open, and Disable reads
' the selected row's key path to choose the hive before deleting that value.
Imports Microsoft.Win32
Public Class FrmAutostart

    Private Sub ButtonRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRefresh.Click
        Try
            ' Opened read-only, so a user without write access still gets the list.
            Dim rk As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run")
            Dim kName() As String = rk.GetValueNames
            ' The list is cleared only here and not before the per-user loop, so rows from both
            ' keys accumulate in one list.
            ListView1.Items.Clear()
            For Each strValue As String In kName
                Dim lvAutostart As New ListViewItem
                lvAutostart.Text = strValue
                lvAutostart.SubItems.Add(rk.GetValue(strValue))
                ' The third column holds the key's full name, for example
                ' HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Run, which
                ' ButtonDisable_Click tests to pick the hive.
                lvAutostart.SubItems.Add(rk.Name)
                ListView1.Items.Add(lvAutostart)
            Next
            rk.Close()

            ' If a Run key cannot be opened, rk is Nothing, so the next call throws and the catch
            ' shows the message, keeping any rows already added.
            rk = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            kName = rk.GetValueNames
            For Each NameValue As String In kName
                Dim lvAutostart1 As New ListViewItem
                lvAutostart1.Text = NameValue
                lvAutostart1.SubItems.Add(rk.GetValue(NameValue))
                lvAutostart1.SubItems.Add(rk.Name)
                ListView1.Items.Add(lvAutostart1)
            Next
            rk.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub FrmAutostart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ButtonRefresh_Click(sender, e)
    End Sub

    Private Sub ButtonDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDisable.Click
        Try
            Dim hive As RegistryKey = My.Computer.Registry.LocalMachine
            ' With nothing selected, Item(0) throws and the catch reports it in a message box.
            If ListView1.SelectedItems.Item(0).SubItems(2).Text.StartsWith("HKEY_CURRENT_USER") Then
                hive = My.Computer.Registry.CurrentUser
            End If
            Using kUserRkey As RegistryKey = hive.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
                kUserRkey.DeleteValue(ListView1.SelectedItems.Item(0).Text)
                ' The row goes only after DeleteValue succeeds, so the list keeps matching the
                ' registry.
                ListView1.SelectedItems.Item(0).Remove()
            End Using
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
