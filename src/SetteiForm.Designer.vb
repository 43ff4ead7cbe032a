Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SetteiForm
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SetteiForm))
        Me.WindowX = New System.Windows.Forms.TextBox()
        Me.WindowY = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.WindowH = New System.Windows.Forms.TextBox()
        Me.WindowW = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.WindowYHosei = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.WindowXHosei = New System.Windows.Forms.TextBox()
        Me.CenterButton = New System.Windows.Forms.Button()
        Me.DefaultButton1 = New System.Windows.Forms.Button()
        Me.ResetButton1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TestButton = New System.Windows.Forms.Button()
        Me.TimerJikan = New System.Windows.Forms.TextBox()
        Me.TimerFun = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.KyuukeiJikan = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.KyuukeiFun = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TimerByou = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.KyuukeiByou = New System.Windows.Forms.TextBox()
        Me.ImgButton1 = New System.Windows.Forms.Button()
        Me.ImgButton2 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.DefaultfontButton = New System.Windows.Forms.Button()
        Me.ImgButton3 = New System.Windows.Forms.Button()
        Me.DefaultGazouCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.TextWindowRadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TextWindowRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextWindowRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.PlusButton02 = New System.Windows.Forms.Button()
        Me.MinusButton02 = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Zougen02 = New System.Windows.Forms.TextBox()
        Me.Text2TopLabel = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DefaultYButton01 = New System.Windows.Forms.Button()
        Me.DefaultYButton02 = New System.Windows.Forms.Button()
        Me.Text1TopLabel = New System.Windows.Forms.Label()
        Me.PlusButton03 = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.MinusButton03 = New System.Windows.Forms.Button()
        Me.Zougen03 = New System.Windows.Forms.TextBox()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextWindowTopLabel = New System.Windows.Forms.Label()
        Me.DefaultSizeButton = New System.Windows.Forms.Button()
        Me.TextWindowHeightLabel = New System.Windows.Forms.Label()
        Me.Zougen01 = New System.Windows.Forms.TextBox()
        Me.MinusButton01 = New System.Windows.Forms.Button()
        Me.PlusButton01 = New System.Windows.Forms.Button()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.BreakTextBox2 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.BreakTextBox1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TestRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TestRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TestTextBox4 = New System.Windows.Forms.TextBox()
        Me.TestTextBox3 = New System.Windows.Forms.TextBox()
        Me.TestTextBox2 = New System.Windows.Forms.TextBox()
        Me.TestTextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.VolTextBox = New System.Windows.Forms.TextBox()
        Me.MuteCheckBox = New System.Windows.Forms.CheckBox()
        Me.SaikaiOnseiButton = New System.Windows.Forms.Button()
        Me.KaisiOnseiButton = New System.Windows.Forms.Button()
        Me.DebugLabel = New System.Windows.Forms.Label()
        Me.DebugCheckBox = New System.Windows.Forms.CheckBox()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.KobetsuButton = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'WindowX
        '
        Me.WindowX.Location = New System.Drawing.Point(25, 18)
        Me.WindowX.Name = "WindowX"
        Me.WindowX.Size = New System.Drawing.Size(45, 19)
        Me.WindowX.TabIndex = 0
        Me.WindowX.Text = "0"
        '
        'WindowY
        '
        Me.WindowY.Location = New System.Drawing.Point(25, 43)
        Me.WindowY.Name = "WindowY"
        Me.WindowY.Size = New System.Drawing.Size(45, 19)
        Me.WindowY.TabIndex = 1
        Me.WindowY.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(12, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "X"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(12, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(169, 46)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 12)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "高さ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(177, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "幅"
        '
        'WindowH
        '
        Me.WindowH.Location = New System.Drawing.Point(200, 43)
        Me.WindowH.Name = "WindowH"
        Me.WindowH.Size = New System.Drawing.Size(45, 19)
        Me.WindowH.TabIndex = 5
        Me.WindowH.Text = "1"
        '
        'WindowW
        '
        Me.WindowW.Location = New System.Drawing.Point(200, 18)
        Me.WindowW.Name = "WindowW"
        Me.WindowW.Size = New System.Drawing.Size(45, 19)
        Me.WindowW.TabIndex = 4
        Me.WindowW.Text = "1"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.WindowYHosei)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.WindowXHosei)
        Me.GroupBox1.Controls.Add(Me.CenterButton)
        Me.GroupBox1.Controls.Add(Me.DefaultButton1)
        Me.GroupBox1.Controls.Add(Me.ResetButton1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.WindowX)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.WindowY)
        Me.GroupBox1.Controls.Add(Me.WindowH)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.WindowW)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 127)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ウィンドウ位置・大きさ設定"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(76, 46)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 12)
        Me.Label23.TabIndex = 23
        Me.Label23.Text = "Y補正"
        Me.ToolTip1.SetToolTip(Me.Label23, "テスト表示と実行時のウィンドウ位置が異なる場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "位置を補正して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※Y補正の方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面上半分側に" &
                        "配置するとき：Y補正をマイナスに補正します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面下半分側に配置するとき" &
                        " ：Y補正をプラスに補正します。")
        '
        'WindowYHosei
        '
        Me.WindowYHosei.Location = New System.Drawing.Point(118, 43)
        Me.WindowYHosei.Name = "WindowYHosei"
        Me.WindowYHosei.Size = New System.Drawing.Size(45, 19)
        Me.WindowYHosei.TabIndex = 22
        Me.WindowYHosei.Text = "0"
        Me.ToolTip1.SetToolTip(Me.WindowYHosei, "テスト表示と実行時のウィンドウ位置が異なる場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "位置を補正して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※Y補正の方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面上半分側に" &
                        "配置するとき：Y補正をマイナスに補正します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面下半分側に配置するとき" &
                        " ：Y補正をプラスに補正します。")
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(76, 21)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(36, 12)
        Me.Label22.TabIndex = 21
        Me.Label22.Text = "X補正"
        Me.ToolTip1.SetToolTip(Me.Label22, "テスト表示と実行時のウィンドウ位置が異なる場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "位置を補正して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※Y補正の方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面上半分側に" &
                        "配置するとき：Y補正をマイナスに補正します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面下半分側に配置するとき" &
                        " ：Y補正をプラスに補正します。")
        '
        'WindowXHosei
        '
        Me.WindowXHosei.Location = New System.Drawing.Point(118, 18)
        Me.WindowXHosei.Name = "WindowXHosei"
        Me.WindowXHosei.Size = New System.Drawing.Size(45, 19)
        Me.WindowXHosei.TabIndex = 20
        Me.WindowXHosei.Text = "0"
        Me.ToolTip1.SetToolTip(Me.WindowXHosei, "テスト表示と実行時のウィンドウ位置が異なる場合は、" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "位置を補正して下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "※Y補正の方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面上半分側に" &
                        "配置するとき：Y補正をマイナスに補正します。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "画面下半分側に配置するとき" &
                        " ：Y補正をプラスに補正します。")
        '
        'CenterButton
        '
        Me.CenterButton.Location = New System.Drawing.Point(120, 68)
        Me.CenterButton.Name = "CenterButton"
        Me.CenterButton.Size = New System.Drawing.Size(94, 23)
        Me.CenterButton.TabIndex = 19
        Me.CenterButton.Text = "画面中央に配置"
        Me.CenterButton.UseVisualStyleBackColor = True
        '
        'DefaultButton1
        '
        Me.DefaultButton1.Location = New System.Drawing.Point(6, 97)
        Me.DefaultButton1.Name = "DefaultButton1"
        Me.DefaultButton1.Size = New System.Drawing.Size(108, 23)
        Me.DefaultButton1.TabIndex = 18
        Me.DefaultButton1.Text = "デフォルト値"
        Me.DefaultButton1.UseVisualStyleBackColor = True
        '
        'ResetButton1
        '
        Me.ResetButton1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ResetButton1.Location = New System.Drawing.Point(6, 68)
        Me.ResetButton1.Name = "ResetButton1"
        Me.ResetButton1.Size = New System.Drawing.Size(108, 23)
        Me.ResetButton1.TabIndex = 17
        Me.ResetButton1.Text = "起動時の設定値"
        Me.ResetButton1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(179, 112)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 26
        Me.Button2.Text = "test"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'TestButton
        '
        Me.TestButton.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TestButton.Location = New System.Drawing.Point(163, 122)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(105, 30)
        Me.TestButton.TabIndex = 13
        Me.TestButton.Text = "テスト表示"
        Me.TestButton.UseVisualStyleBackColor = True
        '
        'TimerJikan
        '
        Me.TimerJikan.Location = New System.Drawing.Point(46, 22)
        Me.TimerJikan.Name = "TimerJikan"
        Me.TimerJikan.Size = New System.Drawing.Size(57, 19)
        Me.TimerJikan.TabIndex = 8
        Me.TimerJikan.Text = "0"
        '
        'TimerFun
        '
        Me.TimerFun.Location = New System.Drawing.Point(46, 47)
        Me.TimerFun.Name = "TimerFun"
        Me.TimerFun.Size = New System.Drawing.Size(57, 19)
        Me.TimerFun.TabIndex = 9
        Me.TimerFun.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 12)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "分"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(11, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 12)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "時間"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TimerJikan)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TimerFun)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 145)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(125, 81)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "表示間隔設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.KyuukeiJikan)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.KyuukeiFun)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(147, 145)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(125, 81)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "休憩時間設定"
        '
        'KyuukeiJikan
        '
        Me.KyuukeiJikan.Location = New System.Drawing.Point(46, 22)
        Me.KyuukeiJikan.Name = "KyuukeiJikan"
        Me.KyuukeiJikan.Size = New System.Drawing.Size(57, 19)
        Me.KyuukeiJikan.TabIndex = 8
        Me.KyuukeiJikan.Text = "0"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(23, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 12)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "分"
        '
        'KyuukeiFun
        '
        Me.KyuukeiFun.Location = New System.Drawing.Point(46, 47)
        Me.KyuukeiFun.Name = "KyuukeiFun"
        Me.KyuukeiFun.Size = New System.Drawing.Size(57, 19)
        Me.KyuukeiFun.TabIndex = 9
        Me.KyuukeiFun.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 12)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "時間"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(177, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(41, 12)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "秒変換"
        Me.Label9.Visible = False
        '
        'TimerByou
        '
        Me.TimerByou.Location = New System.Drawing.Point(224, 12)
        Me.TimerByou.Name = "TimerByou"
        Me.TimerByou.Size = New System.Drawing.Size(28, 19)
        Me.TimerByou.TabIndex = 12
        Me.TimerByou.Text = "0"
        Me.TimerByou.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(177, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 12)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = "秒変換"
        Me.Label10.Visible = False
        '
        'KyuukeiByou
        '
        Me.KyuukeiByou.Location = New System.Drawing.Point(224, 37)
        Me.KyuukeiByou.Name = "KyuukeiByou"
        Me.KyuukeiByou.Size = New System.Drawing.Size(28, 19)
        Me.KyuukeiByou.TabIndex = 14
        Me.KyuukeiByou.Text = "0"
        Me.KyuukeiByou.Visible = False
        '
        'ImgButton1
        '
        Me.ImgButton1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ImgButton1.Location = New System.Drawing.Point(6, 18)
        Me.ImgButton1.Name = "ImgButton1"
        Me.ImgButton1.Size = New System.Drawing.Size(117, 23)
        Me.ImgButton1.TabIndex = 16
        Me.ImgButton1.Text = "画像フォルダ(休憩開始)"
        Me.ToolTip1.SetToolTip(Me.ImgButton1, "画像ファイル数が多い場合はファイルの読み込みに時間が掛かりますので、読み込みが完了するまでしばらくお待ち下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル読み込みの進捗は設定画面のタイト" &
                        "ルバーに表示されます。")
        Me.ImgButton1.UseVisualStyleBackColor = True
        '
        'ImgButton2
        '
        Me.ImgButton2.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ImgButton2.Location = New System.Drawing.Point(6, 47)
        Me.ImgButton2.Name = "ImgButton2"
        Me.ImgButton2.Size = New System.Drawing.Size(117, 23)
        Me.ImgButton2.TabIndex = 17
        Me.ImgButton2.Text = "画像フォルダ(再開)"
        Me.ToolTip1.SetToolTip(Me.ImgButton2, "画像ファイル数が多い場合はファイルの読み込みに時間が掛かりますので、読み込みが完了するまでしばらくお待ち下さい。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ファイル読み込みの進捗は設定画面のタイト" &
                        "ルバーに表示されます。")
        Me.ImgButton2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(83, 12)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(171, 19)
        Me.TextBox1.TabIndex = 18
        Me.TextBox1.Text = "休憩時間になりました。"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(18, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 12)
        Me.Label11.TabIndex = 19
        Me.Label11.Text = "開始1行目"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.TextBox4)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.TextBox2)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 308)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(260, 123)
        Me.GroupBox4.TabIndex = 20
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "デフォルトテキスト編集"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(83, 87)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(171, 19)
        Me.TextBox4.TabIndex = 24
        Me.TextBox4.Text = "作業を再開して下さい。"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 90)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 12)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "再開2行目"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(83, 62)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(171, 19)
        Me.TextBox3.TabIndex = 22
        Me.TextBox3.Text = "休憩時間が終わりました。"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 65)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(59, 12)
        Me.Label14.TabIndex = 23
        Me.Label14.Text = "再開1行目"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(83, 37)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(171, 19)
        Me.TextBox2.TabIndex = 20
        Me.TextBox2.Text = "休憩開始ボタンを押して休憩して下さい。"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 12)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "開始2行目"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1.Location = New System.Drawing.Point(129, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(102, 23)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "テキストフォント変更"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button3.Location = New System.Drawing.Point(129, 47)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(102, 23)
        Me.Button3.TabIndex = 22
        Me.Button3.Text = "タイマーフォント変更"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.DefaultfontButton)
        Me.GroupBox5.Controls.Add(Me.Button2)
        Me.GroupBox5.Controls.Add(Me.ImgButton3)
        Me.GroupBox5.Controls.Add(Me.DefaultGazouCheckBox)
        Me.GroupBox5.Controls.Add(Me.ImgButton1)
        Me.GroupBox5.Controls.Add(Me.ImgButton2)
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Location = New System.Drawing.Point(278, 69)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(274, 141)
        Me.GroupBox5.TabIndex = 23
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "外観設定(※)"
        Me.ToolTip1.SetToolTip(Me.GroupBox5, "ダイアログボックスで選択した時点で設定に保存されます。")
        '
        'DefaultfontButton
        '
        Me.DefaultfontButton.Location = New System.Drawing.Point(129, 76)
        Me.DefaultfontButton.Name = "DefaultfontButton"
        Me.DefaultfontButton.Size = New System.Drawing.Size(102, 23)
        Me.DefaultfontButton.TabIndex = 28
        Me.DefaultfontButton.Text = "デフォルトフォント"
        Me.ToolTip1.SetToolTip(Me.DefaultfontButton, "デフォルトフォントに戻します。")
        Me.DefaultfontButton.UseVisualStyleBackColor = True
        '
        'ImgButton3
        '
        Me.ImgButton3.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ImgButton3.Location = New System.Drawing.Point(6, 76)
        Me.ImgButton3.Name = "ImgButton3"
        Me.ImgButton3.Size = New System.Drawing.Size(117, 23)
        Me.ImgButton3.TabIndex = 24
        Me.ImgButton3.Text = "テキストウィンドウ画像"
        Me.ImgButton3.UseVisualStyleBackColor = True
        '
        'DefaultGazouCheckBox
        '
        Me.DefaultGazouCheckBox.AutoSize = True
        Me.DefaultGazouCheckBox.Location = New System.Drawing.Point(6, 105)
        Me.DefaultGazouCheckBox.Name = "DefaultGazouCheckBox"
        Me.DefaultGazouCheckBox.Size = New System.Drawing.Size(125, 16)
        Me.DefaultGazouCheckBox.TabIndex = 23
        Me.DefaultGazouCheckBox.Text = "デフォルト画像を使用"
        Me.DefaultGazouCheckBox.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.CheckBox1)
        Me.GroupBox6.Controls.Add(Me.GroupBox7)
        Me.GroupBox6.Location = New System.Drawing.Point(278, 216)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(274, 111)
        Me.GroupBox6.TabIndex = 24
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "休憩中動作設定"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(6, 87)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(140, 16)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "スクリーンセーバーを使用"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RadioButton1)
        Me.GroupBox7.Controls.Add(Me.RadioButton4)
        Me.GroupBox7.Controls.Add(Me.RadioButton2)
        Me.GroupBox7.Controls.Add(Me.RadioButton3)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(262, 63)
        Me.GroupBox7.TabIndex = 4
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "簡易ロック"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(76, 16)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ロックしない"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(88, 40)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton4.TabIndex = 3
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "不透明"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(88, 18)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "透明"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(6, 40)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(59, 16)
        Me.RadioButton3.TabIndex = 2
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "半透明"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label9)
        Me.GroupBox8.Controls.Add(Me.TimerByou)
        Me.GroupBox8.Controls.Add(Me.TextWindowRadioButton3)
        Me.GroupBox8.Controls.Add(Me.TextWindowRadioButton2)
        Me.GroupBox8.Controls.Add(Me.KyuukeiByou)
        Me.GroupBox8.Controls.Add(Me.TextWindowRadioButton1)
        Me.GroupBox8.Controls.Add(Me.Label10)
        Me.GroupBox8.Location = New System.Drawing.Point(278, 333)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(274, 98)
        Me.GroupBox8.TabIndex = 6
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "テキストウィンドウ設定"
        '
        'TextWindowRadioButton3
        '
        Me.TextWindowRadioButton3.AutoSize = True
        Me.TextWindowRadioButton3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextWindowRadioButton3.Location = New System.Drawing.Point(6, 62)
        Me.TextWindowRadioButton3.Name = "TextWindowRadioButton3"
        Me.TextWindowRadioButton3.Size = New System.Drawing.Size(188, 16)
        Me.TextWindowRadioButton3.TabIndex = 7
        Me.TextWindowRadioButton3.TabStop = True
        Me.TextWindowRadioButton3.Text = "個別設定がある画像のみ表示する"
        Me.TextWindowRadioButton3.UseVisualStyleBackColor = True
        '
        'TextWindowRadioButton2
        '
        Me.TextWindowRadioButton2.AutoSize = True
        Me.TextWindowRadioButton2.Location = New System.Drawing.Point(6, 40)
        Me.TextWindowRadioButton2.Name = "TextWindowRadioButton2"
        Me.TextWindowRadioButton2.Size = New System.Drawing.Size(76, 16)
        Me.TextWindowRadioButton2.TabIndex = 6
        Me.TextWindowRadioButton2.TabStop = True
        Me.TextWindowRadioButton2.Text = "表示しない"
        Me.TextWindowRadioButton2.UseVisualStyleBackColor = True
        '
        'TextWindowRadioButton1
        '
        Me.TextWindowRadioButton1.AutoSize = True
        Me.TextWindowRadioButton1.Checked = True
        Me.TextWindowRadioButton1.Location = New System.Drawing.Point(6, 18)
        Me.TextWindowRadioButton1.Name = "TextWindowRadioButton1"
        Me.TextWindowRadioButton1.Size = New System.Drawing.Size(66, 16)
        Me.TextWindowRadioButton1.TabIndex = 5
        Me.TextWindowRadioButton1.TabStop = True
        Me.TextWindowRadioButton1.Text = "表示する"
        Me.TextWindowRadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.Label28)
        Me.GroupBox13.Controls.Add(Me.PlusButton02)
        Me.GroupBox13.Controls.Add(Me.MinusButton02)
        Me.GroupBox13.Controls.Add(Me.Label29)
        Me.GroupBox13.Controls.Add(Me.Zougen02)
        Me.GroupBox13.Controls.Add(Me.Text2TopLabel)
        Me.GroupBox13.Controls.Add(Me.Label26)
        Me.GroupBox13.Controls.Add(Me.DefaultYButton01)
        Me.GroupBox13.Controls.Add(Me.DefaultYButton02)
        Me.GroupBox13.Controls.Add(Me.Text1TopLabel)
        Me.GroupBox13.Controls.Add(Me.PlusButton03)
        Me.GroupBox13.Controls.Add(Me.Label31)
        Me.GroupBox13.Controls.Add(Me.MinusButton03)
        Me.GroupBox13.Controls.Add(Me.Zougen03)
        Me.GroupBox13.Location = New System.Drawing.Point(558, 91)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(274, 176)
        Me.GroupBox13.TabIndex = 50
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "テキスト位置"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 15)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 12)
        Me.Label28.TabIndex = 41
        Me.Label28.Text = "1行目"
        '
        'PlusButton02
        '
        Me.PlusButton02.Location = New System.Drawing.Point(50, 35)
        Me.PlusButton02.Name = "PlusButton02"
        Me.PlusButton02.Size = New System.Drawing.Size(66, 23)
        Me.PlusButton02.TabIndex = 34
        Me.PlusButton02.Text = "上げる"
        Me.PlusButton02.UseVisualStyleBackColor = True
        '
        'MinusButton02
        '
        Me.MinusButton02.Location = New System.Drawing.Point(50, 59)
        Me.MinusButton02.Name = "MinusButton02"
        Me.MinusButton02.Size = New System.Drawing.Size(66, 23)
        Me.MinusButton02.TabIndex = 36
        Me.MinusButton02.Text = "下げる"
        Me.MinusButton02.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 99)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(35, 12)
        Me.Label29.TabIndex = 48
        Me.Label29.Text = "2行目"
        '
        'Zougen02
        '
        Me.Zougen02.Location = New System.Drawing.Point(6, 50)
        Me.Zougen02.Name = "Zougen02"
        Me.Zougen02.Size = New System.Drawing.Size(38, 19)
        Me.Zougen02.TabIndex = 37
        Me.Zougen02.Text = "1"
        '
        'Text2TopLabel
        '
        Me.Text2TopLabel.AutoSize = True
        Me.Text2TopLabel.Location = New System.Drawing.Point(48, 99)
        Me.Text2TopLabel.Name = "Text2TopLabel"
        Me.Text2TopLabel.Size = New System.Drawing.Size(11, 12)
        Me.Text2TopLabel.TabIndex = 47
        Me.Text2TopLabel.Text = "0"
        Me.Text2TopLabel.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(6, 35)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(41, 12)
        Me.Label26.TabIndex = 38
        Me.Label26.Text = "増減値"
        '
        'DefaultYButton01
        '
        Me.DefaultYButton01.Location = New System.Drawing.Point(122, 46)
        Me.DefaultYButton01.Name = "DefaultYButton01"
        Me.DefaultYButton01.Size = New System.Drawing.Size(58, 23)
        Me.DefaultYButton01.TabIndex = 39
        Me.DefaultYButton01.Text = "デフォルト"
        Me.DefaultYButton01.UseVisualStyleBackColor = True
        '
        'DefaultYButton02
        '
        Me.DefaultYButton02.Location = New System.Drawing.Point(122, 133)
        Me.DefaultYButton02.Name = "DefaultYButton02"
        Me.DefaultYButton02.Size = New System.Drawing.Size(58, 23)
        Me.DefaultYButton02.TabIndex = 46
        Me.DefaultYButton02.Text = "デフォルト"
        Me.DefaultYButton02.UseVisualStyleBackColor = True
        '
        'Text1TopLabel
        '
        Me.Text1TopLabel.AutoSize = True
        Me.Text1TopLabel.Location = New System.Drawing.Point(48, 15)
        Me.Text1TopLabel.Name = "Text1TopLabel"
        Me.Text1TopLabel.Size = New System.Drawing.Size(11, 12)
        Me.Text1TopLabel.TabIndex = 40
        Me.Text1TopLabel.Text = "0"
        Me.Text1TopLabel.Visible = False
        '
        'PlusButton03
        '
        Me.PlusButton03.Location = New System.Drawing.Point(50, 117)
        Me.PlusButton03.Name = "PlusButton03"
        Me.PlusButton03.Size = New System.Drawing.Size(66, 23)
        Me.PlusButton03.TabIndex = 42
        Me.PlusButton03.Text = "上げる"
        Me.PlusButton03.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(6, 120)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 12)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "増減値"
        '
        'MinusButton03
        '
        Me.MinusButton03.Location = New System.Drawing.Point(50, 146)
        Me.MinusButton03.Name = "MinusButton03"
        Me.MinusButton03.Size = New System.Drawing.Size(66, 23)
        Me.MinusButton03.TabIndex = 43
        Me.MinusButton03.Text = "下げる"
        Me.MinusButton03.UseVisualStyleBackColor = True
        '
        'Zougen03
        '
        Me.Zougen03.Location = New System.Drawing.Point(8, 135)
        Me.Zougen03.Name = "Zougen03"
        Me.Zougen03.Size = New System.Drawing.Size(38, 19)
        Me.Zougen03.TabIndex = 44
        Me.Zougen03.Text = "1"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label25)
        Me.GroupBox12.Controls.Add(Me.TextWindowTopLabel)
        Me.GroupBox12.Controls.Add(Me.DefaultSizeButton)
        Me.GroupBox12.Controls.Add(Me.TextWindowHeightLabel)
        Me.GroupBox12.Controls.Add(Me.Zougen01)
        Me.GroupBox12.Controls.Add(Me.MinusButton01)
        Me.GroupBox12.Controls.Add(Me.PlusButton01)
        Me.GroupBox12.Location = New System.Drawing.Point(558, 12)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(274, 79)
        Me.GroupBox12.TabIndex = 49
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "テキストウィンドウサイズ"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(41, 12)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "増減値"
        '
        'TextWindowTopLabel
        '
        Me.TextWindowTopLabel.AutoSize = True
        Me.TextWindowTopLabel.Location = New System.Drawing.Point(132, 11)
        Me.TextWindowTopLabel.Name = "TextWindowTopLabel"
        Me.TextWindowTopLabel.Size = New System.Drawing.Size(11, 12)
        Me.TextWindowTopLabel.TabIndex = 9
        Me.TextWindowTopLabel.Text = "0"
        Me.TextWindowTopLabel.Visible = False
        '
        'DefaultSizeButton
        '
        Me.DefaultSizeButton.Location = New System.Drawing.Point(122, 38)
        Me.DefaultSizeButton.Name = "DefaultSizeButton"
        Me.DefaultSizeButton.Size = New System.Drawing.Size(58, 23)
        Me.DefaultSizeButton.TabIndex = 33
        Me.DefaultSizeButton.Text = "デフォルト"
        Me.DefaultSizeButton.UseVisualStyleBackColor = True
        '
        'TextWindowHeightLabel
        '
        Me.TextWindowHeightLabel.AutoSize = True
        Me.TextWindowHeightLabel.Location = New System.Drawing.Point(132, 25)
        Me.TextWindowHeightLabel.Name = "TextWindowHeightLabel"
        Me.TextWindowHeightLabel.Size = New System.Drawing.Size(11, 12)
        Me.TextWindowHeightLabel.TabIndex = 10
        Me.TextWindowHeightLabel.Text = "0"
        Me.TextWindowHeightLabel.Visible = False
        '
        'Zougen01
        '
        Me.Zougen01.Location = New System.Drawing.Point(6, 38)
        Me.Zougen01.Name = "Zougen01"
        Me.Zougen01.Size = New System.Drawing.Size(38, 19)
        Me.Zougen01.TabIndex = 31
        Me.Zougen01.Text = "1"
        '
        'MinusButton01
        '
        Me.MinusButton01.Location = New System.Drawing.Point(50, 50)
        Me.MinusButton01.Name = "MinusButton01"
        Me.MinusButton01.Size = New System.Drawing.Size(66, 23)
        Me.MinusButton01.TabIndex = 30
        Me.MinusButton01.Text = "小さくする"
        Me.MinusButton01.UseVisualStyleBackColor = True
        '
        'PlusButton01
        '
        Me.PlusButton01.Location = New System.Drawing.Point(50, 25)
        Me.PlusButton01.Name = "PlusButton01"
        Me.PlusButton01.Size = New System.Drawing.Size(66, 23)
        Me.PlusButton01.TabIndex = 28
        Me.PlusButton01.Text = "大きくする"
        Me.PlusButton01.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.BreakTextBox2)
        Me.GroupBox9.Controls.Add(Me.Label17)
        Me.GroupBox9.Controls.Add(Me.BreakTextBox1)
        Me.GroupBox9.Controls.Add(Me.Label18)
        Me.GroupBox9.Location = New System.Drawing.Point(12, 232)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(260, 70)
        Me.GroupBox9.TabIndex = 25
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "休憩中テキスト編集"
        '
        'BreakTextBox2
        '
        Me.BreakTextBox2.Location = New System.Drawing.Point(83, 37)
        Me.BreakTextBox2.Name = "BreakTextBox2"
        Me.BreakTextBox2.Size = New System.Drawing.Size(171, 19)
        Me.BreakTextBox2.TabIndex = 20
        Me.BreakTextBox2.Text = "休憩中..."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(71, 12)
        Me.Label17.TabIndex = 21
        Me.Label17.Text = "2行目テキスト"
        '
        'BreakTextBox1
        '
        Me.BreakTextBox1.Location = New System.Drawing.Point(83, 12)
        Me.BreakTextBox1.Name = "BreakTextBox1"
        Me.BreakTextBox1.Size = New System.Drawing.Size(171, 19)
        Me.BreakTextBox1.TabIndex = 18
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 15)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 12)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "1行目テキスト"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Label15)
        Me.GroupBox10.Controls.Add(Me.Label16)
        Me.GroupBox10.Controls.Add(Me.TestRadioButton1)
        Me.GroupBox10.Controls.Add(Me.Label19)
        Me.GroupBox10.Controls.Add(Me.TestRadioButton2)
        Me.GroupBox10.Controls.Add(Me.Label20)
        Me.GroupBox10.Controls.Add(Me.TestTextBox4)
        Me.GroupBox10.Controls.Add(Me.TestButton)
        Me.GroupBox10.Controls.Add(Me.TestTextBox3)
        Me.GroupBox10.Controls.Add(Me.TestTextBox2)
        Me.GroupBox10.Controls.Add(Me.TestTextBox1)
        Me.GroupBox10.Location = New System.Drawing.Point(558, 273)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(274, 158)
        Me.GroupBox10.TabIndex = 26
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "テスト表示"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 90)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 12)
        Me.Label15.TabIndex = 29
        Me.Label15.Text = "再開2行目"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 65)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(59, 12)
        Me.Label16.TabIndex = 28
        Me.Label16.Text = "再開1行目"
        '
        'TestRadioButton1
        '
        Me.TestRadioButton1.AutoSize = True
        Me.TestRadioButton1.BackColor = System.Drawing.SystemColors.Control
        Me.TestRadioButton1.Checked = True
        Me.TestRadioButton1.ForeColor = System.Drawing.Color.Black
        Me.TestRadioButton1.Location = New System.Drawing.Point(6, 112)
        Me.TestRadioButton1.Name = "TestRadioButton1"
        Me.TestRadioButton1.Size = New System.Drawing.Size(119, 16)
        Me.TestRadioButton1.TabIndex = 31
        Me.TestRadioButton1.TabStop = True
        Me.TestRadioButton1.Text = "休憩開始時テキスト"
        Me.TestRadioButton1.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(59, 12)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "開始2行目"
        '
        'TestRadioButton2
        '
        Me.TestRadioButton2.AutoSize = True
        Me.TestRadioButton2.BackColor = System.Drawing.SystemColors.Control
        Me.TestRadioButton2.ForeColor = System.Drawing.Color.Black
        Me.TestRadioButton2.Location = New System.Drawing.Point(6, 134)
        Me.TestRadioButton2.Name = "TestRadioButton2"
        Me.TestRadioButton2.Size = New System.Drawing.Size(119, 16)
        Me.TestRadioButton2.TabIndex = 32
        Me.TestRadioButton2.Text = "作業再開時テキスト"
        Me.TestRadioButton2.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(18, 15)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 12)
        Me.Label20.TabIndex = 26
        Me.Label20.Text = "開始1行目"
        '
        'TestTextBox4
        '
        Me.TestTextBox4.Location = New System.Drawing.Point(83, 87)
        Me.TestTextBox4.Name = "TestTextBox4"
        Me.TestTextBox4.Size = New System.Drawing.Size(185, 19)
        Me.TestTextBox4.TabIndex = 24
        Me.TestTextBox4.Text = "作業を再開して下さい。"
        '
        'TestTextBox3
        '
        Me.TestTextBox3.Location = New System.Drawing.Point(83, 62)
        Me.TestTextBox3.Name = "TestTextBox3"
        Me.TestTextBox3.Size = New System.Drawing.Size(185, 19)
        Me.TestTextBox3.TabIndex = 22
        Me.TestTextBox3.Text = "休憩時間が終わりました。"
        '
        'TestTextBox2
        '
        Me.TestTextBox2.Location = New System.Drawing.Point(83, 37)
        Me.TestTextBox2.Name = "TestTextBox2"
        Me.TestTextBox2.Size = New System.Drawing.Size(185, 19)
        Me.TestTextBox2.TabIndex = 20
        Me.TestTextBox2.Text = "休憩開始ボタンを押して休憩して下さい。"
        '
        'TestTextBox1
        '
        Me.TestTextBox1.Location = New System.Drawing.Point(83, 12)
        Me.TestTextBox1.Name = "TestTextBox1"
        Me.TestTextBox1.Size = New System.Drawing.Size(185, 19)
        Me.TestTextBox1.TabIndex = 18
        Me.TestTextBox1.Text = "休憩時間になりました。"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 250
        Me.ToolTip1.AutoPopDelay = 30000
        Me.ToolTip1.InitialDelay = 50
        Me.ToolTip1.ReshowDelay = 50
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.Label21)
        Me.GroupBox11.Controls.Add(Me.VolTextBox)
        Me.GroupBox11.Controls.Add(Me.MuteCheckBox)
        Me.GroupBox11.Controls.Add(Me.SaikaiOnseiButton)
        Me.GroupBox11.Controls.Add(Me.KaisiOnseiButton)
        Me.GroupBox11.Location = New System.Drawing.Point(278, 12)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(260, 51)
        Me.GroupBox11.TabIndex = 27
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "デフォルト音声選択(※)"
        Me.ToolTip1.SetToolTip(Me.GroupBox11, "ダイアログボックスで選択した時点で設定に保存されます。")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(172, 11)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(29, 12)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "音量"
        '
        'VolTextBox
        '
        Me.VolTextBox.Location = New System.Drawing.Point(207, 8)
        Me.VolTextBox.Name = "VolTextBox"
        Me.VolTextBox.Size = New System.Drawing.Size(47, 19)
        Me.VolTextBox.TabIndex = 3
        '
        'MuteCheckBox
        '
        Me.MuteCheckBox.AutoSize = True
        Me.MuteCheckBox.Location = New System.Drawing.Point(174, 29)
        Me.MuteCheckBox.Name = "MuteCheckBox"
        Me.MuteCheckBox.Size = New System.Drawing.Size(57, 16)
        Me.MuteCheckBox.TabIndex = 2
        Me.MuteCheckBox.Text = "ミュート"
        Me.MuteCheckBox.UseVisualStyleBackColor = True
        '
        'SaikaiOnseiButton
        '
        Me.SaikaiOnseiButton.Location = New System.Drawing.Point(87, 16)
        Me.SaikaiOnseiButton.Name = "SaikaiOnseiButton"
        Me.SaikaiOnseiButton.Size = New System.Drawing.Size(75, 23)
        Me.SaikaiOnseiButton.TabIndex = 1
        Me.SaikaiOnseiButton.Text = "再開時"
        Me.SaikaiOnseiButton.UseVisualStyleBackColor = True
        '
        'KaisiOnseiButton
        '
        Me.KaisiOnseiButton.Location = New System.Drawing.Point(6, 16)
        Me.KaisiOnseiButton.Name = "KaisiOnseiButton"
        Me.KaisiOnseiButton.Size = New System.Drawing.Size(75, 23)
        Me.KaisiOnseiButton.TabIndex = 0
        Me.KaisiOnseiButton.Text = "休憩開始時"
        Me.KaisiOnseiButton.UseVisualStyleBackColor = True
        '
        'DebugLabel
        '
        Me.DebugLabel.AutoSize = True
        Me.DebugLabel.Location = New System.Drawing.Point(-2, 433)
        Me.DebugLabel.Name = "DebugLabel"
        Me.DebugLabel.Size = New System.Drawing.Size(117, 12)
        Me.DebugLabel.TabIndex = 51
        Me.DebugLabel.Text = "　　　　　　　　　　　　　　"
        '
        'DebugCheckBox
        '
        Me.DebugCheckBox.AutoSize = True
        Me.DebugCheckBox.Location = New System.Drawing.Point(564, 433)
        Me.DebugCheckBox.Name = "DebugCheckBox"
        Me.DebugCheckBox.Size = New System.Drawing.Size(60, 16)
        Me.DebugCheckBox.TabIndex = 52
        Me.DebugCheckBox.Text = "デバッグ"
        Me.DebugCheckBox.UseVisualStyleBackColor = True
        Me.DebugCheckBox.Visible = False
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.KobetsuButton)
        Me.GroupBox14.Location = New System.Drawing.Point(841, 5)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Size = New System.Drawing.Size(80, 255)
        Me.GroupBox14.TabIndex = 53
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "その他"
        '
        'KobetsuButton
        '
        Me.KobetsuButton.Font = New System.Drawing.Font("MS UI Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.KobetsuButton.Location = New System.Drawing.Point(6, 16)
        Me.KobetsuButton.Name = "KobetsuButton"
        Me.KobetsuButton.Size = New System.Drawing.Size(68, 34)
        Me.KobetsuButton.TabIndex = 0
        Me.KobetsuButton.Text = "個別テキスト作成"
        Me.KobetsuButton.UseVisualStyleBackColor = True
        '
        'SetteiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(942, 448)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.DebugCheckBox)
        Me.Controls.Add(Me.DebugLabel)
        Me.Controls.Add(Me.GroupBox13)
        Me.Controls.Add(Me.GroupBox8)
        Me.Controls.Add(Me.GroupBox12)
        Me.Controls.Add(Me.GroupBox11)
        Me.Controls.Add(Me.GroupBox10)
        Me.Controls.Add(Me.GroupBox9)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SetteiForm"
        Me.Text = "設定画面"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents DefaultButton1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents ImgButton1 As System.Windows.Forms.Button
    Friend WithEvents ImgButton2 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TestTextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TestTextBox4 As System.Windows.Forms.TextBox
End Class
