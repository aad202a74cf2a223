''' <summary>
''' Checks what Form1 does on start with the saved settings: which view it opens, which file it
''' plays, and what happens when playback ends. The timing checks rely on the one-second WAV files
''' that NewFolder writes, whose length the media player reads from their headers.
''' </summary>
Public Class StartTests
    Inherits Form1Test

    <Fact>
    Public Sub FirstStartOpensTheLargeSettingsViewWithTheDefaultTypes()
        Dim form As Form1 = StartForm1()
        Assert.Equal(LargeHeight, form.Height)
        Assert.Equal({"*.au", "*.midi", "*.mp3", "*.ra", "*.wav", "*.wma"}, Items(form))
    End Sub

    <Fact>
    Public Sub AMissingFolderOrOneWithoutTheSavedTypesOpensTheSettingsView()
        For Each folder As String In {Path.Combine(NewFolder(), "gone"), NewFolder("notes.txt")}
            SaveSettings(folder, "*.wav|*.au", -1)
            Dim form As Form1 = StartForm1()
            Assert.Equal(LargeHeight, form.Height)
            ' The types were saved as *.wav|*.au but are listed with *.au first, so the list does
            ' not keep the saved order.
            Assert.Equal({"*.au", "*.wav"}, Items(form))
        Next
    End Sub

    <Fact>
    Public Sub StartPlaysTheSortedFileAfterLastPlayedAndWrapsToTheFirst()
        ' The matching files sort to a.au, b.wav, c.wav, and notes.txt is left out. LastPlayed 0
        ' gives index 1, which is b.wav; LastPlayed 2 gives index 3, which wraps to 0, a.au.
        Dim folder As String = NewFolder("c.wav", "a.au", "b.wav", "notes.txt")
        SaveSettings(folder, "*.wav|*.au", 0)
        Dim form As Form1 = StartForm1()
        Assert.Equal("Now Playing: b.wav", form.lblNowPlaying.Text)
        Assert.True(form.Height < LargeHeight)
        Assert.Equal(FormWindowState.Normal, form.WindowState)

        SaveSettings(folder, "*.wav|*.au", 2, minimized:="Checked")
        form = StartForm1()
        Assert.Equal("Now Playing: a.au", form.lblNowPlaying.Text)
        ' Minimizing is awaited through the message loop rather than checked at once.
        Assert.True(WaitFor(Function() form.WindowState = FormWindowState.Minimized, 0.5))
    End Sub

    <Fact>
    Public Sub RandomPlaysOneOfTheFolderFilesOfTheSavedTypes()
        SaveSettings(NewFolder("a.wav", "b.au", "notes.txt"), "*.wav|*.au", 0, random:="Checked")
        Dim form As Form1 = StartForm1()
        Assert.Contains(form.lblNowPlaying.Text, {"Now Playing: a.wav", "Now Playing: b.au"})
    End Sub

    <Fact>
    Public Sub WhenTheSoundEndsTheSettingsAreSavedAndTheProgramCloses()
        SaveSettings(NewFolder("a.wav", "b.wav"), "*.wav", -1)
        Dim form As Form1 = StartForm1()
        Assert.False(form.IsDisposed)
        ' With LastPlayed -1, index 0 (a.wav) plays. When its one second ends, the form saves 0
        ' and closes, so the next start plays b.wav.
        Assert.True(WaitFor(Function() form.IsDisposed, 5))
        Assert.Equal(0, Saved("LastPlayed"))

        form = StartForm1()
        Assert.Equal("Now Playing: b.wav", form.lblNowPlaying.Text)
    End Sub

    <Fact>
    Public Sub SettingsPausesAndShowsTheLargeViewUntilResized()
        SaveSettings(NewFolder("a.wav"), "*.wav", -1)
        Dim form As Form1 = StartForm1()
        Dim smallHeight As Integer = form.Height
        form.btnSettings.PerformClick()
        Assert.Equal(LargeHeight, form.Height)
        ' Settings pauses the one-second sound, so within 1.5 seconds it never ends and the form
        ' stays open.
        Assert.False(WaitFor(Function() form.IsDisposed, 1.5))
        form.btnResize.PerformClick()
        Assert.Equal(smallHeight, form.Height)
    End Sub
End Class
