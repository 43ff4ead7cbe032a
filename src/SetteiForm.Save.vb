' Asks on closing whether to save the settings dialog. On Yes it checks the typed numbers in turn
' and writes each value that passes to 設定\Config.ini under the application folder through PutIni.
' A failed check sets e.Cancel and returns, so the dialog stays open while entries already written
' stay in the file. After the checks it passes the timer interval, label suffix, mute and volume
' to Form1 and closes the test and timer-window forms. No writes nothing and Cancel only keeps the
' dialog open; after Yes or No, BigForm is closed, Form1.Timer1 is made to run and the dialog
' disposes itself.
Imports System.ComponentModel

Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so that Handles clauses in this partial class can bind to its events.
    ''' </summary>
    Friend WithEvents Button2 As Button

    Private Sub SetteiForm_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
        ' The default button is No, so pressing Enter discards the changes instead of saving them.
        Dim dr As DialogResult = MessageBox.Show("設定値を保存しますか？", "設定の保存", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If (dr = Windows.Forms.DialogResult.Yes) Then

            ' The test-layout question comes before any check, so answering Yes here has already
            ' clicked TestForm.InputButton1 even if a later check cancels the close.
            If TestForm.Visible Then
                Dim dr2 As DialogResult = MessageBox.Show("テスト画面の配置を保存しますか？", "テスト画面配置の保存", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
                If (dr2 = Windows.Forms.DialogResult.Yes) Then
                    ' Saving the layout is left to InputButton1's Click handler; PerformClick
                    ' raises that event as if the user had clicked.
                    TestForm.InputButton1.PerformClick()
                Else
                End If
            End If

            ' A coordinate may be negative. Every '-' is removed, the rest must pass 数字か, and one
            ' leading '-' is put back, so '--5' becomes '-5'. The value is only checked here; the
            ' four position fields are written to the ini further down, after the timer checks.
            If 0 <= WindowX.Text.IndexOf("-") Then
                WindowX.Text = WindowX.Text.Replace("-", "")
                If 数字か(WindowX.Text) = True Then
                    WindowX.Text = "-" + WindowX.Text
                Else
                    MsgBox("各設定値には整数を入力して下さい。1")
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf 数字か(WindowX.Text) = False Then
                MsgBox("各設定値には整数を入力して下さい。2")
                e.Cancel = True
                Exit Sub
            End If

            If 0 <= WindowY.Text.IndexOf("-") Then
                WindowY.Text = WindowY.Text.Replace("-", "")
                If 数字か(WindowY.Text) = True Then
                    WindowY.Text = "-" + WindowY.Text
                Else
                    MsgBox("各設定値には整数を入力して下さい。1")
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf 数字か(WindowY.Text) = False Then
                MsgBox("各設定値には整数を入力して下さい。2")
                e.Cancel = True
                Exit Sub
            End If

            ' The X and Y correction offsets follow the same sign-stripping rule as the
            ' coordinates.
            If 0 <= WindowXHosei.Text.IndexOf("-") Then
                WindowXHosei.Text = WindowXHosei.Text.Replace("-", "")
                If 数字か(WindowXHosei.Text) = True Then
                    WindowXHosei.Text = "-" + WindowXHosei.Text
                Else
                    MsgBox("各設定値には整数を入力して下さい。1")
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf 数字か(WindowXHosei.Text) = False Then
                MsgBox("各設定値には整数を入力して下さい。2")
                e.Cancel = True
                Exit Sub
            End If

            If 0 <= WindowYHosei.Text.IndexOf("-") Then
                WindowYHosei.Text = WindowYHosei.Text.Replace("-", "")
                If 数字か(WindowYHosei.Text) = True Then
                    WindowYHosei.Text = "-" + WindowYHosei.Text
                Else
                    MsgBox("各設定値には整数を入力して下さい。1")
                    e.Cancel = True
                    Exit Sub
                End If
            ElseIf 数字か(WindowYHosei.Text) = False Then
                MsgBox("各設定値には整数を入力して下さい。2")
                e.Cancel = True
                Exit Sub
            End If

            If 数字か(WindowW.Text) = True Then
                ' With Option Strict off the text is converted to a number for this comparison, so
                ' '1000' is compared numerically and passes. A width under 319 is replaced by 319
                ' and the dialog stays open, so the user sees the corrected value.
                If WindowW.Text < 319 Then
                    MsgBox("ウィンドウ幅は319より小さく設定出来ません。")
                    WindowW.Text = "319"
                    e.Cancel = True
                    Exit Sub
                Else
                    ' Width is written as soon as it passes, before the remaining fields are
                    ' checked.
                    PutIni("ウィンドウ幅", "W", WindowW.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            If 数字か(WindowH.Text) = True Then
                ' Height follows the same rule with a floor of 165.
                If WindowH.Text < 165 Then
                    MsgBox("ウィンドウ高さは165より小さく設定出来ません。")
                    WindowH.Text = "165"
                    e.Cancel = True
                    Exit Sub
                Else
                    PutIni("ウィンドウ高さ", "H", WindowH.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            ' Hours only need to be numeric; no range applies to them.
            If 数字か(TimerJikan.Text) = True Then
                PutIni("ウィンドウ表示タイマー_時", "IntervalH", TimerJikan.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            If 数字か(TimerFun.Text, DebugCheckBox.Checked) = True Then
                ' The debug checkbox skips the minimum interval check, so intervals under 5
                ' minutes can be saved. An interval of 0, which the timer cannot take, is still checked.
                If DebugCheckBox.Checked = False Or TimerJikan.Text = 0 And TimerFun.Text = 0 Then
                    ' Traced: debug off with 0 h 3 min resets minutes to 5 and cancels; debug off
                    ' with 1 h 2 min saves, because hours are not 0; debug on with 0 h 3 min skips
                    ' this block and saves 3; debug on with 0 h 0 min still lands here and is
                    ' reset to 5.
                    If (TimerJikan.Text = 0 And TimerFun.Text < 5) Then
                        MsgBox("タイマー設定は5分より短く設定出来ません。")
                        TimerFun.Text = "5"
                        e.Cancel = True
                        Exit Sub
                    Else
                        PutIni("ウィンドウ表示タイマー_分", "IntervalM", TimerFun.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    End If
                Else
                    ' Reached only with debug on and a non-zero total, so any minute value is
                    ' saved unchanged.
                    PutIni("ウィンドウ表示タイマー_分", "IntervalM", TimerFun.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            ' Char.IsNumber takes a Char, so the text is converted and only its first character is
            ' tested. The old value only gates this step and is then replaced.
            If Char.IsNumber(TimerByou.Text) = True Then
                ' Seconds are recomputed from hours and minutes rather than read from the box: 2 h
                ' 15 min gives 7200 + 900 = 8100. Form1.Timer1's interval is later taken from this
                ' value.
                TimerByou.Text = CDec(TimerJikan.Text * 3600) + CDec(TimerFun.Text * 60)
                PutIni("ウィンドウ表示タイマー_秒", "IntervalS", TimerByou.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            If 数字か(KyuukeiJikan.Text) = True Then
                PutIni("休憩タイマー_時", "TimerH", KyuukeiJikan.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            If 数字か(KyuukeiFun.Text, DebugCheckBox.Checked) = True Then
                ' Unlike the interval check, debug on skips the minimum entirely, so a break of 0
                ' h 0 min is saved.
                If DebugCheckBox.Checked = False Then
                    ' With debug off only a zero-hour break needs at least 1 minute; 0 h 0 min is
                    ' reset to 1 and the dialog stays open.
                    If (KyuukeiJikan.Text = 0 And KyuukeiFun.Text < 1) Then
                        MsgBox("休憩時間は1分より短く設定出来ません。")
                        KyuukeiFun.Text = "1"
                        e.Cancel = True
                        Exit Sub
                    Else
                        PutIni("休憩タイマー_分", "TimerM", KyuukeiFun.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                    End If
                Else
                    PutIni("休憩タイマー_分", "TimerM", KyuukeiFun.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            If Char.IsNumber(KyuukeiByou.Text) = True Then
                ' The break length in seconds is derived the same way, so 0 h 10 min is stored as
                ' 600.
                KyuukeiByou.Text = CDec(KyuukeiJikan.Text * 3600) + CDec(KyuukeiFun.Text * 60)
                PutIni("休憩タイマー_秒", "TimerS", KyuukeiByou.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                e.Cancel = True
                Exit Sub
            End If

            ' Coordinates and offsets are written only here, after every numeric check above has
            ' passed, so a failed size or timer check leaves their old ini values in place.
            PutIni("X座標", "X", WindowX.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("Y座標", "Y", WindowY.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("X補正", "XH", WindowXHosei.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("Y補正", "YH", WindowYHosei.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            Dim kanni As String = "ロックしない"
            ' Select Case True takes the first checked button in this order; if none is checked,
            ' the initial value is kept.
            Select Case True
                Case RadioButton1.Checked
                    kanni = "ロックしない"
                Case RadioButton2.Checked
                    kanni = "透明"
                Case RadioButton3.Checked
                    kanni = "半透明"
                Case RadioButton4.Checked
                    kanni = "不透明"
            End Select
            PutIni("簡易ロック", "KanniLock", kanni, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            Dim screen As String = "OFF"
            If CheckBox1.Checked = True Then
                screen = "ON"
            ElseIf CheckBox1.Checked = False Then
                screen = "OFF"
            End If
            PutIni("スクリーンセーバー", "Screensaver", screen, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            ' The stored codes are not in button order: the second button maps to OFF and the
            ' third to ON2.
            Dim k As String = "ON1"
            Select Case True
                Case TextWindowRadioButton1.Checked
                    k = "ON1"
                Case TextWindowRadioButton2.Checked
                    k = "OFF"
                Case TextWindowRadioButton3.Checked
                    k = "ON2"
            End Select
            PutIni("テキストウィンドウ", "TextWindow", k, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            ' If either label differs from the default marker, both label texts are written, so
            ' one key may hold a value while the other holds the marker; otherwise both keys get
            ' the marker.
            If TextWindowTopLabel.Text <> "デフォルト" Or TextWindowHeightLabel.Text <> "デフォルト" Then
                PutIni("テキストウィンドウ", "TextWindowTop", TextWindowTopLabel.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
                PutIni("テキストウィンドウ", "TextWindowHeight", TextWindowHeightLabel.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                PutIni("テキストウィンドウ", "TextWindowTop", "デフォルト", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                PutIni("テキストウィンドウ", "TextWindowHeight", "デフォルト", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            End If

            ' Each text position is written on its own: its label text if set, otherwise the
            ' default marker.
            If Text1TopLabel.Text <> "デフォルト" Then
                PutIni("テキストウィンドウ", "Text1Top", Text1TopLabel.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                PutIni("テキストウィンドウ", "Text1Top", "デフォルト", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            End If
            If Text2TopLabel.Text <> "デフォルト" Then
                PutIni("テキストウィンドウ", "Text2Top", Text2TopLabel.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Else
                PutIni("テキストウィンドウ", "Text2Top", "デフォルト", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            End If

            ' Break and default texts are written as typed, with no check, and may be empty.
            PutIni("休憩中テキスト", "BreakText1", BreakTextBox1.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("休憩中テキスト", "BreakText2", BreakTextBox2.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("デフォルトテキスト", "DefaultText1", TextBox1.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("デフォルトテキスト", "DefaultText2", TextBox2.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("デフォルトテキスト", "DefaultText3", TextBox3.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            PutIni("デフォルトテキスト", "DefaultText4", TextBox4.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            ' Seconds are scaled to milliseconds: 8100 s gives 8100000. Enabled is set true here,
            ' so the Start call near the end is skipped on this path.
            Form1.Timer1.Interval = TimerByou.Text * 1000
            Form1.Timer1.Enabled = True
            ' Removes any ' 頃' suffix before the next line adds one, so repeated closes leave
            ' exactly one: 'X 頃' becomes 'X' and then 'X 頃' again.
            Form1.JikaiLabel.Text = Form1.JikaiLabel.Text.Replace(" 頃", "")
            Form1.JikaiLabel.Text = Form1.JikaiLabel.Text.Replace(Form1.JikaiLabel.Text, Form1.JikaiLabel.Text + " 頃")

            Dim gazou As String = "OFF"
            If DefaultGazouCheckBox.Checked = True Then
                gazou = "ON"
            ElseIf DefaultGazouCheckBox.Checked = False Then
                gazou = "OFF"
            End If
            PutIni("デフォルト画像を使用", "DefaultGazou", gazou, My.Application.Info.DirectoryPath & "\設定\Config.ini")

            ' Muting clears both sound file entries in the ini and on Form1's labels; turning mute
            ' off only unchecks Form1's box and leaves the saved files as they were.
            If MuteCheckBox.Checked = True Then
                PutIni("休憩開始時音声ファイル", "SoundFile1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                PutIni("再開時音声ファイル", "SoundFile2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
                Form1.SoundFileLabel1.Text = ""
                Form1.SoundFileLabel2.Text = ""
                Form1.MuteCheckBox.Checked = True
            ElseIf MuteCheckBox.Checked = False Then
                Form1.MuteCheckBox.Checked = False
            End If

            ' An empty volume becomes 50 before the range check, so it is saved as 50.
            If VolTextBox.Text = "" Then
                VolTextBox.Text = "50"
            End If
            ' Volume must be a number from 0 to 100. Any other value is reset to 100 and the dialog
            ' stays open, after all earlier entries have been written.
            If Not 数字か(VolTextBox.Text) OrElse (VolTextBox.Text < 0 Or 100 < VolTextBox.Text) Then
                MsgBox("音量には0～100の数値を入力して下さい。")
                e.Cancel = True
                VolTextBox.Text = "100"
                Exit Sub
            End If
            PutIni("音量", "PlayerVolume", VolTextBox.Text, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Form1.VolLabel.Text = VolTextBox.Text

            ' Both helper forms are closed and disposed only once every check has passed; a cancel
            ' above leaves them open.
            TestForm.Close() : TestForm.Dispose()
            TimerWindowForm.Close() : TimerWindowForm.Dispose()

        ElseIf dr = Windows.Forms.DialogResult.No Then
            ' Discarding still fixes the suffix the same way, but writes nothing to the ini and
            ' closes only the test form, not the timer window.
            Form1.JikaiLabel.Text = Form1.JikaiLabel.Text.Replace(" 頃", "")
            Form1.JikaiLabel.Text = Form1.JikaiLabel.Text.Replace(Form1.JikaiLabel.Text, Form1.JikaiLabel.Text + " 頃")

            TestForm.Close() : TestForm.Dispose()

        ElseIf dr = Windows.Forms.DialogResult.Cancel Then
            ' Cancel keeps the dialog open and skips the BigForm, timer and dispose steps below.
            e.Cancel = True
            Exit Sub
        End If

        If BigForm.Visible = True Then
            BigForm.Close() : BigForm.Dispose()
        End If

        ' On the Yes path Timer1 was just enabled, so this only starts it after No, using the
        ' interval it already had.
        If Form1.Timer1.Enabled = False Then
            Form1.Timer1.Start()
        End If

        Dispose()
    End Sub

End Class
