''' <summary>
''' Tests Form4's choice of data file. 新規作成 creates a file of fixed size and enables the input
''' forms, while a cancelled open dialog leaves them disabled. A second file chosen in the same run
''' starts without the first file's basic-data state, and reopening the first file brings its data
''' back.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub NewDataFileOpensTheFormsAndForm2LoadsIt()
        Dim menu = Start()
        ' 1740 records of 128 bytes each give a file of 222,720 bytes.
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
        ' Form4 is built directly rather than through Start, so no data file has been chosen yet.
        Dim menu As New CYBEVO.Form4
        menu.Show()
        menu.OpenFileDialog1.InitialDirectory = Folder
        Using New Dialogs(DialogResult.Cancel)
            menu.Button402.PerformClick()
        End Using
        Assert.False(menu.GroupBox402.Enabled)
        menu.Close()
    End Sub

    <Fact>
    Public Sub ChosenFileDoesNotKeepThePreviousFilesBasicDataState()
        Dim menu = Start()
        Dim first = CYBEVO.savefile
        Dim form = Opened(Of CYBEVO.Form2)()
        form.TextBox201.Text = "第1工区"
        form.Button201.PerformClick()

        ' A second 新規作成 in the same run: its basic data is not entered yet.
        NewFile(menu, first & ".2")
        Using box As New Dialogs(DialogResult.Cancel)
            Opened(Of CYBEVO.Form5)().Close()
            Assert.Equal({"基本データが未入力です"}, box.Messages)
        End Using

        ' Form2's キャンセル → はい, then 開く of the first file: Form2 reads that file.
        form = Opened(Of CYBEVO.Form2)()
        Using New Dialogs(DialogResult.Yes)
            form.Button202.PerformClick()
        End Using
        form.Close()
        ' Opening the first file again must make Form2 read that file's title rather than the
        ' empty state of the second file.
        OpenFile(menu, first)
        form = Opened(Of CYBEVO.Form2)()
        Assert.Equal("第1工区", form.TextBox201.Text)
        form.Close()
        menu.Close()
    End Sub
End Class
