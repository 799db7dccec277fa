Imports Microsoft.Win32

''' <summary>
''' Drives frmPreferences as a modal dialog and checks what OK and Cancel leave in My.Settings and
''' in the current user's Run key. Answer attaches a Shown handler that sets the controls and clicks
''' a button, so ShowDialog returns the dialog's result without user input. The test runs three
''' dialogs in order: OK with new values, Cancel with other values, then OK with AutoStart off. Each
''' step depends on the state the one before it left.
''' </summary>
Public Class PreferencesTests

    Private Shared Function RunKey() As RegistryKey
        ' CreateSubKey opens the key if it already exists, so this reads the same key that
        ' frmPreferences writes.
        Return Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
    End Function

    ''' <summary>
    ''' Shows the dialog as frmMain does, lets change set its controls, then presses button.
    ''' </summary>
    Private Shared Function Answer(ByVal change As Action(Of frmPreferences), ByVal button As Func(Of frmPreferences, Button)) As DialogResult
        Dim dialog As New frmPreferences()
        ' The controls are changed and the button pressed only once the dialog is shown, inside
        ' ShowDialog.
        AddHandler dialog.Shown, Sub()
                                     change(dialog)
                                     button(dialog).PerformClick()
                                 End Sub
        Return dialog.ShowDialog()
    End Function

    <Fact>
    Public Sub OkStoresTheSettingsAndCancelLeavesThem()
        Dim settings As Global.BelnoRa.My.MySettings = Global.BelnoRa.My.MySettings.Default
        Dim tree As String = TestTree.Make("neu/tief/")
        Dim change As Action(Of frmPreferences) = Sub(dialog)
                                                      ' A path that does not exist is listed beside the
                                                      ' real tree; OK stores both lines joined by CRLF.
                                                      dialog.TextBox1.Lines = {"/anderswo", tree}
                                                      dialog.CheckBox1.Checked = False
                                                      dialog.NumericUpDown1.Value = 30
                                                      dialog.CheckBox2.Checked = True
                                                      ' Button3 re-indexes frmMain's database from these
                                                      ' lines before OK is pressed.
                                                      dialog.Button3.PerformClick()
                                                  End Sub
        Assert.Equal(DialogResult.OK, Answer(change, Function(dialog) dialog.Button1))
        Assert.Equal("/anderswo" & vbNewLine & tree, settings.Dirs)
        Assert.False(settings.AutoIndicate)
        Assert.Equal(30, settings.Transparencity)
        Assert.Equal(Application.ExecutablePath, RunKey().GetValue("QuickFind"))
        ' The rebuild went into the search window's index.
        Assert.Contains(Path.Combine(tree, "neu", "tief"), Global.BelnoRa.My.MyProject.Forms.frmMain.mainDB.Directorys)

        change = Sub(dialog)
                     ' Empty text and Transparencity 50 would show up in the settings if Cancel
                     ' stored anything.
                     dialog.TextBox1.Text = ""
                     dialog.CheckBox1.Checked = True
                     dialog.NumericUpDown1.Value = 50
                     dialog.CheckBox2.Checked = False
                 End Sub
        ' Cancel through Button2 must leave every setting and the Run value as the first OK wrote
        ' them.
        Assert.Equal(DialogResult.Cancel, Answer(change, Function(dialog) dialog.Button2))
        Assert.Equal("/anderswo" & vbNewLine & tree, settings.Dirs)
        Assert.False(settings.AutoIndicate)
        Assert.Equal(30, settings.Transparencity)
        Assert.NotNull(RunKey().GetValue("QuickFind"))

        ' Without AutoStart, OK deletes the Run value.
        Assert.Equal(DialogResult.OK, Answer(Sub(dialog) dialog.CheckBox2.Checked = False, Function(dialog) dialog.Button1))
        Assert.Null(RunKey().GetValue("QuickFind"))
    End Sub
End Class
