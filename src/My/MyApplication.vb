' Shows a first-run setup dialog at startup until the user has completed it once.
Namespace My
    
    Partial Friend Class MyApplication
        
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            My.Settings.Reload()
            If My.Settings.Configurated = False Then
                Dim f As New BelnoRa.frmFirstStart
                ' Dirs is seeded with Documents and Desktop on separate lines. Cancelling the
                ' dialog aborts startup and leaves Configurated false, so the dialog appears again
                ' on the next launch.
                My.Settings.Dirs = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) + vbNewLine + Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                If f.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    e.Cancel = True
                    Exit Sub
                End If
                My.Settings.Configurated = True
            End If
        End Sub
    End Class
End Namespace
