''' <summary>The sounds, and the rules of the sound choice.</summary>
Public Class SoundTests
    ''' <summary>
    ''' Both folders point at one fresh, empty folder, and PlayerVolume=80 makes every reported play
    ''' carry volume 80.
    ''' </summary>
    Public Sub New()
        Reset()
        Config("ImgFolder1=" & Folder("sound"), "ImgFolder2=" & Folder("sound"), "PlayerVolume=80")
        Run(Sub() Forms.Form1.Show())
    End Sub

    <Fact>
    Public Sub TheStartSoundPlaysReplaysAndStops()
        ' The window is shown before capture starts, so the single play line comes from the replay
        ' click rather than from showing the window.
        Dim window = Run(Function()
                             Forms.TimerWindowForm.Show()
                             Return Forms.TimerWindowForm
                         End Function)

        ' Stderr redirects descriptor 2 on the test's thread while Run carries the clicks to the
        ' forms' thread. The player reports each call as one line.
        Dim said = Stderr(Sub() Run(Sub()
                                        window.ReplayButton.PerformClick()
                                        Forms.Form1.SoundStopButton.PerformClick()
                                    End Sub))

        Assert.Equal({"WMPLib stand-in: play " & AppDir & "\音声\デフォルト音声01.mp3 volume 80",
                      "WMPLib stand-in: stop " & AppDir & "\音声\デフォルト音声01.mp3"},
                     said.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
    End Sub

    ''' <summary>
    ''' A picture's own file from KobetuSoundLabel wins over SoundFileLabel1. Mute still lets the
    ''' own file play while a common file is set, but with no common file mute silences it, and with
    ''' neither file nothing plays.
    ''' </summary>
    <Theory>
    <InlineData("/common.mp3", "", False, "play /common.mp3")>
    <InlineData("/common.mp3", "/own.mp3", True, "play /own.mp3")>
    <InlineData("", "/own.mp3", False, "play /own.mp3")>
    <InlineData("", "/own.mp3", True, "")>
    <InlineData("", "", False, "")>
    Public Sub APicturesOwnSoundWinsAndMuteSilencesItWithoutCommonFiles(common As String, own As String, mute As Boolean, expected As String)
        Dim said = Stderr(Sub() Run(Sub()
                                        Dim form = Forms.Form1
                                        form.SoundFileLabel1.Text = common
                                        form.KobetuSoundLabel.Text = own
                                        form.MuteCheckBox.Checked = mute
                                        form.SoundPlayButton1.PerformClick()
                                    End Sub))

        ' An empty expectation means no play line at all. Otherwise the line must end with volume
        ' 80.
        If expected = "" Then Assert.DoesNotContain("play", said) Else Assert.Contains(expected & " volume 80", said)
    End Sub
End Class
