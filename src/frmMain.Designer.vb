<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblBlackTurn = New System.Windows.Forms.Label()
        Me.lblBlackCount = New System.Windows.Forms.Label()
        Me.lblWhiteCount = New System.Windows.Forms.Label()
        Me.lblWhiteTurn = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnStartBlack = New System.Windows.Forms.Button()
        Me.btnStartWhite = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rdLevel3 = New System.Windows.Forms.RadioButton()
        Me.rdLevel2 = New System.Windows.Forms.RadioButton()
        Me.rdLevel1 = New System.Windows.Forms.RadioButton()
        Me.btnRandom = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rd1616 = New System.Windows.Forms.RadioButton()
        Me.rd88 = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(386, 384)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("ＭＳ 明朝", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(404, 227)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 29)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "黒"
        '
        'lblBlackTurn
        '
        Me.lblBlackTurn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblBlackTurn.Location = New System.Drawing.Point(404, 256)
        Me.lblBlackTurn.Name = "lblBlackTurn"
        Me.lblBlackTurn.Size = New System.Drawing.Size(139, 5)
        Me.lblBlackTurn.TabIndex = 3
        Me.lblBlackTurn.Visible = False
        '
        'lblBlackCount
        '
        Me.lblBlackCount.Font = New System.Drawing.Font("ＭＳ 明朝", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBlackCount.Location = New System.Drawing.Point(454, 227)
        Me.lblBlackCount.Name = "lblBlackCount"
        Me.lblBlackCount.Size = New System.Drawing.Size(89, 29)
        Me.lblBlackCount.TabIndex = 4
        Me.lblBlackCount.Text = "0"
        Me.lblBlackCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWhiteCount
        '
        Me.lblWhiteCount.Font = New System.Drawing.Font("ＭＳ 明朝", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblWhiteCount.Location = New System.Drawing.Point(454, 270)
        Me.lblWhiteCount.Name = "lblWhiteCount"
        Me.lblWhiteCount.Size = New System.Drawing.Size(89, 29)
        Me.lblWhiteCount.TabIndex = 7
        Me.lblWhiteCount.Text = "0"
        Me.lblWhiteCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWhiteTurn
        '
        Me.lblWhiteTurn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblWhiteTurn.Location = New System.Drawing.Point(404, 299)
        Me.lblWhiteTurn.Name = "lblWhiteTurn"
        Me.lblWhiteTurn.Size = New System.Drawing.Size(139, 5)
        Me.lblWhiteTurn.TabIndex = 6
        Me.lblWhiteTurn.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("ＭＳ 明朝", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(404, 270)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 29)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "白"
        '
        'btnStartBlack
        '
        Me.btnStartBlack.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnStartBlack.Location = New System.Drawing.Point(409, 307)
        Me.btnStartBlack.Name = "btnStartBlack"
        Me.btnStartBlack.Size = New System.Drawing.Size(105, 34)
        Me.btnStartBlack.TabIndex = 8
        Me.btnStartBlack.Text = "あなたが先手"
        Me.btnStartBlack.UseVisualStyleBackColor = False
        '
        'btnStartWhite
        '
        Me.btnStartWhite.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.btnStartWhite.Location = New System.Drawing.Point(409, 347)
        Me.btnStartWhite.Name = "btnStartWhite"
        Me.btnStartWhite.Size = New System.Drawing.Size(105, 34)
        Me.btnStartWhite.TabIndex = 8
        Me.btnStartWhite.Text = "あなたが後手"
        Me.btnStartWhite.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdLevel3)
        Me.GroupBox1.Controls.Add(Me.rdLevel2)
        Me.GroupBox1.Controls.Add(Me.rdLevel1)
        Me.GroupBox1.Location = New System.Drawing.Point(223, 41)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(137, 101)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "コンピュータの強さ"
        Me.GroupBox1.Visible = False
        '
        'rdLevel3
        '
        Me.rdLevel3.AutoSize = True
        Me.rdLevel3.Checked = True
        Me.rdLevel3.Location = New System.Drawing.Point(6, 73)
        Me.rdLevel3.Name = "rdLevel3"
        Me.rdLevel3.Size = New System.Drawing.Size(95, 16)
        Me.rdLevel3.TabIndex = 0
        Me.rdLevel3.TabStop = True
        Me.rdLevel3.Text = "小学校低学年"
        Me.rdLevel3.UseVisualStyleBackColor = True
        '
        'rdLevel2
        '
        Me.rdLevel2.AutoSize = True
        Me.rdLevel2.Location = New System.Drawing.Point(16, 29)
        Me.rdLevel2.Name = "rdLevel2"
        Me.rdLevel2.Size = New System.Drawing.Size(72, 16)
        Me.rdLevel2.TabIndex = 0
        Me.rdLevel2.Text = "少しはまし"
        Me.rdLevel2.UseVisualStyleBackColor = True
        '
        'rdLevel1
        '
        Me.rdLevel1.AutoSize = True
        Me.rdLevel1.Location = New System.Drawing.Point(6, 29)
        Me.rdLevel1.Name = "rdLevel1"
        Me.rdLevel1.Size = New System.Drawing.Size(45, 16)
        Me.rdLevel1.TabIndex = 0
        Me.rdLevel1.Text = "弱い"
        Me.rdLevel1.UseVisualStyleBackColor = True
        '
        'btnRandom
        '
        Me.btnRandom.Location = New System.Drawing.Point(30, 69)
        Me.btnRandom.Name = "btnRandom"
        Me.btnRandom.Size = New System.Drawing.Size(101, 24)
        Me.btnRandom.TabIndex = 10
        Me.btnRandom.Text = "ランダム配置！"
        Me.btnRandom.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnRandom)
        Me.GroupBox2.Controls.Add(Me.rd1616)
        Me.GroupBox2.Controls.Add(Me.rd88)
        Me.GroupBox2.Location = New System.Drawing.Point(68, 31)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(137, 99)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "盤目"
        Me.GroupBox2.Visible = False
        '
        'rd1616
        '
        Me.rd1616.AutoSize = True
        Me.rd1616.Location = New System.Drawing.Point(6, 40)
        Me.rd1616.Name = "rd1616"
        Me.rd1616.Size = New System.Drawing.Size(61, 16)
        Me.rd1616.TabIndex = 0
        Me.rd1616.Text = "16 x 16"
        Me.rd1616.UseVisualStyleBackColor = True
        '
        'rd88
        '
        Me.rd88.AutoSize = True
        Me.rd88.Checked = True
        Me.rd88.Location = New System.Drawing.Point(6, 18)
        Me.rd88.Name = "rd88"
        Me.rd88.Size = New System.Drawing.Size(49, 16)
        Me.rd88.TabIndex = 0
        Me.rd88.TabStop = True
        Me.rd88.Text = "8 x 8"
        Me.rd88.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("HGP創英角ﾎﾟｯﾌﾟ体", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(411, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 27)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "はまるぞ！"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("HGS創英角ﾎﾟｯﾌﾟ体", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(411, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 27)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "リバーシ"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(409, 100)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(126, 112)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(518, 349)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 32)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "終了"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(555, 401)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnStartWhite)
        Me.Controls.Add(Me.btnStartBlack)
        Me.Controls.Add(Me.lblWhiteCount)
        Me.Controls.Add(Me.lblWhiteTurn)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblBlackCount)
        Me.Controls.Add(Me.lblBlackTurn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "はまるぞ！リバーシ"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblBlackTurn As System.Windows.Forms.Label
    Friend WithEvents lblBlackCount As System.Windows.Forms.Label
    Friend WithEvents lblWhiteCount As System.Windows.Forms.Label
    Friend WithEvents lblWhiteTurn As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnStartBlack As System.Windows.Forms.Button
    Friend WithEvents btnStartWhite As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdLevel3 As System.Windows.Forms.RadioButton
    Friend WithEvents rdLevel2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdLevel1 As System.Windows.Forms.RadioButton
    Friend WithEvents btnRandom As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rd1616 As System.Windows.Forms.RadioButton
    Friend WithEvents rd88 As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button

End Class
