''' <summary>
''' Shows a small notice in the bottom-right corner of the screen's working area, titled with the
''' product name, and closes it on Timer1's first tick. Load positions the form and starts the
''' timer, and FormClosed stops it.
''' </summary>
Public Class FrmPopup

    Dim _strPath As String
    Dim _strHeader As String

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub _deskTop_DesktopAlertVisibilityChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub AllowShowPopupAlert(ByVal _show As Boolean)
        ' Button1 is enabled exactly when _show is False.
        Button1.Enabled = (Not (_show))
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    End Sub

    Private Sub FrmPopup_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
    End Sub

    Private Sub FrmPopup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim screenRectangle As Rectangle = SystemInformation.WorkingArea
        ' The working area leaves out the taskbar; for a 1920x1040 area at the origin and a
        ' 300x150 form, the location is (1620, 890).
        Dim p_X As Integer = screenRectangle.Left + (screenRectangle.Width - Me.Width)
        Dim p_Y As Integer = screenRectangle.Top + (screenRectangle.Height - Me.Height)
        Me.Location = New Point(p_X, p_Y)
        Me.Text = Application.ProductName
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub
End Class
