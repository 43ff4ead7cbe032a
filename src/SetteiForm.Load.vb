' Loads the settings form by reading every value from Config.ini in the 設定 folder under the
' application directory and showing it in the form's controls. It first stops Form1.Timer1, then
' reads all keys through GetIni with "" as the third argument, converting the numeric ones with
' CInt or CDbl. It then fills text boxes and labels, and it picks radio buttons and check boxes
' from keyword values such as ON, OFF, ON1 and ON2. A value that matches no keyword leaves its
' control as the designer set it. Any runtime error sends control to a single message at L7.
Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Position and size boxes. Load writes the Integer-converted values into them, so a stored
    ''' "0100" is shown as "100".
    ''' </summary>
    Friend WithEvents WindowX As System.Windows.Forms.TextBox
    Friend WithEvents WindowY As System.Windows.Forms.TextBox
    Friend WithEvents WindowH As System.Windows.Forms.TextBox
    Friend WithEvents WindowW As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TimerJikan, TimerFun and TimerByou receive the IntervalH, IntervalM and IntervalS keys. The
    ''' Kyuukei boxes receive TimerH, TimerM and TimerS. Both sets go through CDbl, so a stored
    ''' "1.50" is shown as "1.5".
    ''' </summary>
    Friend WithEvents TimerJikan As System.Windows.Forms.TextBox
    Friend WithEvents TimerFun As System.Windows.Forms.TextBox
    Friend WithEvents KyuukeiJikan As System.Windows.Forms.TextBox
    Friend WithEvents KyuukeiFun As System.Windows.Forms.TextBox
    Friend WithEvents TimerByou As System.Windows.Forms.TextBox
    Friend WithEvents KyuukeiByou As System.Windows.Forms.TextBox
    ''' <summary>
    ''' TextBox1 to TextBox4 show DefaultText1 to DefaultText4 exactly as stored, with no
    ''' conversion.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' RadioButton1, RadioButton2, RadioButton3 and RadioButton4 are checked for the KanniLock
    ''' values ロックしない, 透明, 半透明 and 不透明 respectively.
    ''' </summary>
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' TextWindowRadioButton1 is checked for ON1 and TextWindowRadioButton2 for OFF.
    ''' </summary>
    Friend WithEvents TextWindowRadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents TextWindowRadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    ''' <summary>
    ''' CheckBox1 follows the Screensaver key and DefaultGazouCheckBox follows DefaultGazou. Each is
    ''' set to checked only for ON and cleared only for OFF.
    ''' </summary>
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents DefaultGazouCheckBox As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' BreakTextBox1 and BreakTextBox2 show BreakText1 and BreakText2 as stored.
    ''' </summary>
    Friend WithEvents BreakTextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents BreakTextBox1 As System.Windows.Forms.TextBox

    Private Sub SetteiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every numeric read runs before any control is filled, so an empty or non-numeric value
        ' that makes CInt or CDbl throw jumps to L7 with all controls still at their designer
        ' values. The timer has already been stopped by then.
        On Error GoTo L7

        ' The timer is stopped here and is not restarted anywhere in this method, so it stays
        ' stopped even when Load ends at L7.
        If Form1.Timer1.Enabled Then
            Form1.Timer1.Stop()
        End If
        ' The fixed border and disabled maximize keep the control layout at the size it was
        ' designed for (the designer's client size, scaled with the font like the controls).
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False

        Dim WindowXI As Integer
        ' Every read uses the same path built from the executable's folder. GetIni returns
        ' strings, so only the values wrapped in CInt or CDbl can fail at this stage.
        WindowXI = CInt(GetIni("X座標", "X", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowYI As Integer
        WindowYI = CInt(GetIni("Y座標", "Y", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowXHoseiI As Integer
        WindowXHoseiI = CInt(GetIni("X補正", "XH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowYHoseiI As Integer
        WindowYHoseiI = CInt(GetIni("Y補正", "YH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowWI As Integer
        WindowWI = CInt(GetIni("ウィンドウ幅", "W", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowHI As Integer
        WindowHI = CInt(GetIni("ウィンドウ高さ", "H", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowIntervalHI As Double
        WindowIntervalHI = CDbl(GetIni("ウィンドウ表示タイマー_時", "IntervalH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowIntervalMI As Double
        WindowIntervalMI = CDbl(GetIni("ウィンドウ表示タイマー_分", "IntervalM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim WindowIntervalSI As Double
        WindowIntervalSI = CDbl(GetIni("ウィンドウ表示タイマー_秒", "IntervalS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim TimerHI As Double
        TimerHI = CDbl(GetIni("休憩タイマー_時", "TimerH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim TimerMI As Double
        TimerMI = CDbl(GetIni("休憩タイマー_分", "TimerM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim TimerSI As Double
        TimerSI = CDbl(GetIni("休憩タイマー_秒", "TimerS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        Dim KanniLockI As String
        KanniLockI = GetIni("簡易ロック", "KanniLock", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim ScreensaverI As String
        ScreensaverI = GetIni("スクリーンセーバー", "Screensaver", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindowI As String
        TextWindowI = GetIni("テキストウィンドウ", "TextWindow", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindowTopI As String
        TextWindowTopI = GetIni("テキストウィンドウ", "TextWindowTop", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim TextWindowHeightI As String
        TextWindowHeightI = GetIni("テキストウィンドウ", "TextWindowHeight", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim Text1TopI As String
        Text1TopI = GetIni("テキストウィンドウ", "Text1Top", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim Text2TopI As String
        Text2TopI = GetIni("テキストウィンドウ", "Text2Top", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim BreakTextI As String
        BreakTextI = GetIni("休憩中テキスト", "BreakText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim BreakText2I As String
        BreakText2I = GetIni("休憩中テキスト", "BreakText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultTextI As String
        DefaultTextI = GetIni("デフォルトテキスト", "DefaultText1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultText2I As String
        DefaultText2I = GetIni("デフォルトテキスト", "DefaultText2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultText3I As String
        DefaultText3I = GetIni("デフォルトテキスト", "DefaultText3", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultText4I As String
        DefaultText4I = GetIni("デフォルトテキスト", "DefaultText4", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim DefaultGazouI As String
        DefaultGazouI = GetIni("デフォルト画像を使用", "DefaultGazou", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim SoundFile1I As String
        SoundFile1I = GetIni("休憩開始時音声ファイル", "SoundFile1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim SoundFile2I As String
        SoundFile2I = GetIni("再開時音声ファイル", "SoundFile2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
        Dim VolI As Integer
        ' CInt rounds halves to even, so a stored volume of 50.5 becomes 50 and 51.5 becomes 52.
        VolI = CInt(GetIni("音量", "PlayerVolume", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))

        WindowX.Text = CStr(WindowXI)
        WindowY.Text = CStr(WindowYI)
        WindowXHosei.Text = CStr(WindowXHoseiI)
        WindowYHosei.Text = CStr(WindowYHoseiI)
        WindowW.Text = CStr(WindowWI)
        WindowH.Text = CStr(WindowHI)
        TimerJikan.Text = CStr(WindowIntervalHI)
        TimerFun.Text = CStr(WindowIntervalMI)
        TimerByou.Text = CStr(WindowIntervalSI)
        KyuukeiJikan.Text = CStr(TimerHI)
        KyuukeiFun.Text = CStr(TimerMI)
        KyuukeiByou.Text = CStr(TimerSI)

        BreakTextBox1.Text = BreakTextI
        BreakTextBox2.Text = BreakText2I
        TextBox1.Text = DefaultTextI
        TextBox2.Text = DefaultText2I
        TextBox3.Text = DefaultText3I
        TextBox4.Text = DefaultText4I

        ' Case Else leaves whichever radio button the designer checked, so an unknown or empty
        ' KanniLock keeps the form's default choice.
        Select Case KanniLockI
            Case "ロックしない"
                RadioButton1.Checked = True
            Case "透明"
                RadioButton2.Checked = True
            Case "半透明"
                RadioButton3.Checked = True
            Case "不透明"
                RadioButton4.Checked = True
            Case Else

        End Select

        ' Any value other than ON or OFF, including an empty one, leaves CheckBox1 in its designer
        ' state.
        Select Case ScreensaverI
            Case "ON"
                CheckBox1.Checked = True
            Case "OFF"
                CheckBox1.Checked = False
        End Select

        Select Case DefaultGazouI
            Case "ON"
                DefaultGazouCheckBox.Checked = True
            Case "OFF"
                DefaultGazouCheckBox.Checked = False
        End Select

        ' ON2 checks a third radio button. As with KanniLock, any other value changes nothing.
        Select Case TextWindowI
            Case "ON1"
                TextWindowRadioButton1.Checked = True
            Case "OFF"
                TextWindowRadioButton2.Checked = True
            Case "ON2"
                TextWindowRadioButton3.Checked = True
            Case Else

        End Select

        ' If either key is デフォルト, both labels show デフォルト. So Top "120" with Height "デフォルト"
        ' displays デフォルト twice, and the numbers appear only when neither key is デフォルト.
        If TextWindowTopI = "デフォルト" Or TextWindowHeightI = "デフォルト" Then
            TextWindowTopLabel.Text = "デフォルト"
            TextWindowHeightLabel.Text = "デフォルト"
        Else
            TextWindowTopLabel.Text = TextWindowTopI
            TextWindowHeightLabel.Text = TextWindowHeightI
        End If

        ' These labels show the stored strings without conversion, so a non-numeric Text1Top or
        ' Text2Top cannot trigger L7.
        If Text1TopI = "デフォルト" Then
            Text1TopLabel.Text = "デフォルト"
        Else
            Text1TopLabel.Text = Text1TopI
        End If

        If Text2TopI = "デフォルト" Then
            Text2TopLabel.Text = "デフォルト"
        Else
            Text2TopLabel.Text = Text2TopI
        End If

        ' An empty path for either sound turns mute on, so an empty SoundFile2 checks mute even
        ' when SoundFile1 is set. This method never clears the box, so with both paths set it
        ' keeps its designer state.
        If SoundFile1I = "" Or SoundFile2I = "" Then
            MuteCheckBox.Checked = True
        End If

        VolTextBox.Text = CStr(VolI)

        ' Exit Sub keeps the successful path from falling through into the error message at L7.
        Exit Sub
L7:
        ' Load returns normally after the message, so the form still opens with whatever values
        ' the controls already held, and the timer remains stopped.
        MsgBox("Config.iniの設定値に不正な値が入力されている可能性があります。")
        Exit Sub
    End Sub

End Class
