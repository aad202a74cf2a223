Imports Microsoft.Win32
Imports System.IO

Public Class Form1
    Dim AllFiles() As String
    Dim theFolderBrowser As New System.Windows.Forms.FolderBrowserDialog()
    Dim filetypes As String
    Dim SoundDir As String
    ''' <summary>
    ''' -1 makes the first sequential pick advance to index 0.
    ''' </summary>
    Dim LastPlayed As Integer = -1
    Dim TitlebarHeight, SmallHeight, LargeHeight As Integer
    Const urlprefix As String = "file:///"
    Const RegKeyName As String = "Software\Sample Works\BmpZip2012"

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set form heights. Start out small.
        Me.Height = 232
        ' The title bar height is the outer height minus the client height, so SmallHeight shows
        ' only the player panel, the button bar and the Now Playing label, plus 6 pixels of
        ' margin.
        TitlebarHeight = Me.Height - Me.ClientSize.Height
        SmallHeight = SplitContainer1.Panel1.Height + TitlebarHeight + btnSettings.Height + lblNowPlaying.Height + 6
        LargeHeight = 509
        Me.Height = SmallHeight

        'Increase form size to large if no sounds have been selected yet
        Try
            Dim theKey As RegistryKey, SearchString, SoundFile As String
            Dim thePlaylist As WMPLib.IWMPPlaylist, NextFiles() As String, OldLength As Integer, NewUpperBound As Integer
            Dim NextSong As WMPLib.IWMPMedia
            ' OpenSubKey returns Nothing when the key does not exist, so on the first run the next
            ' line throws and the Catch block opens the large settings view instead.
            theKey = Registry.CurrentUser.OpenSubKey(RegKeyName, False)
            SoundDir = theKey.GetValue("SoundDir")
            filetypes = CStr(theKey.GetValue("FileTypes"))
            FillFileTypes()
            ' These values are compared with the text "Checked", which is how SaveRegSettings
            ' stores a CheckState. Setting Checked to True here raises CheckedChanged, which
            ' writes the Run entry again.
            If theKey.GetValue("Startup") = "Checked" Then chStartup.Checked = True Else chStartup.Checked = False
            If theKey.GetValue("Random") = "Checked" Then chkRandom.Checked = True Else chkRandom.Checked = False
            If theKey.GetValue("Minimized") = "Checked" Then
                chkMinimized.Checked = True
                Me.WindowState = FormWindowState.Minimized
            Else : chkMinimized.Checked = False
            End If
            lblDir.Text = SoundDir
            LastPlayed = theKey.GetValue("LastPlayed")
            theKey.Close()

            thePlaylist = myPlayer.newPlaylist("bmpzip", "")
            For Each Extension As String In filetypes.Split("|"c)
                SearchString = Extension 'search in the lbFiletype var
                If AllFiles Is Nothing Then
                    'Array is empty so get all files with this extension 
                    AllFiles = Directory.GetFiles(SoundDir, SearchString, _
                    SearchOption.TopDirectoryOnly)
                Else
                    NextFiles = Directory.GetFiles(SoundDir, SearchString, _
                    SearchOption.TopDirectoryOnly)
                    OldLength = AllFiles.Length
                    ' ReDim takes the upper bound, not the length, hence the -1. For example, 3
                    ' existing plus 2 new gives 3 + 2 - 1 = 4, which is indices 0 to 4.
                    NewUpperBound = AllFiles.Length + NextFiles.Length - 1
                    ReDim Preserve AllFiles(NewUpperBound)
                    ' New names are copied starting at the old length, just after the last
                    ' existing entry.
                    Array.Copy(NextFiles, 0, AllFiles, OldLength, NextFiles.Length)
                End If
            Next

            ' Sorting keeps the file order the same between runs, so the saved LastPlayed index
            ' points at the same file while the folder is unchanged.
            Array.Sort(AllFiles)

            'determine next song before calling URL
            If chkRandom.Checked = True Then
                ' The upper bound of Random.Next is exclusive, so the result is 0 to Length - 1.
                LastPlayed = GetRandom(0, AllFiles.Length)
            Else
                ' Sequential mode moves one past the last played file and wraps to 0 after the
                ' final file.
                If LastPlayed < AllFiles.Length - 1 Then
                    LastPlayed = LastPlayed + 1
                Else
                    LastPlayed = 0 'Start again at begining of the list
                End If
            End If
            SoundFile = AllFiles(LastPlayed)
            lblNowPlaying.Text = "Now Playing: " & Path.GetFileName(SoundFile)

            SearchString = urlprefix & SoundFile

            NextSong = myPlayer.newMedia(SearchString)
            thePlaylist.appendItem(NextSong)
            ' autoStart is set before the playlist is assigned, so playback begins as soon as the
            ' playlist is assigned.
            myPlayer.settings.autoStart = True
            myPlayer.currentPlaylist = thePlaylist

        Catch ex As Exception
            'Variables are not set so set initial vars
            FillFileTypes()
            Me.Height = LargeHeight
        End Try


    End Sub

    Private Sub FillFileTypes()
        ' This default list is used only when no file types were stored.
        If filetypes Is Nothing Then filetypes = "*.wav|*.wma|*.ra|*.au|*.mp3|*.midi"
        lbExtensions.Items.Clear()
        lbExtensions.Items.AddRange(filetypes.Split("|"c))
        lbExtensions.Sorted = True

    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        'Get user input for start and end folder
        theFolderBrowser.Description = "Please select a folder with your startup sounds."
        theFolderBrowser.ShowNewFolderButton = False
        theFolderBrowser.RootFolder = Environment.SpecialFolder.MyComputer

        If theFolderBrowser.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            SoundDir = theFolderBrowser.SelectedPath
            lblDir.Text = SoundDir
        End If

    End Sub

    Private Sub SaveRegSettings()
        Try
            Dim theKey As RegistryKey = Registry.CurrentUser.CreateSubKey(RegKeyName)
            With theKey
                ' Before a folder is chosen SoundDir is Nothing, which SetValue refuses, so "" is
                ' saved and the other settings are kept.
                .SetValue("SoundDir", If(SoundDir, ""))
                .SetValue("FileTypes", filetypes)
                ' LastPlayed is saved so the next run continues from this file.
                .SetValue("LastPlayed", LastPlayed)
                .SetValue("Startup", chStartup.CheckState)
                .SetValue("Minimized", chkMinimized.CheckState)
                .SetValue("Random", chkRandom.CheckState)
                .Close()
            End With

            theKey = Nothing
        Catch ex As Exception
            'could not write to registry. Registry not available/ key or value not found.
        End Try
    End Sub

    Private Sub Player_PlayStateChange(ByVal sender As Object, ByVal e As AxWMPLib._WMPOCXEvents_PlayStateChangeEvent) Handles myPlayer.PlayStateChange
        ' A play state of 1 is Stopped. When playback ends, the settings are saved and the
        ' application closes. Pause does not reach this state.
        If e.newState = 1 Then
            SaveRegSettings()
            Application.Exit()
        End If

    End Sub

    Private Function BuildFiletypes() As String
        filetypes = ""
        For Each item As String In lbExtensions.Items
            filetypes = filetypes & item & "|"
        Next
        'This sub loop through each item in the list, and put it into the returned value
        If filetypes.Length = 0 Then Return ""
        ' The trailing "|" is dropped, so "*.mp3|*.wav|" becomes "*.mp3|*.wav". An empty list
        ' returns "".
        Return filetypes.Substring(0, Len(filetypes) - 1)
    End Function

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Me.lbExtensions.Items.Add(Me.txFileType.Text)
        Me.lbExtensions.Sorted = True   'Must flip the sort flag to do the sorting
        Me.txFileType.Text = ""
        filetypes = BuildFiletypes()
    End Sub
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        'Check if an item is selected
        If lbExtensions.SelectedIndex <> -1 Then 'Note, -1 means nothing selected
            'Remove the selected item
            Me.lbExtensions.Items.RemoveAt(Me.lbExtensions.SelectedIndex)
            'Sort the ListBox
            Me.lbExtensions.Sorted = True
            filetypes = BuildFiletypes()
        End If
    End Sub


    Private Sub txFileType_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txFileType.Validating
        'Enforce adding the *. prefix if it was left out
        Dim prefix As String
        prefix = "*."

        ' The length check keeps Substring(0, 2) in range. A single character is left without the
        ' prefix, while "mp3" becomes "*.mp3".
        If txFileType.Text.Length > 1 Then
            If txFileType.Text.Substring(0, 2) <> prefix Then

                txFileType.Text = prefix & txFileType.Text
            End If
        End If
    End Sub

    Private Sub btnSettings_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        ' Pausing keeps the play state away from Stopped, so the form stays open while settings
        ' are edited.
        myPlayer.Ctlcontrols.pause()
        'For this click app, don't let playing continue in the background 
        Me.Height = LargeHeight
    End Sub

    Private Sub btnExit_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        SaveRegSettings()
        Application.Exit()
    End Sub

    Private Sub btnAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbout.Click
        'display about dialog form
        'ooh, it's easy! the about dialog form has been created already. Just Show it!
        AboutBox1.Show()

    End Sub

    Private Sub chStartup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chStartup.CheckedChanged
        'start the application when Windows starts
        'Why registry? because "SHELL:STARTUP" can not be shown in the Windows Explorer, nor can you copy and paste a shortcut to it.
        Dim value As String = System.Windows.Forms.Application.ProductName 'string to add to the registry key
        Dim execPath As String = System.Windows.Forms.Application.ExecutablePath 'the path to the executables. If you needed to add parameters to the application load, this is the semi-colon seperated list.

        Dim childKey As Microsoft.Win32.RegistryKey
        ' This is the per-user Run key, with the product name as the value name. With False as its
        ' second argument, DeleteValue does not throw when the value is absent.
        childKey = My.Computer.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)

        If chStartup.Checked = True Then
            childKey.SetValue(value, execPath)
        Else
            childKey.DeleteValue(System.Windows.Forms.Application.ProductName, False)
        End If
        childKey.Close()
    End Sub

    Private Sub btnResize_Click(sender As System.Object, e As System.EventArgs) Handles btnResize.Click
        Me.Height = SmallHeight
    End Sub

    Function GetRandom(ByVal Min As Integer, ByVal Max As Integer) As Integer
        ' by making Generator static, we preserve the same instance '
        ' of Random() across multiple calls '
        Static Generator As System.Random = New System.Random()
        Return Generator.Next(Min, Max)
    End Function

End Class
