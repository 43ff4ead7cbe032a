''' <summary>
''' Shows a break window that takes its layout, fonts, colours, texts and sounds from Config.ini
''' under the application folder, counts down a break and hands control back to Form1 when the user
''' resumes. Load pauses Form1.Timer1, adds the interval to Form1.Goukei and builds the picture,
''' text overlay and timer labels. Button1 then moves through the texts 休憩開始, 休憩中 and 再開, and
''' Button1_TextChanged reacts to each change of text with sound and label changes. Timer1_Tick
''' decrements Byou to zero and sets 再開, whose click re-enables Form1.Timer1 and closes the form,
''' after which Closing stops sound, updates Form1.JikaiLabel and disposes the images.
''' </summary>
Public Class TimerWindowForm

    ''' <summary>
    ''' Remaining countdown value, set in Load from the TimerS key and lowered by one on each Timer1
    ''' tick.
    ''' </summary>
    Public Byou As Integer

    ''' <summary>
    ''' GetDesktopWindow and SendMessage are used only by StartScreenSaver, which sends the desktop
    ''' window a system command.
    ''' </summary>
    Friend Declare Function GetDesktopWindow Lib "user32" () As Integer

    Friend Declare Function SendMessage Lib "user32" Alias "SendMessageA" (
        ByVal hWnd As Integer,
        ByVal wMsg As Integer,
        ByVal wParam As Integer,
        ByRef lParam As Integer) _
        As Integer

    ''' <summary>
    ''' Standard Windows message and command values for asking the system to start the screen saver.
    ''' </summary>
    Friend Const WM_SYSCOMMAND As Integer = &H112
    Friend Const SC_SCREENSAVE As Integer = &HF140

    ''' <summary>
    ''' Kept as a field because Timer1_Tick reloads this configured path into PictureBox2 at the end
    ''' of the break.
    ''' </summary>
    Public DefaultWindowImg As String

    ''' <summary>
    ''' The ANSI ("A") entry points are used, so strings cross the API in the system code page.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Every caller passes "" as the default, so a missing key comes back as an empty string, and
    ''' callers that store it in an Integer or Double then fail the conversion.
    ''' </summary>
    Function GetIni(ApName As String, KeyName As String, Defaults As String, Filename As String) As String
        Dim Buf As String
        Buf = Space(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, Buf, Len(Buf), Filename)
        ' The API writes the value followed by a null character into the 255-space buffer, so the
        ' text is cut at the first vbNullChar. Example: "ON" comes back as "ON" plus a null, InStr
        ' gives 3, and Left keeps 2 characters. Values longer than 254 characters are truncated.
        Return Microsoft.VisualBasic.Left(Buf, InStr(Buf, vbNullChar) - 1)
    End Function

    ''' <summary>
    ''' Writes one key through the API and ignores the returned success value.
    ''' </summary>
    Sub PutIni(ApName As String, KeyName As String, Param As String, Filename As String)
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

    Private Sub TimerWindowForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L3

        ' The main interval timer stays off while this window is open. It is re-enabled in the
        ' "再開" branch of Button1_Click, or at L3 when this Load fails.
        Form1.Timer1.Enabled = False
        ' Each value is converted implicitly from the string GetIni returns, so an empty or
        ' non-numeric entry raises an error that jumps to L3, which restarts Form1.Timer1 and
        ' closes the window.
        Dim Xzahyou As Integer = GetIni("X座標", "X", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim Yzahyou As Integer = GetIni("Y座標", "Y", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim W As Integer = GetIni("ウィンドウ幅", "W", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim H As Integer = GetIni("ウィンドウ高さ", "H", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim INHour As Double = GetIni("ウィンドウ表示タイマー_時", "IntervalH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim INMinute As Double = GetIni("ウィンドウ表示タイマー_分", "IntervalM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim INSecond As Double = GetIni("ウィンドウ表示タイマー_秒", "IntervalS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TMHour As Double = GetIni("休憩タイマー_時", "TimerH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TMMinute As Double = GetIni("休憩タイマー_分", "TimerM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TMSecond As Double = GetIni("休憩タイマー_秒", "TimerS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultGazou As String = GetIni("デフォルト画像を使用", "DefaultGazou", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindow As String = GetIni("テキストウィンドウ", "TextWindow", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        DefaultWindowImg = GetIni("テキストウィンドウ画像", "WindowImg", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindowTop As String = GetIni("テキストウィンドウ", "TextWindowTop", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindowHeight As String = GetIni("テキストウィンドウ", "TextWindowHeight", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim Text1Top As String = GetIni("テキストウィンドウ", "Text1Top", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim Text2Top As String = GetIni("テキストウィンドウ", "Text2Top", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim SoundFile1 As String = GetIni("休憩開始時音声ファイル", "SoundFile1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim SoundFile2 As String = GetIni("再開時音声ファイル", "SoundFile2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")

        ' The countdown uses only TMSecond, and TimeSpan turns it into h:m:s text, so 300 shows as
        ' 00:05:00.
        Byou = TMSecond
        Me.TimerLabel.Text = New TimeSpan(0, 0, Byou).ToString

        ' Goukei keeps growing each time this window loads: with IntervalS at 1800, two openings
        ' give 3600, shown as 01:00:00.
        Form1.Goukei += INSecond
        Me.GoukeiLabel.Text = New TimeSpan(0, 0, Form1.Goukei).ToString


        Me.SetDesktopLocation(Xzahyou, Yzahyou)
        Me.Size = New Size(W, H)
        ' Only the last assignment, None, stays in effect, so the window shows with no border or
        ' title bar.
        Me.FormBorderStyle = FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Button1.BackColor = Color.Black
        Me.Button1.ForeColor = Color.White
        Me.Label3.ForeColor = Color.White
        Me.ReplayButton.BackColor = Color.Black
        Me.ReplayButton.ForeColor = Color.White

        ' Replay is offered only when both sound files are set, because it plays either the start
        ' sound or the resume sound depending on Button1's text.
        If SoundFile1 = "" Or SoundFile2 = "" Then
            ReplayButton.Visible = False
        End If

        ' After reparenting, Label3's location is read relative to Button1 rather than the form,
        ' so the button's offset is subtracted to keep it in place: a label at (120, 300) over a
        ' button at (100, 280) becomes (20, 20).
        Me.Button1.Controls.Add(Me.Label3)
        Me.Label3.Top -= Me.Button1.Top
        Me.Label3.Left -= Me.Button1.Left

        ' When the configured window image file does not exist, the bundled default window image
        ' is used.
        If IO.File.Exists(DefaultWindowImg) Then
            画像を読み込む(PictureBox2, DefaultWindowImg)
        Else
            画像を読み込む(PictureBox2, My.Application.Info.DirectoryPath & "\テキストウィンドウ画像\デフォルトテキストウィンドウ画像.png")
        End If

        ' DefaultGazouLabel is set here only on the ON path, and Button1_TextChanged later tests
        ' it to decide whether to play the resume sound.
        If DefaultGazou = "ON" Then

            DefaultGazouLabel.Text = "デフォルト画像"

            ' ON1 and ON2 behave the same here, and any other value leaves PictureBox2's
            ' visibility as the designer set it.
            Select Case TextWindow
                Case "ON1"
                    PictureBox2.Visible = True
                    TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                Case "ON2"
                    PictureBox2.Visible = True
                    TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                Case "OFF"
                    PictureBox2.Visible = False
            End Select

            画像を読み込む(PictureBox1, My.Application.Info.DirectoryPath & "\画像\デフォルト画像.jpg")

            ' Runs Form1's SoundPlayButton1 click handler, the same call ReplayButton makes before
            ' the break starts.
            Form1.SoundPlayButton1.PerformClick()

        ElseIf DefaultGazou = "OFF" Then

            ' Any DefaultGazou value other than ON or OFF loads no main picture.
            Call フォルダ内の画像をランダムに表示1()

        End If

        ' Both are assigned only when neither is "デフォルト": the settings screen reads one
        ' "デフォルト" as both.
        If TextWindowTop <> "デフォルト" And TextWindowHeight <> "デフォルト" Then
            PictureBox2.Top = TextWindowTop
            PictureBox2.Height = TextWindowHeight
        End If

        If Text1Top <> "デフォルト" Then
            TextLabel1.Top = Text1Top
        End If

        If Text2Top <> "デフォルト" Then
            TextLabel2.Top = Text2Top
        End If

        ' The text labels' positions, including any configured Text1Top or Text2Top, are still
        ' form coordinates here, so they are made relative to PictureBox2 before PictureBox2
        ' itself is moved into PictureBox1.
        PictureBox2.Controls.Add(Me.TextLabel1)
        Me.TextLabel1.Top -= Me.PictureBox2.Top
        Me.TextLabel1.Left -= Me.PictureBox2.Left
        PictureBox2.Controls.Add(Me.TextLabel2)
        Me.TextLabel2.Top -= Me.PictureBox2.Top
        Me.TextLabel2.Left -= Me.PictureBox2.Left

        ' Done last so that the child labels' offsets, already computed against PictureBox2's form
        ' position, move with it.
        PictureBox1.Controls.Add(Me.PictureBox2)
        PictureBox2.Top -= PictureBox1.Top
        PictureBox2.Left -= PictureBox1.Left

        Dim TextFontName As String = GetIni("テキストフォント", "TextFontName", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontSize As Integer = GetIni("テキストフォント", "TextFontSize", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontStyle As Integer = GetIni("テキストフォント", "TextFontStyle", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        ' The style integer is read as FontStyle flags, for example 1 is Bold and 3 is Bold with
        ' Italic; a missing name or size raises an error that jumps to L3.
        TextLabel1.Font = New Font(TextFontName, TextFontSize, CType(TextFontStyle, FontStyle))
        TextLabel2.Font = New Font(TextFontName, TextFontSize, CType(TextFontStyle, FontStyle))

        Dim TextFontColorR As String = GetIni("テキストフォント", "TextFontColorR", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontColorG As String = GetIni("テキストフォント", "TextFontColorG", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontColorB As String = GetIni("テキストフォント", "TextFontColorB", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        ' Each component string is converted to Integer and must lie from 0 to 255, otherwise
        ' FromArgb throws and Load jumps to L3.
        TextLabel1.ForeColor = Color.FromArgb(TextFontColorR, TextFontColorG, TextFontColorB)
        TextLabel2.ForeColor = Color.FromArgb(TextFontColorR, TextFontColorG, TextFontColorB)

        Dim TextFontName2 As String = GetIni("タイマーフォント", "TextFontName", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontSize2 As Integer = GetIni("タイマーフォント", "TextFontSize", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontStyle2 As Integer = GetIni("タイマーフォント", "TextFontStyle", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        TimerLabel.Font = New Font(TextFontName2, TextFontSize2, CType(TextFontStyle2, FontStyle))
        GoukeiLabel.Font = New Font(TextFontName2, TextFontSize2, CType(TextFontStyle2, FontStyle))

        Dim TextFontColorR2 As String = GetIni("タイマーフォント", "TextFontColorR", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontColorG2 As String = GetIni("タイマーフォント", "TextFontColorG", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextFontColorB2 As String = GetIni("タイマーフォント", "TextFontColorB", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        TimerLabel.ForeColor = Color.FromArgb(TextFontColorR2, TextFontColorG2, TextFontColorB2)
        GoukeiLabel.ForeColor = Color.FromArgb(TextFontColorR2, TextFontColorG2, TextFontColorB2)

        Me.TopMost = True

        Exit Sub

' Any error in Load lands here, so Form1's timer is never left off behind a window that failed to
' open.
L3:     Form1.Timer1.Enabled = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' On an error the handler jumps to L0, which still clears the images and disposes the form.
    ''' </summary>
    Private Sub TimerWindowForm_Closing(sender As Object, e As EventArgs) Handles MyBase.Closing
        On Error GoTo L0

        Form1.SoundStopButton.PerformClick()

        ' Cleared so that the 再開 branch of Button1_TextChanged does not start the resume sound
        ' while the form is closing.
        Me.DefaultGazouLabel.Text = ""

        ' Adds IntervalLabel's seconds to the current time, turns the result into text with the
        ' current culture and keeps its last 8 characters, which is the time part when that part
        ' is written as hh:mm:ss.
        Form1.JikaiLabel.Text = Microsoft.VisualBasic.Right((Date.Now.AddSeconds(Form1.IntervalLabel.Text)), 8)

        ' The images are disposed only when PictureBox1 was loaded through ImageLocation, and
        ' PictureBox2 is expected to hold an image then as well.
        If Me.PictureBox1.ImageLocation <> "" Then
            Me.PictureBox1.Image.Dispose()
            Me.PictureBox1.Image = Nothing
            Me.PictureBox2.Image.Dispose()
            Me.PictureBox2.Image = Nothing
        End If

        Me.Dispose()

        GC.Collect()

        Exit Sub

