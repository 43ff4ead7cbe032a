' Settings-dialog handlers that change how other forms look and sound, saving most choices into
' Config.ini under the application folder through PutIni. The user picks the timer font and
' colour, a text-window image and two sound files. Several handlers write directly into the labels
' and picture boxes of TestForm, TimerWindowForm and Form1, so those forms are shared state that
' this dialog edits in place. The plus and minus buttons move TestForm's text window and its two
' text labels by a step typed into a textbox, clamping the result to the edges of PictureBox1 and
' PictureBox2. KeyPress handlers limit the numeric boxes to digits, plus a minus sign for the
' position and offset boxes. A Shared Main asks the desktop window to start the screen saver.
Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The font dialog opens on the timer label's current font and colour. On any result other than
    ''' Cancel, the font is applied to the timer and total labels on both TestForm and
    ''' TimerWindowForm, and then a colour dialog follows. The values saved afterwards are read back
    ''' from TestForm.TimerLabel, so the INI records what that label shows once both dialogs have
    ''' closed.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim fontDialog1 As New FontDialog

        'デフォルト指定(初期化)
        fontDialog1.Font = TestForm.TimerLabel.Font
        fontDialog1.Color = TestForm.TimerLabel.ForeColor

        'フォントが存在しないとき警告メッセージが出る
        fontDialog1.FontMustExist = True

        '横書きフォントのみ表示
        fontDialog1.AllowVerticalFonts = False

        'フォントダイアログを表示
        If (fontDialog1.ShowDialog() <> DialogResult.Cancel) Then
            'OKの場合
            TestForm.TimerLabel.Font = fontDialog1.Font
            TestForm.GoukeiLabel.Font = fontDialog1.Font
            TimerWindowForm.TimerLabel.Font = fontDialog1.Font
            TimerWindowForm.GoukeiLabel.Font = fontDialog1.Font

            ' The colour dialog runs only after the font was accepted. Cancelling it leaves the
            ' fore colour unchanged, but the save block below still runs and records the new font
            ' with the old colour.
            Dim colorDialog1 As New ColorDialog

            'デフォルト指定(初期化)
            colorDialog1.Color = Me.TextBox1.BackColor
            colorDialog1.AllowFullOpen = True
            colorDialog1.SolidColorOnly = False

            'デフォルトの色配列を定義
            colorDialog1.CustomColors = New Integer() {51, 102, 153, 204, _
             13056, 13107, 13158, 13209, 13260, _
             26112, 26163, 26214, 26265, 26316, _
             39168, 39219 _
            }

            If (colorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                'OKの場合
                TestForm.TimerLabel.ForeColor = colorDialog1.Color
                TestForm.GoukeiLabel.ForeColor = colorDialog1.Color
            End If

            'Configデータをセーブ
            Dim TextFontName As String = TestForm.TimerLabel.Font.Name
            Dim TextFontSize As String = TestForm.TimerLabel.Font.Size
            Dim TextFontStyle As String = TestForm.TimerLabel.Font.Style
            Dim TextFontBold As String = TestForm.TimerLabel.Font.Bold
            Dim TextFontItalic As String = TestForm.TimerLabel.Font.Italic
            Dim TextFontStrikeout As String = TestForm.TimerLabel.Font.Strikeout
            Dim TextFontUnderline As String = TestForm.TimerLabel.Font.Underline
            Dim TextFontColorR As String = TestForm.TimerLabel.ForeColor.R
            Dim TextFontColorG As String = TestForm.TimerLabel.ForeColor.G
            Dim TextFontColorB As String = TestForm.TimerLabel.ForeColor.B

            ' All ten keys go into the timer-font section of the same file, and the path is
            ' rebuilt from the executable's folder on every call.
            PutIni("タイマーフォント", "TextFontName", TextFontName, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontSize", TextFontSize, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontStyle", TextFontStyle, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontBold", TextFontBold, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontItalic", TextFontItalic, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontStrikeout", TextFontStrikeout, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontUnderline", TextFontUnderline, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontColorR", TextFontColorR, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontColorG", TextFontColorG, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("タイマーフォント", "TextFontColorB", TextFontColorB, My.Application.Info.DirectoryPath & "\設定\Config.ini")

        End If
    End Sub

    ''' <summary>
    ''' Writes fixed defaults for both the text-font and timer-font sections straight to the INI,
    ''' and no label is changed here. The text font gets size 12 in white (255, 255, 255). The timer
    ''' font gets size 18 in green (0, 255, 0). Both use Style "1" to match Bold "True".
    ''' </summary>
    Private Sub DefaultfontButton_Click(sender As Object, e As EventArgs) Handles DefaultfontButton.Click
        PutIni("テキストフォント", "TextFontName", "MS UI Gothic", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontSize", "12", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontStyle", "1", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontBold", "True", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontItalic", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontStrikeout", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontUnderline", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorR", "255", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorG", "255", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorB", "255", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontName", "MS UI Gothic", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontSize", "18", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontStyle", "1", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontBold", "True", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontItalic", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontStrikeout", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontUnderline", "False", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontColorR", "0", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontColorG", "255", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("タイマーフォント", "TextFontColorB", "0", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        MsgBox("フォント設定をデフォルト設定に戻しました。")

    End Sub

    ''' <summary>
    ''' Stores the full path of the chosen PNG under WindowImg. Cancelling exits before the write,
    ''' so the previous entry stays, and no form is updated by this handler.
    ''' </summary>
    Private Sub ImgButton3_Click(sender As Object, e As EventArgs) Handles ImgButton3.Click
        Dim ofd As New OpenFileDialog

        '初期表示するディレクトリを指定する
        ofd.InitialDirectory = My.Application.Info.DirectoryPath & "\テキストウィンドウ画像"

        'ファイルフィルタリング設定
        ofd.Filter = "PNGファイル(*.png)|*.png"
        ofd.FilterIndex = 1

        'ファイル選択ダイアログのタイトルの設定
        ofd.Title = "開くファイルを選択してください"

        'ダイアログを閉じる前にカレントディレクトリを復元する
        ofd.RestoreDirectory = True

        'ダイアログボックスを閉じる前にユーザーが存在しないファイル名を
        '指定した場合に警告メッセージを表示するか
        ofd.CheckFileExists = True

        'ダイアログボックスを閉じる前にユーザーが存在しないパスを
        '指定した場合に警告メッセージを表示するか
        ofd.CheckPathExists = True

        '[ダイアログボックス]を表示する
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        PutIni("テキストウィンドウ画像", "WindowImg", ofd.FileName, My.Application.Info.DirectoryPath & "\設定\Config.ini")

    End Sub

    ''' <summary>
    ''' Sends WM_SYSCOMMAND with SC_SCREENSAVE to the desktop window, using the declarations held on
    ''' TimerWindowForm, with an lParam of 0.
    ''' </summary>
    Private Shared Sub StartScreenSaver()
        TimerWindowForm.SendMessage(TimerWindowForm.GetDesktopWindow(), TimerWindowForm.WM_SYSCOMMAND, TimerWindowForm.SC_SCREENSAVE, 0)
    End Sub

    ''' <summary>
    ''' Any exception from the call is caught and shown as a message box rather than escaping Main.
    ''' </summary>
    Public Shared Sub Main()
        Try
            StartScreenSaver()
        Catch e As Exception
            MsgBox("Error: " & e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Carries minutes into hours. When the minute box reads exactly "60", the hour box goes up by
    ''' one and the minutes reset, so 2 h 60 min becomes 3 h 0 min. Text such as "61" or "060" does
    ''' not trigger the carry. Resetting the minutes to "0" raises TextChanged again, which falls
    ''' through because "0" is not "60".
    ''' </summary>
    Private Sub TimerFun_TextChanged(sender As Object, e As EventArgs) Handles TimerFun.TextChanged
        If TimerFun.Text = "60" Then
            ' An empty hour box is set to "0" first so that the late-bound addition below has a
            ' number to work with. Adding 1 converts the text numerically, so "2" becomes "3".
            If TimerJikan.Text = "" Then
                TimerJikan.Text = "0"
            End If
            TimerJikan.Text = TimerJikan.Text + 1
            TimerFun.Text = "0"

        End If
    End Sub

    ''' <summary>
    ''' Same carry for the break time: "60" in the break-minute box adds one to the break-hour box
    ''' and resets the minutes to "0".
    ''' </summary>
    Private Sub KyuukeiFun_TextChanged(sender As Object, e As EventArgs) Handles KyuukeiFun.TextChanged
        If KyuukeiFun.Text = "60" Then
            If KyuukeiJikan.Text = "" Then
                KyuukeiJikan.Text = "0"
            End If
            KyuukeiJikan.Text = KyuukeiJikan.Text + 1
            KyuukeiFun.Text = "0"

        End If
    End Sub

    ''' <summary>
    ''' Saves the break-start sound under SoundFile1 and shows the same path on Form1. Both steps
    ''' happen only when the dialog returns OK.
    ''' </summary>
    Private Sub KaisiOnseiButton_Click(sender As Object, e As EventArgs) Handles KaisiOnseiButton.Click
        Dim ofd As New OpenFileDialog

        'ファイルフィルタリング設定
        ofd.Filter = "音声ファイル(*.wav;*.mp3;*.flac;*.m4a;*.wma)|*.wav;*.mp3;*.flac;*.m4a;*.wma"
        ofd.FilterIndex = 1

        'ファイル選択ダイアログのタイトルの設定
        ofd.Title = "開くファイルを選択してください"

        'ダイアログを閉じる前にカレントディレクトリを復元する
        ofd.RestoreDirectory = True

        'ダイアログボックスを閉じる前にユーザーが存在しないファイル名を
        '指定した場合に警告メッセージを表示するか
        ofd.CheckFileExists = True

        'ダイアログボックスを閉じる前にユーザーが存在しないパスを
        '指定した場合に警告メッセージを表示するか
        ofd.CheckPathExists = True

        '[ダイアログボックス]を表示する
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        PutIni("休憩開始時音声ファイル", "SoundFile1", ofd.FileName, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Form1.SoundFileLabel1.Text = ofd.FileName

    End Sub

    ''' <summary>
    ''' Saves the resume sound under SoundFile2 and mirrors it to Form1's second label, again only
    ''' when the dialog returns OK.
    ''' </summary>
    Private Sub SaikaiOnseiButton_Click(sender As Object, e As EventArgs) Handles SaikaiOnseiButton.Click
        Dim ofd As New OpenFileDialog

        'ファイルフィルタリング設定
        ofd.Filter = "音声ファイル(*.wav;*.mp3;*.flac;*.m4a;*.wma)|*.wav;*.mp3;*.flac;*.m4a;*.wma"
        ofd.FilterIndex = 1

        'ファイル選択ダイアログのタイトルの設定
        ofd.Title = "開くファイルを選択してください"

        'ダイアログを閉じる前にカレントディレクトリを復元する
        ofd.RestoreDirectory = True

        'ダイアログボックスを閉じる前にユーザーが存在しないファイル名を
        '指定した場合に警告メッセージを表示するか
        ofd.CheckFileExists = True

        'ダイアログボックスを閉じる前にユーザーが存在しないパスを
        '指定した場合に警告メッセージを表示するか
        ofd.CheckPathExists = True

        '[ダイアログボックス]を表示する
        If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

        PutIni("再開時音声ファイル", "SoundFile2", ofd.FileName, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Form1.SoundFileLabel2.Text = ofd.FileName

    End Sub

    ''' <summary>
    ''' Checking the box disables both sound pickers, mirrors the state to Form1, and blanks both
    ''' INI entries and labels. Unchecking it restores the two default files from the 音声 folder
    ''' rather than the user's earlier picks, so any choice made before muting is not brought back.
    ''' </summary>
    Private Sub MuteCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles MuteCheckBox.CheckedChanged
        If MuteCheckBox.Checked = True Then
            KaisiOnseiButton.Enabled = False
            SaikaiOnseiButton.Enabled = False
            Form1.MuteCheckBox.Checked = True
            PutIni("休憩開始時音声ファイル", "SoundFile1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Form1.SoundFileLabel1.Text = ""
            PutIni("再開時音声ファイル", "SoundFile2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Form1.SoundFileLabel2.Text = ""
        ElseIf MuteCheckBox.Checked = False Then
            KaisiOnseiButton.Enabled = True
            SaikaiOnseiButton.Enabled = True
            Form1.MuteCheckBox.Checked = False
            PutIni("休憩開始時音声ファイル", "SoundFile1", My.Application.Info.DirectoryPath & "\音声\デフォルト音声01.mp3", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Form1.SoundFileLabel1.Text = My.Application.Info.DirectoryPath & "\音声\デフォルト音声01.mp3"
            PutIni("再開時音声ファイル", "SoundFile2", My.Application.Info.DirectoryPath & "\音声\デフォルト音声02.mp3", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Form1.SoundFileLabel2.Text = My.Application.Info.DirectoryPath & "\音声\デフォルト音声02.mp3"
        End If
    End Sub

    ''' <summary>
    ''' Grows the text window upward. Top drops by the step and Height rises by the same amount, so
    ''' the bottom edge stays put. With Top 300, Height 100 and a step of 20, the result is Top 280
    ''' and Height 120.
    ''' </summary>
    Private Sub PlusButton01_Click(sender As Object, e As EventArgs) Handles PlusButton01.Click
        If Zougen01.Text = "" Then
            Zougen01.Text = "0"
        End If
        If TestForm.PictureBox2.Top > 0 Then
            TestForm.PictureBox2.Top = TestForm.PictureBox2.Top - Zougen01.Text    '-に設定すると、処理が逆になりとても便利❤
            TestForm.PictureBox2.Height = TestForm.PictureBox2.Height + Zougen01.Text
            If TestForm.PictureBox2.Top < 0 Then
                MsgBox("これ以上テキストウィンドウを大きくすることは出来ません。")
                ' Height loses PictureBox1.Top minus the new Top. With PictureBox1 at Top 0 and an
                ' overshoot to Top -15, that removes 15 before Top is pinned to 0.
                TestForm.PictureBox2.Height = TestForm.PictureBox2.Height - (TestForm.PictureBox1.Top - TestForm.PictureBox2.Top)
                TestForm.PictureBox2.Top = 0
            End If
        Else
            ' Reached when Top is already 0 or above the form's top edge. The same height
            ' correction runs, and with both tops at 0 it changes nothing.
            MsgBox("これ以上テキストウィンドウを大きくすることは出来ません。")
            TestForm.PictureBox2.Height = TestForm.PictureBox2.Height - (TestForm.PictureBox1.Top - TestForm.PictureBox2.Top)
            TestForm.PictureBox2.Top = 0
        End If
    End Sub

    ''' <summary>
    ''' Shrinks the text window from the top. Top rises by the step and Height falls by the same
    ''' amount, with PictureBox1.Height as the lowest Top allowed.
    ''' </summary>
    Private Sub MinusButton01_Click(sender As Object, e As EventArgs) Handles MinusButton01.Click
        If Zougen01.Text = "" Then
            Zougen01.Text = "0"
        End If
        If TestForm.PictureBox2.Top < TestForm.PictureBox1.Height Then
            TestForm.PictureBox2.Top = TestForm.PictureBox2.Top + Zougen01.Text    '-に設定すると、処理が逆になりとても便利❤
            TestForm.PictureBox2.Height = TestForm.PictureBox2.Height - Zougen01.Text
            If TestForm.PictureBox2.Top > TestForm.PictureBox1.Height Then
                MsgBox("これ以上テキストウィンドウを小さくすることは出来ません。")
                ' Gives the overshoot back to the height, so the bottom edge stays put.
                TestForm.PictureBox2.Height = TestForm.PictureBox2.Height + (TestForm.PictureBox2.Top - TestForm.PictureBox1.Height)
                TestForm.PictureBox2.Top = TestForm.PictureBox1.Height
            End If
        Else
            MsgBox("これ以上テキストウィンドウを小さくすることは出来ません。")
            ' When Top has already reached PictureBox1.Height, only Top is pinned here and Height
            ' is left as it is.
            TestForm.PictureBox2.Top = TestForm.PictureBox1.Height
        End If
    End Sub

    ''' <summary>
    ''' Acts only while TestForm is shown. PerformClick runs the Click handlers synchronously, in
    ''' this order: TestForm's InputButton2 once, then TestButton twice in a row.
    ''' </summary>
    Private Sub DefaultSizeButton_Click(sender As Object, e As EventArgs) Handles DefaultSizeButton.Click
        If TestForm.Visible = True Then
            TextWindowTopLabel.Text = "デフォルト"
            TextWindowHeightLabel.Text = "デフォルト"
            TestForm.InputButton2.PerformClick()
            TestButton.PerformClick()
            TestButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Moves TextLabel1 up by the step, with 0 as the lowest Top allowed. A negative step moves the
    ''' label down instead, with no lower bound checked.
    ''' </summary>
    Private Sub PlusButton02_Click(sender As Object, e As EventArgs) Handles PlusButton02.Click
        If Zougen02.Text = "" Then
            Zougen02.Text = "0"
        End If
        If TestForm.TextLabel1.Top > 0 Then
            TestForm.TextLabel1.Top = TestForm.TextLabel1.Top - Zougen02.Text    '-に設定すると、処理が逆になりとても便利❤
            If TestForm.TextLabel1.Top < 0 Then
                MsgBox("これ以上テキストを上げることは出来ません。")
                TestForm.TextLabel1.Top = 0
            End If
        Else
            MsgBox("これ以上テキストを上げることは出来ません。。")
            TestForm.TextLabel1.Top = 0
        End If
    End Sub

    ''' <summary>
    ''' Moves TextLabel1 down so that its bottom stays within PictureBox2.Height. With a box height
    ''' of 200, a label height of 40, Top 150 and a step of 20, the label first lands at 170 with
    ''' its bottom at 210, which the clamp pulls back to 160.
    ''' </summary>
    Private Sub MinusButton02_Click(sender As Object, e As EventArgs) Handles MinusButton02.Click
        If Zougen02.Text = "" Then
            Zougen02.Text = "0"
        End If
        ' The test is strict, so a label whose bottom already equals the box height goes to the
        ' else branch and is re-pinned there.
        If TestForm.TextLabel1.Top + TestForm.TextLabel1.Height < TestForm.PictureBox2.Height Then
            TestForm.TextLabel1.Top = TestForm.TextLabel1.Top + Zougen02.Text    '-に設定すると、処理が逆になりとても便利❤
            If TestForm.TextLabel1.Top + TestForm.TextLabel1.Height > TestForm.PictureBox2.Height Then
                MsgBox("これ以上テキストを下げることは出来ません。")
                TestForm.TextLabel1.Top = TestForm.PictureBox2.Height - TestForm.TextLabel1.Height
            End If
        Else
            MsgBox("これ以上テキストを下げることは出来ません。")
            TestForm.TextLabel1.Top = TestForm.PictureBox2.Height - TestForm.TextLabel1.Height
        End If
    End Sub

    ''' <summary>
    ''' Same reset pattern for the first text line: InputButton3 runs, then TestButton runs twice.
    ''' </summary>
    Private Sub DefaultYButton01_Click(sender As Object, e As EventArgs) Handles DefaultYButton01.Click
        If TestForm.Visible = True Then
            Text1TopLabel.Text = "デフォルト"
            TestForm.InputButton3.PerformClick()
            TestButton.PerformClick()
            TestButton.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Same upward move as PlusButton02, applied to TextLabel2 with the step taken from Zougen03.
    ''' </summary>
    Private Sub PlusButton03_Click(sender As Object, e As EventArgs) Handles PlusButton03.Click
        If Zougen03.Text = "" Then
            Zougen03.Text = "0"
        End If
        If TestForm.TextLabel2.Top > 0 Then
            TestForm.TextLabel2.Top = TestForm.TextLabel2.Top - Zougen03.Text    '-に設定すると、処理が逆になりとても便利❤
            If TestForm.TextLabel2.Top < 0 Then
                MsgBox("これ以上テキストを上げることは出来ません。")
                TestForm.TextLabel2.Top = 0
            End If
        Else
            MsgBox("これ以上テキストを上げることは出来ません。。")
            TestForm.TextLabel2.Top = 0
        End If

    End Sub

    ''' <summary>
    ''' Same downward clamp as MinusButton02, applied to TextLabel2 against PictureBox2.Height.
    ''' </summary>
    Private Sub MinusButton03_Click(sender As Object, e As EventArgs) Handles MinusButton03.Click
        If Zougen03.Text = "" Then
            Zougen03.Text = "0"
        End If
        If TestForm.TextLabel2.Top + TestForm.TextLabel2.Height < TestForm.PictureBox2.Height Then
            TestForm.TextLabel2.Top = TestForm.TextLabel2.Top + Zougen03.Text    '-に設定すると、処理が逆になりとても便利❤
            If TestForm.TextLabel2.Top + TestForm.TextLabel2.Height > TestForm.PictureBox2.Height Then
                MsgBox("これ以上テキストを下げることは出来ません。")
                TestForm.TextLabel2.Top = TestForm.PictureBox2.Height - TestForm.TextLabel2.Height
            End If
        Else
            MsgBox("これ以上テキストを下げることは出来ません。")
            TestForm.TextLabel2.Top = TestForm.PictureBox2.Height - TestForm.TextLabel2.Height
        End If
    End Sub

    ''' <summary>
    ''' Same reset pattern for the second text line, this time through InputButton4.
    ''' </summary>
    Private Sub DefaultYButton02_Click(sender As Object, e As EventArgs) Handles DefaultYButton02.Click
        If TestForm.Visible = True Then
            Text2TopLabel.Text = "デフォルト"
            TestForm.InputButton4.PerformClick()
            TestButton.PerformClick()
            TestButton.PerformClick()
        End If
    End Sub

    Private Sub WindowX_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowX.KeyPress
        ' Digits, "-" and backspace (ControlChars.Back) pass. Handled = True drops any other key before it
        ' reaches the box.
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> "-" And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            ' The message box appears once for each rejected key.
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Same filter as WindowX, allowing digits, minus and backspace for the Y position.
    ''' </summary>
    Private Sub WindowY_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowY.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> "-" And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the X offset box, so a negative correction can be typed.
    ''' </summary>
    Private Sub WindowXHosei_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowXHosei.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> "-" And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Same filter for the Y offset box.
    ''' </summary>
    Private Sub WindowYHosei_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowYHosei.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> "-" And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Width accepts digits and backspace only, because no minus sign is let through here.
    ''' </summary>
    Private Sub WindowW_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowW.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Height uses the same digits-and-backspace filter as width.
    ''' </summary>
    Private Sub WindowH_KeyPress(sender As Object, e As KeyPressEventArgs) Handles WindowH.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Only digits and backspace are accepted for the hour box, which the minute carry also writes
    ''' to.
    ''' </summary>
    Private Sub TimerJikan_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TimerJikan.KeyPress
        If IsNumeric(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' While DebugCheckBox is checked, the filter is skipped and any key reaches the minute box.
    ''' </summary>
    Private Sub TimerFun_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TimerFun.KeyPress
        If DebugCheckBox.Checked Then
            Exit Sub
        End If

        If IsNumeric(e.KeyChar) = False And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub
End Class
