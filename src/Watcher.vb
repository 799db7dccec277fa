' Turns a newline-separated list of directories into one FileSystemWatcher per existing directory,
' subdirectories included, and funnels their notifications into the single Change event.
' StartWatching disposes the earlier watchers first, so each call replaces the watched set. Change
' carries the old path, the new path and the kind: a create has no old path, a delete has no new
' path, and a rename gives both.
Imports System.IO

Public Class Watcher

    Private watchers As FileSystemWatcher()
    Public Event Change(ByVal Path As String, ByVal PathNew As String, ByVal ChangeType As WatcherChangeTypes)
    Public Sub ClearAllWatchers()
        If watchers IsNot Nothing Then
            Dim i As Integer
            For i = 0 To UBound(watchers)
                If watchers(i) IsNot Nothing Then
                    RemoveHandler watchers(i).Changed, AddressOf FSW_Change
                    watchers(i).Dispose()
                End If
            Next
        End If
    End Sub
    Private Sub FSW_Change(ByVal sender As Object, ByVal e As System.IO.FileSystemEventArgs)
        ' Only Created and Deleted are wired to this handler, so every non-created event is
        ' reported as Deleted.
        If e.ChangeType = WatcherChangeTypes.Created Then
            RaiseEvent Change(Nothing, e.FullPath, WatcherChangeTypes.Created)
        Else
            RaiseEvent Change(e.FullPath, vbNullString, WatcherChangeTypes.Deleted)
        End If
    End Sub
    Private Sub FSW_Rename(ByVal sender As Object, ByVal e As System.IO.RenamedEventArgs)
        RaiseEvent Change(e.OldFullPath, e.FullPath, WatcherChangeTypes.Renamed)
    End Sub
    Public Sub StartWatching(ByVal dirs As String)
        ClearAllWatchers()
        Dim s As String() = Split(dirs, vbNewLine)
        ' Sized for every entry; paths that do not exist leave trailing Nothing slots, which
        ' ClearAllWatchers skips.
        ReDim watchers(UBound(s))
        Dim p As Integer = 0
        For Each t As String In s
            If My.Computer.FileSystem.DirectoryExists(t) Then
                watchers(p) = New System.IO.FileSystemWatcher(t)
                watchers(p).IncludeSubdirectories = True
                watchers(p).EnableRaisingEvents = True
                AddHandler watchers(p).Created, AddressOf FSW_Change
                AddHandler watchers(p).Deleted, AddressOf FSW_Change
                AddHandler watchers(p).Renamed, AddressOf FSW_Rename
                p = p + 1
            End If
        Next
    End Sub
End Class
