' Handles the settings dialog's preview and folder buttons. The test button checks every position,
' size and timer box, raises sizes and durations to their minimums, and recomputes the seconds
' totals. Only when every check passes does it toggle a preview window, and the button's caption
' then enables or disables the adjustment buttons. Reset and default buttons refill the boxes,
' either from Config.ini in the application's 設定 folder or from fixed values, and apply the
' position and size to the preview. Folder buttons save a chosen image folder to that ini and list
' its jpg and png files into a grid on Form1, and the font button restyles the preview and timer
' labels and saves the font and colour.
Partial Public Class SetteiForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the preview; its caption is also the on/off state that both handlers below read.
    ''' </summary>
    Friend WithEvents TestButton As System.Windows.Forms.Button
    ''' <summary>
    ''' Restores the boxes from Config.ini; it is enabled only while the preview is showing.
    ''' </summary>
    Friend WithEvents ResetButton1 As System.Windows.Forms.Button
    ''' <summary>
    ''' Centres the preview; it is enabled only while the preview is showing.
    ''' </summary>
    Friend WithEvents CenterButton As System.Windows.Forms.Button

    ''' <summary>
    ''' The first invalid value shows a message and leaves the handler, so the preview is toggled
    ''' only after every check passes. Values below the size and duration minimums are corrected in
    ''' place rather than rejected.
    ''' </summary>
    Private Sub TestButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TestButton.Click
        '各種Configエラーチェック処理
        If (0 <= WindowX.Text.IndexOf("-")) Then
            ' All hyphens are stripped so 数字か sees only the digits, then one leading hyphen is put
            ' back; for example, "-12" becomes "12" and then "-12" again.
            WindowX.Text = WindowX.Text.Replace("-", "")
            If (数字か(WindowX.Text)) Then
                WindowX.Text = "-" & WindowX.Text
            Else
                ' Message 1 marks a signed value whose digits failed the check; message 2 below
                ' marks an unsigned one.
                MsgBox("各設定値には整数を入力して下さい。1")
                Exit Sub
            End If
        Else
            If Not (数字か(WindowX.Text)) Then
                MsgBox("各設定値には整数を入力して下さい。2")
                Exit Sub
            End If
        End If

        ' The Y position uses the same sign handling as the X box.
        If (0 <= WindowY.Text.IndexOf("-")) Then
            WindowY.Text = WindowY.Text.Replace("-", "")
            If (数字か(WindowY.Text)) Then
                WindowY.Text = "-" & WindowY.Text
            Else
                MsgBox("各設定値には整数を入力して下さい。1")
                Exit Sub
            End If
        Else
            If Not (数字か(WindowY.Text)) Then
                MsgBox("各設定値には整数を入力して下さい。2")
                Exit Sub
            End If
        End If

        ' The two correction boxes accept negative values with the same handling.
        If (0 <= WindowXHosei.Text.IndexOf("-")) Then
            WindowXHosei.Text = WindowXHosei.Text.Replace("-", "")
            If (数字か(WindowXHosei.Text)) Then
                WindowXHosei.Text = "-" & WindowXHosei.Text
            Else
                MsgBox("各設定値には整数を入力して下さい。1")
                Exit Sub
            End If
        Else
            If Not (数字か(WindowXHosei.Text)) Then
                MsgBox("各設定値には整数を入力して下さい。2")
                Exit Sub
            End If
        End If

        If (0 <= WindowYHosei.Text.IndexOf("-")) Then
            WindowYHosei.Text = WindowYHosei.Text.Replace("-", "")
            If (数字か(WindowYHosei.Text)) Then
                WindowYHosei.Text = "-" & WindowYHosei.Text
            Else
                MsgBox("各設定値には整数を入力して下さい。1")
                Exit Sub
            End If
        Else
            If Not (数字か(WindowYHosei.Text)) Then
                MsgBox("各設定値には整数を入力して下さい。2")
                Exit Sub
            End If
        End If

        If (数字か(WindowW.Text)) Then
            ' A width below 319 is raised to 319 instead of aborting, so the checks go on; for
            ' example, 200 becomes 319.
            If (CDec(WindowW.Text) < 319) Then
                MsgBox("ウィンドウ幅は319より小さく設定出来ません。")
                WindowW.Text = "319"
            End If
        Else
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        End If

        If (数字か(WindowH.Text)) Then
            ' The height minimum of 165 is enforced the same way.
            If (CDec(WindowH.Text) < 165) Then
                MsgBox("ウィンドウ高さは165より小さく設定出来ません。")
                WindowH.Text = "165"
            End If
        Else
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        End If

        If Not (数字か(TimerJikan.Text)) Then
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        Else
            ' The minutes box is checked with the debug flag passed through to 数字か.
            If (数字か(TimerFun.Text, DebugCheckBox.Checked)) Then
                ' Outside debug mode, an interval of 0 hours and under 5 minutes is raised to 5
                ' minutes. So 0 h 3 min becomes 0 h 5 min, while 1 h 3 min is left alone because
                ' the hours are not zero.
                If (Not (DebugCheckBox.Checked) AndAlso (CDec(TimerJikan.Text) = CDec(0) And CDec(TimerFun.Text) < CDec(5))) Then
                    MsgBox("タイマー設定は5分より短く設定出来ません。")
                    TimerFun.Text = "5"
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                Exit Sub
            End If
        End If

        If (Char.IsNumber(TimerByou.Text)) Then
            ' The seconds box is overwritten with the total of hours and minutes; for example, 1 h
            ' 30 min gives 3600 + 1800 = 5400.
            TimerByou.Text = CDec(CDbl(TimerJikan.Text) * 3600) + CDec(CDbl(TimerFun.Text) * 60)
        Else
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        End If

        If Not (数字か(KyuukeiJikan.Text)) Then
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        Else
            If (数字か(KyuukeiFun.Text, DebugCheckBox.Checked)) Then
                ' The break length follows the same rule, with a 1-minute floor outside debug
                ' mode.
                If (Not (DebugCheckBox.Checked) AndAlso (CDec(KyuukeiJikan.Text) = CDec(0) And CDec(KyuukeiFun.Text) < CDec(1))) Then
                    MsgBox("休憩時間は1分より短く設定出来ません。")
                    KyuukeiFun.Text = "1"
                End If
            Else
                MsgBox("各設定値には整数を入力して下さい。")
                Exit Sub
            End If
        End If

        If (Char.IsNumber(KyuukeiByou.Text)) Then
            ' The break seconds are totalled the same way; for example, 0 h 5 min gives 300.
            KyuukeiByou.Text = CDec(CDbl(KyuukeiJikan.Text) * 3600) + CDec(CDbl(KyuukeiFun.Text) * 60)
        Else
            MsgBox("各設定値には整数を入力して下さい。")
            Exit Sub
        End If

        ' The caption is the only record of whether the preview is showing, so these two strings
        ' must match the ones tested in TestButton_TextChanged.
        If (TestButton.Text = "テスト表示") Then    'テスト参照ボタンテキストを判定(非テスト時)
            TestForm.Show()
            TestButton.Text = "テスト非表示"
        ElseIf (TestButton.Text = "テスト非表示") Then  'テスト画面参照ボタンテキストを判定(テスト時)
            ' When hiding, the preview is closed and disposed before the caption flips back.
            TestForm.Close()
            TestForm.Dispose()
            TestButton.Text = "テスト表示"
        End If
    End Sub

    Private Sub TestButton_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TestButton.TextChanged
        ' The caption reads "テスト表示" while the preview is hidden, so the adjustment buttons are
        ' disabled then; any other caption leaves their state unchanged.
        If (TestButton.Text = "テスト表示") Then
            ResetButton1.Enabled = False
            CenterButton.Enabled = False
            PlusButton01.Enabled = False
            PlusButton02.Enabled = False
            PlusButton03.Enabled = False
            MinusButton01.Enabled = False
            MinusButton02.Enabled = False
            MinusButton03.Enabled = False
            DefaultSizeButton.Enabled = False
            DefaultYButton01.Enabled = False
            DefaultYButton02.Enabled = False
        ElseIf (TestButton.Text = "テスト非表示") Then
            ' The caption "テスト非表示" means the preview is open, so the buttons that move or resize
            ' it become usable.
            ResetButton1.Enabled = True            '復元ボタン有効化
            CenterButton.Enabled = True           '中央へボタン有効化
            PlusButton01.Enabled = True
            PlusButton02.Enabled = True
            PlusButton03.Enabled = True
            MinusButton01.Enabled = True
            MinusButton02.Enabled = True
            MinusButton03.Enabled = True
            DefaultSizeButton.Enabled = True
            DefaultYButton01.Enabled = True
            DefaultYButton02.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads every box from Config.ini, then reapplies the saved position and size to the preview
    ''' window.
    ''' </summary>
    Private Sub ResetButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ResetButton1.Click 'リセットボタンの処理

        Dim window_x, window_y, window_w, window_h As Integer
        ' Each value is read with an empty default and converted with CInt or CDbl, so the ini
        ' must hold a number under every key.
        window_x = CInt(GetIni("X座標", "X", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        window_y = CInt(GetIni("Y座標", "Y", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        window_w = CInt(GetIni("ウィンドウ幅", "W", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        window_h = CInt(GetIni("ウィンドウ高さ", "H", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))

        Dim window_interval_h, window_interval_m, window_interval_s As Double
        ' Both timers are stored as hour, minute and second keys, which fill the Jikan, Fun and
        ' Byou boxes in that order.
        window_interval_h = CDbl(GetIni("ウィンドウ表示タイマー_時", "IntervalH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        window_interval_m = CDbl(GetIni("ウィンドウ表示タイマー_分", "IntervalM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        window_interval_s = CDbl(GetIni("ウィンドウ表示タイマー_秒", "IntervalS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))

        Dim timer_h, timer_m, timer_s As Double
        timer_h = CDbl(GetIni("休憩タイマー_時", "TimerH", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        timer_m = CDbl(GetIni("休憩タイマー_分", "TimerM", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))
        timer_s = CDbl(GetIni("休憩タイマー_秒", "TimerS", "", My.Application.Info.DirectoryPath & "\設定\Config.ini"))

        WindowX.Text = window_x
        WindowY.Text = window_y
        WindowW.Text = window_w
        WindowH.Text = window_h
        TimerJikan.Text = window_interval_h
        TimerFun.Text = window_interval_m
        TimerByou.Text = window_interval_s
        KyuukeiJikan.Text = timer_h
        KyuukeiFun.Text = timer_m
        KyuukeiByou.Text = timer_s

        'tstウィンドウへの処理
        TestForm.SetDesktopLocation(CInt(WindowX.Text), CInt(WindowY.Text))    '関数移行でtstウィンドウに適用
        ' The location set just above and this size are both taken from the boxes just filled, so
        ' the preview matches what is displayed.
        TestForm.Size = New Size(CInt(WindowW.Text), CInt(WindowH.Text))
    End Sub

    ''' <summary>
    ''' The fixed defaults are the origin position, the minimum 319 × 165 size, a 1-hour interval
    ''' (3600 s) and a 5-minute break (300 s), so each seconds box equals hours × 3600 + minutes ×
    ''' 60.
    ''' </summary>
    Private Sub DefaultButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefaultButton1.Click

        WindowX.Text = "0"
        WindowY.Text = "0"
        WindowW.Text = "319"
        WindowH.Text = "165"
        TimerJikan.Text = "1"
        TimerFun.Text = "0"
        TimerByou.Text = "3600"
        KyuukeiJikan.Text = "0"
        KyuukeiFun.Text = "5"
        KyuukeiByou.Text = "300"

        'tstウィンドウへの処理
        TestForm.SetDesktopLocation(CInt(WindowX.Text), CInt(WindowY.Text))    '関数移行でtstウィンドウに適用
        ' As with the reset button, the preview is moved and resized to these defaults at once.
        TestForm.Size = New Size(CInt(WindowW.Text), CInt(WindowH.Text))
    End Sub

    ''' <summary>
    ''' Centres the preview within the working area's width and height. CInt rounds halves to even,
    ''' so a 1920 × 1040 area and a 319 × 165 form give 1601 / 2 = 800.5 → 800 and 875 / 2 = 437.5 →
    ''' 438.
    ''' </summary>
    Private Sub CenterButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterButton.Click
        'テストウィンドウの横位置,縦位置
        TestForm.Location = New Point(CInt((SystemInformation.WorkingArea.Width - TestForm.Width) / 2), CInt((SystemInformation.WorkingArea.Height - TestForm.Height) / 2))
    End Sub

    ''' <summary>
    ''' Lets the user pick the break-start image folder, saves it, and rebuilds Form1's first image
    ''' grid from the folder's jpg and png files.
    ''' </summary>
    Private Sub ImgButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgButton1.Click

        ' The form stays disabled through the dialog and the file listing, and is re-enabled on
        ' both the OK and the cancel path.
        Me.Enabled = False      ' フォームのコントロールを無効にする
        '関数フォルダダイアログの表示
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = "フォルダを指定してください。"
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        ' The dialog starts at C:\Windows under the desktop root.
        fbd.SelectedPath = "C:\Windows"
        fbd.ShowNewFolderButton = True
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            ' The path is saved first and then read back from the ini, so the listing uses exactly
            ' the stored value.
            PutIni("休憩開始画像フォルダ設定", "ImgFolder1", fbd.SelectedPath, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Dim rd As String
            Dim fileListA() As String
            Dim fileListB() As String
            rd = GetIni("休憩開始画像フォルダ設定", "ImgFolder1", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            fileListA = 画像ファイル一覧(rd, "*.jpg")
            fileListB = 画像ファイル一覧(rd, "*.png")
            Dim sizeA As Integer = fileListA.Length
            ' Grows the jpg array to hold both lists and copies the png names after the jpg ones.
            ' For example, 3 jpg and 2 png give sizeA 3, a 5-element array, and png names at
            ' indexes 3 and 4; with no files at all the upper bound is -1 and the array is empty.
            ReDim Preserve fileListA(sizeA + fileListB.Length - 1)
            fileListB.CopyTo(fileListA, sizeA)
            ' The grid and counter are cleared so the new folder replaces the old list rather than
            ' adding to it.
            Form1.ImgURLDataGridView1.Rows.Clear()        '関数クリアデータグリッドビュー
            Form1.CountLabel1.Text = "0"
            For Each sf As String In fileListA
                Form1.ImgURLDataGridView1.Rows.Add(System.IO.Path.GetFullPath(sf))   '関数ファイル名をデータグリッドビューへ追加
                ' The label text is converted to a number, incremented and stored back, so it
                ' counts rows as they are added; the window title and tray text repeat the count
                ' as progress.
                Form1.CountLabel1.Text = Form1.CountLabel1.Text + 1
                Me.Text = "設定画面_画像フォルダ(休憩開始)ファイル数カウント中:" & Form1.CountLabel1.Text & "個"
                Form1.NotifyIcon1.Text = "Breakfirst_画像フォルダ(休憩開始)ファイル数カウント中:" & Form1.CountLabel1.Text & "個"
            Next
            ' The title is restored once every path has been added.
            Me.Text = "設定画面"

            Me.Enabled = True

            ' Once the grid has been filled, the lists are cleared and released and a collection
            ' is forced.
            Array.Clear(fileListA, 0, fileListA.Length)
            fileListA = Nothing
            Array.Clear(fileListB, 0, fileListB.Length)
            fileListB = Nothing
            sizeA = Nothing
            System.GC.Collect()
        Else
            Me.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Follows the same steps as ImgButton1_Click for the break-end (作業再開) folder, using key
    ''' ImgFolder2, grid 2 and CountLabel2.
    ''' </summary>
    Private Sub ImgButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImgButton2.Click

        Me.Enabled = False      ' フォームのコントロールを無効にする
        '関数フォルダダイアログの表示
        Dim fbd As New FolderBrowserDialog()
        fbd.Description = "フォルダを指定してください。"
        fbd.RootFolder = Environment.SpecialFolder.Desktop
        fbd.SelectedPath = "C:\Windows"
        fbd.ShowNewFolderButton = True
        If fbd.ShowDialog(Me) = DialogResult.OK Then
            PutIni("休憩終了画像フォルダ設定", "ImgFolder2", fbd.SelectedPath, My.Application.Info.DirectoryPath & "\設定\Config.ini")
            Dim rd As String
            Dim fileListA() As String
            Dim fileListB() As String
            rd = GetIni("休憩終了画像フォルダ設定", "ImgFolder2", "", My.Application.Info.DirectoryPath & "\設定\Config.ini")
            fileListA = 画像ファイル一覧(rd, "*.jpg")
            fileListB = 画像ファイル一覧(rd, "*.png")
            Dim sizeA As Integer = fileListA.Length
            ' Uses the same jpg-then-png merge as for the first folder.
            ReDim Preserve fileListA(sizeA + fileListB.Length - 1)
            fileListB.CopyTo(fileListA, sizeA)
            Form1.ImgURLDataGridView2.Rows.Clear()        '関数クリアデータグリッドビュー
            Form1.CountLabel2.Text = "0"
            For Each sf As String In fileListA
                Form1.ImgURLDataGridView2.Rows.Add(System.IO.Path.GetFullPath(sf))   '関数ファイル名をデータグリッドビューへ追加
                Form1.CountLabel2.Text = Form1.CountLabel2.Text + 1
                Me.Text = "設定画面_画像フォルダ(作業再開)ファイル数カウント中:" & Form1.CountLabel2.Text & "個"
                Form1.NotifyIcon1.Text = "Breakfirst_画像フォルダ(作業再開)ファイル数カウント中:" & Form1.CountLabel2.Text & "個"
            Next
            Me.Text = "設定画面"

            Me.Enabled = True

            Array.Clear(fileListA, 0, fileListA.Length)
            fileListA = Nothing
            Array.Clear(fileListB, 0, fileListB.Length)
            fileListB = Nothing
            sizeA = Nothing
            System.GC.Collect()
        Else
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Picks a font and then a colour for the preview's text labels, and writes the resulting font
    ''' and colour to Config.ini.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim fd As New FontDialog
        fd.Font = TestForm.TextLabel1.Font '初期選択フォント
        fd.Color = TestForm.TextLabel1.ForeColor '初期選択色
        fd.FontMustExist = True '存在しないフォントを表示しない
        fd.AllowVerticalFonts = False '縦書きフォントを表示しない
        ' Cancelling the font dialog leaves the handler before any label, colour or ini change.
        If (fd.ShowDialog.Equals(DialogResult.Cancel)) Then
            'キャンセルされた時の処理
            Return
        End If
        'ラベルのフォントを変える
        TestForm.TextLabel1.Font = fd.Font
        ' The font goes to both labels on the preview and on TimerWindowForm, but the colour below
        ' is applied only to the preview's labels.
        TestForm.TextLabel2.Font = fd.Font
        TimerWindowForm.TextLabel1.Font = fd.Font
        TimerWindowForm.TextLabel2.Font = fd.Font

        Dim cd As New ColorDialog()
        cd.Color = TextBox1.BackColor '初期選択色
        cd.AllowFullOpen = True '完全表示を許可
        cd.SolidColorOnly = False 'コンピュータで表示可能なすべての色を選択可能
        ' Sixteen preset custom colours are offered in the dialog.
        cd.CustomColors = New Integer() {&H33, &H66, &H99, &HCC, &H3300, &H3333, &H3366, &H3399, &H33CC, _
            &H6600, _
            &H6633, &H6666, &H6699, &H66CC, &H9900, &H9933}
        'ColorDialogボックスを表示する
        If (cd.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
            ' The colour changes only on OK; cancelling keeps the current colour, but the saves
            ' below still run.
            TestForm.TextLabel1.ForeColor = cd.Color
            TestForm.TextLabel2.ForeColor = cd.Color
        End If

        ' Every setting is read back from TestForm.TextLabel1, so the stored font is the one just
        ' chosen, and the stored colour is whatever that label now shows, split into R, G and B
        ' bytes.
        PutIni("テキストフォント", "TextFontName", TestForm.TextLabel1.Font.Name, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontSize", TestForm.TextLabel1.Font.Size, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontStyle", TestForm.TextLabel1.Font.Style, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontBold", TestForm.TextLabel1.Font.Bold, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontItalic", TestForm.TextLabel1.Font.Italic, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontStrikeout", TestForm.TextLabel1.Font.Strikeout, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontUnderline", TestForm.TextLabel1.Font.Underline, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorR", TestForm.TextLabel1.ForeColor.R, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorG", TestForm.TextLabel1.ForeColor.G, My.Application.Info.DirectoryPath & "\設定\Config.ini")
        PutIni("テキストフォント", "TextFontColorB", TestForm.TextLabel1.ForeColor.B, My.Application.Info.DirectoryPath & "\設定\Config.ini")

    End Sub

End Class
