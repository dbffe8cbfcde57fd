Public Class clsFileSearch
    Public Shared Function GetFilesRecursive(ByVal initial As String, SearchString As String) As List(Of String)
        Dim result As New List(Of String)
        ' A stack, not recursion, so deep trees don't grow the call stack; the last subfolder
        ' pushed is searched first.
        Dim stack As New Stack(Of String)
        ' Add the initial directory
        stack.Push(initial)
        ' Continue while there are directories to process
        Do While (stack.Count > 0)
            ' Get top directory string
            Dim dir As String = stack.Pop
            ' Case-insensitive substring test, so matching folders and their whole subtrees are
            ' skipped.
            If Not UCase(dir).Contains("\WINDOWS\WINSXS") Then
                ' Errors such as denied access skip the folder silently.
                Try
                    ' Add all immediate file paths
                    result.AddRange(System.IO.Directory.GetFiles(dir, SearchString))
                    ' Loop through all subdirectories and add them to the stack.
                    Dim directoryName As String
                    For Each directoryName In System.IO.Directory.GetDirectories(dir)
                        stack.Push(directoryName)
                    Next
                Catch ex As Exception
                    ' Ignore
                End Try
            End If
        Loop
        ' Return the list
        Return result
    End Function
End Class
