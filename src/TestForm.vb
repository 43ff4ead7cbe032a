' Shows a movable preview window whose position, size, overlay image, label texts, fonts and
' colours come from controls on SetteiForm and from Config.ini in the application's 設定 folder.
' Load reads the break time and turns it into a time span, then picks the images and label texts
' from SetteiForm's check box and radio buttons. It nests the two text labels inside PictureBox2
' and PictureBox2 inside PictureBox1, and finally applies fonts and colours from the ini file.
' While the window is open it can be dragged or nudged with the arrow keys, and the InputButton
' handlers write its current geometry back into SetteiForm. Closing it runs Form1's stop button,
' sets Form1's next-time label and releases the images and the form.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Drawing.Drawing2D
Imports System.IO
Imports WMPLib

Public Class TestForm

#Region "API"

    ''' <summary>
    ''' Declare without a character-set modifier marshals strings as ANSI, which matches the A
    ''' alias; the return value is ignored by PutIni.
    ''' </summary>
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" Alias "WritePrivateProfileStringA" _
      (ByVal lpAppName As String, ByVal lpKeyName As String, _
       ByVal lpString As String, ByVal lpFileName As String) _
           As Integer

    ''' <summary>
    ''' The caller passes a space-filled buffer as lpReturnedString and its length as nSize; the
    ''' returned character count is ignored by GetIni.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "KERNEL32.DLL" Alias "GetPrivateProfileStringA" _
    (ByVal lpAppName As String, ByVal lpKeyName As String, _
     ByVal lpDefault As String, ByVal lpReturnedString As String, _
     ByVal nSize As Integer, ByVal lpFileName As String) _
         As Integer

#End Region

#Region "INIファイル 読み込み"

    ''' <summary>
    ''' Reads one ini value through a 255-character buffer and keeps the text before the first null
    ''' character: a stored value of 60 leaves "60" plus a null in the buffer, InStr gives 3, and
    ''' Left returns the 2 characters "60".
    ''' </summary>
    Function GetIni(ApName As String, KeyName As String, Defaults As String, Filename As String) As String
        Dim buffer As String
        buffer = Space(255)
        GetPrivateProfileString(ApName, KeyName, Defaults, buffer, Len(buffer), Filename)
        Return Strings.Left(buffer, InStr(buffer, vbNullChar) - 1)
    End Function

#End Region

#Region "INIファイル　書きこみ"

    Sub PutIni(ApName As String, KeyName As String, Param As String, Filename As String)
        WritePrivateProfileString(ApName, KeyName, Param, Filename)
    End Sub

#End Region

