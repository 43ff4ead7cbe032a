<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.設定画面を開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CountLabel1 = New System.Windows.Forms.Label()
        Me.CountLabel2 = New System.Windows.Forms.Label()
        Me.ImgURLDataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Filepass = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImgURLDataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SetPictureLabel = New System.Windows.Forms.Label()
        Me.JikaiLabel = New System.Windows.Forms.Label()
        Me.IntervalLabel = New System.Windows.Forms.Label()
        Me.SoundPlayButton1 = New System.Windows.Forms.Button()
        Me.SoundPlayButton2 = New System.Windows.Forms.Button()
        Me.SoundStopButton = New System.Windows.Forms.Button()
        Me.SoundFileLabel1 = New System.Windows.Forms.Label()
        Me.SoundFileLabel2 = New System.Windows.Forms.Label()
        Me.KobetuSoundLabel = New System.Windows.Forms.Label()
        Me.MuteCheckBox = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RandomNoLabel = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RandomFileLabel = New System.Windows.Forms.Label()
        Me.VolLabel = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.ImgURLDataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgURLDataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "Breakfirst"
        Me.NotifyIcon1.Visible = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.設定画面を開くToolStripMenuItem, Me.終了ToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(151, 48)
        '
        '設定画面を開くToolStripMenuItem
        '
        Me.設定画面を開くToolStripMenuItem.Name = "設定画面を開くToolStripMenuItem"
        Me.設定画面を開くToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.設定画面を開くToolStripMenuItem.Text = "設定画面を開く"
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'CountLabel1
        '
        Me.CountLabel1.AutoSize = True
        Me.CountLabel1.Location = New System.Drawing.Point(12, 165)
        Me.CountLabel1.Name = "CountLabel1"
        Me.CountLabel1.Size = New System.Drawing.Size(11, 12)
        Me.CountLabel1.TabIndex = 119
        Me.CountLabel1.Text = "0"
        '
        'CountLabel2
        '
        Me.CountLabel2.AutoSize = True
        Me.CountLabel2.Location = New System.Drawing.Point(12, 367)
        Me.CountLabel2.Name = "CountLabel2"
        Me.CountLabel2.Size = New System.Drawing.Size(11, 12)
        Me.CountLabel2.TabIndex = 120
        Me.CountLabel2.Text = "0"
        '
        'ImgURLDataGridView1
        '
        Me.ImgURLDataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ImgURLDataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Filepass})
        Me.ImgURLDataGridView1.Location = New System.Drawing.Point(12, 12)
        Me.ImgURLDataGridView1.Name = "ImgURLDataGridView1"
        Me.ImgURLDataGridView1.RowTemplate.Height = 21
        Me.ImgURLDataGridView1.Size = New System.Drawing.Size(879, 150)
        Me.ImgURLDataGridView1.TabIndex = 121
        '
        'Filepass
        '
        Me.Filepass.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Filepass.HeaderText = "ファイルパス"
        Me.Filepass.Name = "Filepass"
        Me.Filepass.Width = 83
        '
        'ImgURLDataGridView2
        '
        Me.ImgURLDataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ImgURLDataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.ImgURLDataGridView2.Location = New System.Drawing.Point(12, 214)
        Me.ImgURLDataGridView2.Name = "ImgURLDataGridView2"
        Me.ImgURLDataGridView2.RowTemplate.Height = 21
        Me.ImgURLDataGridView2.Size = New System.Drawing.Size(879, 150)
        Me.ImgURLDataGridView2.TabIndex = 122
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewTextBoxColumn1.HeaderText = "ファイルパス"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 83
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 389)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 12)
        Me.Label1.TabIndex = 123
        Me.Label1.Text = "セット画像："
        '
        'SetPictureLabel
        '
        Me.SetPictureLabel.AutoSize = True
        Me.SetPictureLabel.Location = New System.Drawing.Point(78, 389)
        Me.SetPictureLabel.Name = "SetPictureLabel"
        Me.SetPictureLabel.Size = New System.Drawing.Size(24, 12)
        Me.SetPictureLabel.TabIndex = 124
        Me.SetPictureLabel.Text = "パス"
        '
        'JikaiLabel
        '
        Me.JikaiLabel.AutoSize = True
        Me.JikaiLabel.Location = New System.Drawing.Point(12, 413)
        Me.JikaiLabel.Name = "JikaiLabel"
        Me.JikaiLabel.Size = New System.Drawing.Size(77, 12)
        Me.JikaiLabel.TabIndex = 125
        Me.JikaiLabel.Text = "次回表示時刻"
        '
        'IntervalLabel
        '
        Me.IntervalLabel.AutoSize = True
        Me.IntervalLabel.Location = New System.Drawing.Point(12, 425)
        Me.IntervalLabel.Name = "IntervalLabel"
        Me.IntervalLabel.Size = New System.Drawing.Size(61, 12)
        Me.IntervalLabel.TabIndex = 126
        Me.IntervalLabel.Text = "インターバル"
        '
        'SoundPlayButton1
        '
        Me.SoundPlayButton1.Location = New System.Drawing.Point(574, 384)
        Me.SoundPlayButton1.Name = "SoundPlayButton1"
        Me.SoundPlayButton1.Size = New System.Drawing.Size(129, 23)
        Me.SoundPlayButton1.TabIndex = 127
        Me.SoundPlayButton1.Text = "休憩開始時音声再生"
        Me.SoundPlayButton1.UseVisualStyleBackColor = True
        '
        'SoundPlayButton2
        '
        Me.SoundPlayButton2.Location = New System.Drawing.Point(574, 413)
        Me.SoundPlayButton2.Name = "SoundPlayButton2"
        Me.SoundPlayButton2.Size = New System.Drawing.Size(129, 23)
        Me.SoundPlayButton2.TabIndex = 128
        Me.SoundPlayButton2.Text = "再開時音声再生"
        Me.SoundPlayButton2.UseVisualStyleBackColor = True
        '
        'SoundStopButton
        '
        Me.SoundStopButton.Location = New System.Drawing.Point(709, 384)
        Me.SoundStopButton.Name = "SoundStopButton"
        Me.SoundStopButton.Size = New System.Drawing.Size(129, 23)
        Me.SoundStopButton.TabIndex = 129
        Me.SoundStopButton.Text = "音声停止"
        Me.SoundStopButton.UseVisualStyleBackColor = True
        '
        'SoundFileLabel1
        '
        Me.SoundFileLabel1.AutoSize = True
        Me.SoundFileLabel1.Location = New System.Drawing.Point(12, 446)
        Me.SoundFileLabel1.Name = "SoundFileLabel1"
        Me.SoundFileLabel1.Size = New System.Drawing.Size(147, 12)
        Me.SoundFileLabel1.TabIndex = 130
        Me.SoundFileLabel1.Text = "共通休憩開始時音声ファイル"
        '
        'SoundFileLabel2
        '
        Me.SoundFileLabel2.AutoSize = True
        Me.SoundFileLabel2.Location = New System.Drawing.Point(12, 460)
        Me.SoundFileLabel2.Name = "SoundFileLabel2"
        Me.SoundFileLabel2.Size = New System.Drawing.Size(147, 12)
        Me.SoundFileLabel2.TabIndex = 131
        Me.SoundFileLabel2.Text = "共通作業再開時音声ファイル"
        '
        'KobetuSoundLabel
        '
        Me.KobetuSoundLabel.AutoSize = True
        Me.KobetuSoundLabel.Location = New System.Drawing.Point(12, 475)
        Me.KobetuSoundLabel.Name = "KobetuSoundLabel"
        Me.KobetuSoundLabel.Size = New System.Drawing.Size(111, 12)
        Me.KobetuSoundLabel.TabIndex = 132
        Me.KobetuSoundLabel.Text = "個別設定音声ファイル"
        '
        'MuteCheckBox
        '
        Me.MuteCheckBox.AutoSize = True
        Me.MuteCheckBox.Location = New System.Drawing.Point(709, 417)
        Me.MuteCheckBox.Name = "MuteCheckBox"
        Me.MuteCheckBox.Size = New System.Drawing.Size(57, 16)
        Me.MuteCheckBox.TabIndex = 133
        Me.MuteCheckBox.Text = "ミュート"
        Me.MuteCheckBox.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(41, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(123, 12)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "ランダム選択された番号："
        '
        'RandomNoLabel
        '
        Me.RandomNoLabel.AutoSize = True
        Me.RandomNoLabel.Location = New System.Drawing.Point(170, 168)
        Me.RandomNoLabel.Name = "RandomNoLabel"
        Me.RandomNoLabel.Size = New System.Drawing.Size(87, 12)
        Me.RandomNoLabel.TabIndex = 135
        Me.RandomNoLabel.Text = "RandomNoLabel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 187)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 12)
        Me.Label3.TabIndex = 136
        Me.Label3.Text = "ランダム選択されたファイルパス："
        '
        'RandomFileLabel
        '
        Me.RandomFileLabel.AutoSize = True
        Me.RandomFileLabel.Location = New System.Drawing.Point(170, 187)
        Me.RandomFileLabel.Name = "RandomFileLabel"
        Me.RandomFileLabel.Size = New System.Drawing.Size(92, 12)
        Me.RandomFileLabel.TabIndex = 137
        Me.RandomFileLabel.Text = "RandomFileLabel"
        '
        'VolLabel
        '
        Me.VolLabel.AutoSize = True
        Me.VolLabel.Location = New System.Drawing.Point(781, 418)
        Me.VolLabel.Name = "VolLabel"
        Me.VolLabel.Size = New System.Drawing.Size(17, 12)
        Me.VolLabel.TabIndex = 138
        Me.VolLabel.Text = "50"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(903, 493)
        Me.Controls.Add(Me.VolLabel)
        Me.Controls.Add(Me.RandomFileLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RandomNoLabel)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.MuteCheckBox)
        Me.Controls.Add(Me.KobetuSoundLabel)
        Me.Controls.Add(Me.SoundFileLabel2)
        Me.Controls.Add(Me.SoundFileLabel1)
        Me.Controls.Add(Me.SoundStopButton)
        Me.Controls.Add(Me.SoundPlayButton2)
        Me.Controls.Add(Me.SoundPlayButton1)
        Me.Controls.Add(Me.IntervalLabel)
        Me.Controls.Add(Me.JikaiLabel)
        Me.Controls.Add(Me.SetPictureLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ImgURLDataGridView2)
        Me.Controls.Add(Me.ImgURLDataGridView1)
        Me.Controls.Add(Me.CountLabel2)
        Me.Controls.Add(Me.CountLabel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.ShowInTaskbar = False
        Me.Text = "Form1"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.ImgURLDataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgURLDataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 設定画面を開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CountLabel1 As System.Windows.Forms.Label
    Friend WithEvents CountLabel2 As System.Windows.Forms.Label
    Friend WithEvents ImgURLDataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ImgURLDataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Filepass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SetPictureLabel As System.Windows.Forms.Label
    Friend WithEvents JikaiLabel As System.Windows.Forms.Label
    Friend WithEvents IntervalLabel As System.Windows.Forms.Label
    Friend WithEvents SoundPlayButton1 As System.Windows.Forms.Button
    Friend WithEvents SoundPlayButton2 As System.Windows.Forms.Button
    Friend WithEvents SoundStopButton As System.Windows.Forms.Button
    Friend WithEvents SoundFileLabel1 As System.Windows.Forms.Label
    Friend WithEvents SoundFileLabel2 As System.Windows.Forms.Label
    Friend WithEvents KobetuSoundLabel As System.Windows.Forms.Label
    Friend WithEvents MuteCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RandomNoLabel As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RandomFileLabel As System.Windows.Forms.Label
    Friend WithEvents VolLabel As System.Windows.Forms.Label

End Class
