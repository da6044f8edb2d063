''' <summary>矢板締切り: Form11 (基本データ) and Form6 (寸法・地層データ).</summary>
Public Class SheetPileTests

    ''' <summary>
    ''' Fills Form11 with a title, the wall choice (Radio402 for a double wall, Radio401 otherwise)
    ''' and RadioButton9. It then answers the single 入力終了ＯＫ confirmation with Yes, so the entries
    ''' are written to the current data file.
    ''' </summary>
    Friend Shared Sub SaveBasicData(ByVal doubleWall As Boolean)
        Dim form = Opened(Of CYBEVO.Form11)()
        form.TextBox201.Text = "矢板工事"
        If doubleWall Then form.Radio402.Checked = True Else form.Radio401.Checked = True
        form.RadioButton9.Checked = True
        Using box As New Dialogs(DialogResult.Yes)
            form.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Form11OkWritesTitleChoiceAndUnit()
        Start().Close()
        SaveBasicData(True)
        Assert.Equal("矢板工事", RecordText(1))
        Assert.Equal(3, Record(3))
        Assert.Equal(2, Record(38))
        Assert.Equal(1, Record(80))
        Assert.Equal(3, Record(86))
        Assert.Equal(2, Record(90))
        Assert.Equal(60, Record(91))
    End Sub

    <Fact>
    Public Sub NoToTheConfirmationKeepsForm11AndForm6OpenUnsaved()
        Start().Close()
        Dim basic = Opened(Of CYBEVO.Form11)()
        basic.Radio402.Checked = True
        Using box As New Dialogs(DialogResult.No)
            basic.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
        ' No to the confirmation keeps the form open, and record 38 is not written.
        Assert.False(basic.IsDisposed)
        Assert.Equal(0, Record(38))
        basic.Close()

        Dim sizes = DimensionsForm()
        Using New Dialogs(DialogResult.No)
            sizes.Button401.PerformClick()
        End Using
        Assert.False(sizes.IsDisposed)
        Assert.Equal(0, Record(39))
        sizes.Close()
    End Sub

    <Fact>
    Public Sub Form11ShowsTheSavedChoiceWithItsFigure()
        Start().Close()
        SaveBasicData(True)
        Reopen().Close()
        Dim form = Opened(Of CYBEVO.Form11)()
        Assert.True(form.Radio402.Checked)
        Assert.Equal(New Size(379, 283), form.PictureBox401.Image.Size)
        Assert.Equal(16, CYBEVO.TEKIYOU)
        form.Close()
    End Sub

    ''' <summary>
    ''' Makes a new data file, saves double-wall basic data, then opens Form6 with eight sizes typed
    ''' in. Nothing is confirmed, so each caller presses Button401 and answers the dialog itself.
    ''' </summary>
    Friend Shared Function DimensionsForm() As CYBEVO.Form6
        Start().Close()
        SaveBasicData(True)
        Dim form = Opened(Of CYBEVO.Form6)()
        form.TextBox401.Text = "4"
        form.TextBox402.Text = "3"
        form.TextBox403.Text = "6"
        form.TextBox404.Text = "2.5"
        form.TextBox405.Text = "5"
        form.TextBox21.Text = "80"
        form.TextBox408.Text = "0.0001"
        form.TextBox410.Text = "1.5"
        Return form
    End Function

    <Fact>
    Public Sub Form6OkWritesSizesAndTheCopiedValues()
        Dim form = DimensionsForm()
        Using box As New Dialogs(DialogResult.Yes)
            form.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
        ' C(6) = H, C(7) = Kf and C(9) = d are copies.
        Assert.Equal({2.0, 4, 3, 6, 2.5, 5, 3, 0.0001, 0.0001, 6, 1.5, 80}, Enumerable.Range(38, 12).Select(AddressOf Record).ToArray())
        Assert.Equal(3, Record(3))
        Assert.Equal(16, Record(77))
    End Sub

    <Fact>
    Public Sub Form6NumberBoxTakesBackspace()
        Dim form = DimensionsForm()
        ' Pressed returns whether the form swallowed the key: Backspace passes through, while a
        ' letter is blocked.
        Assert.False(Pressed(form.TextBox401, ControlChars.Back))
        Assert.True(Pressed(form.TextBox401, "a"c))
        form.Close()
    End Sub

    <Fact>
    Public Sub Form6RefusesANegativeDepthAndSavesNothing()
        Dim form = DimensionsForm()
        form.TextBox403.Text = "-6"
        ' The only message is the depth error, answered with OK. Record 39 keeps its earlier
        ' value, showing that no size was written.
        Using box As New Dialogs(DialogResult.OK)
            form.Button401.PerformClick()
            Assert.Equal({"締切り先端から不透水層までの深さは+で入力です"}, box.Messages)
        End Using
        Assert.Equal(0, Record(39))
        form.Close()
    End Sub
End Class