#Region "Load"

    ''' <summary>
    ''' Break length in whole seconds, set during Load from the TimerS key.
    ''' </summary>
    Public Byou As Integer
    ''' <summary>
    ''' On Error GoTo L0 covers the whole handler, so any runtime error, not only a missing image,
    ''' skips every later step.
    ''' </summary>
    Private Sub TestForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error GoTo L0
        Dim X As Integer
        Dim Y As Integer
        Dim W As Integer
        Dim H As Integer
        ' Text values convert implicitly to numbers, and the stored correction offsets are
        ' subtracted here and added back by InputButton1: WindowX 120 with WindowXHosei 8 places
        ' the form at 112, and saving from 112 writes 120 again.
        X = SetteiForm.WindowX.Text - SetteiForm.WindowXHosei.Text
        Y = SetteiForm.WindowY.Text - SetteiForm.WindowYHosei.Text
        W = SetteiForm.WindowW.Text
        H = SetteiForm.WindowH.Text

        '休憩時間を読み込み--
        Dim Byou2 As Double
        ' Read as Double and then assigned to the Integer Byou, which rounds half to even: 90.5
        ' becomes 90 and 91.5 becomes 92.
        Byou2 = GetIni("休憩タイマー_秒", "TimerS", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim GazouFile As String
        GazouFile = GetIni("テキストウィンドウ画像", "WindowImg", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")

        '秒を時分秒に変換する処理(休憩タイマー)
        Byou = Byou2
        ' Shows the seconds as hours, minutes and seconds: 3725 is displayed as 01:02:05.
        TimerLabel.Text = New TimeSpan(0, 0, Byou).ToString()
        '--

        Me.SetDesktopLocation(X, Y)
        ' Setting Size raises SizeChanged, so widths under 319 and heights under 165 are raised to
        ' those limits.
        Me.Size = New System.Drawing.Size(W, H)
        Me.MaximizeBox = False  '最大化ボタンの無効
        Me.MinimizeBox = False  '最小化ボタンの無効

        Button1.BackColor = Color.Black
        Button1.ForeColor = Color.White

        ReplayButton.BackColor = Color.Black
        ReplayButton.ForeColor = Color.White

        'テキストウィンドウ画像がある場合、反映
        If System.IO.File.Exists(GazouFile) Then
            画像を読み込む(PictureBox2, GazouFile)
        Else
            画像を読み込む(PictureBox2, My.Application.Info.DirectoryPath + "\テキストウィンドウ画像\デフォルトテキストウィンドウ画像.png")
        End If

        'デフォルト画像のみの場合、デフォルト画像を読み込み
        If SetteiForm.DefaultGazouCheckBox.Checked = True Then
            ' Select Case True runs the first Case whose expression is True. Radio buttons 1 and 3
            ' share the branch that shows PictureBox2 and fills the labels from test 1's or test
            ' 2's text boxes. If no radio button is checked, neither branch runs.
            Select Case True
                Case SetteiForm.TextWindowRadioButton1.Checked, SetteiForm.TextWindowRadioButton3.Checked
                    PictureBox2.Visible = True
                    '
                    If SetteiForm.TestRadioButton1.Checked Then
                        TextLabel1.Text = SetteiForm.TestTextBox1.Text
                        TextLabel2.Text = SetteiForm.TestTextBox2.Text
                    Else
                        If SetteiForm.TestRadioButton2.Checked Then
                            TextLabel1.Text = SetteiForm.TestTextBox3.Text
                            TextLabel2.Text = SetteiForm.TestTextBox4.Text
                        End If
                    End If
                    '
                Case SetteiForm.TextWindowRadioButton2.Checked
                    PictureBox2.Visible = False
            End Select

            画像を読み込む(PictureBox1, My.Application.Info.DirectoryPath + "\画像\デフォルト画像.jpg")

            'テスト１かテスト２か
            If SetteiForm.TestRadioButton1.Checked Then
                ' Runs the click handler of Form1's SoundPlayButton1 for test 1 or
                ' SoundPlayButton2 for test 2; this happens only in the default-image branch.
                Form1.SoundPlayButton1.PerformClick()
            Else
                If SetteiForm.TestRadioButton2.Checked Then
                    Form1.SoundPlayButton2.PerformClick()
                End If
            End If

        End If


        'デフォルト画像のみでない場合、モジュール内の処理に切り替えて画像を読み込み
        If SetteiForm.DefaultGazouCheckBox.Checked = False Then
            ' Uses the same selection as the default-image branch, but the picture comes from
            ' フォルダ内の画像をランダムに表示2 and no Form1 button is clicked.
            Select Case True
                Case SetteiForm.TextWindowRadioButton1.Checked, SetteiForm.TextWindowRadioButton3.Checked

                    PictureBox2.Visible = True

                    If SetteiForm.TestRadioButton1.Checked Then
                        TextLabel1.Text = SetteiForm.TestTextBox1.Text
                        TextLabel2.Text = SetteiForm.TestTextBox2.Text
                    Else
                        If SetteiForm.TestRadioButton2.Checked Then
                            TextLabel1.Text = SetteiForm.TestTextBox3.Text
                            TextLabel2.Text = SetteiForm.TestTextBox4.Text
                        End If
                    End If

                Case SetteiForm.TextWindowRadioButton2.Checked
                    PictureBox2.Visible = False

            End Select

            フォルダ内の画像をランダムに表示2()
        End If

        ' テストウィンドウの各要素　デフォルト以外なら設定を適用
        If Not SetteiForm.TextWindowTopLabel.Text = "デフォルト" Or Not SetteiForm.TextWindowHeightLabel.Text = "デフォルト" Then
            ' Top and Height are applied together when either label differs from デフォルト; both
            ' values are coordinates written by InputButton1 or InputButton2.
            PictureBox2.Top = SetteiForm.TextWindowTopLabel.Text
            PictureBox2.Height = SetteiForm.TextWindowHeightLabel.Text
        End If

        If Not SetteiForm.Text1TopLabel.Text = "デフォルト" Then
            TextLabel1.Top = SetteiForm.Text1TopLabel.Text
        End If

        If Not SetteiForm.Text2TopLabel.Text = "デフォルト" Then
            TextLabel2.Top = SetteiForm.Text2TopLabel.Text
        End If

        'テキスト1,テキスト2をテキストウィンドウ画像に重ねる処理
        PictureBox2.Controls.Add(TextLabel1)
        ' After Controls.Add the label's Top and Left are relative to PictureBox2, so
        ' PictureBox2's offset is subtracted to keep the label where it was: a label Top of 300
        ' with PictureBox2.Top 250 becomes 50. The labels are moved before PictureBox2 itself is
        ' nested, while its position is still form-relative.
        TextLabel1.Top = TextLabel1.Top - PictureBox2.Top
        TextLabel1.Left = TextLabel1.Left - PictureBox2.Left

        PictureBox2.Controls.Add(TextLabel2)
        TextLabel2.Top = TextLabel2.Top - PictureBox2.Top
        TextLabel2.Left = TextLabel2.Left - PictureBox2.Left

        ' Nests PictureBox2 inside PictureBox1 with the same subtraction, so from here
        ' PictureBox2.Top is measured from PictureBox1.
        PictureBox1.Controls.Add(PictureBox2)
        PictureBox2.Top = PictureBox2.Top - PictureBox1.Top
        PictureBox2.Left = PictureBox2.Left - PictureBox1.Left


        'テキストフォント反映--

        'テキストのフォント反映--
        Dim TextFont As String
        ' The font name, size and style come from the テキストフォント section; a size of zero or less
        ' makes the Font constructor throw, which lands in L0.
        TextFont = GetIni("テキストフォント", "TextFontName", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim MojiDai As Integer
        MojiDai = GetIni("テキストフォント", "TextFontSize", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim MojiStyle As Integer
        MojiStyle = GetIni("テキストフォント", "TextFontStyle", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")

        ' The style integer is cast to FontStyle flags: 3 gives Bold plus Italic, because Bold is
        ' 1 and Italic is 2.
        TextLabel1.Font = New System.Drawing.Font(TextFont, MojiDai, CType(MojiStyle, System.Drawing.FontStyle))
        TextLabel2.Font = New System.Drawing.Font(TextFont, MojiDai, CType(MojiStyle, System.Drawing.FontStyle))
        '--

        'テキストのフォントカラー反映--
        Dim TextFontColorR As String
        TextFontColorR = GetIni("テキストフォント", "TextFontColorR", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim TextFontColorG As String
        TextFontColorG = GetIni("テキストフォント", "TextFontColorG", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim TextFontColorB As String
        TextFontColorB = GetIni("テキストフォント", "TextFontColorB", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        ' Each channel must be from 0 to 255 or FromArgb throws; alpha is left at 255.
        TextLabel1.ForeColor = Color.FromArgb(TextFontColorR, TextFontColorG, TextFontColorB)
        TextLabel2.ForeColor = Color.FromArgb(TextFontColorR, TextFontColorG, TextFontColorB)
        '--

        'タイマーのフォント反映--
        Dim TimerFont As String
        ' Reads the same key names from the タイマーフォント section and applies them to both TimerLabel
        ' and GoukeiLabel.
        TimerFont = GetIni("タイマーフォント", "TextFontName", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim MojiDaiT As Integer
        MojiDaiT = GetIni("タイマーフォント", "TextFontSize", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim MojiStyleT As Integer
        MojiStyleT = GetIni("タイマーフォント", "TextFontStyle", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")

        TimerLabel.Font = New System.Drawing.Font(TimerFont, MojiDaiT, CType(MojiStyleT, System.Drawing.FontStyle))
        GoukeiLabel.Font = New System.Drawing.Font(TimerFont, MojiDaiT, CType(MojiStyleT, System.Drawing.FontStyle))
        '--

        'タイマーのフォントカラー反映--
        Dim TimerFontColorR As String
        TimerFontColorR = GetIni("タイマーフォント", "TextFontColorR", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim TimerFontColorG As String
        TimerFontColorG = GetIni("タイマーフォント", "TextFontColorG", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        Dim TimerFontColorB As String
        TimerFontColorB = GetIni("タイマーフォント", "TextFontColorB", "", My.Application.Info.DirectoryPath + "\設定\Config.ini")
        TimerLabel.ForeColor = Color.FromArgb(TimerFontColorR, TimerFontColorG, TimerFontColorB)
        GoukeiLabel.ForeColor = Color.FromArgb(TimerFontColorR, TimerFontColorG, TimerFontColorB)
        '--

        Exit Sub

' Control reaches this point on any runtime error in Load; controls whose settings came after the
' failing step keep their designer values.
L0:

        MsgBox("画像ファイルが見つかりません。" + vbCrLf + "登録したファイルが存在しない可能性があります。")

    End Sub

#End Region

#Region "Close"

    ''' <summary>
    ''' Restores SetteiForm's test button caption, runs Form1's SoundStopButton click handler, and
    ''' sets JikaiLabel to the current time plus IntervalLabel seconds, so an interval of 600 at
    ''' 10:00:00 shows 10:10:00 in the culture's date format.
    ''' </summary>
    Private Sub TestForm_Closing(sender As Object, e As EventArgs) Handles Me.Closing

        On Error GoTo L0
        SetteiForm.TestButton.Text = "テスト表示"
        Form1.SoundStopButton.PerformClick()

        Form1.JikaiLabel.Text = DateTime.Now.AddSeconds(Form1.IntervalLabel.Text)
        ' The images are disposed only when PictureBox1 has an ImageLocation.
        If Not PictureBox1.ImageLocation = "" Then

            ' Any failure while releasing the images jumps to L0, which only drops the references
            ' and disposes the form. The form is closing already: closing it again there would
            ' run this handler again.
            PictureBox1.Image.Dispose()
            PictureBox1.Image = Nothing 'GC回収される(ダブルバッファ用)
            PictureBox2.Image.Dispose()
            PictureBox2.Image = Nothing 'GC回収される(ダブルバッファ用)
        End If
        MyBase.Dispose() 'GC回収される(Paintでの描画用)
        GC.Collect() '強制GC 
        Exit Sub

