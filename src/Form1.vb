' Runs as a shrunken, borderless tray form that loads its settings from 設定\Config.ini beside the
' executable, then uses a timer to bring up TimerWindowForm again and again, and plays start or
' resume sounds through one shared Windows Media Player object. Form1_Load reads each key through
' GetIni. It writes defaults back through PutIni for empty folder, window-image and sound entries,
' and closes the form if the file or a required value is missing or cannot be converted. The
' loaded values are kept in controls (labels, grids, the mute box), which the sound buttons and
' tray handlers read later as shared state. The settings window opens only while the break window
' is not visible.
Option Explicit On
Imports System.IO
Public Class Form1
    Public Goukei As Integer
    Public Folder1 As String
    Public Folder2 As String
    Public RandomN As Integer = 1000000

    ''' <summary>
    ''' One player instance is shared by both play buttons and the stop button, so assigning a new
    ''' URL replaces whatever was playing.
    ''' </summary>
    Private mediaPlayer As WMPLib.WindowsMediaPlayer = New WMPLib.WindowsMediaPlayerClass

    ''' <summary>
    ''' Measured at construction for the screen holding this form; Form1_Load declares its own h and
    ''' w locals, which hide these fields inside that method.
    ''' </summary>
    Public h As Integer = Screen.GetBounds(Me).Height
    Public w As Integer = Screen.GetBounds(Me).Width
    Public stCurrentDir As String = System.IO.Directory.GetCurrentDirectory
    ''' <summary>
    ''' ANSI entry points of the Win32 profile API, so section, key and value strings pass through
    ''' the system code page in both directions.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer

    ''' <summary>
    ''' Reads one INI value into a 255-character buffer pre-filled with spaces; the API writes the
    ''' value followed by a null, and only the text before the first null is returned. For a stored
    ''' value of 30, InStr finds the null at 3 and Left keeps 2 characters. A missing key yields
    ''' Defaults, and longer values come back cut to the buffer.
    ''' </summary>
    Public Function GetIni(ByVal ApName As String, _
                          ByVal KeyName As String, _
                          ByVal Defaults As String, _
                          ByVal Filename As String) As String
        Dim ret As String

        ret = Space$(255)

        GetPrivateProfileString(ApName, KeyName, Defaults, ret, Len(ret), Filename)
        Return Strings.Left(ret, InStr(ret, vbNullChar) - 1)
    End Function

    Public Sub PutIni(ByVal ApName As String, _
                     ByVal KeyName As String, _
                     ByVal Param As String, _
                     ByVal Filename As String)
        ' The API's return value is discarded.
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any run-time error below, such as a failed conversion of an INI string, jumps to err.
        On Error GoTo err

        If File.Exists(My.Application.Info.DirectoryPath & "\設定\Config.ini") Then

            Dim x As Integer '画面表示座標：x軸
            Dim y As Integer '画面表示座標：y軸
            Dim xh As Integer '画面表示座標の補正：x軸
            Dim yh As Integer '画面表示座標の補正：y軸
            Dim w As Integer 'フォームの横幅
            Dim h As Integer 'フォームの高さ

            ' Option Strict is off, so each string is converted implicitly. An empty or
            ' non-numeric value for any numeric key read here throws and lands in err, so each one
            ' must hold a number for Load to succeed.
            x = GetIni("X座標", "X", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            y = GetIni("Y座標", "Y", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            xh = GetIni("X補正", "XH", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            yh = GetIni("Y補正", "YH", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            w = GetIni("ウィンドウ幅", "W", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            h = GetIni("ウィンドウ高さ", "H", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim vol As Integer = GetIni("音量", "PlayerVolume", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            ' Hours and minutes are converted too, but only the seconds value feeds Timer1 and the
            ' next-time label.
            Dim Intervalh As Double = GetIni("ウィンドウ表示タイマー_時", "IntervalH", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            Dim Intervalm As Double = GetIni("ウィンドウ表示タイマー_分", "IntervalM", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            '次回表示時間
            Dim Interval As Double = GetIni("ウィンドウ表示タイマー_秒", "IntervalS", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim Timeh As Double = GetIni("休憩タイマー_時", "TimerH", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            Dim Timem As Double = GetIni("休憩タイマー_分", "TimerM", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            Dim Time As Double = GetIni("休憩タイマー_秒", "TimerS", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim DefaultGazou As String = GetIni("デフォルト画像を使用", "DefaultGazou", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim WindowText As String = GetIni("テキストウィンドウ", "TextWindow", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            ' These locals hide the Public Folder1 and Folder2 fields, so the fields are not set
            ' here.
            Dim Folder1 As String = GetIni("休憩開始画像フォルダ設定", "ImgFolder1", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim Folder2 As String = GetIni("休憩終了画像フォルダ設定", "ImgFolder2", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim WindowImg As String = GetIni("テキストウィンドウ画像", "WindowImg", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim KanniLock As String = GetIni("簡易ロック", "KanniLock", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim Screensaver As String = GetIni("スクリーンセーバー", "Screensaver", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim SoundFile1 As String = GetIni("休憩開始時音声ファイル", "SoundFile1", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            Dim SoundFile2 As String = GetIni("再開時音声ファイル", "SoundFile2", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

            ' An empty entry gets a default, either the user's Pictures folder or a file under the
            ' executable's folder. The default is also written back, so later reads of Config.ini
            ' see it.
            If Folder1 = "" Then
                Folder1 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures)
                PutIni("休憩開始画像フォルダ設定", "ImgFolder1", Folder1, (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            End If

            If Folder2 = "" Then
                Folder2 = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyPictures)
                PutIni("休憩終了画像フォルダ設定", "ImgFolder2", Folder2, (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            End If

            If WindowImg = "" Then
                WindowImg = My.Application.Info.DirectoryPath & "\テキストウィンドウ画像\デフォルトテキストウィンドウ画像.png"
                PutIni("テキストウィンドウ画像", "WindowImg", WindowImg, (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            End If

            If SoundFile1 = "" Then
                SoundFile1 = My.Application.Info.DirectoryPath & "\音声\デフォルト音声01.mp3"
                PutIni("休憩開始時音声ファイル", "SoundFile1", SoundFile1, (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            End If

            If SoundFile2 = "" Then
                SoundFile2 = My.Application.Info.DirectoryPath & "\音声\デフォルト音声02.mp3"
                PutIni("再開時音声ファイル", "SoundFile2", SoundFile2, (My.Application.Info.DirectoryPath & "\設定\Config.ini"))
            End If

            ' DefaultGazou, KanniLock and Screensaver get no default, so an empty value for any of
            ' them ends the program here.
            If DefaultGazou = "" Or Folder1 = "" Or Folder2 = "" Or _
                KanniLock = "" Or Screensaver = "" Then
                MsgBox("Config.iniを正常に読み込めませんでした。" & vbCrLf & _
                        "設定項目が削除されている、設定項目に不正な値が入力されている等の原因が考えられます。")
                MsgBox("Breakfirstを終了します。")
                Me.Close()
                Return

            Else

                ' Requests zero size at the origin, removes the border and keeps the form off the
                ' taskbar, leaving the tray icon as the way in.
                Me.SetDesktopLocation(0, 0)
                Me.Size = New System.Drawing.Size(0, 0)
                Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle

                Me.MaximizeBox = False
                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
                Me.ShowInTaskbar = False '' タスクバーに表示しない

                ' IntervalS is in seconds and Interval wants milliseconds: 1800 becomes 1,800,000
                ' ms, a 30-minute period. The timer refuses a value that rounds below 1 ms, which
                ' sends control to err.
                Timer1.Interval = Interval * 1000
                Timer1.Enabled = True

                Me.Goukei = 0

                SoundFileLabel1.Text = SoundFile1
                SoundFileLabel2.Text = SoundFile2
                KobetuSoundLabel.Text = ""

                ' Re-read from the file rather than from the locals, so the mute box reflects what
                ' Config.ini actually holds after the defaults were written.
                Dim ini1 As String = GetIni("休憩開始時音声ファイル", "SoundFile1", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

                Dim ini2 As String = GetIni("再開時音声ファイル", "SoundFile2", "", (My.Application.Info.DirectoryPath & "\設定\Config.ini"))

                If ini1 = "" Or ini2 = "" Then
                    MuteCheckBox.Checked = True
                End If

                VolLabel.Text = vol
                ' Adds the interval to the current time and turns the date-time into text by the
                ' current culture. It keeps the last 8 characters, which are the time-of-day part
                ' of that text.
                JikaiLabel.Text = Microsoft.VisualBasic.Strings.Right(Date.Now.AddSeconds(Interval), 8)
                IntervalLabel.Text = Interval

                ' The jpg and png lists are merged. With 3 jpg and 2 png files, ac1 is 3, ReDim
                ' Preserve grows imgs1 to 5 slots and CopyTo puts the png names at 3 and 4. Two
                ' empty lists give ReDim to -1, a zero-length array.
                Dim imgs1() As String = 画像ファイル一覧(Folder1, "*.jpg")
                Dim imgs01() As String = 画像ファイル一覧(Folder1, "*.png")

                Dim ac1 As Integer = imgs1.Length
                ReDim Preserve imgs1(ac1 + imgs01.Length - 1)
                imgs01.CopyTo(imgs1, ac1)

                Dim imgs2() As String = 画像ファイル一覧(Folder2, "*.jpg")
                Dim imgs02() As String = 画像ファイル一覧(Folder2, "*.png")

                Dim ac2 As Integer = imgs2.Length
                ReDim Preserve imgs2(ac2 + imgs02.Length - 1)
                imgs02.CopyTo(imgs2, ac2)

                ' The CountLabel text is converted to a number, incremented and stored back, so
                ' the labels must hold a number before the loop. The tray tooltip shows the
                ' running count while the grids fill.
                Dim img1 As String
                For Each img1 In imgs1
                    ImgURLDataGridView1.Rows.Add(System.IO.Path.GetFullPath(img1))
                    CountLabel1.Text = CountLabel1.Text + 1
                    NotifyIcon1.Text = "Breakfirst_" & "画像フォルダ(休憩開始)ファイル数カウント中:" & CountLabel1.Text & "個"
                Next

                Dim img2 As String
                For Each img2 In imgs2
                    ImgURLDataGridView2.Rows.Add(System.IO.Path.GetFullPath(img2))
                    CountLabel2.Text = CountLabel2.Text + 1
                    NotifyIcon1.Text = "Breakfirst_" & "画像フォルダ(作業再開)ファイル数カウント中:" & CountLabel2.Text & "個"
                Next

                ' The grids now hold the paths, so the lists are cleared and dropped. A collection
                ' is forced before the tooltip goes back to the program name.
                Folder1 = Nothing
                Folder2 = Nothing
                Array.Clear(imgs1, 0, imgs1.Length)
                imgs1 = Nothing
                Array.Clear(imgs01, 0, imgs01.Length)
                imgs01 = Nothing
                ac1 = Nothing
                Array.Clear(imgs2, 0, imgs2.Length)
                imgs2 = Nothing
                Array.Clear(imgs02, 0, imgs02.Length)
                imgs02 = Nothing
                ac2 = Nothing
                System.GC.Collect()
                NotifyIcon1.Text = "Breakfirst"
                Return

            End If

        Else

            ' Reached when Config.ini does not exist at all.
            MsgBox("Config.iniを読み込めませんでした。" & vbCrLf & _
                    "ファイルが削除されている、ファイル名が変更されている等の原因が考えられます。")
            MsgBox("Breakfirstを終了します。")
            Me.Close()
            Return

        End If

        Return
' Shared exit for any run-time error in Load; it shows the same message as the validation failure
' above.
err:
        MsgBox("Config.iniを正常に読み込めませんでした。" & vbCrLf & _
                            "設定項目が削除されている、設定項目に不正な値が入力されている等の原因が考えられます。")
        MsgBox("Breakfirstを終了します。")
        Me.Close()

    End Sub

    Private Sub 設定画面を開くToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 設定画面を開くToolStripMenuItem.Click
        ' Refuses while the break window is showing, with the message owned by that window;
        ' otherwise shows or reactivates the settings form.
        If TimerWindowForm.Visible = True Then
            MessageBox.Show(TimerWindowForm, "休憩ウィンドウ表示中は設定画面を開くことは出来ません。", "Breakfirst", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            SetteiForm.Show()
            SetteiForm.Activate()
        End If
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 終了ToolStripMenuItem.Click
        ' Mono does not add NotifyIcon1 to components; left to its finalizer, it hangs the exit.
        NotifyIcon1.Dispose()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' With the VB default instance, Dispose discards the current window and the next access
        ' builds a fresh one. Each tick therefore replaces any open break window with a new one.
        TimerWindowForm.Close()
        TimerWindowForm.Dispose()
        TimerWindowForm.Show()
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        ' Same rule as the settings menu item.
        If TimerWindowForm.Visible = True Then
            MessageBox.Show(TimerWindowForm, "休憩ウィンドウ表示中は設定画面を開くことは出来ません。", "Breakfirst", _
                MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            SetteiForm.Show()
            SetteiForm.Activate()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseMove(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseMove

        ' Touching TimerWindowForm creates its default instance if none exists. While its button
        ' reads 休憩中, the tooltip shows only the program name; otherwise it shows the next time
        ' computed at load.
        If TimerWindowForm.Button1.Text <> "休憩中" Then

            NotifyIcon1.Text = ("次回の表示時刻：  ") + JikaiLabel.Text
        Else

            NotifyIcon1.Text = "Breakfirst"

        End If
    End Sub

    Private Sub SoundPlayButton1_Click(sender As Object, e As EventArgs) Handles SoundPlayButton1.Click
        ' Chooses the file to preview. When either default sound label is empty, only a non-empty
        ' KobetuSoundLabel plays, and only if MuteCheckBox is clear. When both defaults exist, a
        ' set KobetuSoundLabel wins, else the start sound plays. VolLabel text is converted to the
        ' player's volume.
        If SoundFileLabel1.Text = "" Or SoundFileLabel2.Text = "" Then
            If KobetuSoundLabel.Text <> "" Then
                If MuteCheckBox.Checked = True Then
                Else
                    mediaPlayer.URL = KobetuSoundLabel.Text
                    mediaPlayer.settings.volume = VolLabel.Text
                    mediaPlayer.controls.play()
                End If
            End If
        Else
            If KobetuSoundLabel.Text = "" Then
                mediaPlayer.URL = SoundFileLabel1.Text
                mediaPlayer.settings.volume = VolLabel.Text
                mediaPlayer.controls.play()
            Else
                mediaPlayer.URL = KobetuSoundLabel.Text
                mediaPlayer.settings.volume = VolLabel.Text
                mediaPlayer.controls.play()
            End If
        End If
    End Sub

    Private Sub SoundPlayButton2_Click(sender As Object, e As EventArgs) Handles SoundPlayButton2.Click
        ' Same choice as SoundPlayButton1_Click, but the fallback is the resume sound in
        ' SoundFileLabel2.
        If SoundFileLabel1.Text = "" Or SoundFileLabel2.Text = "" Then
            If KobetuSoundLabel.Text <> "" Then
                If MuteCheckBox.Checked = True Then
                Else
                    mediaPlayer.URL = KobetuSoundLabel.Text
                    mediaPlayer.settings.volume = VolLabel.Text
                    mediaPlayer.controls.play()
                End If
            End If
        Else
            If KobetuSoundLabel.Text = "" Then
                mediaPlayer.URL = SoundFileLabel2.Text
                mediaPlayer.settings.volume = VolLabel.Text
                mediaPlayer.controls.play()
            Else
                mediaPlayer.URL = KobetuSoundLabel.Text
                mediaPlayer.settings.volume = VolLabel.Text
                mediaPlayer.controls.play()
            End If
        End If
    End Sub

    Private Sub SoundStopButton_Click(sender As Object, e As EventArgs) Handles SoundStopButton.Click
        ' Stopping also clears KobetuSoundLabel, so the next play button falls back to the default
        ' files.
        mediaPlayer.controls.stop()
        mediaPlayer.URL = Nothing
        KobetuSoundLabel.Text = ""
    End Sub

End Class
