Imports System.IO

Module Functions

    ''' <summary>
    ''' True when a ready removable drive other than A:\ is present, the same sweep that
    ''' MainForm.CallUSBShield makes.
    ''' </summary>
    Public Function foundUSBdrive() As Boolean
        For Each drive As DriveInfo In DriveInfo.GetDrives()
            If drive.Name <> "A:\" Then
                If drive.IsReady AndAlso drive.DriveType = DriveType.Removable Then
                    Return True
                End If
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The running system's product name, such as "Microsoft Windows 7 Ultimate".
    ''' </summary>
    Public Function GetWinName() As String
        Return My.Computer.Info.OSFullName
    End Function
End Module
