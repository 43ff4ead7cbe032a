<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TestForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TestForm))
        Me.GoukeiLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TimerLabel = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.InputButton1 = New System.Windows.Forms.Button()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.TextLabel1 = New System.Windows.Forms.Label()
        Me.TextLabel2 = New System.Windows.Forms.Label()
        Me.InputButton2 = New System.Windows.Forms.Button()
        Me.InputButton3 = New System.Windows.Forms.Button()
        Me.InputButton4 = New System.Windows.Forms.Button()
        Me.ReplayButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.GoukeiLabel.TabIndex = 22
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
        Me.Label2.TabIndex = 21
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
        Me.TimerLabel.TabIndex = 20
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
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "休憩タイマー"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Enabled = False
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(397, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "休憩開始"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(487, 200)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 23
        Me.PictureBox1.TabStop = False
        '
        'InputButton1
        '
        Me.InputButton1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InputButton1.Location = New System.Drawing.Point(12, 12)
        Me.InputButton1.Name = "InputButton1"
        Me.InputButton1.Size = New System.Drawing.Size(222, 23)
        Me.InputButton1.TabIndex = 24
        Me.InputButton1.Text = "テスト画面の大きさ・座標を設定画面に入力"
        Me.InputButton1.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.ErrorImage = CType(resources.GetObject("PictureBox2.ErrorImage"), System.Drawing.Image)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(0, 150)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(484, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 27
        Me.PictureBox2.TabStop = False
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
        Me.TextLabel1.TabIndex = 26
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
        Me.TextLabel2.TabIndex = 28
        '
        'InputButton2
        '
        Me.InputButton2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InputButton2.Location = New System.Drawing.Point(12, 41)
        Me.InputButton2.Name = "InputButton2"
        Me.InputButton2.Size = New System.Drawing.Size(273, 23)
        Me.InputButton2.TabIndex = 29
        Me.InputButton2.Text = "テスト画面のテキストウィンドウ設定を設定画面に入力"
        Me.InputButton2.UseVisualStyleBackColor = True
        Me.InputButton2.Visible = False
        '
        'InputButton3
        '
        Me.InputButton3.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InputButton3.Location = New System.Drawing.Point(12, 70)
        Me.InputButton3.Name = "InputButton3"
        Me.InputButton3.Size = New System.Drawing.Size(273, 23)
        Me.InputButton3.TabIndex = 30
        Me.InputButton3.Text = "テスト画面のテキスト1設定を設定画面に入力"
        Me.InputButton3.UseVisualStyleBackColor = True
        Me.InputButton3.Visible = False
        '
        'InputButton4
        '
        Me.InputButton4.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.InputButton4.Location = New System.Drawing.Point(12, 99)
        Me.InputButton4.Name = "InputButton4"
        Me.InputButton4.Size = New System.Drawing.Size(273, 23)
        Me.InputButton4.TabIndex = 31
        Me.InputButton4.Text = "テスト画面のテキスト2設定を設定画面に入力"
        Me.InputButton4.UseVisualStyleBackColor = True
        Me.InputButton4.Visible = False
        '
        'ReplayButton
        '
        Me.ReplayButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ReplayButton.Enabled = False
        Me.ReplayButton.Location = New System.Drawing.Point(12, 215)
        Me.ReplayButton.Name = "ReplayButton"
        Me.ReplayButton.Size = New System.Drawing.Size(23, 23)
        Me.ReplayButton.TabIndex = 35
        Me.ReplayButton.Text = "♪"
        Me.ReplayButton.UseVisualStyleBackColor = True
        '
        'TestForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(484, 261)
        Me.Controls.Add(Me.ReplayButton)
        Me.Controls.Add(Me.InputButton4)
        Me.Controls.Add(Me.InputButton3)
        Me.Controls.Add(Me.InputButton2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextLabel2)
        Me.Controls.Add(Me.TextLabel1)
        Me.Controls.Add(Me.InputButton1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TimerLabel)
        Me.Controls.Add(Me.GoukeiLabel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "TestForm"
        Me.Text = "テスト画面"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GoukeiLabel As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TimerLabel As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents InputButton1 As System.Windows.Forms.Button
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents TextLabel1 As System.Windows.Forms.Label
    Friend WithEvents TextLabel2 As System.Windows.Forms.Label
    Friend WithEvents InputButton2 As System.Windows.Forms.Button
    Friend WithEvents InputButton3 As System.Windows.Forms.Button
    Friend WithEvents InputButton4 As System.Windows.Forms.Button
    Friend WithEvents ReplayButton As System.Windows.Forms.Button
End Class
