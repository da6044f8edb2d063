<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form7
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form7))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.TextBox201 = New System.Windows.Forms.TextBox
        Me.Label201 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.PictureBox401 = New System.Windows.Forms.PictureBox
        Me.GroupBox401 = New System.Windows.Forms.GroupBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.Radio402 = New System.Windows.Forms.RadioButton
        Me.Radio401 = New System.Windows.Forms.RadioButton
        Me.Button402 = New System.Windows.Forms.Button
        Me.Button401 = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.PictureBox401, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox401.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton3)
        Me.GroupBox1.Controls.Add(Me.RadioButton4)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(31, 226)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 73)
        Me.GroupBox1.TabIndex = 229
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "計算方法の選択"
        '
        'RadioButton3
        '
        Me.RadioButton3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(16, 43)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(233, 18)
        Me.RadioButton3.TabIndex = 1
        Me.RadioButton3.Text = "キャサグランデ法による"
        '
        'RadioButton4
        '
        Me.RadioButton4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton4.Location = New System.Drawing.Point(16, 19)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(244, 18)
        Me.RadioButton4.TabIndex = 0
        Me.RadioButton4.Text = "仮設計画ガイドブック(Ⅱ)による"
        '
        'TextBox201
        '
        Me.TextBox201.Location = New System.Drawing.Point(32, 71)
        Me.TextBox201.MaxLength = 60
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.Size = New System.Drawing.Size(376, 19)
        Me.TextBox201.TabIndex = 228
        '
        'Label201
        '
        Me.Label201.Location = New System.Drawing.Point(32, 39)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(189, 23)
        Me.Label201.TabIndex = 227
        Me.Label201.Text = "工事名（タイトル）"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton7)
        Me.GroupBox4.Controls.Add(Me.RadioButton8)
        Me.GroupBox4.Controls.Add(Me.RadioButton9)
        Me.GroupBox4.Controls.Add(Me.RadioButton10)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(320, 123)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(190, 127)
        Me.GroupBox4.TabIndex = 226
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "透水係数の入力単位の選定"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(14, 96)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(154, 18)
        Me.RadioButton7.TabIndex = 3
        Me.RadioButton7.Text = "cm/sec"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(14, 72)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(154, 18)
        Me.RadioButton8.TabIndex = 2
        Me.RadioButton8.Text = "cm/min"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(14, 48)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(154, 18)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.Text = "ｍ/sec"
        '
        'RadioButton10
        '
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(14, 24)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(154, 18)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "ｍ/min"
        '
        'PictureBox401
        '
        Me.PictureBox401.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox401.ErrorImage = CType(resources.GetObject("PictureBox401.ErrorImage"), System.Drawing.Image)
        Me.PictureBox401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PictureBox401.Image = CType(resources.GetObject("PictureBox401.Image"), System.Drawing.Image)
        Me.PictureBox401.InitialImage = Nothing
        Me.PictureBox401.Location = New System.Drawing.Point(32, 317)
        Me.PictureBox401.Name = "PictureBox401"
        Me.PictureBox401.Size = New System.Drawing.Size(500, 194)
        Me.PictureBox401.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox401.TabIndex = 225
        Me.PictureBox401.TabStop = False
        '
        'GroupBox401
        '
        Me.GroupBox401.Controls.Add(Me.RadioButton1)
        Me.GroupBox401.Controls.Add(Me.Radio402)
        Me.GroupBox401.Controls.Add(Me.Radio401)
        Me.GroupBox401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox401.Location = New System.Drawing.Point(32, 123)
        Me.GroupBox401.Name = "GroupBox401"
        Me.GroupBox401.Size = New System.Drawing.Size(266, 94)
        Me.GroupBox401.TabIndex = 222
        Me.GroupBox401.TabStop = False
        Me.GroupBox401.Text = "堤体・基礎地盤状態"
        '
        'RadioButton1
        '
        Me.RadioButton1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(16, 67)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(233, 18)
        Me.RadioButton1.TabIndex = 2
        Me.RadioButton1.Text = "堤体・基礎地盤共に透水層"
        '
        'Radio402
        '
        Me.Radio402.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio402.Location = New System.Drawing.Point(16, 43)
        Me.Radio402.Name = "Radio402"
        Me.Radio402.Size = New System.Drawing.Size(233, 18)
        Me.Radio402.TabIndex = 1
        Me.Radio402.Text = "堤体が不透過性堤体"
        '
        'Radio401
        '
        Me.Radio401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Radio401.Location = New System.Drawing.Point(16, 19)
        Me.Radio401.Name = "Radio401"
        Me.Radio401.Size = New System.Drawing.Size(233, 18)
        Me.Radio401.TabIndex = 0
        Me.Radio401.Text = "基礎地盤が不透水層"
        '
        'Button402
        '
        Me.Button402.BackColor = System.Drawing.SystemColors.Control
        Me.Button402.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button402.Location = New System.Drawing.Point(433, 71)
        Me.Button402.Name = "Button402"
        Me.Button402.Size = New System.Drawing.Size(96, 23)
        Me.Button402.TabIndex = 224
        Me.Button402.Text = "キャンセル"
        Me.Button402.UseVisualStyleBackColor = False
        '
        'Button401
        '
        Me.Button401.BackColor = System.Drawing.SystemColors.Control
        Me.Button401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button401.Location = New System.Drawing.Point(433, 39)
        Me.Button401.Name = "Button401"
        Me.Button401.Size = New System.Drawing.Size(96, 23)
        Me.Button401.TabIndex = 223
        Me.Button401.Text = "OK"
        Me.Button401.UseVisualStyleBackColor = False
        '
        'Form7
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(561, 538)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox201)
        Me.Controls.Add(Me.Label201)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.PictureBox401)
        Me.Controls.Add(Me.GroupBox401)
        Me.Controls.Add(Me.Button402)
        Me.Controls.Add(Me.Button401)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form7"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "土提締切り浸透　基本データ"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.PictureBox401, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox401.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox201 As System.Windows.Forms.TextBox
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox401 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox401 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio402 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio401 As System.Windows.Forms.RadioButton
    Friend WithEvents Button402 As System.Windows.Forms.Button
    Friend WithEvents Button401 As System.Windows.Forms.Button
End Class
