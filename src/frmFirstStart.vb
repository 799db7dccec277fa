Public Class frmFirstStart

    Private Sub frmFirstStart_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' MyApplication_Startup has filled Dirs with the Documents and Desktop folders.
        TextBox1.Lines = Split(My.Settings.Dirs, vbNewLine)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Lines are joined with CRLF, as StartWatching and IndexDirs split them.
        My.Settings.Dirs = Join(TextBox1.Lines, vbNewLine)
        Dim db As New Database()
        frmLoading.IndexDirs(db, My.Settings.Dirs)
        ' Saved where frmMain_Load reads the index, so the first search finds the folders.
        db.Save(Application.StartupPath & "\Dirs.db", Application.StartupPath & "\Files.db")
    End Sub
End Class
