Public Class StartTests

    <Fact>
    Public Sub NewDataFileOpensTheFormsAndForm2LoadsIt()
        Dim menu = Start()
        Assert.Equal(1740L * 128, New FileInfo(CYBEVO.savefile).Length)
        Assert.Equal(999, CYBEVO.NEW4)
        Assert.True(menu.GroupBox402.Enabled)

        Dim form = Opened(Of CYBEVO.Form2)()
        Assert.Equal("", form.TextBox201.Text)
        Assert.True(form.Radio207.Checked)
        form.Close()
        menu.Close()
    End Sub

    <Fact>
    Public Sub CancelledDialogLeavesTheFormsDisabled()
        Dim menu As New CYBEVO.Form4
        menu.Show()
        Using New Dialogs(DialogResult.Cancel)
            menu.Button402.PerformClick()
        End Using
        Assert.False(menu.GroupBox402.Enabled)
        menu.Close()
    End Sub
End Class
