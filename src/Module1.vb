' Picks a random image from one of Form1's two image lists and shows it on TimerWindowForm, or on
' TestForm for a preview, together with text, a text-window picture and a sound. Each image may
' have a same-named .txt file beside it, read as an INI file through the kernel32 wrappers GetIni
' and PutIni; without one, the defaults in 設定\Config.ini apply. フォルダ内の画像をランダムに表示1 stores the
' sidecar's set picture in Form1.SetPictureLabel, and フォルダ内の画像をランダムに表示3 shows it on its next run,
' so the two are called in that order. Every image load goes through 画像を読み込む, which lets only one
' load per picture box run at a time.
Imports System.IO

Module Module1

    ''' <summary>
    ''' Ansi entry points of the Windows INI-file functions, so strings are marshalled as ANSI text.
    ''' </summary>
    Public Declare Ansi Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (
    ByVal lpAppName As String,
    ByVal lpKeyName As String,
    ByVal lpString As String,
    ByVal lpFileName As String) As Integer

    Public Declare Ansi Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (
    ByVal lpAppName As String,
    ByVal lpKeyName As String,
    ByVal lpDefault As String,
    ByVal lpReturnedString As String,
    ByVal nSize As Integer,
    ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Returns the value of KeyName in section ApName of Filename, or Defaults when the key or file
    ''' is missing.
    ''' </summary>
    Public Function GetIni(ApName As String, KeyName As String, Defaults As String, Filename As String) As String
        Dim InpStr As String
        ' The API writes the value plus a terminating null into this 255-character buffer, so
        ' values longer than 254 characters come back cut short.
        InpStr = Space(255)

        GetPrivateProfileString(ApName, KeyName, Defaults, InpStr, Len(InpStr), Filename)
        ' Keeps the text before the first null: for the value "abc" the buffer starts "abc" &
        ' vbNullChar, InStr gives 4, and Left keeps 3 characters.
        Return Left(InpStr, InStr(InpStr, vbNullChar) - 1)
    End Function

    Public Sub PutIni(ApName As String, KeyName As String, Param As String, Filename As String)
        '　書き込む処理
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

    Public Sub フォルダ内の画像をランダムに表示1()

        ' Any runtime error jumps to L3, for example a count label that does not convert to
        ' Integer or a grid row that is out of range.
        On Error GoTo L3

        TimerWindowForm.PictureBox1.Image = Nothing
        Form1.SetPictureLabel.Text = ""

        画像を読み込む(TimerWindowForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\読み込み中画像.png")

        ' CountLabel1 holds the row count of ImgURLDataGridView1, and the index is drawn from 0 to
        ' CountL - 1.
        Dim CountL As Integer = Form1.CountLabel1.Text
        If CountL > 0 Then
            TimerWindowForm.PictureBox2.Visible = True
            Dim intRand As Integer
            ' Draws again until the index differs from Form1.RandomN, then stores it. For example,
            ' with 3 rows and RandomN 1, a draw of 1 repeats and a draw of 2 is kept. With one row
            ' the draw is always 0 and RandomN is left as it is.
            While 1
                intRand = New System.Random().Next(CountL)    '疑似乱数を生成する
                If CountL > 1 Then
                    If intRand = Form1.RandomN Then
                        Continue While
                    Else
                        Form1.RandomN = intRand
                    End If
                End If
                Exit While
            End While

            ' If the file of the chosen row is missing, nothing more happens and the loading image
            ' stays.
            If File.Exists(Form1.ImgURLDataGridView1(0, intRand).Value) Then  '画像アドレスが存在するか確認
                画像を読み込む(TimerWindowForm.PictureBox1, Form1.ImgURLDataGridView1(0, intRand).Value)
                TimerWindowForm.TextLabel1.Text = ""
                TimerWindowForm.TextLabel2.Text = ""
                ' Builds the sidecar path from ImageLocation, which 画像を読み込む has already set even
                ' though the pixels load later; for example, D:\pics\cat.png gives
                ' D:\pics\cat.txt.
                Dim KobetuTextfilepath As String = Path.GetDirectoryName(TimerWindowForm.PictureBox1.ImageLocation) & "\" & Path.GetFileNameWithoutExtension(TimerWindowForm.PictureBox1.ImageLocation) & ".txt"
                If File.Exists(KobetuTextfilepath) Then  'ランダムに選ばれた画像が個別設定画像か確認
                    TimerWindowForm.TextLabel1.Text = GetIni("テキスト", "Text1", "", KobetuTextfilepath)
                    TimerWindowForm.TextLabel2.Text = GetIni("テキスト", "Text2", "", KobetuTextfilepath)
                    Dim WindowPicture As String = GetIni("テキストウィンドウ画像", "WindowPicture", "", KobetuTextfilepath)
                    If WindowPicture <> "" Then
                        画像を読み込む(TimerWindowForm.PictureBox2, WindowPicture)
                    End If

                    ' The label is filled before PerformClick, so a handler that reads it sees
                    ' this image's sound.
                    Form1.KobetuSoundLabel.Text = GetIni("音声", "Sound1", "", KobetuTextfilepath)
                    Form1.SoundPlayButton1.PerformClick()

                    ' Three outcomes for フォルダ内の画像をランダムに表示3: "" means no set picture, "ErrorPic"
                    ' means the named file is missing, and any other text is the path to show
                    ' next.
                    Form1.SetPictureLabel.Text = GetIni("セット画像", "SetPicture", "", KobetuTextfilepath)
                    If Form1.SetPictureLabel.Text = "" Then
                        Exit Sub
                    ElseIf File.Exists(Form1.SetPictureLabel.Text) = False Then
                        Form1.SetPictureLabel.Text = "ErrorPic"
                        Exit Sub
                    Else
                        Exit Sub
                    End If

                Else 'ランダムに選ばれた画像が個別設定画像でない場合
                    ' "ON1" shows the text window with the default texts, while "OFF" and "ON2"
                    ' hide it. Any other value leaves it visible, as set above.
                    Select Case GetIni("テキストウィンドウ", "TextWindow", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                        Case "ON1"
                            TimerWindowForm.PictureBox2.Visible = True
                            TimerWindowForm.TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                            TimerWindowForm.TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                        Case "OFF"
                            TimerWindowForm.PictureBox2.Visible = False
                        Case "ON2"
                            TimerWindowForm.PictureBox2.Visible = False
                    End Select

                    ' The sidecar does not exist on this branch, so GetIni returns its "" default
                    ' and the sound label is cleared before the click.
                    Form1.KobetuSoundLabel.Text = GetIni("音声", "Sound1", "", KobetuTextfilepath)
                    Form1.SoundPlayButton1.PerformClick()

                End If
                '個別設定ファイル存在しない場合デフォルト設定で表示
            End If
        Else
            ' When the list is empty, the default texts, default image and button click stand in
            ' for a random pick.
            TimerWindowForm.TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            TimerWindowForm.TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")

            画像を読み込む(TimerWindowForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\デフォルト画像.jpg")

            Form1.SoundPlayButton1.PerformClick()

            TimerWindowForm.PictureBox1.Image = Nothing
            GC.Collect()

        End If
        Exit Sub

L3:
        MsgBox("画像フォルダーが見つかりません。" & vbCrLf & "登録したフォルダーが存在しない可能性があります。")

    End Sub


    ''' <summary>
    ''' A preview version on TestForm with no sidecar, text or set picture. Which sound button is
    ''' clicked follows SetteiForm's test radio buttons, and with neither checked no button is
    ''' clicked.
    ''' </summary>
    Public Sub フォルダ内の画像をランダムに表示2()

        ' Errors end the routine silently at L0, with no message.
        On Error GoTo L0

        TestForm.PictureBox1.Image = Nothing

        画像を読み込む(TestForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\読み込み中画像.png")

        Dim CountL As Integer = Form1.CountLabel1.Text
        If CountL > 0 Then

            Dim intRand As Integer
            While 1
                intRand = New System.Random().Next(CountL)    '疑似乱数を生成する
                If CountL > 1 Then
                    If intRand = Form1.RandomN Then
                        Continue While
                    Else
                        Form1.RandomN = intRand
                    End If
                End If
                Exit While
            End While

            If File.Exists(Form1.ImgURLDataGridView1(0, intRand).Value) Then  '画像アドレスが存在するか確認
                画像を読み込む(TestForm.PictureBox1, Form1.ImgURLDataGridView1(0, intRand).Value)

                If SetteiForm.TestRadioButton1.Checked = True Then
                    Form1.SoundPlayButton1.PerformClick()
                ElseIf SetteiForm.TestRadioButton2.Checked = True Then
                    Form1.SoundPlayButton2.PerformClick()
                End If

            End If
        Else
            画像を読み込む(TestForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\デフォルト画像.jpg")

            If SetteiForm.TestRadioButton1.Checked = True Then
                Form1.SoundPlayButton1.PerformClick()
            ElseIf SetteiForm.TestRadioButton2.Checked = True Then
                Form1.SoundPlayButton2.PerformClick()
            End If

            TestForm.PictureBox1.Image = Nothing
            GC.Collect()

        End If
L0:
    End Sub

    ''' <summary>
    ''' Draws from the second list (CountLabel2, ImgURLDataGridView2) and reads the sidecar keys
    ''' Text3, Text4 and Sound2. A set picture left in SetPictureLabel by フォルダ内の画像をランダムに表示1 takes
    ''' the place of the random pick.
    ''' </summary>
    Public Sub フォルダ内の画像をランダムに表示3()

        On Error GoTo L4

        TimerWindowForm.PictureBox1.Image = Nothing

        画像を読み込む(TimerWindowForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\読み込み中画像.png")

        Dim CountL As Integer = Form1.CountLabel2.Text
        If CountL > 0 Then
            TimerWindowForm.PictureBox2.Visible = True
            ' With "ErrorPic" the error box is shown and a random image is then drawn as usual.
            If Form1.SetPictureLabel.Text = "ErrorPic" Then
                MessageBox.Show(TimerWindowForm, "セット画像が見つかりませんでした。" & vbCrLf &
                                vbCrLf &
                                "セット画像に登録されている画像ファイルのアドレスが間違っている、" &
                                "セット画像に登録されている画像ファイルが削除されている、" &
                                "ファイル名が変更されている等の原因が考えられます。", "Breakfirst", MessageBoxButtons.OK, MessageBoxIcon.Error)

            ElseIf Form1.SetPictureLabel.Text <> "" Then
                画像を読み込む(TimerWindowForm.PictureBox1, Form1.SetPictureLabel.Text)
                ' Skips the random draw; the set picture's own sidecar is read at L0.
                GoTo L0
            End If

            Dim intRand As Integer
            While 1
                intRand = New System.Random().Next(CountL)    '疑似乱数を生成する
                If CountL > 1 Then
                    If intRand = Form1.RandomN Then
                        Continue While
                    Else
                        ' RandomN gets 1000000 rather than the drawn index, so a later draw can
                        ' match it only in a list with more than a million rows.
                        Form1.RandomN = 1000000
                    End If
                End If
                Exit While
            End While

            ' A missing file ends the routine with the loading image still shown and no text or
            ' sound.
            If File.Exists(Form1.ImgURLDataGridView2(0, intRand).Value) = False Then  '画像アドレスが存在するか確認
                Exit Sub
            End If
            画像を読み込む(TimerWindowForm.PictureBox1, Form1.ImgURLDataGridView2(0, intRand).Value)
' Both the set picture path and the random pick arrive here, with PictureBox1.ImageLocation
' already naming the shown file.
L0:
            TimerWindowForm.TextLabel1.Text = ""
            TimerWindowForm.TextLabel2.Text = ""
            Dim KobetuTextfilepath As String = Path.GetDirectoryName(TimerWindowForm.PictureBox1.ImageLocation) & "\" & Path.GetFileNameWithoutExtension(TimerWindowForm.PictureBox1.ImageLocation) & ".txt"
            If File.Exists(KobetuTextfilepath) Then  'ランダムに選ばれた画像が個別設定画像か確認
                TimerWindowForm.TextLabel1.Text = GetIni("テキスト", "Text3", "", KobetuTextfilepath)
                TimerWindowForm.TextLabel2.Text = GetIni("テキスト", "Text4", "", KobetuTextfilepath)
                Dim WindowPicture As String = GetIni("テキストウィンドウ画像", "WindowPicture", "", KobetuTextfilepath)
                If WindowPicture <> "" Then
                    画像を読み込む(TimerWindowForm.PictureBox2, WindowPicture)
                End If

                Form1.KobetuSoundLabel.Text = GetIni("音声", "Sound2", "", KobetuTextfilepath)
                Form1.SoundPlayButton2.PerformClick()

            Else 'ランダムに選ばれた画像が個別設定画像でない場合
                Select Case GetIni("テキストウィンドウ", "TextWindow", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    Case "ON1"
                        TimerWindowForm.PictureBox2.Visible = True
                        TimerWindowForm.TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText3", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                        TimerWindowForm.TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText4", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    Case "OFF"
                        TimerWindowForm.PictureBox2.Visible = False
                    Case "ON2"
                        TimerWindowForm.PictureBox2.Visible = False
                End Select

                ' As on the other branch, the sidecar does not exist here, so the sound label is
                ' cleared to "".
                Form1.KobetuSoundLabel.Text = GetIni("音声", "Sound2", "", KobetuTextfilepath)
                Form1.SoundPlayButton2.PerformClick()
            End If
            '個別設定ファイル存在しない場合デフォルト設定で表示

        Else
            TimerWindowForm.TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText3", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            TimerWindowForm.TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText4", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")

            画像を読み込む(TimerWindowForm.PictureBox1, My.Application.Info.DirectoryPath & "\画像\デフォルト画像.jpg")

            Form1.SoundPlayButton2.PerformClick()

            ' Clears the set picture, so the next run of フォルダ内の画像をランダムに表示1 starts without one.
            Form1.SetPictureLabel.Text = ""
        End If
        Exit Sub
L4:
        MsgBox("画像フォルダーが見つかりません。" & vbCrLf & "登録したフォルダーが存在しない可能性があります。")

    End Sub

    ' The picture boxes whose asynchronous load has not finished yet.
    Private ReadOnly 読み込み中 As New List(Of PictureBox)

    ''' <summary>
    ''' Sets ImageLocation after the box's previous asynchronous load has finished: Mono's
    ''' PictureBox throws when a new load starts while the one before it still runs.
    ''' </summary>
    Public Sub 画像を読み込む(ByVal box As PictureBox, ByVal location As String)
        ' Waits by pumping messages, and while it waits other event handlers can run, including
        ' another call to this method.
        While 読み込み中.Contains(box)
            Application.DoEvents()
        End While
        ' An empty location starts no load, so no LoadCompleted is expected and the box is not
        ' tracked.
        If String.IsNullOrEmpty(location) Then
            box.ImageLocation = location
            Exit Sub
        End If
        読み込み中.Add(box)
        ' The handler is added for each load and removed in 読み込み完了, so each box has at most one
        ' handler and one list entry at a time.
        AddHandler box.LoadCompleted, AddressOf 読み込み完了
        Try
            box.ImageLocation = location
        Catch
            読み込み完了(box, Nothing)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Runs when a load succeeds, fails or is cancelled, and ignores e, so a failed load also
    ''' releases the box.
    ''' </summary>
    Private Sub 読み込み完了(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        RemoveHandler DirectCast(sender, PictureBox).LoadCompleted, AddressOf 読み込み完了
        読み込み中.Remove(sender)
    End Sub

    ''' <summary>
    ''' Whether the text is one or more digits, the integers that the settings fields take. With
    ''' decimals, one decimal point may stand among them, as in the minutes of debug mode.
    ''' </summary>
    Public Function 数字か(ByVal text As String, Optional ByVal decimals As Boolean = False) As Boolean
        ' IndexOf equals LastIndexOf only when the text has no point or exactly one, so "1.5"
        ' becomes "15" (True) and "1.2.3" keeps its points (False). With decimals, text must not
        ' be Nothing.
        If decimals AndAlso text.IndexOf(".") = text.LastIndexOf(".") Then text = text.Replace(".", "")
        ' "" and a lone "." give False, and so does Nothing when decimals is off, because VB
        ' compares Nothing equal to "". Char.IsDigit also accepts decimal digits of other scripts.
        Return text <> "" AndAlso Array.TrueForAll(text.ToCharArray(), AddressOf Char.IsDigit)
    End Function

    ''' <summary>
    ''' The files of the folder and its subfolders that match the pattern. A subfolder that cannot be
    ''' read is left out, where Directory.GetFiles with AllDirectories would fail the whole search.
    ''' </summary>
    Public Function 画像ファイル一覧(ByVal folder As String, ByVal pattern As String) As String()
        ' The folder's own files come first, then each subfolder's files depth-first. An error
        ' reading the top folder itself is not caught.
        Dim files As New List(Of String)(Directory.GetFiles(folder, pattern))
        ' Only UnauthorizedAccessException is caught, so any other error in a subfolder still ends
        ' the whole search.
        For Each subfolder As String In Directory.GetDirectories(folder)
            Try
                files.AddRange(画像ファイル一覧(subfolder, pattern))
            Catch ex As UnauthorizedAccessException
            End Try
        Next
        Return files.ToArray()
    End Function

    ''' <summary>
    ''' Opens a file in the program the system gives its type. Mono's Process.Start cannot open a
    ''' document, so off Windows xdg-open opens it, with / as the separator.
    ''' </summary>
    Public Sub ファイルを開く(ByVal fullPath As String)
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            ' The path is quoted so that spaces keep it as one argument, and backslashes become
            ' slashes, so pics\a.png becomes pics/a.png.
            Process.Start("xdg-open", """" & fullPath.Replace("\", "/") & """")
        Else
            Process.Start(fullPath)
        End If
    End Sub

End Module
