' Event handlers let the user change what PageSet lays out: two buttons store fonts chosen in
' dialogs into FONTB and FONTC, the list box copies a leading number into NumericUpDown1, and
' Button6 sets the WAKUSEN flag. Each working handler then calls PageSet so the new setting takes
' effect. The shared fields are read by PageSet.
Imports System.Drawing.Printing
Imports System.Drawing.Printing.PrinterSettings

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    Private Sub ButtonFB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFB.Click
        Try
            FontDialogB.ShowEffects = True
            ' The dialog result is not checked, so Cancel also reaches the assignment below and
            ' stores the dialog's current font.
            FontDialogB.ShowDialog()
            ' Mono disposes the font it handed out before, so FONTB takes the new one here.
            FONTB = FontDialogB.Font

        Catch err As Exception
            System.Windows.Forms.MessageBox.Show(err.Message)
        End Try
        ' A separate Try lets PageSet run even when the font dialog step failed.
        Try

            PageSet()
            Me.Show()
        Catch er As Exception
            System.Windows.Forms.MessageBox.Show(er.Message)
        End Try
    End Sub

    Private Sub ButtonFC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFC.Click
        Try
            FontDialogC.ShowEffects = True
            FontDialogC.ShowDialog()
            ' Mono disposes the font it handed out before, so FONTC takes the new one here.
            FONTC = FontDialogC.Font

        Catch err As Exception
            System.Windows.Forms.MessageBox.Show(err.Message)
        End Try

        Try

            PageSet()
            Me.Show()
        Catch er As Exception
            System.Windows.Forms.MessageBox.Show(er.Message)
        End Try
    End Sub

    Private Sub CheckBoxA_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        ' Val reads only the leading digits of the first two characters, so an item "10 pt" gives
        ' 10.
        NumericUpDown1.Value = Val(Microsoft.VisualBasic.Left(CStr(ListBox1.SelectedItem), 2))
        PageSet()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub PrintDocument24_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument24.PrintPage

    End Sub

    Private Sub PrintDocument25_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument25.PrintPage

    End Sub

    Private Sub Button6_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Msg = MsgBox("枠線有り", MsgBoxStyle.YesNo, "枠線の有無")
        ' Yes stores 1; No or any other answer stores 2.
        If (Msg = vbYes) Then
            WAKUSEN = 1
        Else
            WAKUSEN = 2

        End If
        PageSet()

    End Sub
End Class
