' Stand-in for Windows Management Instrumentation (System.Management): only the members that
' UsbDriveDetect calls. A USB disk is a folder directly under the folder named by the environment
' variable USB_MEDIA_ROOT (default /media); its logical disk's Name is the folder's full path.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class WqlEventQuery
    Public ReadOnly QueryString As String
    Public Sub New(ByVal query As String)
        QueryString = query
    End Sub
End Class

Public Class ObjectQuery
    Public ReadOnly QueryString As String
    Public Sub New(ByVal query As String)
        QueryString = query
    End Sub
End Class

Public Class ManagementPath
    Public ClassName As String
End Class

Public Class ManagementBaseObject
    Public ReadOnly ClassPath As New ManagementPath
    Private ReadOnly properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

    Friend Sub New(ByVal className As String, ByVal ParamArray nameValues() As Object)
        ClassPath.ClassName = className
        For i As Integer = 0 To nameValues.Length - 2 Step 2
            properties(nameValues(i)) = nameValues(i + 1)
        Next
    End Sub

    ''' <summary>A property the object does not have reads as Nothing.</summary>
    Default Public ReadOnly Property Item(ByVal name As String) As Object
        Get
            Dim value As Object = Nothing
            properties.TryGetValue(name, value)
            Return value
        End Get
    End Property

    Friend Shared Function MediaRoot() As String
        Return If(Environment.GetEnvironmentVariable("USB_MEDIA_ROOT"), "/media")
    End Function

    ''' <summary>The Win32_DiskDrive for a folder under the media root.</summary>
    Friend Shared Function Disk(ByVal folder As String) As ManagementBaseObject
        Return New ManagementObject("Win32_DiskDrive", "InterfaceType", "USB", "Caption", Path.GetFileName(folder), "Name", folder, "DeviceID", folder)
    End Function
End Class

Public Class ManagementObject
    Inherits ManagementBaseObject
    Friend Sub New(ByVal className As String, ByVal ParamArray nameValues() As Object)
        MyBase.New(className, nameValues)
    End Sub
End Class

Public Class EventArrivedEventArgs
    Inherits EventArgs
    Public ReadOnly NewEvent As ManagementBaseObject
    Friend Sub New(ByVal newEvent As ManagementBaseObject)
        Me.NewEvent = newEvent
    End Sub
End Class

''' <summary>
''' Polls the media root on a worker thread, every WITHIN seconds of the query, and raises
''' EventArrived for each folder that came or went since the last look.
''' </summary>
Public Class ManagementEventWatcher
    Public Query As WqlEventQuery
    Public Event EventArrived(ByVal sender As Object, ByVal e As EventArrivedEventArgs)
    Private watching As Boolean

    Public Sub Start()
        Dim root As String = ManagementBaseObject.MediaRoot()
        Dim within As Match = Regex.Match(Query.QueryString, "WITHIN\s+(\d+)", RegexOptions.IgnoreCase)
        Dim interval As Integer = If(within.Success, CInt(within.Groups(1).Value), 1) * 1000
        Dim seen As New HashSet(Of String)(Folders(root))
        watching = True
        Dim worker As New Thread(
            Sub()
                Do While watching
                    Thread.Sleep(interval)
                    Dim now As New HashSet(Of String)(Folders(root))
                    For Each folder As String In now.Except(seen).ToList()
                        Raise("__InstanceCreationEvent", folder)
                    Next
                    For Each folder As String In seen.Except(now).ToList()
                        Raise("__InstanceDeletionEvent", folder)
                    Next
                    seen = now
                Loop
            End Sub)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub [Stop]()
        watching = False
    End Sub

    Private Shared Function Folders(ByVal root As String) As String()
        If Not Directory.Exists(root) Then Return New String() {}
        Return Directory.GetDirectories(root)
    End Function

    ''' <summary>As a WMI event sink does, an exception thrown by a handler is dropped.</summary>
    Private Sub Raise(ByVal className As String, ByVal folder As String)
        If Not watching Then Exit Sub
        Try
            RaiseEvent EventArrived(Me, New EventArrivedEventArgs(New ManagementBaseObject(className, "TargetInstance", ManagementBaseObject.Disk(folder))))
        Catch ex As Exception
        End Try
    End Sub
End Class

''' <summary>
''' Answers the three queries that lead from a disk to its drive: the disk's one partition, the
''' partition's logical disk, and that logical disk by DeviceID. Any other query finds nothing.
''' </summary>
Public Class ManagementObjectSearcher
    Private ReadOnly queryString As String

    Public Sub New(ByVal query As String)
        queryString = query
    End Sub

    Public Sub New(ByVal query As ObjectQuery)
        queryString = query.QueryString
    End Sub

    Public Function [Get]() As List(Of ManagementObject)
        Dim found As New List(Of ManagementObject)
        Dim m As Match = Regex.Match(queryString, "^ASSOCIATORS OF \{(\w+)\.DeviceID=""(.*)""\} WHERE AssocClass = (\w+)$", RegexOptions.IgnoreCase)
        Dim folder As String
        If m.Success Then
            folder = m.Groups(2).Value.Replace("\\", "\")
        Else
            m = Regex.Match(queryString, "^Select \* from Win32_LogicalDisk WHERE DeviceID = '(.*)'$", RegexOptions.IgnoreCase)
            folder = m.Groups(1).Value
        End If
        If Not m.Success OrElse Not IsMediaFolder(folder) Then Return found

        Select Case If(m.Groups.Count = 4, m.Groups(1).Value & "/" & m.Groups(3).Value, "Win32_LogicalDisk")
            Case "Win32_DiskDrive/Win32_DiskDriveToDiskPartition"
                found.Add(New ManagementObject("Win32_DiskPartition", "DeviceID", folder))
            Case "Win32_DiskPartition/Win32_LogicalDiskToPartition"
                found.Add(New ManagementObject("Win32_LogicalDisk", "Name", folder))
            Case "Win32_LogicalDisk"
                found.Add(New ManagementObject("Win32_LogicalDisk", "DeviceID", folder, "VolumeName", Path.GetFileName(folder), "DriveType", 2))
        End Select
        Return found
    End Function

    Private Shared Function IsMediaFolder(ByVal folder As String) As Boolean
        Return folder <> "" AndAlso Directory.Exists(folder) AndAlso
            Path.GetFullPath(Path.GetDirectoryName(folder)).TrimEnd("/"c) = Path.GetFullPath(ManagementBaseObject.MediaRoot()).TrimEnd("/"c)
    End Function
End Class