L0:

        PictureBox1.Image = Nothing  'ダブルバッファだけ回収されない
        PictureBox2.Image = Nothing  'ダブルバッファだけ回収されない
        MyBase.Dispose() 'GC回収される
        GC.Collect() '強制GC 

    End Sub

#End Region

#Region "フォームのドラッグ処理"

    ''' <summary>
    ''' Records the press point in the client coordinates of whichever listed control raised the
    ''' event; MouseMove later reads it from the shared field mousePoint.
    ''' </summary>
    Private Sub TestForm_MouseDown(sender As Object, e1 As MouseEventArgs) Handles Me.MouseDown, PictureBox1.MouseDown, GoukeiLabel.MouseDown, TimerLabel.MouseDown, Button1.MouseDown, Label2.MouseDown, Label1.MouseDown, InputButton1.MouseDown

        '左クリックでドラッグ開始位置を記録
        If (e1.Button And MouseButtons.Left) = MouseButtons.Left Then
            mousePoint = New Point(e1.X, e1.Y)
        End If

    End Sub
    ''' <summary>
    ''' Moves the form by the cursor's distance from the press point: pressed at (10,10) and moved
    ''' to (15,12), the form shifts 5 right and 2 down, which puts the cursor back at (10,10) on the
    ''' control.
    ''' </summary>
    Private Sub TestForm_MouseMove(sender As Object, e1 As MouseEventArgs) Handles Me.MouseMove, PictureBox1.MouseMove, GoukeiLabel.MouseMove, TimerLabel.MouseMove, Button1.MouseMove, Label2.MouseMove, Label1.MouseMove, InputButton1.MouseMove

        '左ボタンが押された状態であることを確認
        If (e1.Button And MouseButtons.Left) = MouseButtons.Left Then
            'フォームの移動
            Me.Left = Me.Left + (e1.X - mousePoint.X)
            Me.Top = Me.Top + (e1.Y - mousePoint.Y)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the two drag handlers; it stays at (0,0) until the first left press.
    ''' </summary>
    Dim mousePoint As Point

