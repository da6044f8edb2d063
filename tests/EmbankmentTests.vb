''' <summary>土提締切り: Form7 (基本データ) and Form5 (堤体寸法・地層データ).</summary>
Public Class EmbankmentTests

    ''' <summary>Form7's OK on a new file, for the given condition (Radio401, Radio402, RadioButton1).</summary>
    Friend Shared Sub SaveBasicData(ByVal condition As Integer)
        Dim form = Opened(Of CYBEVO.Form7)()
        form.TextBox201.Text = "堤防工事"
        ' The array starts with an empty name so that condition 1, 2 or 3 indexes Radio401,
        ' Radio402 or RadioButton1 directly. Single throws if no radio button in the group has
        ' that name, which is what condition 0 would ask for.
        form.GroupBox401.Controls.OfType(Of RadioButton)().Single(Function(r) r.Name = {"", "Radio401", "Radio402", "RadioButton1"}(condition)).Checked = True
        form.RadioButton3.Checked = True
        form.RadioButton8.Checked = True
        ' The one queued Yes answers the 入力終了ＯＫ confirmation. Any further box would be cancelled
        ' and added to Messages as unexpected, failing the assertion below.
        Using box As New Dialogs(DialogResult.Yes)
            form.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub Form7OkWritesTitleConditionMethodAndUnit()
        Start().Close()
        SaveBasicData(2)
        Assert.Equal("堤防工事", RecordText(1))
        Assert.Equal(2, Record(3))
        ' Record 38 holds 2 here, yet Form5's OK later writes C(0) to the same record, as the
        ' Form5 test shows with 3.
        Assert.Equal(2, Record(38))
        Assert.Equal(1, Record(151))
        Assert.Equal(1, Record(80))
        Assert.Equal(2, Record(86))
        Assert.Equal(3, Record(90))
        Assert.Equal(0.01, Record(91))
        Assert.Equal(9999, CYBEVO.NEW4)
    End Sub

    <Fact>
    Public Sub NoToTheConfirmationKeepsForm7AndForm5OpenUnsaved()
        Start().Close()
        Dim basic = Opened(Of CYBEVO.Form7)()
        basic.Radio402.Checked = True
        ' No answers the confirmation, so neither form may close or write. Records 38 and 40 stay
        ' 0, where a Yes would leave 2 and 10.
        Using box As New Dialogs(DialogResult.No)
            basic.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
        Assert.False(basic.IsDisposed)
        Assert.Equal(0, Record(38))
        basic.Close()

        ' DimensionsForm has already saved Form7 under condition 3 with a Yes, so this checks
        ' Form5's own No, not Form7's.
        Dim sizes = DimensionsForm()
        Using New Dialogs(DialogResult.No)
            sizes.Button401.PerformClick()
        End Using
        Assert.False(sizes.IsDisposed)
        Assert.Equal(0, Record(40))
        sizes.Close()
    End Sub

    <Fact>
    Public Sub Form7ShowsTheSavedConditionWithItsFigure()
        Start().Close()
        SaveBasicData(2)
        Reopen().Close()
        Dim form = Opened(Of CYBEVO.Form7)()
        Assert.True(form.Radio402.Checked)
        ' A 500 × 194 image shows that the figure, and not only the radio button, follows the
        ' saved condition.
        Assert.Equal(New Size(500, 194), form.PictureBox401.Image.Size)
        Assert.Equal(13, CYBEVO.TEKIYOU)
        form.Close()
    End Sub

    ''' <summary>Form5 on a new file after Form7's OK for the condition, its sizes entered.</summary>
    Friend Shared Function DimensionsForm(Optional ByVal condition As Integer = 3) As CYBEVO.Form5
        ' Closing Start first makes each call begin on a new file; the default condition 3 selects
        ' RadioButton1.
        Start().Close()
        SaveBasicData(condition)
        Dim form = Opened(Of CYBEVO.Form5)()
        form.TextBox401.Text = "3"
        form.TextBox403.Text = "2"
        form.TextBox404.Text = "1.5"
        form.TextBox405.Text = "2"
        form.TextBox21.Text = "100"
        form.TextBox406.Text = "1.5"
        form.TextBox407.Text = "0.001"
        form.TextBox408.Text = "0.002"
        form.TextBox409.Text = "5"
        form.TextBox410.Text = "1.2"
        Return form
    End Function

    <Fact>
    Public Sub Form5OkWritesSizesWithTheBaseWidth()
        Dim form = DimensionsForm()
        Using box As New Dialogs(DialogResult.Yes)
            form.Button401.PerformClick()
            Assert.Equal({"入力終了ＯＫ"}, box.Messages)
        End Using
        ' C(0) to C(11) in records 38 to 49; L2 = L0 + h(n1 + n2) = 3 + 2 × 3.5.
        Assert.Equal({3.0, 3, 10, 2, 1.5, 2, 1.5, 0.001, 0.002, 5, 1.2, 100}, Enumerable.Range(38, 12).Select(AddressOf Record).ToArray())
        Assert.Equal(14, Record(77))
    End Sub

    <Fact>
    Public Sub Form5NumberBoxTakesBackspace()
        Dim form = DimensionsForm()
        ' The two asserts expect opposite results for backspace and for a letter, so the number
        ' box's key filter must let the editing key through.
        Assert.False(Pressed(form.TextBox401, ControlChars.Back))
        Assert.True(Pressed(form.TextBox401, "a"c))
        form.Close()
    End Sub

    <Fact>
    Public Sub Form5RefusesANonNumberAndSavesNothing()
        Dim form = DimensionsForm()
        ' A kanji numeral fails the number check, so OK shows the crest-width message and stops
        ' before writing anything. Records 39 and 41 stay 0, where a Yes would store 3 and 2.
        form.TextBox401.Text = "三"
        ' OK is the only answer queued; if a confirmation followed the error box, it would be
        ' recorded as an unexpected box.
        Using box As New Dialogs(DialogResult.OK)
            form.Button401.PerformClick()
            Assert.Equal({"堤体天端幅は数値を入力してください"}, box.Messages)
        End Using
        Assert.Equal(0, Record(39))
        Assert.Equal(0, Record(41))
        form.Close()
    End Sub
End Class
