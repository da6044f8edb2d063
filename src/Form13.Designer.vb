<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form13
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1303 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1304 As System.Windows.Forms.TextBox
    Friend WithEvents Label1304 As System.Windows.Forms.Label
    Friend WithEvents Label1303 As System.Windows.Forms.Label
    Friend WithEvents Button1302 As System.Windows.Forms.Button
    Friend WithEvents Button1301 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1301 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox1303 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label1301 As System.Windows.Forms.Label
    Friend WithEvents TextBox1301 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1301 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1303 As System.Windows.Forms.Button
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form13))
        Me.GroupBox1303 = New System.Windows.Forms.GroupBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1303 = New System.Windows.Forms.TextBox
        Me.TextBox1304 = New System.Windows.Forms.TextBox
        Me.Label1304 = New System.Windows.Forms.Label
        Me.Label1303 = New System.Windows.Forms.Label
        Me.ComboBox1301 = New System.Windows.Forms.ComboBox
        Me.Button1303 = New System.Windows.Forms.Button
        Me.Button1302 = New System.Windows.Forms.Button
        Me.Button1301 = New System.Windows.Forms.Button
        Me.Label1301 = New System.Windows.Forms.Label
        Me.TextBox1301 = New System.Windows.Forms.TextBox
        Me.GroupBox1301 = New System.Windows.Forms.GroupBox
        Me.GroupBox1303.SuspendLayout()
        Me.GroupBox1301.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1303
        '
        Me.GroupBox1303.Controls.Add(Me.TextBox2)
        Me.GroupBox1303.Controls.Add(Me.TextBox1)
        Me.GroupBox1303.Controls.Add(Me.Label1)
        Me.GroupBox1303.Controls.Add(Me.TextBox1303)
        Me.GroupBox1303.Controls.Add(Me.TextBox1304)
        Me.GroupBox1303.Controls.Add(Me.Label1304)
        Me.GroupBox1303.Controls.Add(Me.Label1303)
        Me.GroupBox1303.Controls.Add(Me.ComboBox1301)
        Me.GroupBox1303.Controls.Add(Me.Button1303)
        Me.GroupBox1303.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1303.Location = New System.Drawing.Point(16, 105)
        Me.GroupBox1303.Name = "GroupBox1303"
        Me.GroupBox1303.Size = New System.Drawing.Size(468, 242)
        Me.GroupBox1303.TabIndex = 2
        Me.GroupBox1303.TabStop = False
        Me.GroupBox1303.Text = "排水ポンプの選定"
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(120, 148)
        Me.TextBox2.MaximumSize = New System.Drawing.Size(237, 24)
        Me.TextBox2.MinimumSize = New System.Drawing.Size(237, 24)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(237, 24)
        Me.TextBox2.TabIndex = 213
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(222, 172)
        Me.TextBox1.MaximumSize = New System.Drawing.Size(135, 24)
        Me.TextBox1.MinimumSize = New System.Drawing.Size(135, 24)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(135, 24)
        Me.TextBox1.TabIndex = 212
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 172)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(217, 24)
        Me.Label1.TabIndex = 211
        Me.Label1.Text = "ポンプ台数　（台）"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1303
        '
        Me.TextBox1303.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1303.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1303.Location = New System.Drawing.Point(120, 126)
        Me.TextBox1303.MaximumSize = New System.Drawing.Size(237, 24)
        Me.TextBox1303.MinimumSize = New System.Drawing.Size(237, 24)
        Me.TextBox1303.Name = "TextBox1303"
        Me.TextBox1303.Size = New System.Drawing.Size(237, 24)
        Me.TextBox1303.TabIndex = 209
        Me.TextBox1303.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1304
        '
        Me.TextBox1304.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1304.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1304.Location = New System.Drawing.Point(222, 196)
        Me.TextBox1304.MaximumSize = New System.Drawing.Size(135, 24)
        Me.TextBox1304.MinimumSize = New System.Drawing.Size(135, 24)
        Me.TextBox1304.Name = "TextBox1304"
        Me.TextBox1304.ReadOnly = True
        Me.TextBox1304.Size = New System.Drawing.Size(135, 24)
        Me.TextBox1304.TabIndex = 208
        Me.TextBox1304.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1304
        '
        Me.Label1304.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1304.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1304.Location = New System.Drawing.Point(8, 196)
        Me.Label1304.Name = "Label1304"
        Me.Label1304.Size = New System.Drawing.Size(217, 24)
        Me.Label1304.TabIndex = 207
        Me.Label1304.Text = "排水ポンプ可能排水量 Qｑ (m3/min)"
        Me.Label1304.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1303
        '
        Me.Label1303.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1303.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1303.Location = New System.Drawing.Point(8, 24)
        Me.Label1303.Name = "Label1303"
        Me.Label1303.Size = New System.Drawing.Size(112, 148)
        Me.Label1303.TabIndex = 205
        Me.Label1303.Text = "使用排水ポンプ"
        Me.Label1303.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox1301
        '
        Me.ComboBox1301.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ComboBox1301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1301.Items.AddRange(New Object() {"入力", "口径   50㎜　 0.20m3/min", "口径   80㎜　 0.50m3/min", "口径  100㎜ 　1.00m3/min", "口径  150㎜　 2.00m3/min", "口径  200㎜　 4.00m3/min"})
        Me.ComboBox1301.Location = New System.Drawing.Point(120, 24)
        Me.ComboBox1301.MaxDropDownItems = 22
        Me.ComboBox1301.Name = "ComboBox1301"
        Me.ComboBox1301.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1301.Size = New System.Drawing.Size(237, 109)
        Me.ComboBox1301.TabIndex = 33
        '
        'Button1303
        '
        Me.Button1303.BackColor = System.Drawing.SystemColors.Control
        Me.Button1303.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1303.Location = New System.Drawing.Point(372, 24)
        Me.Button1303.Name = "Button1303"
        Me.Button1303.Size = New System.Drawing.Size(80, 24)
        Me.Button1303.TabIndex = 210
        Me.Button1303.Text = "OK"
        Me.Button1303.UseVisualStyleBackColor = False
        '
        'Button1302
        '
        Me.Button1302.BackColor = System.Drawing.SystemColors.Control
        Me.Button1302.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1302.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1302.Location = New System.Drawing.Point(368, 32)
        Me.Button1302.Name = "Button1302"
        Me.Button1302.Size = New System.Drawing.Size(80, 24)
        Me.Button1302.TabIndex = 32
        Me.Button1302.Text = "キャンセル"
        Me.Button1302.UseVisualStyleBackColor = False
        '
        'Button1301
        '
        Me.Button1301.BackColor = System.Drawing.SystemColors.Control
        Me.Button1301.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1301.Enabled = False
        Me.Button1301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button1301.Location = New System.Drawing.Point(368, 72)
        Me.Button1301.Name = "Button1301"
        Me.Button1301.Size = New System.Drawing.Size(80, 24)
        Me.Button1301.TabIndex = 31
        Me.Button1301.Text = "OK"
        Me.Button1301.UseVisualStyleBackColor = False
        Me.Button1301.Visible = False
        '
        'Label1301
        '
        Me.Label1301.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1301.Location = New System.Drawing.Point(8, 24)
        Me.Label1301.Name = "Label1301"
        Me.Label1301.Size = New System.Drawing.Size(200, 24)
        Me.Label1301.TabIndex = 205
        Me.Label1301.Text = "必要排水量   Ｑo (m3/min)"
        Me.Label1301.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1301
        '
        Me.TextBox1301.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1301.Location = New System.Drawing.Point(208, 24)
        Me.TextBox1301.MaximumSize = New System.Drawing.Size(88, 24)
        Me.TextBox1301.MinimumSize = New System.Drawing.Size(88, 24)
        Me.TextBox1301.Multiline = True
        Me.TextBox1301.Name = "TextBox1301"
        Me.TextBox1301.ReadOnly = True
        Me.TextBox1301.Size = New System.Drawing.Size(88, 24)
        Me.TextBox1301.TabIndex = 206
        Me.TextBox1301.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupBox1301
        '
        Me.GroupBox1301.Controls.Add(Me.TextBox1301)
        Me.GroupBox1301.Controls.Add(Me.Label1301)
        Me.GroupBox1301.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1301.Location = New System.Drawing.Point(16, 24)
        Me.GroupBox1301.Name = "GroupBox1301"
        Me.GroupBox1301.Size = New System.Drawing.Size(312, 64)
        Me.GroupBox1301.TabIndex = 0
        Me.GroupBox1301.TabStop = False
        Me.GroupBox1301.Text = "軸対称浸透排水"
        '
        'Form13
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(496, 359)
        Me.Controls.Add(Me.Button1301)
        Me.Controls.Add(Me.GroupBox1303)
        Me.Controls.Add(Me.GroupBox1301)
        Me.Controls.Add(Me.Button1302)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form13"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "排水ポンプの選定"
        Me.GroupBox1303.ResumeLayout(False)
        Me.GroupBox1303.PerformLayout()
        Me.GroupBox1301.ResumeLayout(False)
        Me.GroupBox1301.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
