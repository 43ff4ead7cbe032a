''' <summary>The settings screen, and the rules of saving it.</summary>
Public Class SettingsTests
    ''' <summary>
    ''' Each test begins by disposing the default forms and clearing what the last test left. It
    ''' then writes a Config.ini that points both picture folders at one fresh, empty folder and
    ''' sets W=400, KanniLock=透明 and Screensaver=ON. Finally it shows Form1 on the forms' thread, so
    ''' Form1's load has finished before the test starts.
    ''' </summary>
    Public Sub New()
        Reset()
        Config("ImgFolder1=" & Folder("settings"), "ImgFolder2=" & Folder("settings"), "W=400", "KanniLock=透明", "Screensaver=ON")
        Run(Sub() Forms.Form1.Show())
    End Sub

    ''' <summary>
    ''' The answer is queued before Close because closing raises a save question. The forms' thread
    ''' timer answers that box from Answers, and with nothing queued it answers Cancel.
    ''' </summary>
    Private Sub CloseAnswering(settings As Breakfirst.SetteiForm, answer As DialogResult)
        Answers.Enqueue(answer)
        Run(Sub() settings.Close())
    End Sub

    <Fact>
    Public Sub TheScreenLoadsConfigAndYesSavesItAndRestartsTheReminder()
        Dim settings = OpenSettings()
        Run(Sub()
                Assert.Equal("400", settings.WindowW.Text)
                Assert.Equal("1", settings.TimerJikan.Text)
                Assert.Equal("5", settings.KyuukeiFun.Text)
                Assert.True(settings.RadioButton2.Checked)
                Assert.True(settings.CheckBox1.Checked)
                Assert.Equal("休憩の時間です。", settings.TextBox1.Text)
                ' Every group box must lie wholly inside the client area, and the group's text
                ' names the one that fails.
                Assert.All(settings.Controls.OfType(Of GroupBox), Sub(group) Assert.True(settings.ClientRectangle.Contains(group.Bounds), group.Text))
                ' The reminder timer is stopped while the settings screen is open, and the Yes
                ' path checks that it starts again.
                Assert.False(Forms.Form1.Timer1.Enabled)
                settings.TimerJikan.Text = "0"
                settings.TimerFun.Text = "7"
                ' Choosing RadioButton3 over RadioButton2, which the 透明 setting had selected,
                ' makes the save write 半透明.
                settings.RadioButton3.Checked = True
            End Sub)

        CloseAnswering(settings, DialogResult.Yes)

        ' With TimerJikan at 0, TimerFun 7 is saved both as IntervalM 7 and as IntervalS 7 × 60 =
        ' 420. The timer then runs at 420 × 1000 = 420000 ms.
        Assert.Equal("7", Ini("ウィンドウ表示タイマー_分", "IntervalM"))
        Assert.Equal("420", Ini("ウィンドウ表示タイマー_秒", "IntervalS"))
        Assert.Equal("半透明", Ini("簡易ロック", "KanniLock"))
        Run(Sub()
                Assert.Equal(420000, Forms.Form1.Timer1.Interval)
                Assert.True(Forms.Form1.Timer1.Enabled)
                Assert.True(settings.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub CancelKeepsTheScreenOpenAndNoKeepsConfig()
        Dim settings = OpenSettings()
        Run(Sub() settings.WindowW.Text = "500")

        ' Cancel leaves the screen visible and unsaved. The later No closes it, drops the edited
        ' 500 so W stays 400, and still restarts the reminder timer.
        CloseAnswering(settings, DialogResult.Cancel)
        Assert.True(Run(Function() settings.Visible))

        CloseAnswering(settings, DialogResult.No)
        Assert.True(settings.IsDisposed)
        Assert.Equal("400", Ini("ウィンドウ幅", "W"))
        Assert.True(Run(Function() Forms.Form1.Timer1.Enabled))
    End Sub

    ''' <summary>
    ''' Each row edits one box and answers Yes. Below a minimum, the box takes the minimum, so 200
    ''' becomes 319. For the volume, anything over 100 or not numeric becomes 100. A non-integer
    ''' elsewhere keeps its text, except that the minus of -x is removed.
    ''' </summary>
    <Theory>
    <InlineData("WindowW", "200", "ウィンドウ幅は319より小さく設定出来ません。", "319")>
    <InlineData("WindowH", "100", "ウィンドウ高さは165より小さく設定出来ません。", "165")>
    <InlineData("TimerFun", "4", "タイマー設定は5分より短く設定出来ません。", "5")>
    <InlineData("KyuukeiFun", "0", "休憩時間は1分より短く設定出来ません。", "1")>
    <InlineData("VolTextBox", "101", "音量には0～100の数値を入力して下さい。", "100")>
    <InlineData("WindowX", "x", "各設定値には整数を入力して下さい。2", "x")>
    <InlineData("WindowY", "-x", "各設定値には整数を入力して下さい。1", "x")>
    <InlineData("WindowW", "3a", "各設定値には整数を入力して下さい。", "3a")>
    <InlineData("TimerFun", "1.5", "各設定値には整数を入力して下さい。", "1.5")>
    <InlineData("KyuukeiJikan", "1h", "各設定値には整数を入力して下さい。", "1h")>
    <InlineData("VolTextBox", "5a", "音量には0～100の数値を入力して下さい。", "100")>
    Public Sub AValueOutsideItsRuleShowsItsMessageAndKeepsTheScreenOpen(field As String, value As String, message As String, after As String)
        Dim settings = OpenSettings()
        Dim box = Run(Function() settings.Controls.Find(field, True).Single())
        Run(Sub()
                ' TimerJikan is set to 0 so that TimerFun alone decides the interval.
                If field = "TimerFun" Then settings.TimerJikan.Text = "0"
                box.Text = value
            End Sub)

        CloseAnswering(settings, DialogResult.Yes)

        ' Messages records every message box in order, so this also proves that no third box
        ' appeared.
        Assert.Equal({"設定値を保存しますか？", message}, Messages)
        Assert.Equal(after, Run(Function() box.Text))
        Assert.False(settings.IsDisposed)
    End Sub

    <Fact>
    Public Sub DebugModeLetsShortTimersPassAndMinusSignsGoInFront()
        Dim settings = OpenSettings()
        Run(Sub()
                ' Debug mode is switched on by raising DebugLabel's protected OnClick, and its own
                ' message comes before the save question.
                Raise(settings.DebugLabel, "OnClick", EventArgs.Empty)
                settings.TimerJikan.Text = "0"
                ' In debug mode 0.5 is accepted and saved as 0.5 × 60 = 30 seconds, and KyuukeiFun
                ' 0 is saved as TimerS 0.
                settings.TimerFun.Text = "0.5"
                settings.KyuukeiFun.Text = "0"
                ' The minus sign ends up in front: 5- is saved as -5, and --3 collapses to -3.
                settings.WindowX.Text = "5-"
                settings.WindowYHosei.Text = "--3"
            End Sub)

        CloseAnswering(settings, DialogResult.Yes)

        Assert.Equal({"デバッグモードに変更しました。", "設定値を保存しますか？"}, Messages)
        Assert.Equal("30", Ini("ウィンドウ表示タイマー_秒", "IntervalS"))
        Assert.Equal("0", Ini("休憩タイマー_秒", "TimerS"))
        Assert.Equal("-5", Ini("X座標", "X"))
        Assert.Equal("-3", Ini("Y補正", "YH"))
    End Sub

    <Fact>
    Public Sub DebugModeStillRefusesAZeroInterval()
        Dim settings = OpenSettings()
        Run(Sub()
                Raise(settings.DebugLabel, "OnClick", EventArgs.Empty)
                settings.TimerJikan.Text = "0"
                settings.TimerFun.Text = "0"
            End Sub)

        CloseAnswering(settings, DialogResult.Yes)

        ' Even in debug mode an interval of 0 fails the 5-minute rule, TimerFun returns to 5, and
        ' IntervalS stays 3600, so nothing was saved.
        Assert.Equal("タイマー設定は5分より短く設定出来ません。", Messages.Last())
        Assert.Equal("5", Run(Function() settings.TimerFun.Text))
        Assert.Equal("3600", Ini("ウィンドウ表示タイマー_秒", "IntervalS"))
    End Sub

    <Fact>
    Public Sub SixtyMinutesCarryIntoAnHour()
        Dim settings = OpenSettings()

        Run(Sub()
                settings.TimerJikan.Text = "2"
                ' The carry happens while the boxes are edited, with no save: 2 and 60 become 3
                ' and 0, and an empty KyuukeiJikan with 60 becomes 1 and 0.
                settings.TimerFun.Text = "60"
                settings.KyuukeiJikan.Text = ""
                settings.KyuukeiFun.Text = "60"
            End Sub)

        Run(Sub()
                Assert.Equal({"3", "0", "1", "0"}, {settings.TimerJikan.Text, settings.TimerFun.Text, settings.KyuukeiJikan.Text, settings.KyuukeiFun.Text})
            End Sub)
    End Sub

    ''' <summary>
    ''' Handled set to true means the key was dropped, and each drop shows one message. A minus
    ''' passes in WindowX but not in WindowW. Backspace and digits pass, and letters are dropped.
    ''' </summary>
    <Theory>
    <InlineData("WindowX", "-"c, False)>
    <InlineData("WindowX", "a"c, True)>
    <InlineData("WindowW", "-"c, True)>
    <InlineData("WindowW", ChrW(8), False)>
    <InlineData("VolTextBox", "5"c, False)>
    <InlineData("TimerFun", "a"c, True)>
    Public Sub TheKeyFiltersLetDigitsBackspaceAndMinusForPositionsThrough(field As String, key As Char, dropped As Boolean)
        Dim settings = OpenSettings()
        ' The same args object is raised and then read, so Handled shows what the KeyPress handler
        ' set.
        Dim press As New KeyPressEventArgs(key)

        Run(Sub() Raise(settings.Controls.Find(field, True).Single(), "OnKeyPress", press))

        Assert.Equal(dropped, press.Handled)
        Assert.Equal(If(dropped, {"整数を入力して下さい。"}, {}), Messages)
    End Sub
End Class
