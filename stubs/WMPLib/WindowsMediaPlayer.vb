' Stand-in for Windows Media Player (WMPLib), which has no COM server off Windows. It plays
' nothing: play and stop say on standard error what they would do, with the file and volume.

Public Class WindowsMediaPlayer
    Public Property URL As String
    Public ReadOnly Property settings As New PlayerSettings
    Public ReadOnly Property controls As PlayerControls

    Public Sub New()
        controls = New PlayerControls(Me)
    End Sub
End Class

Public Class WindowsMediaPlayerClass
    Inherits WindowsMediaPlayer
End Class

Public Class PlayerSettings
    Public Property volume As Integer
End Class

Public Class PlayerControls
    Private ReadOnly player As WindowsMediaPlayer

    Friend Sub New(player As WindowsMediaPlayer)
        Me.player = player
    End Sub

    Public Sub play()
        Console.Error.WriteLine("WMPLib stand-in: play " & player.URL & " volume " & player.settings.volume)
    End Sub

    Public Sub [stop]()
        Console.Error.WriteLine("WMPLib stand-in: stop " & player.URL)
    End Sub
End Class
