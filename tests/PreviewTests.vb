''' <summary>The test preview (TestForm), and its adjustments.</summary>
Public Class PreviewTests
    Private ReadOnly settings As Breakfirst.SetteiForm

    Public Sub New()
        Reset()
        Config("ImgFolder1=" & Folder("preview"), "ImgFolder2=" & Folder("preview"))
        Run(Sub() Forms.Form1.Show())
        settings = OpenSettings()
    End Sub

    ''' <summary>
    ''' TestButton opens the preview when it reads テスト表示 and closes it when it reads テスト非表示.
    ''' </summary>
    Private Function ShowPreview() As Breakfirst.TestForm
        Return Run(Function()
                       settings.TestButton.PerformClick()
                       Return Forms.TestForm
                   End Function)
    End Function

    <Fact>
    Public Sub ThePreviewShowsTheFieldsLayoutAndTextsAndWritesItsLayoutBack()
        Run(Sub()
                settings.WindowX.Text = "100"
                ' WindowXHosei is subtracted from X, so the preview's Left is 100 − 10 = 90.
                settings.WindowXHosei.Text = "10"
                settings.WindowY.Text = "60"
                settings.WindowW.Text = "400"
                settings.WindowH.Text = "250"
                settings.TestTextBox1.Text = "テスト一行目"
            End Sub)

        Dim preview = ShowPreview()

        Run(Sub()
                Assert.Equal(New Point(90, 60), preview.Location)
                Assert.Equal(New Size(400, 250), preview.Size)
                Assert.Equal("テスト一行目", preview.TextLabel1.Text)
                Assert.Equal(AppDir & "\画像\デフォルト画像.jpg", preview.PictureBox1.ImageLocation)
                Assert.Equal("テスト非表示", settings.TestButton.Text)
                Dim top = preview.PictureBox2.Top, height = preview.PictureBox2.Height
                ' Zougen01 sets the step: PlusButton01 moves PictureBox2 up by 10 and makes it 10
                ' taller, so its bottom edge stays where it was.
                settings.Zougen01.Text = "10"
                settings.PlusButton01.PerformClick()
                Assert.Equal({top - 10, height + 10}, {preview.PictureBox2.Top, preview.PictureBox2.Height})
                Dim text1 = preview.TextLabel1.Top
                settings.Zougen02.Text = "3"
                ' PlusButton02 raises TextLabel1 by the step in Zougen02, here 3.
                settings.PlusButton02.PerformClick()
                Assert.Equal(text1 - 3, preview.TextLabel1.Top)

                preview.Location = New Point(120, 70)
                ' InputButton1 adds the correction back to X (120 + 10 = 130) and writes Text1's
                ' top as its own top plus the text window's top.
                preview.InputButton1.PerformClick()
                Assert.Equal({"130", "70", CStr(top - 10), CStr(height + 10), CStr(text1 - 3 + top - 10)},
                             {settings.WindowX.Text, settings.WindowY.Text, settings.TextWindowTopLabel.Text, settings.TextWindowHeightLabel.Text, settings.Text1TopLabel.Text})
            End Sub)

        ' The second click closes the preview, restores the button text and disables the
        ' adjustment buttons.
        Run(Sub() settings.TestButton.PerformClick())
        Run(Sub()
                Assert.True(preview.IsDisposed)
                Assert.Equal("テスト表示", settings.TestButton.Text)
                Assert.False(settings.PlusButton01.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ALetterAfterTheFirstDigitShowsTheIntegerMessageAndNoPreview()
        ' A letter after the first digit, as in 4oo or 3o, gives the integer message and no
        ' preview, so two bad values give two messages.
        Run(Sub() settings.WindowW.Text = "4oo")
        Run(Sub() settings.TestButton.PerformClick())
        Run(Sub()
                settings.WindowW.Text = "400"
                settings.TimerFun.Text = "3o"
                settings.TestButton.PerformClick()
            End Sub)

        Assert.Equal({"各設定値には整数を入力して下さい。", "各設定値には整数を入力して下さい。"}, Messages)
        Assert.Equal("テスト表示", Run(Function() settings.TestButton.Text))
    End Sub

    <Fact>
    Public Sub TheAdjustmentsStopAtTheEdgesWithTheirMessages()
        Dim preview = ShowPreview()

        Run(Sub()
                ' A step of 1000 goes past the top edge, so PictureBox2's Top stops at 0 and the
                ' message for that edge is shown.
                settings.Zougen01.Text = "1000"
                settings.PlusButton01.PerformClick()
                Assert.Equal(0, preview.PictureBox2.Top)
                settings.Zougen03.Text = "1000"
                settings.MinusButton03.PerformClick()
                ' Lowering TextLabel2 stops when its bottom reaches PictureBox2's height.
                Assert.Equal(preview.PictureBox2.Height - preview.TextLabel2.Height, preview.TextLabel2.Top)
                ' The first PlusButton02 click uses the step left in Zougen02 and gives no
                ' message; only the 1000 step reaches the top and shows the third message.
                settings.PlusButton02.PerformClick()
                settings.Zougen02.Text = "1000"
                settings.PlusButton02.PerformClick()
                Assert.Equal(0, preview.TextLabel1.Top)
            End Sub)

        ' Each edge shows its own message once, in the order the edges were reached.
        Assert.Equal({"これ以上テキストウィンドウを大きくすることは出来ません。", "これ以上テキストを下げることは出来ません。", "これ以上テキストを上げることは出来ません。"}, Messages)
    End Sub

    <Fact>
    Public Sub DefaultsStartValuesCentreArrowKeysAndClosingPlaceAndResetThePreview()
        ' A width of 200 is below the minimum of 319, so the message appears and the preview opens
        ' 319 wide.
        Run(Sub() settings.WindowW.Text = "200")
        Dim preview = ShowPreview()
        Assert.Equal({"ウィンドウ幅は319より小さく設定出来ません。"}, Messages)

        Run(Sub()
                Assert.Equal(319, preview.Width)
                settings.CenterButton.PerformClick()
                ' Centring uses integer division: a working-area width of 1920 and a preview width
                ' of 319 give (1920 − 319) \ 2 = 800.
                Assert.Equal((SystemInformation.WorkingArea.Width - preview.Width) \ 2, preview.Left, 1)
                Dim top = preview.Top
                ' Raise calls the form's OnKeyUp directly, and the Up key moves the preview up one
                ' pixel.
                Raise(preview, "OnKeyUp", New KeyEventArgs(Keys.Up))
                Assert.Equal(top - 1, preview.Top)
                settings.TimerFun.Text = "30"
                ' The defaults set X to 0 and the width to 319, turn 1 hour and 0 minutes into
                ' 3600 seconds and 5 minutes into 300 seconds, and move the preview to (0, 0).
                settings.DefaultButton1.PerformClick()
                Assert.Equal({"0", "319", "1", "0", "3600", "5", "300"}, {settings.WindowX.Text, settings.WindowW.Text, settings.TimerJikan.Text, settings.TimerFun.Text, settings.TimerByou.Text, settings.KyuukeiFun.Text, settings.KyuukeiByou.Text})
                Assert.Equal(New Point(0, 0), preview.Location)
                settings.WindowW.Text = "700"
                ' ResetButton1 puts 319 back over the 700 just typed.
                settings.ResetButton1.PerformClick()
                Assert.Equal("319", settings.WindowW.Text)
                ' Closing the preview directly, without TestButton, also turns the button back to
                ' テスト表示.
                preview.Close()
                Assert.Equal("テスト表示", settings.TestButton.Text)
            End Sub)
    End Sub
End Class
