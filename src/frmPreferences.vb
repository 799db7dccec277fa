''' <summary>
''' Edits the indexed folders, the AutoIndicate, Transparencity and AutoStart settings, and the
''' autostart entry. Load copies the saved settings into the controls. Button1 writes them back and
''' mirrors AutoStart into the current user's Run key. Button3 re-indexes the main window's database
''' from the listed folders without saving them.
''' </summary>
Public Class frmPreferences

    Private Sub frmPreferences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Lines = Split(My.Settings.Dirs, vbNewLine)
        CheckBox1.Checked = My.Settings.AutoIndicate
        NumericUpDown1.Value = My.Settings.Transparencity
        CheckBox2.Checked = My.Settings.AutoStart
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        My.Settings.Dirs = Join(TextBox1.Lines, vbNewLine)
        My.Settings.AutoIndicate = CheckBox1.Checked
        My.Settings.Transparencity = NumericUpDown1.Value
        My.Settings.AutoStart = CheckBox2.Checked
        ' The Run value starts QuickFind when the user logs on.
        Dim key As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
        ' DeleteValue with False does not throw when no QuickFind value exists, so OK works even
        ' when the value was never written.
        If My.Settings.AutoStart Then key.SetValue("QuickFind", Application.ExecutablePath) Else key.DeleteValue("QuickFind", False)
        key.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Rebuilds the running search window's index from the folders listed here.
        frmLoading.IndexDirs(frmMain.mainDB, Join(TextBox1.Lines, vbNewLine))
    End Sub
End Class
