' Watches WMI for disk drives appearing and disappearing, and reports USB ones through the
' UsbDeviceArrivedRemoved event. The constructor only sets up the query, so nothing arrives until
' StartDetection is called, and StopDetection ends it. On arrival, the handler walks from the disk
' to its partitions and then to their logical disks to collect drive letters, and reads volume
' details for the first letter. On removal, only the caption and the direction are reported.
' Events come from the watcher's callback thread, not a UI thread.
Imports System.Management
Public Class UsbDriveDetect
    Private WithEvents m_MediaConnectWatcher As ManagementEventWatcher
    Public Event UsbDeviceArrivedRemoved(ByVal sender As Object, ByVal e As UsbDriveEeventArgs)

    Public Sub New()
        Dim query As WqlEventQuery
        ' WITHIN 1 asks WMI to poll every second. __InstanceOperationEvent also matches
        ' modification events, which the handler below ignores.
        query = New WqlEventQuery("SELECT * FROM __InstanceOperationEvent WITHIN 1 WHERE TargetInstance ISA 'Win32_DiskDrive'")
        Me.m_MediaConnectWatcher = New ManagementEventWatcher()
        Me.m_MediaConnectWatcher.Query = query
    End Sub

    Public Sub StartDetection()
        Me.m_MediaConnectWatcher.Start()
    End Sub

    Public Sub StopDetection()
        Me.m_MediaConnectWatcher.Stop()
    End Sub

    Private Sub m_MediaConnectWatcher_EventArrived(ByVal sender As Object, ByVal e As System.Management.EventArrivedEventArgs) Handles m_MediaConnectWatcher.EventArrived
        Dim Driveinfo As DriveInfoStr
        Dim targetObject As ManagementBaseObject = CType(e.NewEvent.Item("TargetInstance"), ManagementBaseObject)
        ' Drives with any other interface type, such as IDE or SCSI, produce no event.
        If targetObject("InterfaceType") = "USB" Then
            Select Case e.NewEvent.ClassPath.ClassName
                Case "__InstanceCreationEvent"
                    Dim DriveLetter As String
                    ' This can hold several comma-separated letters, or be empty when no volume is
                    ' mounted yet. The drive information is that of the first letter.
                    DriveLetter = GetDriveLetterFromDisk(targetObject("Name"))
                    ' With no letter, Split yields one empty string, the lookup finds no logical
                    ' disk, and the drive information is the default, with Nothing strings and
                    ' zero sizes.
                    Dim UsbItem As New UsbDriveEeventArgs(targetObject("Caption"), DriveLetter, EnUsbArrivedRemoved.Arrived, GetDriveInformation(Split(DriveLetter, ",")(0)))
                    RaiseEvent UsbDeviceArrivedRemoved(Me, UsbItem)
                Case "__InstanceDeletionEvent"
                    ' Driveinfo is never assigned, so removal events carry default drive
                    ' information and a Nothing letter.
                    Dim UsbItem As New UsbDriveEeventArgs(targetObject("Caption"), Nothing, EnUsbArrivedRemoved.Removed, Driveinfo)
                    RaiseEvent UsbDeviceArrivedRemoved(Me, UsbItem)
            End Select
        End If
    End Sub
    Private Function GetDriveLetterFromDisk(ByVal Name As String) As String
        Dim result As String = ""
        ' WQL string literals escape backslashes, so a name such as \\.\PHYSICALDRIVE1 becomes
        ' \\\\.\\PHYSICALDRIVE1 inside the quoted key.
        Name = Replace(Name, "\", "\\")
        For Each b As ManagementObject In New ManagementObjectSearcher(New ObjectQuery("ASSOCIATORS OF {Win32_DiskDrive.DeviceID=""" + Name + """} WHERE AssocClass = Win32_DiskDriveToDiskPartition")).Get()
            ' Each partition of the disk is mapped to the logical disks mounted on it.
            For Each o As ManagementObject In New ManagementObjectSearcher(New System.Management.ObjectQuery("ASSOCIATORS OF {Win32_DiskPartition.DeviceID=""" & b("DeviceID") & """} WHERE AssocClass = Win32_LogicalDiskToPartition")).Get()
                result = result & o("Name") & ","
            Next
        Next
        ' Each name was appended with a trailing comma, so E:,F:, becomes E:,F:, and a disk with
        ' no mounted volume gives an empty string.
        Return result.Trim(","c)
    End Function
    Public Structure DriveInfoStr
        Public DriveLetter As String
        Public Description As String
        Public FileSystem As String
        Public Size As UInt64
        Public FreeSpace As UInt64
        Public DriveType As DriveTypeEnum
        Public VolumeName As String
        Public VolumeSerialNumber As String
    End Structure
    ''' <summary>
    ''' Returns the first Win32_LogicalDisk row that matches the letter. When none matches, the loop
    ''' ends without a return, and the caller gets the default structure.
    ''' </summary>
    Private Function GetDriveInformation(ByVal DriveLetter As String) As DriveInfoStr
        Dim query As String = "Select * from Win32_LogicalDisk WHERE DeviceID = '" & DriveLetter & "'"
        Dim searcher As ManagementObjectSearcher
        searcher = New ManagementObjectSearcher(query)
        For Each QueryObj As ManagementObject In searcher.Get
            Dim DriveInfo As DriveInfoStr
            DriveInfo.DriveLetter = QueryObj("DeviceID")
            DriveInfo.FileSystem = QueryObj("FileSystem")
            DriveInfo.Size = QueryObj("Size")
            DriveInfo.FreeSpace = QueryObj("FreeSpace")
            DriveInfo.Description = QueryObj("Description")
            ' The numeric WMI code is stored directly, which relies on DriveTypeEnum listing the
            ' codes 0 to 6 in order.
            DriveInfo.DriveType = QueryObj("DriveType")
            DriveInfo.VolumeName = QueryObj("VolumeName")
            DriveInfo.VolumeSerialNumber = QueryObj("VolumeSerialNumber")
            Return DriveInfo
        Next
    End Function
    ''' <summary>
    ''' Member order matters, because values 0 through 6 line up with the Win32_LogicalDisk
    ''' DriveType codes.
    ''' </summary>
    Public Enum DriveTypeEnum
        Unknown
        NoRootDirectory
        RemovableDisk
        LocalDisk
        NetworkDrive
        CompactDisc
        RAMDisk
    End Enum
    Public Enum EnUsbArrivedRemoved
        Arrived
        Removed
    End Enum

    ''' <summary>
    ''' Payload of UsbDeviceArrivedRemoved, set once in the constructor and exposed only through
    ''' read-only properties.
    ''' </summary>
    Public Class UsbDriveEeventArgs
        Inherits EventArgs
        Sub New(ByVal DeviceName As String, ByVal DriveLetter As String, ByVal ArrivedRemoved As EnUsbArrivedRemoved, ByVal DriveInformations As DriveInfoStr)
            Me.m_DeviceName = DeviceName
            Me.m_DriveLetter = DriveLetter
            Me.m_ArrivedRemoved = ArrivedRemoved
            Me.m_DriveInfoS = DriveInformations
        End Sub
        Private m_DeviceName As String
        Private m_DriveLetter As String
        Private m_ArrivedRemoved As EnUsbArrivedRemoved
        Private m_DriveInfoS As DriveInfoStr
        Public ReadOnly Property DriveInformation() As DriveInfoStr
            Get
                Return Me.m_DriveInfoS
            End Get
        End Property
        Public ReadOnly Property DeviceName() As String
            Get
                Return Me.m_DeviceName
            End Get
        End Property

        Public ReadOnly Property DriveLetter() As String
            Get
                Return Me.m_DriveLetter
            End Get
        End Property

        Public ReadOnly Property ArrivedRemoved() As EnUsbArrivedRemoved
            Get
                Return Me.m_ArrivedRemoved
            End Get
        End Property
    End Class
End Class
