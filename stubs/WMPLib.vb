' Stand-in for Windows Media Player's control: the WMPLib types that Form1 uses.
Namespace WMPLib

    Public Interface IWMPMedia
        ReadOnly Property duration() As Double
    End Interface

    Public Interface IWMPPlaylist
        Sub appendItem(ByVal pIWMPMedia As IWMPMedia)
    End Interface

End Namespace
