<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form6))
        Me.TextBox405 = New System.Windows.Forms.TextBox()
        Me.TextBox404 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox403 = New System.Windows.Forms.TextBox()
        Me.TextBox408 = New System.Windows.Forms.TextBox()
        Me.TextBox402 = New System.Windows.Forms.TextBox()
        Me.TextBox410 = New System.Windows.Forms.TextBox()
        Me.TextBox401 = New System.Windows.Forms.TextBox()
        Me.Label410 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label408 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.PictureBox401 = New System.Windows.Forms.PictureBox()
        Me.Label404 = New System.Windows.Forms.Label()
        Me.Button401 = New System.Windows.Forms.Button()
        Me.Label403 = New System.Windows.Forms.Label()
        Me.Button402 = New System.Windows.Forms.Button()
        Me.Label402 = New System.Windows.Forms.Label()
        Me.Label401 = New System.Windows.Forms.Label()
        Me.Label405 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox401, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox405
        '
        Me.TextBox405.Location = New System.Drawing.Point(320, 175)
        Me.TextBox405.Multiline = True
        Me.TextBox405.Name = "TextBox405"
        Me.TextBox405.Size = New System.Drawing.Size(88, 24)
        Me.TextBox405.TabIndex = 229
        Me.TextBox405.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox404
        '
        Me.TextBox404.Location = New System.Drawing.Point(320, 151)
        Me.TextBox404.Multiline = True
        Me.TextBox404.Name = "TextBox404"
        Me.TextBox404.Size = New System.Drawing.Size(88, 24)
        Me.TextBox404.TabIndex = 228
        Me.TextBox404.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(320, 199)
        Me.TextBox21.Multiline = True
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(88, 24)
        Me.TextBox21.TabIndex = 230
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox403
        '
        Me.TextBox403.Location = New System.Drawing.Point(320, 127)
        Me.TextBox403.Multiline = True
        Me.TextBox403.Name = "TextBox403"
        Me.TextBox403.Size = New System.Drawing.Size(88, 24)
        Me.TextBox403.TabIndex = 227
        Me.TextBox403.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox408
        '
        Me.TextBox408.Location = New System.Drawing.Point(320, 223)
        Me.TextBox408.Multiline = True
        Me.TextBox408.Name = "TextBox408"
        Me.TextBox408.Size = New System.Drawing.Size(148, 24)
        Me.TextBox408.TabIndex = 233
        Me.TextBox408.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox402
        '
        Me.TextBox402.Location = New System.Drawing.Point(320, 103)
        Me.TextBox402.Multiline = True
        Me.TextBox402.Name = "TextBox402"
        Me.TextBox402.Size = New System.Drawing.Size(88, 24)
        Me.TextBox402.TabIndex = 226
        Me.TextBox402.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox410
        '
        Me.TextBox410.Location = New System.Drawing.Point(320, 247)
        Me.TextBox410.Multiline = True
        Me.TextBox410.Name = "TextBox410"
        Me.TextBox410.Size = New System.Drawing.Size(88, 24)
        Me.TextBox410.TabIndex = 235
        Me.TextBox410.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox401
        '
        Me.TextBox401.Location = New System.Drawing.Point(320, 79)
        Me.TextBox401.Multiline = True
        Me.TextBox401.Name = "TextBox401"
        Me.TextBox401.Size = New System.Drawing.Size(88, 24)
        Me.TextBox401.TabIndex = 225
        Me.TextBox401.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label410
        '
        Me.Label410.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label410.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label410.Location = New System.Drawing.Point(24, 247)
        Me.Label410.Name = "Label410"
        Me.Label410.Size = New System.Drawing.Size(296, 24)
        Me.Label410.TabIndex = 243
        Me.Label410.Text = "排水安全率                    　     ｆ"
        Me.Label410.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(422, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(221, 48)
        Me.Label3.TabIndex = 224
        Me.Label3.Text = "入力単位は基本データで選択した単位で入力して下さい。"
        '
        'Label408
        '
        Me.Label408.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label408.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label408.Location = New System.Drawing.Point(24, 223)
        Me.Label408.Name = "Label408"
        Me.Label408.Size = New System.Drawing.Size(296, 24)
        Me.Label408.TabIndex = 242
        Me.Label408.Text = "基礎地盤の透水係数                Kf (m/min)"
        Me.Label408.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Red
        Me.Label13.Location = New System.Drawing.Point(422, 140)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(221, 27)
        Me.Label13.TabIndex = 223
        Me.Label13.Text = "注：透水係数の単位について"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox401
        '
        Me.PictureBox401.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox401.ErrorImage = CType(resources.GetObject("PictureBox401.ErrorImage"), System.Drawing.Image)
        Me.PictureBox401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PictureBox401.InitialImage = Nothing
        Me.PictureBox401.Location = New System.Drawing.Point(24, 288)
        Me.PictureBox401.Name = "PictureBox401"
        Me.PictureBox401.Size = New System.Drawing.Size(620, 400)
        Me.PictureBox401.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox401.TabIndex = 222
        Me.PictureBox401.TabStop = False
        '
        'Label404
        '
        Me.Label404.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label404.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label404.Location = New System.Drawing.Point(24, 151)
        Me.Label404.Name = "Label404"
        Me.Label404.Size = New System.Drawing.Size(296, 24)
        Me.Label404.TabIndex = 240
        Me.Label404.Text = "河床から締切り先端までの深さ　　      h1 (m)"
        Me.Label404.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button401
        '
        Me.Button401.BackColor = System.Drawing.SystemColors.Control
        Me.Button401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button401.Location = New System.Drawing.Point(507, 28)
        Me.Button401.Name = "Button401"
        Me.Button401.Size = New System.Drawing.Size(123, 34)
        Me.Button401.TabIndex = 220
        Me.Button401.Text = "OK"
        Me.Button401.UseVisualStyleBackColor = False
        '
        'Label403
        '
        Me.Label403.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label403.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label403.Location = New System.Drawing.Point(24, 127)
        Me.Label403.Name = "Label403"
        Me.Label403.Size = New System.Drawing.Size(296, 24)
        Me.Label403.TabIndex = 239
        Me.Label403.Text = "締切り先端から不透水層までの深さ　   ｄ  (m)"
        Me.Label403.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button402
        '
        Me.Button402.BackColor = System.Drawing.SystemColors.Control
        Me.Button402.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button402.Location = New System.Drawing.Point(507, 79)
        Me.Button402.Name = "Button402"
        Me.Button402.Size = New System.Drawing.Size(123, 34)
        Me.Button402.TabIndex = 221
        Me.Button402.Text = "キャンセル"
        Me.Button402.UseVisualStyleBackColor = False
        '
        'Label402
        '
        Me.Label402.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label402.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label402.Location = New System.Drawing.Point(24, 103)
        Me.Label402.Name = "Label402"
        Me.Label402.Size = New System.Drawing.Size(296, 24)
        Me.Label402.TabIndex = 238
        Me.Label402.Text = "締切りの内側と外側の水位差　   　    Ｈ  (m)"
        Me.Label402.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label401
        '
        Me.Label401.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label401.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label401.Location = New System.Drawing.Point(24, 79)
        Me.Label401.Name = "Label401"
        Me.Label401.Size = New System.Drawing.Size(296, 24)
        Me.Label401.TabIndex = 237
        Me.Label401.Text = "締切り天端幅　　　　　　　　　　 　  S   (m)"
        Me.Label401.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label405
        '
        Me.Label405.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label405.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label405.Location = New System.Drawing.Point(24, 175)
        Me.Label405.Name = "Label405"
        Me.Label405.Size = New System.Drawing.Size(296, 24)
        Me.Label405.TabIndex = 241
        Me.Label405.Text = "締切り内側の水位から締切り先端までの深さ h2(m)"
        Me.Label405.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label14
        '
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label14.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(24, 199)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(296, 24)
        Me.Label14.TabIndex = 244
        Me.Label14.Text = "締切り延長    　                　    BL (m)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(24, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(444, 40)
        Me.Label1.TabIndex = 245
        Me.Label1.Text = vbCrLf
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Form6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(670, 712)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label405)
        Me.Controls.Add(Me.Label401)
        Me.Controls.Add(Me.Label402)
        Me.Controls.Add(Me.Button402)
        Me.Controls.Add(Me.Label403)
        Me.Controls.Add(Me.Button401)
        Me.Controls.Add(Me.Label404)
        Me.Controls.Add(Me.PictureBox401)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label408)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label410)
        Me.Controls.Add(Me.TextBox401)
        Me.Controls.Add(Me.TextBox410)
        Me.Controls.Add(Me.TextBox402)
        Me.Controls.Add(Me.TextBox408)
        Me.Controls.Add(Me.TextBox403)
        Me.Controls.Add(Me.TextBox21)
        Me.Controls.Add(Me.TextBox404)
        Me.Controls.Add(Me.TextBox405)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form6"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "矢板締切り浸透　浸透工寸法・地層データ入力"
        CType(Me.PictureBox401, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox405 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox404 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox403 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox408 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox402 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox410 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox401 As System.Windows.Forms.TextBox
    Friend WithEvents Label410 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label408 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents PictureBox401 As System.Windows.Forms.PictureBox
    Friend WithEvents Label404 As System.Windows.Forms.Label
    Friend WithEvents Button401 As System.Windows.Forms.Button
    Friend WithEvents Label403 As System.Windows.Forms.Label
    Friend WithEvents Button402 As System.Windows.Forms.Button
    Friend WithEvents Label402 As System.Windows.Forms.Label
    Friend WithEvents Label401 As System.Windows.Forms.Label
    Friend WithEvents Label405 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
