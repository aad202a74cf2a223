''' <summary>
''' Drives Form1's settings controls as a user would and checks both what the form shows and what it
''' writes to the registry. Each test starts with the key and the Run value already cleared by the
''' base class. Where a test starts a second Form1 after Exit, it shows that the next form reads
''' back what the previous one saved.
''' </summary>
Public Class SettingsTests
    Inherits Form1Test

    <Fact>
    Public Sub BrowsePicksTheSoundFolderAndExitSavesIt()
        Dim folder As String = NewFolder()
        Dim form As Form1 = StartForm1()
        ' The dialog is a private field, so it is read by reflection; that lets the test set the
        ' path before Browse is clicked.
        Dim dialog As FolderBrowserDialog = GetType(Form1).GetField("theFolderBrowser", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
        dialog.SelectedPath = folder
        'The open dialog is answered with OK.
        Dim answer As New Timer With {.Interval = 500}
        ' Browse shows the dialog modally, so PerformClick below returns only once the dialog
        ' closes. This tick runs inside the dialog's message loop and presses the accept button of
        ' every open form other than Form1.
        AddHandler answer.Tick, Sub()
                                    answer.Stop()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If open IsNot form Then CType(open.AcceptButton, Button).PerformClick()
                                    Next
                                End Sub
        answer.Start()
        form.btnBrowse.PerformClick()
        Assert.Equal(folder, form.lblDir.Text)
        form.btnExit.PerformClick()
        Assert.Equal(folder, Saved("SoundDir"))
    End Sub

    <Fact>
    Public Sub FileTypesAreAddedWithTheirPrefixRemovedAndSavedOnExit()
        SaveSettings(NewFolder(), "*.wav", -1)
        Dim form As Form1 = StartForm1()
        form.txFileType.Focus()
        form.txFileType.Text = "ogg"
        form.btnAdd.Focus()
        form.btnAdd.PerformClick()
        Assert.Equal({"*.ogg", "*.wav"}, Items(form))
        Assert.Equal("", form.txFileType.Text)

        form.lbExtensions.SelectedIndex = -1
        form.btnRemove.PerformClick()
        Assert.Equal({"*.ogg", "*.wav"}, Items(form))
        form.lbExtensions.SelectedItem = "*.ogg"
        form.btnRemove.PerformClick()
        Assert.Equal({"*.wav"}, Items(form))

        ' A type that already has its *. prefix is kept as it is, not prefixed again. The saved
        ' value joins the listed types with |, here giving *.mp3|*.wav.
        form.txFileType.Text = "*.mp3"
        form.btnAdd.PerformClick()
        form.btnExit.PerformClick()
        Assert.Equal("*.mp3|*.wav", Saved("FileTypes"))
        Assert.Equal({"*.mp3", "*.wav"}, Items(StartForm1()))
    End Sub

    <Fact>
    Public Sub RunAtWindowsLoginWritesAndDeletesTheRunValue()
        Dim run As Func(Of Object) = Function() Registry.CurrentUser.OpenSubKey(RunKeyName).GetValue(ProductName)
        Dim form As Form1 = StartForm1()
        form.chStartup.Checked = True
        Assert.Equal(Application.ExecutablePath, run())
        form.chStartup.Checked = False
        Assert.Null(run())

        ' The uncheck above deleted the Run value, so finding it again here shows that a saved
        ' Checked setting both ticks the box and rewrites the value.
        SaveSettings(NewFolder(), "*.wav", -1, startup:="Checked")
        Assert.True(StartForm1().chStartup.Checked)
        Assert.Equal(Application.ExecutablePath, run())
    End Sub

    <Fact>
    Public Sub ExitSavesTheOptionsAndLastPlayedAndCloses()
        Dim folder As String = NewFolder("a.wav", "b.wav")
        SaveSettings(folder, "*.wav", 0)
        Dim form As Form1 = StartForm1()
        form.btnSettings.PerformClick()
        form.chkMinimized.Checked = True
        form.chkRandom.Checked = True
        form.btnExit.PerformClick()
        Assert.True(form.IsDisposed)
        ' LastPlayed 0 with a.wav and b.wav plays b.wav, so 1 is saved. The boxes are stored as
        ' the strings Checked and Unchecked, and Startup stays Unchecked because its box was never
        ' touched.
        Assert.Equal({folder, "*.wav", 1, "Checked", "Checked", "Unchecked"},
                     {Saved("SoundDir"), Saved("FileTypes"), Saved("LastPlayed"), Saved("Minimized"), Saved("Random"), Saved("Startup")})

        form = StartForm1()
        Assert.True(form.chkMinimized.Checked AndAlso form.chkRandom.Checked)
        form.chkMinimized.Checked = False
        form.chkRandom.Checked = False
        form.btnExit.PerformClick()
        Assert.Equal({"Unchecked", "Unchecked"}, {Saved("Minimized"), Saved("Random")})
        form = StartForm1()
        Assert.False(form.chkMinimized.Checked OrElse form.chkRandom.Checked)
    End Sub

    <Fact>
    Public Sub AboutShowsTheProductNameAndVersion()
        StartForm1().btnAbout.PerformClick()
        ' The box is still visible after PerformClick returns, so it was shown modelessly; Close
        ' on a modeless form disposes it, which the last assertion relies on.
        Dim about As AboutBox1 = WindowsApplication1.My.Forms.AboutBox1
        Assert.True(about.Visible)
        Assert.Equal({ProductName, "Version " & GetType(Form1).Assembly.GetName().Version.ToString()},
                     {about.lblProductName.Text, about.lblVersion.Text})
        about.btnOK.PerformClick()
        Assert.True(about.IsDisposed)
    End Sub
End Class
