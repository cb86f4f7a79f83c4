''' <summary>
''' The list of drive folders that UpdateStatus scans; each entry ends with a backslash.
''' </summary>
Public Class myArrayList
    Inherits ArrayList

    ''' <summary>
    ''' Removes repeated entries, keeping the first of each.
    ''' </summary>
    Public Sub EliminateDuplicates()
        Dim i As Integer = Me.Count - 1
        Do While i > 0
            If Me.IndexOf(Me(i)) < i Then Me.RemoveAt(i)
            i -= 1
        Loop
    End Sub

    ''' <summary>
    ''' All entries joined with no separator; the caller splits on the backslash each ends with.
    ''' </summary>
    Public Function GetString() As String
        Return String.Concat(Me.ToArray())
    End Function
End Class
