''' <summary>
''' 入出力選択画面: the start of the program. A data file is chosen first (new or existing), then
''' each input form opens modally on that file, and the report modeless. A modal form is disposed
''' when it closes, so that no finalizer disposes it later on another thread.
''' </summary>
Public Class Form4

    '新規作成
    Private Sub Button401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button401.Click
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        savefile = SaveFileDialog1.FileName
        ' Random records are 128 bytes. The new file already reaches record 1740, the highest one
        ' any form reads, and every record reads back as 0 or "".
        IO.File.WriteAllBytes(savefile, New Byte(1740 * 128 - 1) {})
        '新規作成は999
        NEW4 = 999
        NEW2 = 0
        GroupBox402.Enabled = True
    End Sub

    '開く
    Private Sub Button402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button402.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        savefile = OpenFileDialog1.FileName
        '開くは9999
        NEW4 = 9999
        NEW2 = 0
        GroupBox402.Enabled = True
    End Sub

    Private Sub Button403_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button403.Click
        Using H As New Form2
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button404_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button404.Click
        Using H As New Form7
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button405_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button405.Click
        Using H As New Form5
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button406_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button406.Click
        Using H As New Form11
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button407_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button407.Click
        Using H As New Form6
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button408_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button408.Click
        Using H As New Form13
            H.ShowDialog()
        End Using
    End Sub

    Private Sub Button409_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button409.Click
        ' GOPRI shows itself while it is built (NumericUpDown1's first value runs PageSet), so it
        ' opens modeless.
        Dim H As New GOPRI
        H.Show()
    End Sub

    '終了
    Private Sub Button410_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button410.Click
        Me.Close()
    End Sub
End Class
