''' <summary>
''' Tests the index round trip through Save and Load, the first-start dialog writing the index that
''' frmMain reads, and the file system watchers keeping frmMain's index current. The tests set the
''' shared My.Settings values before creating frmMain. Tests that share these values run one at a
''' time, because parallel runs are disabled for the assembly.
''' </summary>
Public Class IndexTests

    <Fact>
    Public Sub SavedIndexIsLoadedBackAndMissingFilesLoadEmpty()
        Dim tree As String = TestTree.Make("a/b/c.txt", "d.txt")
        Dim db As New Database()
        ' Clear comes before AddDir, as in IndexDirs, and leaves the arrays holding one Nothing
        ' slot.
        db.Clear()
        ' No label is passed, since no loading form is shown.
        db.AddDir(tree, Nothing)
        ' A file that the watcher adds is kept when the next folder is indexed.
        db.AddElementFile(Path.Combine(tree, "neu.txt"))
        ' A second AddDir adds another tree without clearing, so the index then holds both trees
        ' plus neu.txt.
        db.AddDir(TestTree.Make("x.txt"), Nothing)
        db.Save(Path.Combine(tree, "Dirs.db"), Path.Combine(tree, "Files.db"))

        Dim loaded As New Database()
        ' Load reads both files into a fresh Database, so the asserts below compare the saved
        ' arrays element by element, joined with "|".
        loaded.Load(Path.Combine(tree, "Dirs.db"), Path.Combine(tree, "Files.db"))
        ' The empty slot at the end comes back as "".
        Assert.Equal(Join(db.Directorys, "|"), Join(loaded.Directorys, "|"))
        Assert.Equal(Join(db.Files, "|"), Join(loaded.Files, "|"))
        Assert.Contains(Path.Combine(tree, "a", "b", "c.txt"), loaded.Files)
        Assert.Contains(Path.Combine(tree, "neu.txt"), loaded.Files)

        ' Before the first save there are no files: the index is empty, as Clear leaves it.
        loaded.Load(Path.Combine(tree, "none.db"), Path.Combine(tree, "none.db"))
        ' Assert.Equal on arrays compares length and elements, so this requires exactly one
        ' Nothing element, not an empty array.
        Assert.Equal(New String() {Nothing}, loaded.Directorys)
        Assert.Equal(New String() {Nothing}, loaded.Files)
    End Sub

    <Fact>
    Public Sub FirstStartIndexesTheFoldersThatTheSearchWindowLoads()
        Dim tree As String = TestTree.Make("proj/src/main.vb", "docs/")
        ' Dirs holds a single folder with no CRLF, so IndexDirs indexes only this tree.
        Global.BelnoRa.My.MySettings.Default.Dirs = tree
        Dim dialog As New frmFirstStart()
        ' The click runs from Shown, so Button1_Click indexes and saves before ShowDialog returns
        ' the result checked here.
        AddHandler dialog.Shown, Sub() dialog.Button1.PerformClick()
        Assert.Equal(DialogResult.OK, dialog.ShowDialog())

        Dim main As New frmMain()
        Try
            main.Show()
            ' Clearing the watchers keeps file system events from changing mainDB while the
            ' asserts run.
            main.Watcher.ClearAllWatchers()
            main.Hide()
            ' The search window's index is read from the files the dialog saved beside
            ' Application.StartupPath.
            Assert.Contains(Path.Combine(tree, "proj", "src"), main.mainDB.Directorys)
            Assert.Contains(Path.Combine(tree, "proj", "src", "main.vb"), main.mainDB.Files)
        Finally
            ' The index lies beside the test host, as it lies beside BelnoRa.exe.
            File.Delete(Application.StartupPath & "\Dirs.db")
            File.Delete(Application.StartupPath & "\Files.db")
        End Try
    End Sub

    <Fact>
    Public Sub WatchedChangesReachTheIndex()
        ' The tree starts empty, so every later entry in mainDB comes from watcher events.
        Dim tree As String = TestTree.Make()
        Global.BelnoRa.My.MySettings.Default.Dirs = tree
        Global.BelnoRa.My.MySettings.Default.AutoIndicate = True
        Dim main As New frmMain()
        main.Show()
        main.Hide()
        Try
            Dim folder As String = Path.Combine(tree, "neu")
            Directory.CreateDirectory(folder)
            ' Each change is polled with WaitFor for up to five seconds, because watcher events
            ' arrive asynchronously.
            Assert.True(WaitFor(Function() main.mainDB.Directorys.Contains(folder)), "created folder")
            File.WriteAllText(Path.Combine(folder, "a.txt"), "")
            Assert.True(WaitFor(Function() main.mainDB.Files.Contains(Path.Combine(folder, "a.txt"))), "created file")
            File.Move(Path.Combine(folder, "a.txt"), Path.Combine(folder, "b.txt"))
            ' A rename must both add the new name and drop the old one; And evaluates both sides.
            Assert.True(WaitFor(Function() main.mainDB.Files.Contains(Path.Combine(folder, "b.txt")) And Not main.mainDB.Files.Contains(Path.Combine(folder, "a.txt"))), "renamed file")
            File.Delete(Path.Combine(folder, "b.txt"))
            Directory.Delete(folder)
            Assert.True(WaitFor(Function() Not main.mainDB.Files.Contains(Path.Combine(folder, "b.txt")) And Not main.mainDB.Directorys.Contains(folder)), "deleted file and folder")
        Finally
            ' Watchers are removed even when an assertion fails, so events from the temp tree do
            ' not reach later tests.
            main.Watcher.ClearAllWatchers()
        End Try
    End Sub
End Class
