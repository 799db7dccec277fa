Public Class frmMain
    ''' <summary>
    ''' Holds the indexed folder and file paths that DoSearch scans through its Directorys and Files
    ''' arrays. It is loaded from Dirs.db and Files.db in the startup folder when the form loads,
    ''' and saved back when it closes.
    ''' </summary>
    Public mainDB As New Database()
    ''' <summary>
    ''' Its Change event is wired to Change in frmMain_Load, so file-system events update mainDB
    ''' while the form is running.
    ''' </summary>
    Public Watcher As New Watcher()
    ''' <summary>
    ''' Full paths of the current hits, in the same order as the rows added to ListView1. Each
    ''' search resets it to one empty slot.
    ''' </summary>
    Public Results() As String

    ''' <summary>
    ''' Passes the query to DoSearch, because a ThreadStart target takes no arguments. DoSearch
    ''' copies it into a local as soon as it starts.
    ''' </summary>
    Dim SearchingString As String

    ' Holt, ob eine bestimmte Tastenkombination gedrückt wird
    Declare Function GetAsyncKeyState Lib "user32" (ByVal vKey As Integer) As Integer


#Region "Changes"
    ''' <summary>
    ''' Keeps mainDB in step with watcher events. The new path still exists, so it decides whether a
    ''' rename or a creation concerns a folder or a file.
    ''' </summary>
    Public Sub Change(ByVal Path As String, ByVal PathNew As String, ByVal ChangeType As IO.WatcherChangeTypes)
        Select Case ChangeType
            Case IO.WatcherChangeTypes.Renamed
                If My.Computer.FileSystem.DirectoryExists(PathNew) Then mainDB.EditDirectory(Path, PathNew) Else mainDB.EditFile(Path, PathNew)
            Case IO.WatcherChangeTypes.Created
                If My.Computer.FileSystem.DirectoryExists(PathNew) Then mainDB.AddElementDir(PathNew) Else mainDB.AddElementFile(PathNew)
            Case IO.WatcherChangeTypes.Deleted
                ' A deleted path can no longer be checked on disk, so both the folder removal and
                ' the file removal are attempted.
                mainDB.RemoveDirectory(Path)
                mainDB.RemoveFile(Path)
        End Select
    End Sub
#End Region

#Region "Button1 - Show Preferences"
    ''' <summary>
    ''' Preferences is modal, so the code below runs only after it closes. The watcher is then
    ''' rebuilt from the possibly changed settings, and the main window is shown again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Hide()
        frmPreferences.ShowDialog()
        WatcherConfigChanged()
        ToShow()
    End Sub
#End Region

