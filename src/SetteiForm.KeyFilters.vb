' Keeps the settings form's numeric text boxes digit-only by cancelling any other keystroke in
' their KeyPress handlers and warning the user with a message box. KyuukeiFun skips that filter
' while DebugCheckBox is checked, and clicking DebugLabel is what checks it. Two buttons hand work
' elsewhere: one starts the screen saver, the other lets the user pick a picture and passes its
' path to TimerWindowForm.個別設定テキストを開く.
Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    Private Sub TimerByou_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TimerByou.KeyPress

        ' Only digits and backspace (ControlChars.Back) get through. Without the backspace test, wrong
        ' entries could not be deleted. Any other key is dropped and the user is warned about it.
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            ' Setting Handled to True keeps the character out of the box, and the modal message
            ' box stops typing until it is closed.
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If


    End Sub

    Private Sub KyuukeiJikan_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles KyuukeiJikan.KeyPress

        ' This is the same rule as TimerByou: a letter such as "a" is dropped with the warning,
        ' while "5" or backspace goes through unchanged.
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub KyuukeiFun_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles KyuukeiFun.KeyPress
        ' Once debug mode is on, this box alone stops filtering, so a non-digit typed here is
        ' accepted while every other box still rejects it.
        If DebugCheckBox.Checked Then Exit Sub

        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub KyuukeiByou_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles KyuukeiByou.KeyPress

        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Zougen01 to Zougen03 and VolTextBox repeat the filter in separate handlers with no shared
    ''' code, so a change to the rule must be made in each one.
    ''' </summary>
    Private Sub Zougen01_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Zougen01.KeyPress
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub Zougen02_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Zougen02.KeyPress
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub Zougen03_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Zougen03.KeyPress
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub VolTextBox_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles VolTextBox.KeyPress
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back) Then
            e.Handled = True
            MsgBox("整数を入力して下さい。")
        End If
    End Sub

    Private Sub DebugLabel_Click(sender As Object, e As System.EventArgs) Handles DebugLabel.Click
        ' This handler only sets the box and never clears it, so the KyuukeiFun filter stays off
        ' after this click.
        DebugCheckBox.Checked = True
        MsgBox("デバッグモードに変更しました。")
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        StartScreenSaver()
    End Sub

    ''' <summary>
    ''' Writes the per-picture settings template beside a picture the user picks, when it has none,
    ''' and opens it, as the break window's right-click menu does for the picture on screen.
    ''' </summary>
    Private Sub KobetsuButton_Click(sender As Object, e As System.EventArgs) Handles KobetsuButton.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "画像ファイル(*.jpg;*.png)|*.jpg;*.png"
        ofd.Title = "個別設定テキストを作成する画像を選択してください"
        ' RestoreDirectory puts the working directory back after the dialog closes, so browsing
        ' for a picture does not change where relative paths resolve.
        ofd.RestoreDirectory = True
        ' If the user cancels, nothing happens; only a confirmed choice passes its full path on.
        If ofd.ShowDialog() = DialogResult.OK Then
            TimerWindowForm.個別設定テキストを開く(ofd.FileName)
        End If
    End Sub
End Class
