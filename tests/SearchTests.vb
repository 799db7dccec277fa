''' <summary>
''' Tests the search box, result list and key handling of frmMain against small indexed temp trees.
''' The constructor shows the form and clears its watchers, so each test's index comes from Index.
''' Index rebuilds mainDB through IndexDirs and keeps root for building the expected paths. Listed
''' reads back the item names, which hold full paths. Press invokes frmMain's private key handlers
''' by reflection with a null sender.
''' </summary>
Public Class SearchTests
    Private ReadOnly main As New frmMain()
    Private root As String

    Public Sub New()
        main.Show()
        main.Watcher.ClearAllWatchers()
    End Sub

    Private Sub Index(ByVal ParamArray paths() As String)
        root = TestTree.Make(paths)
        frmLoading.IndexDirs(main.mainDB, root)
    End Sub

    Private Function Listed() As String()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(item) item.Name).ToArray()
    End Function

    ''' <summary>
    ''' Presses key as the user does, through the handler that frmMain wires to the control's KeyDown.
    ''' </summary>
    Private Sub Press(ByVal handler As String, ByVal key As Keys)
        ' GetMethod with NonPublic and Instance finds the Private handler, and the argument array
        ' matches its sender and KeyEventArgs parameters.
        GetType(frmMain).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {Nothing, New KeyEventArgs(key)})
    End Sub

    <Fact>
    Public Sub KeysWithoutAResultToActOnDoNothing()
        Index("proj/")
        main.TextBox1.Text = "zzz"
        ' The caret sits at the end of the text, as after typing, when Enter, Down and Right are
        ' sent with no results listed.
        main.TextBox1.SelectionStart = main.TextBox1.Text.Length
        For Each key As Keys In {Keys.Enter, Keys.Down, Keys.Right}
            Press("TextBox1_KeyDown", key)
        Next
        ' Results are listed, but none is selected.
        main.TextBox1.Text = "proj"
        Press("ListView1_KeyDown", Keys.Enter)
        Assert.Equal("proj", main.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub FolderTermsMatchInPathOrderUpToAHundred()
        Dim names As New List(Of String) From {"proj/src/lib/", "lib/tools/"}
        For i As Integer = 1 To 120
            names.Add("many/folder" & i & "/")
        Next
        Index(names.ToArray())

        main.TextBox1.Text = "proj lib"
        ' Terms match folders along the path in the order typed: "proj lib" matches
        ' root/proj/src/lib but not root/lib/tools, and the reversed order matches nothing.
        Assert.Equal({Path.Combine(root, "proj", "src", "lib")}, Listed())
        Assert.Equal("lib", main.ListView1.Items(0).Text)
        ' The second column shows the name of the parent folder.
        Assert.Equal("src", main.ListView1.Items(0).SubItems(1).Text)
        main.TextBox1.Text = "lib proj"
        Assert.Empty(Listed())
        main.TextBox1.Text = "many folder"
        ' All 120 folders match, but the list stops at 100.
        Assert.Equal(100, Listed().Length)
    End Sub

    <Fact>
    Public Sub FileModeMatchesFolderWordsAndNameWords()
        Index("proj/src/main.vb", "proj/src/util.vb", "proj/docs/main.txt")

        ' Text before the colon matches folder words and text after it the file name, so
        ' docs/main.txt and util.vb are left out.
        main.TextBox1.Text = "proj src: main"
        Assert.Equal({Path.Combine(root, "proj", "src", "main.vb")}, Listed())
        Assert.Equal("main.vb", main.ListView1.Items(0).Text)
        Assert.Equal("src", main.ListView1.Items(0).SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub DrillInSearchesInsideTheChosenFolder()
        Index("proj/src/lib/", "other/lib/")

        main.TextBox1.Text = "proj"
        main.ListView1.Items(0).Selected = True
        main.SearchSelected()
        ' SearchSelected replaces the query with the chosen folder's path plus a separator and a
        ' space, so further words search inside that folder.
        Assert.Equal(Path.Combine(root, "proj") & Path.DirectorySeparatorChar & " ", main.TextBox1.Text)
        main.TextBox1.Text &= "lib"
        Assert.Equal({Path.Combine(root, "proj", "src", "lib")}, Listed())
    End Sub
End Class