L0:
        ' Setting the text runs Button1_TextChanged; DefaultGazouLabel has usually been cleared by
        ' then, so its resume sound is skipped unless the error came from the SoundStopButton
        ' click.
        Me.Button1.Text = "再開"
        Me.PictureBox1.Image = Nothing
        Me.PictureBox2.Image = Nothing
        Me.Dispose()
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Button1's text is the form's state: 休憩開始 starts the break and 再開 ends it, while during 休憩中
    ''' the button is disabled.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If Me.Button1.Text = "休憩開始" Then

            ' Setting this text runs Button1_TextChanged at once, which stops the sound, shows
            ' Label3 and sets 休憩中..., so the config texts read below replace that text, even when
            ' they are empty.
            Me.Button1.Text = "休憩中"
            Me.TextLabel1.Text = ""
            Me.TextLabel2.Text = ""

            Me.TextLabel1.Text = GetIni("休憩中テキスト", "BreakText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Me.TextLabel2.Text = GetIni("休憩中テキスト", "BreakText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            ' Starts this form's countdown, and the button stays disabled until Timer1_Tick
            ' re-enables it at zero.
            Me.Timer1.Enabled = True
            Me.Button1.Enabled = False

            ' The 透明, 半透明 and 不透明 values show BigForm at opacity 0.01, 0.5 or 1.0 and put this
            ' window back on top of it; ロックしない and unknown values show nothing.
            Dim KanniLock As String = GetIni("簡易ロック", "KanniLock", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Select Case KanniLock
                Case "ロックしない"

                Case "透明"
                    BigForm.Opacity = 0.01
                    BigForm.Show()
                    Me.TopMost = True

                Case "半透明"
                    BigForm.Opacity = 0.5
                    BigForm.Show()
                    Me.TopMost = True

                Case "不透明"
                    BigForm.Opacity = 1.0
                    BigForm.Show()
                    Me.TopMost = True

            End Select

            ' Only ON starts the screen saver; any other value does nothing.
            Dim Screensaver As String = GetIni("スクリーンセーバー", "Screensaver", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Select Case Screensaver
                Case "ON"

                    StartScreenSaver()

                Case "OFF"

            End Select

        ElseIf Me.Button1.Text = "再開" Then

            Me.TopMost = True      ' 順番大事

            ' BigForm is closed whether or not a lock mode showed it.
            BigForm.Close()
            BigForm.Dispose()

            ' Form1.Timer1 is restarted before Close, so the Closing handler's JikaiLabel update
            ' happens with the timer running again.
            Form1.Timer1.Enabled = True
            Me.Close()
            Me.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Runs on every text change of Button1, including the ones made by Button1_Click, Timer1_Tick
    ''' and the Closing error path.
    ''' </summary>
    Private Sub Button1_TextChanged(sender As Object, e As EventArgs) Handles Button1.TextChanged
        If Me.Button1.Text = "休憩開始" Then

            Me.Label3.Visible = False

        ElseIf Me.Button1.Text = "休憩中" Then

            Form1.SoundStopButton.PerformClick()

            Me.Label3.Visible = True

            Me.TextLabel1.Text = ""
            Me.TextLabel2.Text = "休憩中..."

        ElseIf Me.Button1.Text = "再開" Then

            Me.Label3.Visible = False

            ' The resume sound plays only when Load took the default picture path, which is the
            ' only place that sets this label.
            If Me.DefaultGazouLabel.Text = "デフォルト画像" Then
                Form1.SoundPlayButton2.PerformClick()
            End If

        End If
    End Sub

    ''' <summary>
    ''' On any error the form closes through L3.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo L3

        ' The settings are read again on each tick, so a change to Config.ini during the break
        ' affects the end-of-break display.
        Dim DefaultGazou As String = GetIni("デフォルト画像を使用", "DefaultGazou", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindow As String = GetIni("テキストウィンドウ", "TextWindow", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")

        Byou = Byou - 1

        Me.TimerLabel.Text = New TimeSpan(0, 0, Byou).ToString

        ' Only the exact value zero ends the countdown: starting from 3, ticks show 2, 1 and 0,
        ' and the third tick switches to the end-of-break display.
        If Byou <> 0 Then
        Else

            Me.Timer1.Enabled = False

            画像を読み込む(Me.PictureBox2, Me.DefaultWindowImg)

            ' At the end of the break the picture comes from the folder routine numbered 3, or the
            ' default picture is reloaded with DefaultText3 and DefaultText4 in place of the Load
            ' texts 1 and 2.
            If DefaultGazou = "OFF" Then

                Call フォルダ内の画像をランダムに表示3()

            ElseIf DefaultGazou = "ON" Then

                Select Case TextWindow
                    Case "ON1"
                        PictureBox2.Visible = True
                        TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText3", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                        TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText4", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    Case "ON2"
                        PictureBox2.Visible = True
                        TextLabel1.Text = GetIni("デフォルトテキスト", "DefaultText3", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                        TextLabel2.Text = GetIni("デフォルトテキスト", "DefaultText4", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    Case "OFF"
                        PictureBox2.Visible = False
                End Select

                画像を読み込む(PictureBox1, My.Application.Info.DirectoryPath & "\画像\デフォルト画像.jpg")
            End If

            Me.Button1.Enabled = True
            ' Re-enabling comes first so that the button can take focus, and setting 再開 runs
            ' Button1_TextChanged, which hides Label3 and may play the resume sound.
            Me.Button1.Text = "再開"
            Me.Button1.Focus()
        End If

        Exit Sub

L3:     Me.Close()

    End Sub

    ''' <summary>
    ''' Shows in a message box whether Form1's main timer is running.
    ''' </summary>
    Private Sub TimerTestButton1_Click(sender As Object, e As EventArgs) Handles TimerTestButton1.Click
        If Form1.Timer1.Enabled = False Then
            MsgBox("Form1.Timer1は停止しています。")
        Else
            MsgBox("Form1.Timer1は動作しています。")
        End If
    End Sub

    ''' <summary>
    ''' Shows in a message box whether this form's countdown timer is running.
    ''' </summary>
    Private Sub TimerTestButton2_Click(sender As Object, e As EventArgs) Handles TimerTestButton2.Click
        If Timer1.Enabled = False Then
            MsgBox("Me.Timer1は停止しています。")
        Else
            MsgBox("Me.Timer1は動作しています。")
        End If
    End Sub

    ''' <summary>
    ''' Replays the sound for the current phase, while 休憩中 plays nothing.
    ''' </summary>
    Private Sub ReplayButton_Click(sender As Object, e As EventArgs) Handles ReplayButton.Click

        If Me.Button1.Text = "休憩開始" Then
            Form1.SoundPlayButton1.PerformClick()
        ElseIf Me.Button1.Text = "再開" Then
            Form1.SoundPlayButton2.PerformClick()
        End If
    End Sub

    Private Shared Sub StartScreenSaver()
        ' WM_SYSCOMMAND with SC_SCREENSAVE asks Windows to start the current screen saver, and
        ' lParam is passed by reference as a pointer to a zero.
        SendMessage(GetDesktopWindow(), WM_SYSCOMMAND, SC_SCREENSAVE, 0)
    End Sub

    ''' <summary>
    ''' Shared wrapper that starts the screen saver and reports any exception in a message box.
    ''' </summary>
    Public Shared Sub Main()
        Try
            StartScreenSaver()
        Catch ex As Exception
            MsgBox("Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens or creates the settings file for the picture currently shown in PictureBox1.
    ''' </summary>
    Private Sub この画像の個別設定テキストを開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles この画像の個別設定テキストを開くToolStripMenuItem.Click
        個別設定テキストを開く(PictureBox1.ImageLocation)
    End Sub

    ''' <summary>
    ''' Opens the picture's per-picture settings file, writing the template first when there is none.
    ''' The settings screen's 個別テキスト作成 button uses it for a picture the user picks.
    ''' </summary>
    Public Shared Sub 個別設定テキストを開く(ByVal picture As String)

        ' The settings file sits beside the picture with its extension replaced by .txt, so
        ' pics\cat.jpg maps to pics\cat.txt.
        Dim fullPath As String = System.IO.Path.GetDirectoryName(picture) & "\" & System.IO.Path.GetFileNameWithoutExtension(picture) & ".txt"

        If IO.File.Exists(fullPath) Then
            ファイルを開く(fullPath)
        Else
            ' The template is written in Shift_JIS.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")       ' ← これ！
            ' Append mode is used, but this branch runs only when the file does not exist, so the
            ' writer creates it.
            Dim sw As New System.IO.StreamWriter(fullPath, True, enc)
            ' Writes empty keys for the sections テキスト (Text1 to Text4), テキストウィンドウ画像, セット画像 and 音声
            ' (Sound1 and Sound2).
            sw.WriteLine("[テキスト]" & vbCrLf & "Text1=" & vbCrLf & "Text2=" & vbCrLf & "Text3=" & vbCrLf & "Text4=" & vbCrLf & vbCrLf & "[テキストウィンドウ画像]" & vbCrLf & "WindowPicture=" & vbCrLf & vbCrLf & "[セット画像]" & vbCrLf & "SetPicture=" & vbCrLf & vbCrLf & "[音声]" & vbCrLf & "Sound1=" & vbCrLf & "Sound2=")
            sw.Close()
            ファイルを開く(fullPath)
        End If

        fullPath = Nothing

    End Sub

    Private Sub この画像の個別設定テキストを削除するToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles この画像の個別設定テキストを削除するToolStripMenuItem.Click

        ' Uses the same .txt-beside-the-picture path as 個別設定テキストを開く.
        Dim fullPath As String = System.IO.Path.GetDirectoryName(PictureBox1.ImageLocation) & "\" & System.IO.Path.GetFileNameWithoutExtension(PictureBox1.ImageLocation) & ".txt"

        ' Deletes the file and confirms only when it exists, and shows no message otherwise.
        If IO.File.Exists(fullPath) Then
            IO.File.Delete(fullPath)
            MsgBox("この画像の個別設定テキストを削除しました。")
            fullPath = Nothing
        End If

    End Sub

End Class
