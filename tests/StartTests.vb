''' <summary>The start (Form1_Load), and its rules.</summary>
Public Class StartTests
    ''' <summary>
    ''' Each test writes its own pictures and config before showing Form1, so the constructor only
    ''' resets.
    ''' </summary>
    Public Sub New()
        Reset()
    End Sub

    <Fact>
    Public Sub StartListsBothFoldersJpgBeforePngWithSubfoldersAndRunsTheReminder()
        Dim start = Folder("start"), finish = Folder("finish")
        ' The start folder holds three pictures, one of them in a subfolder, and the finish folder
        ' holds one. The expected counts of 3 and 1 prove that subfolders are searched.
        Picture(start & "/b.png") : Picture(start & "/a.jpg") : Picture(start & "/sub/c.jpg")
        Picture(finish & "/d.jpg")
        Config("ImgFolder1=" & start, "ImgFolder2=" & finish, "IntervalS=90")

        Run(Sub() Forms.Form1.Show())

        Run(Sub()
                Dim form = Forms.Form1
                Assert.Equal("3", form.CountLabel1.Text)
                Assert.Equal("1", form.CountLabel2.Text)
                ' The grid's first column holds full paths. b.png comes last because .jpg files
                ' are listed before .png. The two .jpg files may come in either order, which is
                ' why they are sorted before comparing.
                Dim names = Enumerable.Range(0, 3).Select(Function(i) Path.GetFileName(CStr(form.ImgURLDataGridView1(0, i).Value))).ToList()
                Assert.Equal("b.png", names(2))
                Assert.Equal({"a.jpg", "c.jpg"}, names.Take(2).OrderBy(Function(n) n))
                Assert.True(form.Timer1.Enabled)
                ' IntervalS=90 becomes 90 × 1000 = 90000 ms.
                Assert.Equal(90000, form.Timer1.Interval)
                Assert.Matches("^\d\d:\d\d:\d\d$", form.JikaiLabel.Text)
                Assert.False(form.ShowInTaskbar)
            End Sub)
        Assert.Empty(Messages)
    End Sub

    <Theory>
    <InlineData("missing", "Config.iniを読み込めませんでした。")>
    <InlineData("KanniLock=", "Config.iniを正常に読み込めませんでした。")>
    <InlineData("DefaultGazou=", "Config.iniを正常に読み込めませんでした。")>
    <InlineData("X=abc", "Config.iniを正常に読み込めませんでした。")>
    Public Sub ABadConfigShowsItsMessageAndEndsTheProgram(setting As String, message As String)
        ' The missing row deletes the file after writing it, and each other row blanks or spoils
        ' one key.
        Config("ImgFolder1=" & Folder("bad"), "ImgFolder2=" & Folder("bad"), setting)
        If setting = "missing" Then File.Delete(Path.Combine(AppDir, "設定", "Config.ini"))
        Dim form = Run(Function() Forms.Form1)

        ' Mono disposes a form that closes in its Load, so Show then throws: the program ends.
        Record.Exception(Sub() Run(Sub() form.Show()))

        ' StartsWith is used because the first message may carry more text after the expected
        ' part.
        Assert.StartsWith(message, Messages(0))
        Assert.Equal("Breakfirstを終了します。", Messages(1))
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub EmptyFoldersSoundsAndWindowPictureGetTheirDefaultsWrittenBack()
        ' MyPictures must exist, since both empty folder settings fall back to it.
        Dim pictures = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
        Directory.CreateDirectory(pictures)
        Config("ImgFolder1=", "ImgFolder2=", "WindowImg=", "SoundFile1=", "SoundFile2=")

        Run(Sub() Forms.Form1.Show())

        ' The defaults are written back into Config.ini as well as used, so GetIni reads them from
        ' the file.
        Assert.Equal(pictures, Ini("休憩開始画像フォルダ設定", "ImgFolder1"))
        Assert.Equal(pictures, Ini("休憩終了画像フォルダ設定", "ImgFolder2"))
        Assert.Equal(AppDir & "\テキストウィンドウ画像\デフォルトテキストウィンドウ画像.png", Ini("テキストウィンドウ画像", "WindowImg"))
        Assert.Equal(AppDir & "\音声\デフォルト音声01.mp3", Ini("休憩開始時音声ファイル", "SoundFile1"))
        Assert.Equal(AppDir & "\音声\デフォルト音声02.mp3", Ini("再開時音声ファイル", "SoundFile2"))
        Assert.Equal(AppDir & "\音声\デフォルト音声01.mp3", Run(Function() Forms.Form1.SoundFileLabel1.Text))
        Assert.Empty(Messages)
    End Sub
End Class
