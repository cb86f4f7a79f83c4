Imports System.Reflection

''' <summary>
''' Opens the program's main window as a user does, makes throwaway folders that stand for
''' drives, and closes the message boxes that a job shows.
''' </summary>
Module TestHelpers
    Private loaded As Boolean

    ''' <summary>
    ''' The main window, loaded once as at start (Load starts detection and Shown hides it) and then
    ''' opened from the tray menu's "Open Main Window".
    ''' </summary>
    Function OpenMainWindow() As MainForm
        Dim main As MainForm = Global.AlteRo.My.MyProject.Forms.MainForm
        If Not loaded Then
            Environment.SetEnvironmentVariable("USB_MEDIA_ROOT", NewFolder())
            main.Show()
            Application.DoEvents()
            loaded = True
        End If
        main.ToolStripMenuItem1.PerformClick()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>A new empty folder holding the given files, each with its name as content.</summary>
    Function NewFolder(ParamArray files() As String) As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "alteroTest" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        For Each name As String In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, name)))
            File.WriteAllText(Path.Combine(folder, name), name)
        Next
        Return folder
    End Function

    ''' <summary>Each row of the list as "text|subitem".</summary>
    Function Rows(list As ListView) As List(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & "|" & item.SubItems(1).Text).ToList()
    End Function

    Function RowOf(list As ListView, fileName As String) As ListViewItem
        Return list.Items.Cast(Of ListViewItem).Single(Function(item) item.Text.EndsWith(fileName))
    End Function

    ''' <summary>Runs the job and closes every message box it shows; returns their texts.</summary>
    Function MessagesShownBy(job As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                    texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                    box.Close()
                Next
            End Sub
        closer.Start()
        Try
            job()
        Finally
            closer.Stop()
        End Try
        Return texts
    End Function

    Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function
End Module