#End Region

#Region "ウィンドウの大きさ・座標を設定画面に入力"

    ''' <summary>
    ''' Reverses Load's conversions: it adds the correction offsets back, stores the size, and turns
    ''' label positions back into outer coordinates by adding PictureBox2.Top, so 50 plus 250 is
    ''' written as 300.
    ''' </summary>
    Private Sub InputButton1_Click(sender As Object, e As EventArgs) Handles InputButton1.Click

        SetteiForm.WindowX.Text = Location.X + SetteiForm.WindowXHosei.Text
        SetteiForm.WindowY.Text = Location.Y + SetteiForm.WindowYHosei.Text
        SetteiForm.WindowW.Text = Size.Width
        SetteiForm.WindowH.Text = Size.Height

        '各要素の座標を入力
        SetteiForm.TextWindowTopLabel.Text = PictureBox2.Top
        SetteiForm.TextWindowHeightLabel.Text = PictureBox2.Height
        SetteiForm.Text1TopLabel.Text = TextLabel1.Top + PictureBox2.Top
        SetteiForm.Text2TopLabel.Text = TextLabel2.Top + PictureBox2.Top

    End Sub

    ''' <summary>
    ''' Writes only the text window's Top and Height, which InputButton1 also writes.
    ''' </summary>
    Private Sub InputButton2_Click(sender As Object, e As EventArgs) Handles InputButton2.Click
        'テキストウィンドウ座標を入力
        SetteiForm.TextWindowTopLabel.Text = PictureBox2.Top
        SetteiForm.TextWindowHeightLabel.Text = PictureBox2.Height

    End Sub

    ''' <summary>
    ''' Writes only TextLabel1's position, converted the same way as in InputButton1.
    ''' </summary>
    Private Sub InputButton3_Click(sender As Object, e As EventArgs) Handles InputButton3.Click

        'テキスト1を座標を入力
        SetteiForm.Text1TopLabel.Text = TextLabel1.Top + PictureBox2.Top
    End Sub

    Private Sub InputButton4_Click(sender As Object, e As EventArgs) Handles InputButton4.Click
        'テキスト2を座標を入力
        SetteiForm.Text2TopLabel.Text = TextLabel2.Top + PictureBox2.Top
    End Sub

#End Region

#Region "ウィンドウの大きさが変更になる時"

    ''' <summary>
    ''' Sets the minimum size to 319 by 165. Assigning Width or Height raises SizeChanged again, but
    ''' the new value passes the check, so the message is shown only once.
    ''' </summary>
    Private Sub TestForm_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        If Size.Width < 319 Then
            MsgBox("ウィンドウ幅は319以下に設定出来ません。")
            Width = 319
        End If

        If Size.Height < 165 Then
            MsgBox("ウィンドウ高さは165以下に設定出来ません。")
            Height = 165
        End If

    End Sub

#End Region

#Region "テストボタン色を変更する処理--"

    ''' <summary>
    ''' ForeColor is White whether the button is enabled or not, so the Paint handler draws white
    ''' text in both states.
    ''' </summary>
    Private Sub Button1_EnabledChanged(sender As Object, e As EventArgs) Handles Button1.EnabledChanged
        If sender.enabled = False Then
            Button1.ForeColor = Color.White
        Else
            Button1.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' The caption is drawn here, so Text is cleared and the button always shows 休憩開始, centred in
    ''' ClientRectangle in the button's ForeColor.
    ''' </summary>
    Private Sub Button1_Paint(sender As Object, e As PaintEventArgs) Handles Button1.Paint
        Dim myButton As Button = DirectCast(sender, Button)
        Dim myBrush As New SolidBrush(myButton.ForeColor)
        Dim format As New StringFormat()

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        Button1.Text = String.Empty

        ' ボタンに文字を描画します
        e.Graphics.DrawString("休憩開始", myButton.Font, myBrush, myButton.ClientRectangle, format)

        ' 後始末をします
        myBrush.Dispose()
        ' The brush and format are created on every paint and disposed after drawing.
        format.Dispose()
    End Sub

#End Region

#Region "リプレイボタンの色変更--"

    Private Sub ReplayButton_EnabledChanged(sender As Object, e As EventArgs) Handles ReplayButton.EnabledChanged
        If sender.enabled = False Then
            ReplayButton.ForeColor = Color.White
        Else
            ReplayButton.ForeColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Works like Button1_Paint, but the fixed caption is ♪.
    ''' </summary>
    Private Sub ReplayButton_Paint(sender As Object, e As PaintEventArgs) Handles ReplayButton.Paint
        Dim myButton As Button = DirectCast(sender, Button)
        Dim myBrush As New SolidBrush(myButton.ForeColor)
        Dim format As New StringFormat()

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center
        ReplayButton.Text = String.Empty

        ' ボタンに文字を描画します
        e.Graphics.DrawString("♪", myButton.Font, myBrush, myButton.ClientRectangle, format)

        ' 後始末をします
        myBrush.Dispose()
        format.Dispose()
    End Sub

#End Region

#Region "キー入力での位置移動"

    ''' <summary>
    ''' Each key release moves the form one pixel, so holding an arrow key moves it only once, when
    ''' the key is let go.
    ''' </summary>
    Private Sub TestForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles Me.KeyUp

        ' 方向キーで位置移動（1ピクセルずつ）
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                Top -= 1
            Case System.Windows.Forms.Keys.Down
                Top += 1
            Case System.Windows.Forms.Keys.Left
                Left -= 1
            Case System.Windows.Forms.Keys.Right
                Left += 1

        End Select

    End Sub

#End Region

End Class
