Namespace IniRW

    ''' <summary>
    ''' Reads values from the INI file at path, such as a drive's autorun.inf.
    ''' </summary>
    Public Class INIFile
        Public path As String

        ''' <summary>
        ''' The value of Key in [Section], names compared without regard to case and spaces trimmed.
        ''' "" when the file, the section or the key is missing.
        ''' </summary>
        Public Function IniReadValue(ByVal Section As String, ByVal Key As String) As String
            If Not System.IO.File.Exists(path) Then Return ""
            Dim inSection As Boolean = False
            For Each line As String In System.IO.File.ReadAllLines(path)
                line = line.Trim()
                If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                    inSection = String.Equals(line.Substring(1, line.Length - 2).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                ElseIf inSection AndAlso line.Contains("=") Then
                    Dim pos As Integer = line.IndexOf("=")
                    If String.Equals(line.Substring(0, pos).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                        Return line.Substring(pos + 1).Trim()
                    End If
                End If
            Next
            Return ""
        End Function
    End Class
End Namespace
