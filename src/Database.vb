''' <summary>
''' Holds two string lists, directory paths and file paths, as arrays that are loaded from and saved
''' to newline-separated text files. Clear resets each array to a single empty slot, and the Add
''' methods fill the last slot and then grow by one. After a Clear followed by adds, each array
''' therefore ends in one empty element. Load splits on vbNewLine and Save joins on vbNewLine, so a
''' saved pair reads back as the same entries.
''' </summary>
Public Class Database
    Public Directorys() As String
    Public Files() As String

    Public Sub Load(ByVal filename_dir As String, ByVal filename_file As String)
        ' Clear runs first, so if a file cannot be read, its array is left as one empty entry
        ' rather than the old contents; read errors are swallowed.
        Clear()
        Try
            Dim sr As New System.IO.StreamReader(filename_dir)
            Directorys = Split(sr.ReadToEnd(), vbNewLine)
            sr.Close()
        Catch ex As Exception
        End Try
        Try
            Dim sr As New System.IO.StreamReader(filename_file)
            Files = Split(sr.ReadToEnd(), vbNewLine)
            sr.Close()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RemoveDirectory(ByVal Name As String)
        Dim i, k As Integer
        k = 0
        ' Compacts the array in place, with k counting the entries kept. Every entry equal to Name
        ' is dropped, duplicates included, and the rest keep their order; removing every entry
        ' leaves a zero-length array.
        For i = 0 To UBound(Directorys)
            If Name <> Directorys(i) Then
                Directorys(k) = Directorys(i)
                k = k + 1
            End If
        Next
        ReDim Preserve Directorys(k - 1)
    End Sub
    Public Sub RemoveFile(ByVal Name As String)
        Dim i, k As Integer
        k = 0
        For i = 0 To UBound(Files)
            If Name <> Files(i) Then
                Files(k) = Files(i)
                k = k + 1
            Else
                Files(i) = Nothing
            End If
        Next
        ReDim Preserve Files(k - 1)
    End Sub
    Public Sub AddElementDir(ByVal Name As String)
        Directorys(UBound(Directorys)) = Name
        ReDim Preserve Directorys(UBound(Directorys) + 1)
    End Sub
    Public Sub AddElementFile(ByVal Name As String)
        Files(UBound(Files)) = Name
        ReDim Preserve Files(UBound(Files) + 1)
    End Sub
    Public Sub EditDirectory(ByVal Name As String, ByVal NewName As String)
        Dim i As Integer
        ' Searches from the end and renames only the last match; if nothing matches, the array is
        ' unchanged.
        For i = UBound(Directorys) To 0 Step -1
            If Directorys(i) = Name Then
                Directorys(i) = NewName
                Exit Sub
            End If
        Next
    End Sub
    Public Sub EditFile(ByVal Name As String, ByVal NewName As String)
        Dim i As Integer
        For i = UBound(Files) To 0 Step -1
            If Files(i) = Name Then
                Files(i) = NewName
                Exit Sub
            End If
        Next
    End Sub
    Public Sub Clear()
        ReDim Directorys(0)
        ReDim Files(0)
    End Sub
    Public Sub AddDir(ByVal dir As String, ByRef label As Label, Optional ByVal IncludeSubDirs As Boolean = True)
        Dim i, k As Integer
        Dim DirArray As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
        Try
            DirArray = My.Computer.FileSystem.GetFiles(dir)
            ' Example: after Clear, UBound is 0. With three files, the array grows to four slots,
            ' slots 0 to 2 get the paths, and slot 3 stays as the empty spare.
            k = UBound(Files)
            ReDim Preserve Files(k + DirArray.Count)
            For i = 0 To DirArray.Count - 1
                Files(k) = DirArray(i)
                k = k + 1
                My.Application.DoEvents()
            Next
            DirArray = My.Computer.FileSystem.GetDirectories(dir)
            k = UBound(Directorys)
            ReDim Preserve Directorys(k + DirArray.Count)
            For i = 0 To DirArray.Count - 1
                My.Application.DoEvents()
                Directorys(k) = DirArray(i)
                k = k + 1
                ' Each subdirectory is recorded before recursing into it. An exception such as
                ' denied access silently ends this level, and entries already added are kept.
                If IncludeSubDirs Then AddDir(DirArray(i), label, IncludeSubDirs)
            Next
        Catch
        End Try
    End Sub
    Public Sub Save(ByVal filename_dir As String, ByVal filename_file As String)
        Dim sr As New System.IO.StreamWriter(filename_dir)
        ' Overwrites both files, using the same separator that Load splits on.
        sr.Write(Join(Directorys, vbNewLine))
        sr.Close()
        sr = New System.IO.StreamWriter(filename_file)
        sr.Write(Join(Files, vbNewLine))
        sr.Close()
        sr = Nothing
    End Sub
End Class
