Public Class frmLoading

    ''' <summary>
    ''' Builds db anew from dirs, one folder per CRLF line, while "Indizieren ..." shows. The first
    ''' start and the preferences both index through here.
    ''' </summary>
    Public Shared Sub IndexDirs(ByVal db As Database, ByVal dirs As String)
        Dim loadingfrm As New frmLoading
        loadingfrm.Show()
        loadingfrm.Label1.Text = "Indizieren ..."
        System.Windows.Forms.Application.DoEvents()
        db.Clear()
        For Each dir As String In Split(dirs, vbNewLine)
            db.AddDir(dir, loadingfrm.Label1)
        Next
        ' Dispose, not Close: both callers run inside a modal dialog, and Mono does not close
        ' another form while a modal dialog is active.
        loadingfrm.Dispose()
    End Sub
End Class
