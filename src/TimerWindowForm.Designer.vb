<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimerWindowForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimerWindowForm))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTestButton1 = New System.Windows.Forms.Button()
        Me.TimerTestButton2 = New System.Windows.Forms.Button()
        Me.GoukeiLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TimerLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextLabel2 = New System.Windows.Forms.Label()
        Me.TextLabel1 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.この画像の個別設定テキストを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.この画像の個別設定テキストを削除するToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ReplayButton = New System.Windows.Forms.Button()
        Me.DefaultGazouLabel = New System.Windows.Forms.Label()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'TimerTestButton1
        '
        Me.TimerTestButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimerTestButton1.Location = New System.Drawing.Point(322, 177)
        Me.TimerTestButton1.Name = "TimerTestButton1"
        Me.TimerTestButton1.Size = New System.Drawing.Size(121, 23)
        Me.TimerTestButton1.TabIndex = 3
        Me.TimerTestButton1.Text = "Form1タイマーONOFF"
        Me.TimerTestButton1.UseVisualStyleBackColor = True
        Me.TimerTestButton1.Visible = False
        '
        'TimerTestButton2
        '
        Me.TimerTestButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimerTestButton2.Location = New System.Drawing.Point(212, 177)
        Me.TimerTestButton2.Name = "TimerTestButton2"
        Me.TimerTestButton2.Size = New System.Drawing.Size(104, 23)
        Me.TimerTestButton2.TabIndex = 4
        Me.TimerTestButton2.Text = "MeタイマーONOFF"
        Me.TimerTestButton2.UseVisualStyleBackColor = True
        Me.TimerTestButton2.Visible = False
        '
        'GoukeiLabel
        '
        Me.GoukeiLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GoukeiLabel.AutoSize = True
        Me.GoukeiLabel.BackColor = System.Drawing.Color.Black
        Me.GoukeiLabel.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GoukeiLabel.ForeColor = System.Drawing.Color.Lime
        Me.GoukeiLabel.Location = New System.Drawing.Point(291, 228)
        Me.GoukeiLabel.Name = "GoukeiLabel"
        Me.GoukeiLabel.Size = New System.Drawing.Size(100, 24)
        Me.GoukeiLabel.TabIndex = 28
        Me.GoukeiLabel.Text = "00:00:00"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(220, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "総使用時間"
        '
        'TimerLabel
        '
        Me.TimerLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TimerLabel.AutoSize = True
        Me.TimerLabel.BackColor = System.Drawing.Color.Black
        Me.TimerLabel.Font = New System.Drawing.Font("MS UI Gothic", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimerLabel.ForeColor = System.Drawing.Color.Lime
        Me.TimerLabel.Location = New System.Drawing.Point(291, 203)
        Me.TimerLabel.Name = "TimerLabel"
        Me.TimerLabel.Size = New System.Drawing.Size(100, 24)
        Me.TimerLabel.TabIndex = 26
        Me.TimerLabel.Text = "00:00:00"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(220, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "休憩タイマー"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(397, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "休憩開始"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextLabel2
        '
        Me.TextLabel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextLabel2.AutoSize = True
        Me.TextLabel2.BackColor = System.Drawing.Color.Transparent
        Me.TextLabel2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextLabel2.ForeColor = System.Drawing.Color.White
        Me.TextLabel2.Location = New System.Drawing.Point(5, 177)
        Me.TextLabel2.Name = "TextLabel2"
        Me.TextLabel2.Size = New System.Drawing.Size(0, 16)
        Me.TextLabel2.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.TextLabel2, "右クリックで個別設定テキストの編集メニューを表示します。")
        '
        'TextLabel1
        '
        Me.TextLabel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextLabel1.AutoSize = True
        Me.TextLabel1.BackColor = System.Drawing.Color.Transparent
        Me.TextLabel1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextLabel1.ForeColor = System.Drawing.Color.White
        Me.TextLabel1.Location = New System.Drawing.Point(5, 159)
        Me.TextLabel1.Name = "TextLabel1"
        Me.TextLabel1.Size = New System.Drawing.Size(0, 16)
        Me.TextLabel1.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.TextLabel1, "右クリックで個別設定テキストの編集メニューを表示します。")
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox2.ErrorImage = CType(resources.GetObject("PictureBox2.ErrorImage"), System.Drawing.Image)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 150)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(484, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 31
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "右クリックで個別設定テキストの編集メニューを表示します。")
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.この画像の個別設定テキストを開くToolStripMenuItem, Me.この画像の個別設定テキストを削除するToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(262, 48)
        '
        'この画像の個別設定テキストを開くToolStripMenuItem
        '
        Me.この画像の個別設定テキストを開くToolStripMenuItem.Name = "この画像の個別設定テキストを開くToolStripMenuItem"
        Me.この画像の個別設定テキストを開くToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.この画像の個別設定テキストを開くToolStripMenuItem.Text = "この画像の個別設定テキストを開く"
        '
        'この画像の個別設定テキストを削除するToolStripMenuItem
        '
        Me.この画像の個別設定テキストを削除するToolStripMenuItem.Name = "この画像の個別設定テキストを削除するToolStripMenuItem"
        Me.この画像の個別設定テキストを削除するToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.この画像の個別設定テキストを削除するToolStripMenuItem.Text = "この画像の個別設定テキストを削除する"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(487, 200)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 29
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "右クリックで個別設定テキストの編集メニューを表示します。")
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(414, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 12)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "休憩中"
        Me.Label3.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 250
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.ReshowDelay = 50
        '
        'ReplayButton
        '
        Me.ReplayButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReplayButton.Location = New System.Drawing.Point(12, 215)
        Me.ReplayButton.Name = "ReplayButton"
        Me.ReplayButton.Size = New System.Drawing.Size(23, 23)
        Me.ReplayButton.TabIndex = 34
        Me.ReplayButton.Text = "♪"
        Me.ReplayButton.UseVisualStyleBackColor = True
        '
        'DefaultGazouLabel
        '
        Me.DefaultGazouLabel.AutoSize = True
        Me.DefaultGazouLabel.ForeColor = System.Drawing.Color.White
        Me.DefaultGazouLabel.Location = New System.Drawing.Point(58, 217)
        Me.DefaultGazouLabel.Name = "DefaultGazouLabel"
        Me.DefaultGazouLabel.Size = New System.Drawing.Size(0, 12)
        Me.DefaultGazouLabel.TabIndex = 35
        Me.DefaultGazouLabel.Visible = False
        '
        'TimerWindowForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.ControlBox = False
        Me.Controls.Add(Me.DefaultGazouLabel)
        Me.Controls.Add(Me.ReplayButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextLabel2)
        Me.Controls.Add(Me.TextLabel1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TimerTestButton2)
        Me.Controls.Add(Me.TimerTestButton1)
        Me.Controls.Add(Me.TimerLabel)
        Me.Controls.Add(Me.GoukeiLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TimerWindowForm"
        Me.Text = "Breakfirst"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TimerTestButton1 As System.Windows.Forms.Button
    Friend WithEvents TimerTestButton2 As System.Windows.Forms.Button
    Friend WithEvents GoukeiLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimerLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextLabel2 As System.Windows.Forms.Label
    Friend WithEvents TextLabel1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents この画像の個別設定テキストを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents この画像の個別設定テキストを削除するToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ReplayButton As System.Windows.Forms.Button
    Friend WithEvents DefaultGazouLabel As System.Windows.Forms.Label
End Class
