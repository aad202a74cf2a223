' Stand-in for Windows Media Player's control: it draws nothing and plays no sound, but it goes
' through the play states for as long as the playlist's WAV files last.
Namespace AxWMPLib

    Public Delegate Sub _WMPOCXEvents_PlayStateChangeEventHandler(ByVal sender As Object, ByVal e As _WMPOCXEvents_PlayStateChangeEvent)

    Public Class _WMPOCXEvents_PlayStateChangeEvent
        Public newState As Integer

        Public Sub New(ByVal newState As Integer)
            Me.newState = newState
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Public Event PlayStateChange As _WMPOCXEvents_PlayStateChangeEventHandler
        Public Property OcxState As AxHost.State
        Public ReadOnly settings As New PlayerSettings
        Public ReadOnly Ctlcontrols As New PlayerControls(Me)
        Private playlist As WMPLib.IWMPPlaylist
        Private WithEvents endTimer As New Timer

        Public Function newPlaylist(ByVal bstrName As String, ByVal bstrURL As String) As WMPLib.IWMPPlaylist
            ' Both arguments are ignored and an empty playlist comes back, unlike Windows Media
            ' Player, whose newPlaylist names the playlist and can load one from the given URL.
            Return New Playlist
        End Function

        Public Function newMedia(ByVal bstrURL As String) As WMPLib.IWMPMedia
            Return New Media(bstrURL.Replace("file:///", ""))
        End Function

        'Assigning a playlist while autoStart is set plays it: state 3 (Playing), and 8 (MediaEnded)
        'then 1 (Stopped) from the timer once its media's time is up.
        Public Property currentPlaylist As WMPLib.IWMPPlaylist
            Get
                Return playlist
            End Get
            Set(ByVal value As WMPLib.IWMPPlaylist)
                playlist = value
                If settings.autoStart Then
                    Dim seconds As Double = CType(value, Playlist).Items.Sum(Function(m) m.duration)
                    endTimer.Interval = Math.Max(1, CInt(seconds * 1000))
                    endTimer.Start()
                    RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(3))
                End If
            End Set
        End Property

        Friend Sub Pause()
            endTimer.Stop()
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(2))
        End Sub

        Private Sub endTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles endTimer.Tick
            endTimer.Stop()
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(8))
            RaiseEvent PlayStateChange(Me, New _WMPOCXEvents_PlayStateChangeEvent(1))
        End Sub

        'A player that is gone plays no more.
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then endTimer.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        ''' <summary>
        ''' These are empty because this class derives from Control rather than AxHost, so the
        ''' OcxState it is given is stored but never applied; AxHost restores the ActiveX control's
        ''' saved state from OcxState.
        ''' </summary>
        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PlayerSettings
        Public autoStart As Boolean
    End Class

    Public Class PlayerControls
        Private ReadOnly player As AxWindowsMediaPlayer

        Public Sub New(ByVal player As AxWindowsMediaPlayer)
            Me.player = player
        End Sub

        Public Sub pause()
            player.Pause()
        End Sub
    End Class

    Friend Class Playlist
        Implements WMPLib.IWMPPlaylist
        Public ReadOnly Items As New List(Of WMPLib.IWMPMedia)

        Public Sub appendItem(ByVal pIWMPMedia As WMPLib.IWMPMedia) Implements WMPLib.IWMPPlaylist.appendItem
            Items.Add(pIWMPMedia)
        End Sub
    End Class

    'A file's length is its WAV data bytes over its byte rate; a file read no other way has none.
    Friend Class Media
        Implements WMPLib.IWMPMedia
        Private ReadOnly seconds As Double

        Public Sub New(ByVal path As String)
            Try
                Using reader As New BinaryReader(File.OpenRead(path))
                    Dim byteRate As Integer
                    reader.ReadBytes(12)
                    Do
                        Dim id As String = New String(reader.ReadChars(4))
                        Dim size As Integer = reader.ReadInt32()
                        If id = "fmt " Then
                            reader.ReadBytes(8)
                            byteRate = reader.ReadInt32()
                            reader.ReadBytes(size - 12)
                        ElseIf id = "data" Then
                            If byteRate > 0 Then seconds = size / byteRate
                            Exit Do
                        Else
                            reader.ReadBytes(size)
                        End If
                    Loop
                End Using
            Catch ex As Exception
                'Not a WAV file that can be read: no length.
            End Try
        End Sub

        Public ReadOnly Property duration() As Double Implements WMPLib.IWMPMedia.duration
            Get
                Return seconds
            End Get
        End Property
    End Class

End Namespace