#Region "Load And Close"
    ''' <summary>
    ''' The loading window is shown first, and DoEvents lets its label paint before the blocking
    ''' database load. The handler is attached before WatcherConfigChanged starts watching, so no
    ''' event arrives unhandled.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim loadingfrm As New frmLoading
        loadingfrm.Show()
        loadingfrm.Label1.Text = "Laden ..."
        System.Windows.Forms.Application.DoEvents()
        mainDB.Load(Application.StartupPath & "\Dirs.db", Application.StartupPath & "\Files.db")
        Me.Location = New Point(0, 0)
        ' Restores the size that frmMain_ResizeEnd stored in the settings.
        Size = My.Settings.Size
        AddHandler Watcher.Change, AddressOf Change

        WatcherConfigChanged()

        loadingfrm.Close()
        loadingfrm = Nothing

        ToShow()
    End Sub

    Public Sub WatcherConfigChanged()
        ' With AutoIndicate on, the folders in the Dirs setting are watched. With it off, all
        ' watchers are dropped, so mainDB changes only when the files are loaded again.
        If My.Settings.AutoIndicate Then Watcher.StartWatching(My.Settings.Dirs) Else Watcher.ClearAllWatchers()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Answering No cancels the close and skips the save entirely.
        If MsgBox("Sind Sie sicher, dass Sie QuickFind beenden möchten?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then e.Cancel = True : Exit Sub
        Dim loadingfrm As New frmLoading
        loadingfrm.Show()
        loadingfrm.Label1.Text = "Speichern ..."
        System.Windows.Forms.Application.DoEvents()
        mainDB.Save(Application.StartupPath & "\Dirs.db", Application.StartupPath & "\Files.db")
        My.Settings.Save()
        loadingfrm.Close()
        loadingfrm = Nothing
        ' The tray icon is disposed explicitly so it does not stay in the notification area after
        ' End stops the process.
        Me.NotifyIcon1.Dispose()
        End
    End Sub
#End Region

#Region "Search"
    Public Function TitleOfName(ByVal strName As String) As String
        ' Text after the last path separator (the backslash on Windows). Example: "C:\proj\a.txt"
        ' gives "a.txt". With no separator, the whole string is returned.
        Return Microsoft.VisualBasic.Right(strName, Len(strName) - InStrRev(strName, IO.Path.DirectorySeparatorChar))
    End Function

    Public Function PathOfName(ByVal strName As String) As String
        ' Text before the last path separator, without it. Example: "C:\proj\a.txt" gives "C:\proj",
        ' and "C:\a.txt" gives "C:". With no separator, the result is "".
        Dim strPath As String = Microsoft.VisualBasic.Left(strName, InStrRev(strName, IO.Path.DirectorySeparatorChar))
        If Microsoft.VisualBasic.Right(strPath, 1) = IO.Path.DirectorySeparatorChar Then strPath = Microsoft.VisualBasic.Left(strPath, Len(strPath) - 1)
        Return strPath
    End Function

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        TextBox1.SelectAll()
    End Sub

    ''' <summary>
    ''' Down moves into the list and selects the first row if none is selected. Enter opens the
    ''' first hit. Right, with the caret at the end of the text, drills into the first hit through
    ''' SearchSelected.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Down Then
            ListView1.Focus()
            If ListView1.SelectedItems.Count = 0 And ListView1.Items.Count > 0 Then ListView1.Items(0).Selected = True
        ElseIf e.KeyCode = Keys.Enter And ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
            ListView1.SelectedItems(0).EnsureVisible()
            ListView1_DoubleClick(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Right And TextBox1.SelectionStart = TextBox1.Text.Length And ListView1.Items.Count > 0 Then
            ListView1.Items(0).Selected = True
            SearchSelected()
        End If
    End Sub

    ''' <summary>
    ''' Keeps one search thread in a Static variable. A previous thread that is stopped or never
    ''' started is aborted and replaced. In any other state the new request is dropped without a
    ''' search.
    ''' </summary>
    Public Sub SearchAsync(ByVal text As String)
        Static SearchStart As New Threading.ThreadStart(AddressOf DoSearch)
        Static SearchThread As Threading.Thread

        If SearchThread IsNot Nothing Then
            ' The third comparison covers a thread that had IsBackground set but was never
            ' started, since that state combines both flags.
            If SearchThread.ThreadState = System.Threading.ThreadState.Stopped Or SearchThread.ThreadState = System.Threading.ThreadState.Unstarted Or SearchThread.ThreadState = (System.Threading.ThreadState.Background Or System.Threading.ThreadState.Unstarted) Then
                SearchThread.Abort()
            Else
                Exit Sub
            End If
        End If

        SearchingString = text
        SearchThread = New System.Threading.Thread(SearchStart)

        SearchThread.IsBackground = True
        SearchThread.SetApartmentState(Threading.ApartmentState.STA)

        SearchThread.Start()
    End Sub

    ''' <summary>
    ''' A colon switches to file mode. Text before the first colon gives the path terms and text
    ''' after it gives the name terms, split on spaces and lowercased. Every term must be a
    ''' substring of its part. Example: "proj src: main vb" matches "C:\Proj\src\main.vb".
    ''' </summary>
    Public Sub DoSearch()
        Dim strSearchString As String = SearchingString

        ' Results gets a single empty slot. It grows only when its last slot is already filled, so
        ' the first hit lands at index 0.
        ReDim Results(0)
        Dim x As Long = 0

        Dim fStrings As Object
        Dim termIndex As Object

        ListView1.Items.Clear()

        If InStr(1, strSearchString, ":") > 0 Then 'if we are searching in files
            PictureBox1.Image = ImageList1.Images("documents")
            Dim strPath As Object
            Dim strTitle As Object
            Dim arrPath As Object
            Dim arrTitle As Object
            ' When nothing stands before or after the colon, Split yields one empty term. InStr
            ' finds an empty string at position 1, so that side matches every entry. For example,
            ' "foo:" lists every file whose folder path contains "foo". Double spaces likewise
            ' give empty terms that always match.
            strPath = Trim(Microsoft.VisualBasic.Left(strSearchString, InStr(1, strSearchString, ":") - 1))
            strPath = LCase(strPath)
            arrPath = Split(strPath, " ")

            strTitle = Trim(Microsoft.VisualBasic.Right(strSearchString, Len(strSearchString) - InStr(1, strSearchString, ":")))
            strTitle = LCase(strTitle)
            arrTitle = Split(strTitle, " ")

            Dim lPath As String
            Dim lTitle As String

            Dim IsIn As Boolean

            For fStrings = LBound(mainDB.Files) To UBound(mainDB.Files)
                lTitle = LCase(TitleOfName(mainDB.Files(fStrings)))
                lPath = LCase(PathOfName(mainDB.Files(fStrings)))

                IsIn = True

                For termIndex = LBound(arrPath) To UBound(arrPath)
                    If InStr(1, lPath, arrPath(termIndex)) = 0 Then IsIn = False : Exit For
                Next

                If IsIn Then
                    For termIndex = LBound(arrTitle) To UBound(arrTitle)
                        If InStr(1, lTitle, arrTitle(termIndex)) = 0 Then IsIn = False : Exit For
                    Next
                End If

                If IsIn Then
                    If Not Results(UBound(Results)) = "" Then ReDim Preserve Results(UBound(Results) + 1)
                    Results(UBound(Results)) = mainDB.Files(fStrings)
                    ' The row's key is the full path, which ListView1_DoubleClick and
                    ' SearchSelected read back through Name. The row's text is the lowercased file
                    ' name.
                    ListView1.Items.Add(mainDB.Files(fStrings), lTitle, -1)
                    Dim strIn As Object
                    ' These two steps take the parent folder's own name for the second column. For
                    ' "C:\proj\src\main.vb", the first gives "C:\proj\src" and the second gives
                    ' "src".
                    strIn = Microsoft.VisualBasic.Left(mainDB.Files(fStrings), InStrRev(mainDB.Files(fStrings), IO.Path.DirectorySeparatorChar) - 1)
                    strIn = Microsoft.VisualBasic.Right(strIn, Len(strIn) - InStrRev(strIn, IO.Path.DirectorySeparatorChar))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strIn)
                    x = x + 1
                End If
                ' The search stops once 100 hits are listed.
                If x > 99 Then Exit Sub
            Next
        Else '  if we are searching in folders 
            PictureBox1.Image = ImageList1.Images("folders")
            Dim dirIndex As Object
            Dim IsIn As Boolean
            ' In folder mode, every term must appear in the lowercased full folder path.
            fStrings = Split(LCase(Trim(strSearchString)), " ")
            If IsArray(fStrings) Then
                For dirIndex = LBound(mainDB.Directorys) To UBound(mainDB.Directorys)
                    Dim lStr As String = LCase(mainDB.Directorys(dirIndex))
                    IsIn = True
                    For termIndex = LBound(fStrings) To UBound(fStrings)
                        If InStr(1, lStr, fStrings(termIndex)) = 0 Then
                            IsIn = False
                        Else
                            ' After each hit, lStr is cut to begin at the path segment holding
                            ' that hit, so later terms must match in that segment or a later one.
                            ' For "c:\proj\src", the term "proj" is found at 4 and the last
                            ' separator before it is at 3, which leaves "proj\src". The query "src
                            ' proj" therefore fails, while "proj src" matches.
                            lStr = Microsoft.VisualBasic.Right(lStr, Len(lStr) - InStrRev(lStr, IO.Path.DirectorySeparatorChar, InStr(1, lStr, fStrings(termIndex))))
                        End If
                    Next
                    If IsIn Then
                        If Not Results(UBound(Results)) = "" Then ReDim Preserve Results(UBound(Results) + 1)
                        Results(UBound(Results)) = mainDB.Directorys(dirIndex)
                        ListView1.Items.Add(mainDB.Directorys(dirIndex), Microsoft.VisualBasic.Right(mainDB.Directorys(dirIndex), Len(mainDB.Directorys(dirIndex)) - InStrRev(mainDB.Directorys(dirIndex), IO.Path.DirectorySeparatorChar)), -1)
                        Dim strIn As Object
                        strIn = Microsoft.VisualBasic.Left(mainDB.Directorys(dirIndex), InStrRev(mainDB.Directorys(dirIndex), IO.Path.DirectorySeparatorChar) - 1)
                        strIn = Microsoft.VisualBasic.Right(strIn, Len(strIn) - InStrRev(strIn, IO.Path.DirectorySeparatorChar))
                        ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(strIn)
                        x = x + 1
                    End If
                    If x > 99 Then Exit Sub
                Next
            End If
        End If
    End Sub


    ''' <summary>
    ''' Typing runs the search at once on the UI thread and does not go through SearchAsync.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        SearchingString = TextBox1.Text
        DoSearch()
    End Sub
#End Region

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Focus moving to another window hides the form.
    ''' </summary>
    Private Sub frmMain_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Shows the form on a double Ctrl+Alt press. GetAsyncKeyState returns non-zero for a pressed
    ''' key. State 0 waits for both keys and restarts Timer2. State 1 waits for both keys to be
    ''' released. State 2 shows the form if both keys are pressed again. Timer2 turns itself off
    ''' after one interval, and when that happens before the sequence is complete, the state goes
    ''' back to 0.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim ctrlKey As Integer = GetAsyncKeyState(Keys.ControlKey)    ' Strg 
        Dim altKey As Integer = GetAsyncKeyState(Keys.Menu)    ' Alt 
        Static iCtrl As Object

        Select Case iCtrl
            Case 0
                ' This reads as (ctrlKey = 0) = False, which means the key is down.
                If ctrlKey = 0 = False And altKey = 0 = False Then
                    iCtrl = 1
                    ' Disabling and then enabling restarts Timer2's interval from zero.
                    Timer2.Enabled = False
                    Timer2.Enabled = True
                End If
            Case 1
                If ctrlKey = 0 And altKey = 0 Then iCtrl = 2
                If Timer2.Enabled = False Then iCtrl = 0
            Case 2
                If Timer2.Enabled = False Then iCtrl = 0
                If ctrlKey = 0 = False And altKey = 0 = False Then iCtrl = 0 : ToShow()

        End Select
    End Sub

#Region "ListView"
    ''' <summary>
    ''' Process.Start hands the stored full path to the shell, which opens it with its associated
    ''' program.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Dim fPath As String
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        fPath = ListView1.SelectedItems(0).Name
        System.Diagnostics.Process.Start(fPath)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ListView1_DoubleClick(Nothing, Nothing)
        End If
        If e.KeyCode = Keys.Right Then
            SearchSelected()
        End If
    End Sub


    Public Sub SearchSelected()
        Try
            Dim fPath As String
            ' SelectedItems(0) throws when nothing is selected, and the Catch below swallows that
            ' case.
            fPath = ListView1.SelectedItems(0).Name
            ' The colon is replaced so the drive letter does not switch the search into file mode.
            ' The trailing separator and space ("\ " on Windows) start a new term for the user's next word.
            If My.Computer.FileSystem.DirectoryExists(fPath) Then TextBox1.Text = Replace(fPath, ":", " ") & IO.Path.DirectorySeparatorChar & " " : TextBox1.Focus() : TextBox1.SelectionStart = TextBox1.Text.Length
        Catch : End Try
    End Sub
#End Region


    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Enabled = False
    End Sub

    Public Sub ToShow()
        Me.Show()
        Me.TopMost = True
        Me.BringToFront()
        Me.Focus()
        TextBox1.Focus()
        ' Transparencity is a percentage: a setting of 20 gives an opacity of 0.8, and 0 gives a
        ' fully opaque window.
        Me.Opacity = (100 - My.Settings.Transparencity) / 100
    End Sub

#Region "ContextMenuStrip"
    Private Sub QuickFindAnzeigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuickFindAnzeigenToolStripMenuItem.Click
        ToShow()
    End Sub

    Private Sub WwwdrarotiachToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WwwdrarotiachToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.quickfind.example")
    End Sub

    Private Sub EinstellungenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EinstellungenToolStripMenuItem.Click
        Button1_Click(Nothing, Nothing)
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

#End Region

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeEnd
        ' The size is stored only when a resize ends, and frmMain_Load reapplies it on the next
        ' start.
        My.Settings.Size = Me.Size
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ToShow()
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        Try
            Dim fPath As String
            ' Without a selection, SelectedItems(0) throws and the empty Catch ignores it.
            fPath = ListView1.SelectedItems(0).Name
        Catch : End Try
    End Sub

End Class
