''' <summary>
''' Tests Form2, the basic-data input. OK writes the entries into the data file, and Form2 in a
''' restarted program shows them again. キャンセル answered with Yes clears the choices. A Form2 that
''' Form5 or Form6 opens modally is disposed once the user leaves it. Each test begins with
''' Start().Close(), which clears the shared globals and makes a new data file that Record and
''' RecordText then read.
''' </summary>
Public Class Form2Tests

    <Fact>
    Public Sub OkWritesTitleAndChoicesAndANewForm2ShowsThem()
        Start().Close()
        Dim form = Opened(Of CYBEVO.Form2)()
        form.TextBox201.Text = "第1工区"
        form.Radio205.Checked = True
        form.Radio209.Checked = True
        form.Radio211.Checked = True
        form.RadioButton6.Checked = True
        form.RadioButton4.Checked = True
        form.RadioButton2.Checked = True
        form.RadioButton7.Checked = True
        form.Button201.PerformClick()

        Assert.Equal("第1工区", RecordText(1))
        ' Enumerable.Range(3, 4) yields records 3, 4, 5 and 6, so this compares those four numbers
        ' in one array.
        Assert.Equal({1.0, 2, 2, 1}, Enumerable.Range(3, 4).Select(AddressOf Record).ToArray())
        Assert.Equal(1, Record(80))
        Assert.Equal(2, Record(85))
        Assert.Equal(1, Record(86))
        Assert.Equal(1, Record(87))
        Assert.Equal(4, Record(90))
        Assert.Equal(0.6, Record(91))

        ' Reopen clears the globals again and reads the same file with 開く, so the checks below
        ' come from the file and not from state left in memory.
        Reopen().Close()
        form = Opened(Of CYBEVO.Form2)()
        Assert.Equal("第1工区", form.TextBox201.Text)
        Assert.True(form.Radio205.Checked)
        Assert.True(form.Radio209.Checked)
        Assert.True(form.Radio211.Checked)
        Assert.True(form.RadioButton6.Checked)
        Assert.True(form.RadioButton4.Checked)
        Assert.True(form.RadioButton2.Checked)
        Assert.True(form.RadioButton7.Checked)
        form.Close()
    End Sub

    <Fact>
    Public Sub CancelYesClearsTheChoices()
        Start().Close()
        Dim form = Opened(Of CYBEVO.Form2)()
        ' The confirmation is answered with Yes, and its text is collected so the assertion can
        ' check that it was the only message shown.
        Using box As New Dialogs(DialogResult.Yes)
            form.Button202.PerformClick()
            Assert.Equal({"データ再入力"}, box.Messages)
        End Using
        ' 経過時間 has one choice only (Radio201), which stays checked.
        Assert.Equal({form.Radio201}, form.Controls.OfType(Of GroupBox).SelectMany(Function(g) g.Controls.OfType(Of RadioButton)).Where(Function(r) r.Checked))
        Assert.Equal(999, CYBEVO.NEW2)
        form.Close()
    End Sub

    <Fact>
    Public Sub Form2OpenedForMissingBasicDataIsDisposedOnceClosed()
        Start().Close()
        ' Form5 and Form6 open Form2 modally while they load; the user leaves it with キャンセル → いいえ.
        Dim shown As New List(Of CYBEVO.Form2)
        ' Form5 and Form6 show Form2 modally from their Load, which blocks the test. The timer
        ' ticks inside that modal loop and presses キャンセル on each modal Form2. The shown list keeps
        ' a page from being pressed twice, since ticks keep firing until the modal loop ends.
        Using cancel As New Timer With {.Interval = 50}
            AddHandler cancel.Tick, Sub()
                                        Dim page = Application.OpenForms.OfType(Of CYBEVO.Form2)().FirstOrDefault(Function(f) f.Modal AndAlso Not shown.Contains(f))
                                        If page Is Nothing Then Exit Sub
                                        shown.Add(page)
                                        page.Button202.PerformClick()
                                    End Sub
            cancel.Start()
            ' The answers are used in order, two for each form: OK to the missing-basic-data
            ' message, then No to the データ再入力 confirmation.
            Using box As New Dialogs(DialogResult.OK, DialogResult.No, DialogResult.OK, DialogResult.No)
                Opened(Of CYBEVO.Form5)().Close()
                Opened(Of CYBEVO.Form6)().Close()
                Assert.Equal({"基本データが未入力です", "データ再入力", "基本データが未入力です", "データ再入力"}, box.Messages)
            End Using
        End Using
        ' One left to its finalizer ends the program later.
        Assert.Equal(2, shown.Count)
        Assert.All(shown, Sub(page) Assert.True(page.IsDisposed))
    End Sub
End Class
