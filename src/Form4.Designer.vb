<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form4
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

    Friend WithEvents Button401 As System.Windows.Forms.Button
    Friend WithEvents Button402 As System.Windows.Forms.Button
    Friend WithEvents Button403 As System.Windows.Forms.Button
    Friend WithEvents Button404 As System.Windows.Forms.Button
    Friend WithEvents Button405 As System.Windows.Forms.Button
    Friend WithEvents Button406 As System.Windows.Forms.Button
    Friend WithEvents Button407 As System.Windows.Forms.Button
    Friend WithEvents Button408 As System.Windows.Forms.Button
    Friend WithEvents Button409 As System.Windows.Forms.Button
    Friend WithEvents Button410 As System.Windows.Forms.Button
    Friend WithEvents GroupBox401 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox402 As System.Windows.Forms.GroupBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button401 = New System.Windows.Forms.Button
        Me.Button402 = New System.Windows.Forms.Button
        Me.Button403 = New System.Windows.Forms.Button
        Me.Button404 = New System.Windows.Forms.Button
        Me.Button405 = New System.Windows.Forms.Button
        Me.Button406 = New System.Windows.Forms.Button
        Me.Button407 = New System.Windows.Forms.Button
        Me.Button408 = New System.Windows.Forms.Button
        Me.Button409 = New System.Windows.Forms.Button
        Me.Button410 = New System.Windows.Forms.Button
        Me.GroupBox401 = New System.Windows.Forms.GroupBox
        Me.GroupBox402 = New System.Windows.Forms.GroupBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox401.SuspendLayout()
        Me.GroupBox402.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button401
        '
        Me.Button401.Location = New System.Drawing.Point(16, 24)
        Me.Button401.Name = "Button401"
        Me.Button401.Size = New System.Drawing.Size(144, 28)
        Me.Button401.TabIndex = 0
        Me.Button401.Text = "新規作成"
        '
        'Button402
        '
        Me.Button402.Location = New System.Drawing.Point(176, 24)
        Me.Button402.Name = "Button402"
        Me.Button402.Size = New System.Drawing.Size(144, 28)
        Me.Button402.TabIndex = 1
        Me.Button402.Text = "開く"
        '
        'Button403
        '
        Me.Button403.Location = New System.Drawing.Point(16, 24)
        Me.Button403.Name = "Button403"
        Me.Button403.Size = New System.Drawing.Size(304, 28)
        Me.Button403.TabIndex = 2
        Me.Button403.Text = "井戸排水　基本データ"
        '
        'Button404
        '
        Me.Button404.Location = New System.Drawing.Point(16, 60)
        Me.Button404.Name = "Button404"
        Me.Button404.Size = New System.Drawing.Size(304, 28)
        Me.Button404.TabIndex = 3
        Me.Button404.Text = "土提締切り　基本データ"
        '
        'Button405
        '
        Me.Button405.Location = New System.Drawing.Point(16, 96)
        Me.Button405.Name = "Button405"
        Me.Button405.Size = New System.Drawing.Size(304, 28)
        Me.Button405.TabIndex = 4
        Me.Button405.Text = "土提締切り　堤体寸法・地層データ"
        '
        'Button406
        '
        Me.Button406.Location = New System.Drawing.Point(16, 132)
        Me.Button406.Name = "Button406"
        Me.Button406.Size = New System.Drawing.Size(304, 28)
        Me.Button406.TabIndex = 5
        Me.Button406.Text = "矢板締切り　基本データ"
        '
        'Button407
        '
        Me.Button407.Location = New System.Drawing.Point(16, 168)
        Me.Button407.Name = "Button407"
        Me.Button407.Size = New System.Drawing.Size(304, 28)
        Me.Button407.TabIndex = 6
        Me.Button407.Text = "矢板締切り　寸法・地層データ"
        '
        'Button408
        '
        Me.Button408.Location = New System.Drawing.Point(16, 204)
        Me.Button408.Name = "Button408"
        Me.Button408.Size = New System.Drawing.Size(304, 28)
        Me.Button408.TabIndex = 7
        Me.Button408.Text = "排水ポンプの選定"
        '
        'Button409
        '
        Me.Button409.Location = New System.Drawing.Point(16, 240)
        Me.Button409.Name = "Button409"
        Me.Button409.Size = New System.Drawing.Size(304, 28)
        Me.Button409.TabIndex = 8
        Me.Button409.Text = "印刷"
        '
        'Button410
        '
        Me.Button410.Location = New System.Drawing.Point(124, 376)
        Me.Button410.Name = "Button410"
        Me.Button410.Size = New System.Drawing.Size(120, 28)
        Me.Button410.TabIndex = 9
        Me.Button410.Text = "終了"
        '
        'GroupBox401
        '
        Me.GroupBox401.Controls.Add(Me.Button401)
        Me.GroupBox401.Controls.Add(Me.Button402)
        Me.GroupBox401.Location = New System.Drawing.Point(16, 8)
        Me.GroupBox401.Name = "GroupBox401"
        Me.GroupBox401.Size = New System.Drawing.Size(336, 64)
        Me.GroupBox401.TabIndex = 10
        Me.GroupBox401.TabStop = False
        Me.GroupBox401.Text = "データファイル"
        '
        'GroupBox402
        '
        Me.GroupBox402.Controls.Add(Me.Button403)
        Me.GroupBox402.Controls.Add(Me.Button404)
        Me.GroupBox402.Controls.Add(Me.Button405)
        Me.GroupBox402.Controls.Add(Me.Button406)
        Me.GroupBox402.Controls.Add(Me.Button407)
        Me.GroupBox402.Controls.Add(Me.Button408)
        Me.GroupBox402.Controls.Add(Me.Button409)
        Me.GroupBox402.Location = New System.Drawing.Point(16, 80)
        Me.GroupBox402.Name = "GroupBox402"
        Me.GroupBox402.Size = New System.Drawing.Size(336, 284)
        Me.GroupBox402.TabIndex = 11
        Me.GroupBox402.TabStop = False
        Me.GroupBox402.Text = "入出力選択"
        Me.GroupBox402.Enabled = False
        '
        'Form4
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(7, 13)
        Me.ClientSize = New System.Drawing.Size(368, 416)
        Me.Controls.Add(Me.GroupBox401)
        Me.Controls.Add(Me.GroupBox402)
        Me.Controls.Add(Me.Button410)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Name = "Form4"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "入出力選択"
        Me.GroupBox401.ResumeLayout(False)
        Me.GroupBox402.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
