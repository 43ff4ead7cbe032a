''' <summary>Taking the break, and the countdown, lock and screensaver rules.</summary>
Public Class BreakTests
    ''' <summary>
    ''' xUnit builds a new instance for every test method, so Reset runs before each test and no
    ''' test sees state left by another.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    ''' <summary>Starts the program and opens the break window, as the reminder does.</summary>
    Private Function OpenBreakWindow(finish As String, ParamArray settings As String()) As Breakfirst.TimerWindowForm
        ' The break folder becomes ImgFolder1 and the caller's finish folder ImgFolder2, and any
        ' extra settings follow them in the order given.
        Config({"ImgFolder1=" & Folder("break"), "ImgFolder2=" & finish}.Concat(settings).ToArray())
        Picture(Path.Combine(Path.GetTempPath(), "breakfirst-tests", "break", "a.jpg"))
        ' Form1 is shown before the break window, the same order the reminder uses, so that
        ' Forms.Form1.Timer1 exists when the break ends.
        Run(Sub() Forms.Form1.Show())
        Return Run(Function()
                       Forms.TimerWindowForm.Show()
                       Return Forms.TimerWindowForm
                   End Function)
    End Function

    <Fact>
    Public Sub TheBreakCountsDownLocksShowsTheSecondStageAndResumeRestartsTheReminder()
        Dim finish = Folder("break-end")
        Dim endPicture = Picture(finish & "/e.jpg")
        ' The per-picture file gives the end picture its own Text3 and Sound2, so the end text and
        ' the resume sound checked later come from this file and not from the defaults.
        Kobetu(endPicture, "[テキスト]", "Text3=お疲れさまでした", "[音声]", "Sound2=/sounds/end.mp3")
        ' TimerS=2 keeps the break short enough to wait out, and 半透明 is the lock kind that later
        ' shows as an overlay with Opacity 0.5.
        Dim window = OpenBreakWindow(finish, "TimerS=2", "KanniLock=半透明")
        Dim lock = Run(Function() Forms.BigForm)

        ' The first click starts the break, so the button now reads 休憩中 and the lock overlay
        ' covers the primary screen.
        Run(Sub() window.Button1.PerformClick())

        Run(Sub()
                Assert.Equal("休憩中", window.Button1.Text)
                Assert.Equal("休憩中です。", window.TextLabel1.Text)
                Assert.True(lock.Visible)
                Assert.Equal(0.5, lock.Opacity)
                Assert.Equal(Screen.PrimaryScreen.Bounds, lock.Bounds)
            End Sub)
        Dim played = Stderr(Sub() Assert.True(WaitFor(Function() window.Button1.Text = "再開")))
        Run(Sub()
                Assert.Equal("00:00:00", window.TimerLabel.Text)
                Assert.Equal(endPicture, window.PictureBox1.ImageLocation)
                Assert.Equal("お疲れさまでした", window.TextLabel1.Text)
            End Sub)
        Assert.Contains("play /sounds/end.mp3 volume 50", played)

        ' A second click, now on 再開, ends the break.
        Run(Sub() window.Button1.PerformClick())

        Run(Sub()
                Assert.True(window.IsDisposed)
                Assert.True(lock.IsDisposed)
                ' Resuming disposes both windows and turns Timer1 back on, so the reminder counts
                ' toward the next break.
                Assert.True(Forms.Form1.Timer1.Enabled)
            End Sub)
        Assert.Empty(Messages)
        Assert.Empty(Errors)
    End Sub

    <Fact>
    Public Sub WithTheDefaultPictureTheEndShowsDefaultText3And4AndPlaysTheResumeSound()
        ' TimerS=1 gives a one-second break, and DefaultGazou=ON means no per-picture file is
        ' read, so the end falls back to the default Text3 and Text4 and the default resume sound
        ' under AppDir.
        Dim window = OpenBreakWindow(Folder("break-end"), "TimerS=1", "DefaultGazou=ON")
        Run(Sub() window.Button1.PerformClick())

        Dim played = Stderr(Sub() Assert.True(WaitFor(Function() window.Button1.Text = "再開")))

        Run(Sub()
                Assert.Equal(AppDir & "\画像\デフォルト画像.jpg", window.PictureBox1.ImageLocation)
                Assert.Equal("休憩が終わりました。", window.TextLabel1.Text)
                Assert.True(window.Button1.Enabled)
            End Sub)
        Assert.Contains("play " & AppDir & "\音声\デフォルト音声02.mp3 volume 50", played)
    End Sub

    ''' <summary>
    ''' ロックしない leaves the overlay hidden, so its opacity is Nothing; 透明 gives 0.01 and 不透明 gives
    ''' 1.0, and only the row with Screensaver=ON expects the screensaver to start.
    ''' </summary>
    <Theory>
    <InlineData("ロックしない", "OFF", Nothing, False)>
    <InlineData("透明", "OFF", 0.01, False)>
    <InlineData("不透明", "ON", 1.0, True)>
    Public Sub TheLockKindSetsTheOverlayAndScreensaverOnStartsTheScreensaver(kind As String, screensaver As String, opacity As Double?, starts As Boolean)
        Dim window = OpenBreakWindow(Folder("break-end"), "KanniLock=" & kind, "Screensaver=" & screensaver)
        Dim lock = Run(Function() Forms.BigForm)

        Dim said = Stderr(Sub() Run(Sub() window.Button1.PerformClick()))

        Run(Sub()
                Assert.Equal(opacity.HasValue, lock.Visible)
                ' The precision of 2 decimal places lets the 0.01 opacity compare equal after
                ' rounding.
                If opacity.HasValue Then Assert.Equal(opacity.Value, lock.Opacity, 2)
            End Sub)
        Assert.Equal(starts, said.Contains("user32 stand-in: the screensaver starts"))
    End Sub
End Class
