''' <summary>The per-picture settings text.</summary>
Public Class KobetuTextTests
    ''' <summary>
    ''' Sections and keys are separated by vbCrLf, but the final line ends with Environment.NewLine,
    ''' so the expected text follows the platform on that last line.
    ''' </summary>
    Private ReadOnly Template As String = "[テキスト]" & vbCrLf & "Text1=" & vbCrLf & "Text2=" & vbCrLf & "Text3=" & vbCrLf & "Text4=" & vbCrLf & vbCrLf &
        "[テキストウィンドウ画像]" & vbCrLf & "WindowPicture=" & vbCrLf & vbCrLf & "[セット画像]" & vbCrLf & "SetPicture=" & vbCrLf & vbCrLf &
        "[音声]" & vbCrLf & "Sound1=" & vbCrLf & "Sound2=" & Environment.NewLine

    Public Sub New()
        Reset()
    End Sub

    Private Function ShiftJis(path As String) As String
        Return File.ReadAllText(path, Text.Encoding.GetEncoding("Shift_JIS"))
    End Function

    <Fact>
    Public Sub TheBreakWindowMenuWritesTheShiftJisTemplateBesideThePictureAndDeletesIt()
        Dim start = Folder("kobetu")
        Dim cat = Picture(start & "/cat.jpg")
        Config("ImgFolder1=" & start, "ImgFolder2=" & Folder("kobetu-end"))
        Dim window = Run(Function()
                             Forms.Form1.Show()
                             Forms.TimerWindowForm.Show()
                             Return Forms.TimerWindowForm
                         End Function)

        Run(Sub() window.この画像の個別設定テキストを開くToolStripMenuItem.PerformClick())

        Assert.Equal(Template, ShiftJis(start & "/cat.txt"))
        ' Comparing bytes as well as text shows the file really is Shift_JIS, because a
        ' decoded-text match alone could hide a different encoding.
        Assert.Equal(Text.Encoding.GetEncoding("Shift_JIS").GetBytes(Template), File.ReadAllBytes(start & "/cat.txt"))

        Run(Sub() window.この画像の個別設定テキストを削除するToolStripMenuItem.PerformClick())

        Assert.False(File.Exists(start & "/cat.txt"))
        ' Deleting the file shows exactly one message, the one confirming the deletion.
        Assert.Equal({"この画像の個別設定テキストを削除しました。"}, Messages)
    End Sub

    <Fact>
    Public Sub TheKobetsuButtonWritesTheTemplateForAPickedPictureAndKeepsAnExistingFile()
        Dim pictures = Folder("kobetsu-button")
        Dim dog = Picture(pictures & "/dog.png")
        Config("ImgFolder1=" & pictures, "ImgFolder2=" & pictures)
        Run(Sub() Forms.Form1.Show())
        Dim settings = OpenSettings()
        ' Choice is the answer given to the picture dialog that KobetsuButton opens.
        Choice = dog

        Run(Sub() settings.KobetsuButton.PerformClick())
        Assert.Equal(Template, ShiftJis(pictures & "/dog.txt"))

        ' Kobetu replaces the template with different text, so the second click can show whether
        ' an existing file is kept.
        Kobetu(dog, "[テキスト]", "Text1=犬")
        Run(Sub() settings.KobetsuButton.PerformClick())
        ' The file holds only what Kobetu wrote, so the button leaves an existing file as it is.
        Assert.Equal("[テキスト]" & Environment.NewLine & "Text1=犬" & Environment.NewLine, ShiftJis(pictures & "/dog.txt"))
    End Sub
End Class
