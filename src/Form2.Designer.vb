<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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

    ' メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    ' Windows フォーム デザイナを使用して変更できます。  
    ' コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.Label201 = New System.Windows.Forms.Label
        Me.TextBox201 = New System.Windows.Forms.TextBox
        Me.GroupBox201 = New System.Windows.Forms.GroupBox
        Me.Radio201 = New System.Windows.Forms.RadioButton
        Me.GroupBox202 = New System.Windows.Forms.GroupBox
        Me.Radio207 = New System.Windows.Forms.RadioButton
        Me.Radio206 = New System.Windows.Forms.RadioButton
        Me.Label204 = New System.Windows.Forms.Label
        Me.Radio205 = New System.Windows.Forms.RadioButton
        Me.Radio204 = New System.Windows.Forms.RadioButton
        Me.GroupBox203 = New System.Windows.Forms.GroupBox
        Me.RadioButton11 = New System.Windows.Forms.RadioButton
        Me.Radio209 = New System.Windows.Forms.RadioButton
        Me.Radio208 = New System.Windows.Forms.RadioButton
        Me.GroupBox204 = New System.Windows.Forms.GroupBox
        Me.Radio211 = New System.Windows.Forms.RadioButton
        Me.Radio210 = New System.Windows.Forms.RadioButton
        Me.Button201 = New System.Windows.Forms.Button
        Me.Button202 = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RadioButton6 = New System.Windows.Forms.RadioButton
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RadioButton4 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton5 = New System.Windows.Forms.RadioButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.RadioButton7 = New System.Windows.Forms.RadioButton
        Me.RadioButton8 = New System.Windows.Forms.RadioButton
        Me.RadioButton9 = New System.Windows.Forms.RadioButton
        Me.RadioButton10 = New System.Windows.Forms.RadioButton
        Me.GroupBox201.SuspendLayout()
        Me.GroupBox202.SuspendLayout()
        Me.GroupBox203.SuspendLayout()
        Me.GroupBox204.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label201
        '
        Me.Label201.Location = New System.Drawing.Point(16, 8)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(189, 23)
        Me.Label201.TabIndex = 0
        Me.Label201.Text = "工事名（タイトル）"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox201
        '
        Me.TextBox201.Location = New System.Drawing.Point(8, 40)
        Me.TextBox201.MaxLength = 60
        Me.TextBox201.Name = "TextBox201"
        Me.TextBox201.Size = New System.Drawing.Size(376, 20)
        Me.TextBox201.TabIndex = 1
        '
        'GroupBox201
        '
        Me.GroupBox201.Controls.Add(Me.Radio201)
        Me.GroupBox201.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox201.Location = New System.Drawing.Point(8, 72)
        Me.GroupBox201.Name = "GroupBox201"
        Me.GroupBox201.Size = New System.Drawing.Size(224, 52)
        Me.GroupBox201.TabIndex = 2
        Me.GroupBox201.TabStop = False
        Me.GroupBox201.Text = "経過時間"
        '
        'Radio201
        '
        Me.Radio201.Checked = True
        Me.Radio201.Location = New System.Drawing.Point(14, 21)
        Me.Radio201.Name = "Radio201"
        Me.Radio201.Size = New System.Drawing.Size(200, 24)
        Me.Radio201.TabIndex = 0
        Me.Radio201.TabStop = True
        Me.Radio201.Text = "定常状態（平衡）"
        '
        'GroupBox202
        '
        Me.GroupBox202.Controls.Add(Me.Radio207)
        Me.GroupBox202.Controls.Add(Me.Radio206)
        Me.GroupBox202.Controls.Add(Me.Label204)
        Me.GroupBox202.Controls.Add(Me.Radio205)
        Me.GroupBox202.Controls.Add(Me.Radio204)
        Me.GroupBox202.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox202.Location = New System.Drawing.Point(240, 72)
        Me.GroupBox202.Name = "GroupBox202"
        Me.GroupBox202.Size = New System.Drawing.Size(247, 228)
        Me.GroupBox202.TabIndex = 3
        Me.GroupBox202.TabStop = False
        Me.GroupBox202.Text = "仮想井戸半径の決定方法"
        '
        'Radio207
        '
        Me.Radio207.Checked = True
        Me.Radio207.Location = New System.Drawing.Point(14, 96)
        Me.Radio207.Name = "Radio207"
        Me.Radio207.Size = New System.Drawing.Size(208, 18)
        Me.Radio207.TabIndex = 3
        Me.Radio207.TabStop = True
        Me.Radio207.Text = "面積と周長の大きい方を採用"
        '
        'Radio206
        '
        Me.Radio206.Location = New System.Drawing.Point(14, 72)
        Me.Radio206.Name = "Radio206"
        Me.Radio206.Size = New System.Drawing.Size(208, 18)
        Me.Radio206.TabIndex = 2
        Me.Radio206.Text = "形状入力（周長から計算）"
        '
        'Label204
        '
        Me.Label204.ForeColor = System.Drawing.Color.Red
        Me.Label204.Location = New System.Drawing.Point(12, 122)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(216, 94)
        Me.Label204.TabIndex = 2
        Me.Label204.Text = "＊仮想井戸半径と排水量の算定" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "排水量の算定方法に断面二次元浸透を選定した場合の仮想井戸半径はその延長に対する断面" & _
            "方向巾/2を仮想井戸半径とするため、形状・仮想井戸半径を入力タイプを選定して下さい。"
        '
        'Radio205
        '
        Me.Radio205.Location = New System.Drawing.Point(14, 48)
        Me.Radio205.Name = "Radio205"
        Me.Radio205.Size = New System.Drawing.Size(202, 16)
        Me.Radio205.TabIndex = 1
        Me.Radio205.Text = "形状入力（面積から計算）"
        '
        'Radio204
        '
        Me.Radio204.Location = New System.Drawing.Point(14, 24)
        Me.Radio204.Name = "Radio204"
        Me.Radio204.Size = New System.Drawing.Size(202, 18)
        Me.Radio204.TabIndex = 0
        Me.Radio204.Text = "形状・仮想井戸半径を入力"
        '
        'GroupBox203
        '
        Me.GroupBox203.Controls.Add(Me.RadioButton11)
        Me.GroupBox203.Controls.Add(Me.Radio209)
        Me.GroupBox203.Controls.Add(Me.Radio208)
        Me.GroupBox203.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox203.Location = New System.Drawing.Point(8, 130)
        Me.GroupBox203.Name = "GroupBox203"
        Me.GroupBox203.Size = New System.Drawing.Size(223, 88)
        Me.GroupBox203.TabIndex = 4
        Me.GroupBox203.TabStop = False
        Me.GroupBox203.Text = "影響範囲の決定方法"
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoEllipsis = True
        Me.RadioButton11.Location = New System.Drawing.Point(13, 38)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(203, 24)
        Me.RadioButton11.TabIndex = 4
        Me.RadioButton11.Text = "クサキンによる式で内部計算"
        '
        'Radio209
        '
        Me.Radio209.Location = New System.Drawing.Point(13, 60)
        Me.Radio209.Name = "Radio209"
        Me.Radio209.Size = New System.Drawing.Size(184, 24)
        Me.Radio209.TabIndex = 2
        Me.Radio209.Text = "影響範囲を入力"
        '
        'Radio208
        '
        Me.Radio208.Checked = True
        Me.Radio208.Location = New System.Drawing.Point(13, 16)
        Me.Radio208.Name = "Radio208"
        Me.Radio208.Size = New System.Drawing.Size(201, 24)
        Me.Radio208.TabIndex = 0
        Me.Radio208.TabStop = True
        Me.Radio208.Text = "シーハルトによる式で内部計算"
        '
        'GroupBox204
        '
        Me.GroupBox204.Controls.Add(Me.Radio211)
        Me.GroupBox204.Controls.Add(Me.Radio210)
        Me.GroupBox204.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox204.Location = New System.Drawing.Point(8, 469)
        Me.GroupBox204.Name = "GroupBox204"
        Me.GroupBox204.Size = New System.Drawing.Size(248, 76)
        Me.GroupBox204.TabIndex = 5
        Me.GroupBox204.TabStop = False
        Me.GroupBox204.Text = "排水の方法"
        '
        'Radio211
        '
        Me.Radio211.Location = New System.Drawing.Point(13, 48)
        Me.Radio211.Name = "Radio211"
        Me.Radio211.Size = New System.Drawing.Size(229, 24)
        Me.Radio211.TabIndex = 4
        Me.Radio211.Text = "井底のみの湧水に対する排水"
        '
        'Radio210
        '
        Me.Radio210.Checked = True
        Me.Radio210.Location = New System.Drawing.Point(13, 24)
        Me.Radio210.Name = "Radio210"
        Me.Radio210.Size = New System.Drawing.Size(229, 24)
        Me.Radio210.TabIndex = 0
        Me.Radio210.TabStop = True
        Me.Radio210.Text = "井底＋側壁よりの湧水に対する排水"
        '
        'Button201
        '
        Me.Button201.BackColor = System.Drawing.SystemColors.Control
        Me.Button201.Location = New System.Drawing.Point(400, 8)
        Me.Button201.Name = "Button201"
        Me.Button201.Size = New System.Drawing.Size(88, 23)
        Me.Button201.TabIndex = 6
        Me.Button201.Text = "OK"
        Me.Button201.UseVisualStyleBackColor = False
        '
        'Button202
        '
        Me.Button202.BackColor = System.Drawing.SystemColors.Control
        Me.Button202.Location = New System.Drawing.Point(400, 40)
        Me.Button202.Name = "Button202"
        Me.Button202.Size = New System.Drawing.Size(88, 23)
        Me.Button202.TabIndex = 7
        Me.Button202.Text = "キャンセル"
        Me.Button202.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RadioButton6)
        Me.GroupBox1.Controls.Add(Me.RadioButton1)
        Me.GroupBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(8, 388)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(224, 75)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "井戸の貫入状態"
        '
        'RadioButton6
        '
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(13, 45)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(201, 24)
        Me.RadioButton6.TabIndex = 1
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "完全貫入状態"
        '
        'RadioButton1
        '
        Me.RadioButton1.Location = New System.Drawing.Point(13, 21)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(201, 24)
        Me.RadioButton1.TabIndex = 0
        Me.RadioButton1.Text = "不完全貫入状態"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RadioButton4)
        Me.GroupBox2.Controls.Add(Me.RadioButton3)
        Me.GroupBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(8, 224)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(224, 76)
        Me.GroupBox2.TabIndex = 10
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "全体の平均透水係数の算定方法"
        '
        'RadioButton4
        '
        Me.RadioButton4.Location = New System.Drawing.Point(14, 48)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(184, 16)
        Me.RadioButton4.TabIndex = 1
        Me.RadioButton4.Text = "水位低下区間の平均"
        '
        'RadioButton3
        '
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(14, 24)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(184, 16)
        Me.RadioButton3.TabIndex = 0
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "帯水層全体の平均"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.RadioButton2)
        Me.GroupBox3.Controls.Add(Me.RadioButton5)
        Me.GroupBox3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(8, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(222, 76)
        Me.GroupBox3.TabIndex = 11
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "排水量の算定方法"
        '
        'RadioButton2
        '
        Me.RadioButton2.Location = New System.Drawing.Point(14, 48)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(184, 16)
        Me.RadioButton2.TabIndex = 1
        Me.RadioButton2.Text = "断面二次元浸透（帯形）"
        '
        'RadioButton5
        '
        Me.RadioButton5.Checked = True
        Me.RadioButton5.Location = New System.Drawing.Point(14, 24)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(184, 16)
        Me.RadioButton5.TabIndex = 0
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.Text = "軸対称浸透"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RadioButton7)
        Me.GroupBox4.Controls.Add(Me.RadioButton8)
        Me.GroupBox4.Controls.Add(Me.RadioButton9)
        Me.GroupBox4.Controls.Add(Me.RadioButton10)
        Me.GroupBox4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(240, 306)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(247, 127)
        Me.GroupBox4.TabIndex = 13
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "透水係数の入力単位の選定"
        '
        'RadioButton7
        '
        Me.RadioButton7.Location = New System.Drawing.Point(14, 96)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(208, 18)
        Me.RadioButton7.TabIndex = 3
        Me.RadioButton7.Text = "cm/sec"
        '
        'RadioButton8
        '
        Me.RadioButton8.Location = New System.Drawing.Point(14, 72)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(208, 18)
        Me.RadioButton8.TabIndex = 2
        Me.RadioButton8.Text = "cm/min"
        '
        'RadioButton9
        '
        Me.RadioButton9.Location = New System.Drawing.Point(14, 48)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(202, 16)
        Me.RadioButton9.TabIndex = 1
        Me.RadioButton9.Text = "ｍ/sec"
        '
        'RadioButton10
        '
        Me.RadioButton10.Checked = True
        Me.RadioButton10.Location = New System.Drawing.Point(14, 24)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(202, 18)
        Me.RadioButton10.TabIndex = 0
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.Text = "ｍ/min"
        '
        'Form2
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(506, 558)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button202)
        Me.Controls.Add(Me.Button201)
        Me.Controls.Add(Me.GroupBox204)
        Me.Controls.Add(Me.GroupBox203)
        Me.Controls.Add(Me.GroupBox202)
        Me.Controls.Add(Me.GroupBox201)
        Me.Controls.Add(Me.TextBox201)
        Me.Controls.Add(Me.Label201)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "基本データ"
        Me.GroupBox201.ResumeLayout(False)
        Me.GroupBox202.ResumeLayout(False)
        Me.GroupBox203.ResumeLayout(False)
        Me.GroupBox204.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label201 As System.Windows.Forms.Label
    Friend WithEvents TextBox201 As System.Windows.Forms.TextBox
    Friend WithEvents Label204 As System.Windows.Forms.Label
    Friend WithEvents Button201 As System.Windows.Forms.Button
    Friend WithEvents Button202 As System.Windows.Forms.Button
    Friend WithEvents GroupBox201 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio201 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox202 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio207 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio206 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio205 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio204 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox203 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio209 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio208 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox204 As System.Windows.Forms.GroupBox
    Friend WithEvents Radio210 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Radio211 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton5 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton7 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton9 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton10 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton11 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
End Class
