''' <summary>The pickers of the settings screen (the dialogs are answered by the helper).</summary>
Public Class PickerTests
    ''' <summary>
    ''' The settings form is opened once per test, in the constructor.
    ''' </summary>
    Private ReadOnly settings As Breakfirst.SetteiForm

    Public Sub New()
        Reset()
        ' Both folders point at the same empty folder, so the lists start with nothing in them.
        Config("ImgFolder1=" & Folder("pickers"), "ImgFolder2=" & Folder("pickers"))
        Run(Sub() Forms.Form1.Show())
        settings = OpenSettings()
    End Sub

    <Fact>
    Public Sub TheFolderPickersSaveTheFolderAndRebuildTheListsAndCounts()
        Dim chosen = Folder("chosen")
        ' One picture sits in a subfolder, so a count of 2 shows that the pickers also look inside
        ' subfolders.
        Picture(chosen & "/a.jpg") : Picture(chosen & "/sub/b.png")
        Choice = chosen

        Run(Sub()
                settings.ImgButton1.PerformClick()
                settings.ImgButton2.PerformClick()
            End Sub)

        Assert.Equal(chosen, Ini("休憩開始画像フォルダ設定", "ImgFolder1"))
        Assert.Equal(chosen, Ini("休憩終了画像フォルダ設定", "ImgFolder2"))
        Run(Sub()
                Assert.Equal("2", Forms.Form1.CountLabel1.Text)
                Assert.Equal("2", Forms.Form1.CountLabel2.Text)
                ' The indexer takes the column first, so (0, 1) is the first column of the second
                ' row, after a.jpg in the first row.
                Assert.Equal(chosen & "/sub/b.png", Forms.Form1.ImgURLDataGridView2(0, 1).Value)
                Assert.True(settings.Enabled)
                Assert.Equal("設定画面", settings.Text)
            End Sub)
    End Sub

    <Theory>
    <InlineData("ImgButton3", "テキストウィンドウ画像", "WindowImg", "w.png")>
    <InlineData("KaisiOnseiButton", "休憩開始時音声ファイル", "SoundFile1", "s1.mp3")>
    <InlineData("SaikaiOnseiButton", "再開時音声ファイル", "SoundFile2", "s2.mp3")>
    Public Sub TheFilePickersSaveTheChosenFileAndCancelKeepsIt(button As String, section As String, key As String, name As String)
        Dim chosen = Path.Combine(Folder("files"), name)
        File.WriteAllText(chosen, "")
        Choice = chosen

        ' Controls.Find with True also searches nested containers, and Single requires exactly one
        ' control with that name.
        Run(Sub() CType(settings.Controls.Find(button, True).Single(), Button).PerformClick())
        ' A Nothing answer stands for a cancelled dialog, which must keep the file saved by the
        ' first click.
        Choice = Nothing
        Run(Sub() CType(settings.Controls.Find(button, True).Single(), Button).PerformClick())

        Assert.Equal(chosen, Ini(section, key))
        ' Only the start sound is also checked on Form1, in SoundFileLabel1.
        If key = "SoundFile1" Then Assert.Equal(chosen, Run(Function() Forms.Form1.SoundFileLabel1.Text))
    End Sub

    <Fact>
    Public Sub MuteBlanksBothSoundsAndUnmuteWritesTheDefaults()
        ' Muting writes empty strings for both sounds, ticks Form1's checkbox too and disables the
        ' start-sound button.
        Run(Sub() settings.MuteCheckBox.Checked = True)

        Assert.Equal("", Ini("休憩開始時音声ファイル", "SoundFile1"))
        Assert.Equal("", Ini("再開時音声ファイル", "SoundFile2"))
        Run(Sub()
                Assert.True(Forms.Form1.MuteCheckBox.Checked)
                Assert.False(settings.KaisiOnseiButton.Enabled)
                settings.MuteCheckBox.Checked = False
            End Sub)

        ' Unmuting writes the default sound file back instead of the earlier value.
        Assert.Equal(AppDir & "\音声\デフォルト音声02.mp3", Ini("再開時音声ファイル", "SoundFile2"))
        Assert.False(Run(Function() Forms.Form1.MuteCheckBox.Checked))
    End Sub

    <Fact>
    Public Sub TheFontPickersSaveWhatThePreviewShowsAndDefaultFontsRestoreTheDefaults()
        Run(Sub()
                ' Both font pickers are answered by the font dialog, and the saved values are then
                ' compared with the preview's labels.
                settings.Button1.PerformClick()
                settings.Button3.PerformClick()
            End Sub)

        Run(Sub()
                Dim preview = Forms.TestForm
                Assert.Equal(preview.TextLabel1.Font.Name, Ini("テキストフォント", "TextFontName"))
                Assert.Equal(CStr(preview.TextLabel1.ForeColor.R), Ini("テキストフォント", "TextFontColorR"))
                Assert.Equal(CStr(preview.TimerLabel.Font.Size), Ini("タイマーフォント", "TextFontSize"))
                ' The timer font also reaches TimerWindowForm, not only the preview.
                Assert.Equal(preview.TimerLabel.Font, Forms.TimerWindowForm.TimerLabel.Font)
            End Sub)

        Run(Sub() settings.DefaultfontButton.PerformClick())

        ' The defaults are size 12 for the text font, and size 18 and MS UI Gothic for the timer
        ' font.
        Assert.Equal("12", Ini("テキストフォント", "TextFontSize"))
        Assert.Equal("18", Ini("タイマーフォント", "TextFontSize"))
        Assert.Equal("MS UI Gothic", Ini("タイマーフォント", "TextFontName"))
        Assert.Equal({"フォント設定をデフォルト設定に戻しました。"}, Messages)
    End Sub
End Class
