''' <summary>The break window, and the random pickers it rests on.</summary>
Public Class BreakWindowTests
    Public Sub New()
        Reset()
    End Sub

    ''' <summary>Starts the program with these settings and the start folder, and returns the folder.</summary>
    Private Function StartWith(ParamArray settings As String()) As String
        ' Every test here starts from the window folder, with window-end as the end folder.
        Dim start = Folder("window")
        Config({"ImgFolder1=" & start, "ImgFolder2=" & Folder("window-end")}.Concat(settings).ToArray())
        Return start
    End Function

    <Fact>
    Public Sub TheReminderOpensTheBreakWindowWithItsPictureTextsLayoutAndFonts()
        ' IntervalS=1 makes the reminder open the window on its own after about a second, and
        ' TimerS=125 shows as 00:02:05 because 125 = 2 × 60 + 5.
        Dim start = StartWith("IntervalS=1", "X=40", "Y=30", "W=500", "H=300", "TimerS=125", "TextFontSize=20", "TextFontColorG=128")
        Dim cat = Picture(start & "/cat.jpg")
        Kobetu(cat, "[テキスト]", "Text1=猫です", "Text2=休みましょう")
        Run(Sub() Forms.Form1.Show())

        ' Here the window is not shown by the test, so the test waits for the reminder to open it.
        Assert.True(WaitFor(Function() Forms.TimerWindowForm.TopMost)) ' the last step of its Load

        Run(Sub()
                Dim window = Forms.TimerWindowForm
                Assert.Equal(New Point(40, 30), window.Location)
                ' W and H set the size with a border; Mono keeps the client size when Load removes it.
                Assert.InRange(window.Width, 480, 500)
                Assert.InRange(window.Height, 260, 300)
                Assert.Equal("00:02:05", window.TimerLabel.Text)
                Assert.Equal("00:00:01", window.GoukeiLabel.Text)
                Assert.Equal(cat, window.PictureBox1.ImageLocation)
                Assert.Equal("猫です", window.TextLabel1.Text)
                Assert.Equal("休みましょう", window.TextLabel2.Text)
                Assert.Equal(20, window.TextLabel1.Font.Size)
                Assert.Equal(128, window.TextLabel1.ForeColor.G)
                ' Timer1 is off while the break window is open, so the reminder cannot fire a
                ' second time.
                Assert.False(Forms.Form1.Timer1.Enabled)
            End Sub)
        ' The picture may finish loading after ImageLocation is set, so the test waits for Image
        ' separately.
        Assert.True(WaitFor(Function() Forms.TimerWindowForm.PictureBox1.Image IsNot Nothing))
        Assert.Empty(Messages)
        Assert.Empty(Errors)
    End Sub

    ''' <summary>
    ''' A TextWindowTop given without its height must still let Load finish; a TextFontSize that is
    ''' not a number makes Load fail, and then the window never becomes TopMost and Timer1 stays on.
    ''' </summary>
    <Theory>
    <InlineData("TextWindowTop=120", True)>
    <InlineData("TextFontSize=x", False)>
    Public Sub ATextWindowTopWithoutItsHeightLoadsAndALoadThatFailsLeavesTheReminderRunning(setting As String, loads As Boolean)
        StartWith(setting)
        Run(Sub() Forms.Form1.Show())

        ' This test shows the window itself instead of waiting for the interval.
        Dim window = Run(Function()
                             Forms.TimerWindowForm.Show()
                             Return Forms.TimerWindowForm
                         End Function)

        Run(Sub()
                Assert.Equal(loads, window.Visible AndAlso window.TopMost) ' TopMost is the last step of its Load
                Assert.Equal(Not loads, Forms.Form1.Timer1.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub DefaultGazouOnShowsTheDefaultPictureAndTexts()
        ' With DefaultGazou=ON the text window picture shows even under ON2, which in the theory
        ' below hides it when no per-picture file exists.
        StartWith("DefaultGazou=ON", "TextWindow=ON2")
        Run(Sub() Forms.Form1.Show())

        Run(Sub() Forms.TimerWindowForm.Show())

        Run(Sub()
                Dim window = Forms.TimerWindowForm
                Assert.Equal(AppDir & "\画像\デフォルト画像.jpg", window.PictureBox1.ImageLocation)
                Assert.Equal("休憩の時間です。", window.TextLabel1.Text)
                Assert.True(window.PictureBox2.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ThePickerNeverShowsTheSamePictureTwiceInARow()
        Dim start = StartWith()
        Picture(start & "/a.jpg") : Picture(start & "/b.png")
        Run(Sub() Forms.Form1.Show())

        ' Eight picks from two pictures: if the picker never repeats itself, the sequence must
        ' alternate between a.jpg and b.png.
        Dim shown = Run(Function() Enumerable.Range(0, 8).Select(
            Function(i)
                Breakfirst.Module1.フォルダ内の画像をランダムに表示1()
                Return Forms.TimerWindowForm.PictureBox1.ImageLocation
            End Function).ToList())

        ' Each index i from 1 to 7 compares a pick with the one before it.
        Assert.All(Enumerable.Range(1, 7), Sub(i) Assert.NotEqual(shown(i - 1), shown(i)))
        Assert.Empty(Messages)
    End Sub

    ''' <summary>
    ''' Without a per-picture file, only ON1 shows the text window and the default text, while OFF
    ''' and ON2 leave both empty; with a file, the file's text and window picture win even when
    ''' TextWindow is OFF.
    ''' </summary>
    <Theory>
    <InlineData("ON1", False, True, "休憩の時間です。")>
    <InlineData("OFF", False, False, "")>
    <InlineData("ON2", False, False, "")>
    <InlineData("OFF", True, True, "個別の一行目")>
    Public Sub APictureUsesItsOwnFileElseTheDefaultTextsAsTextWindowSays(textWindow As String, withFile As Boolean, windowShown As Boolean, text1 As String)
        Dim start = StartWith("TextWindow=" & textWindow)
        ' The local variable named picture hides the Picture helper, because VB names ignore case,
        ' so the helper has to be called as Ui.Picture.
        Dim picture = Ui.Picture(start & "/p.jpg")
        Dim windowPicture = Ui.Picture(Folder("w") & "/w.png")
        If withFile Then Kobetu(picture, "[テキスト]", "Text1=個別の一行目", "[テキストウィンドウ画像]", "WindowPicture=" & windowPicture)
        Run(Sub() Forms.Form1.Show())

        Run(Sub() Forms.TimerWindowForm.Show())

        Run(Sub()
                Dim window = Forms.TimerWindowForm
                Assert.Equal(windowShown, window.PictureBox2.Visible)
                Assert.Equal(text1, window.TextLabel1.Text)
                ' PictureBox2 gets its location even while hidden: the file's WindowPicture if
                ' there is one, otherwise the default png under AppDir.
                Assert.Equal(If(withFile, windowPicture, AppDir & "\テキストウィンドウ画像\デフォルトテキストウィンドウ画像.png"), window.PictureBox2.ImageLocation)
            End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyListGivesTheDefaultPictureAndTexts()
        StartWith()
        Run(Sub() Forms.Form1.Show())

        ' The picker runs with no pictures to choose from, which is the empty-list case.
        Run(Sub() Breakfirst.Module1.フォルダ内の画像をランダムに表示1())

        Run(Sub()
                Assert.Equal(AppDir & "\画像\デフォルト画像.jpg", Forms.TimerWindowForm.PictureBox1.ImageLocation)
                Assert.Equal("休憩開始を押して休憩しましょう。", Forms.TimerWindowForm.TextLabel2.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheSetPictureEndsTheBreakAndAMissingOneShowsItsMessage()
        Dim start = StartWith()
        Dim picture = Ui.Picture(start & "/p.jpg")
        Dim endPicture = Ui.Picture(Folder("window-end") & "/e.jpg")
        Dim setPicture = Ui.Picture(Folder("set") & "/s.png")
        ' p.jpg is the only start picture, so 表示1 is sure to pick it, and 表示3 then ends on the
        ' SetPicture named in its file.
        Kobetu(picture, "[セット画像]", "SetPicture=" & setPicture)
        Run(Sub() Forms.Form1.Show())

        Run(Sub()
                Breakfirst.Module1.フォルダ内の画像をランダムに表示1()
                Breakfirst.Module1.フォルダ内の画像をランダムに表示3()
            End Sub)
        Assert.Equal(setPicture, Run(Function() Forms.TimerWindowForm.PictureBox1.ImageLocation))
        Assert.Empty(Messages)

        ' The file is rewritten to name a file that does not exist.
        Kobetu(picture, "[セット画像]", "SetPicture=" & start & "/gone.jpg")
        Run(Sub()
                Breakfirst.Module1.フォルダ内の画像をランダムに表示1()
                Breakfirst.Module1.フォルダ内の画像をランダムに表示3()
            End Sub)
        ' Single checks that exactly one message was shown, and the end falls back to e.jpg, the
        ' only picture in the end folder.
        Assert.StartsWith("セット画像が見つかりませんでした。", Messages.Single())
        Assert.Equal(endPicture, Run(Function() Forms.TimerWindowForm.PictureBox1.ImageLocation))
    End Sub
End Class
