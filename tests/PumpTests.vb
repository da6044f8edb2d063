''' <summary>排水ポンプの選定 (Form13).</summary>
Public Class PumpTests

    <Fact>
    Public Sub ListedPumpAndCountGiveTheDischarge()
        Start().Close()
        Dim form = Opened(Of CYBEVO.Form13)()
        ' Picks the fourth listed pump, whose description is later written to record 2.
        form.ComboBox1301.SelectedIndex = 3
        ' "3" is typed as the pump count, then OK and Yes answer the two messages that follow.
        Using box As New Dialogs("3", DialogResult.OK, DialogResult.Yes)
            form.Button1303.PerformClick()
            Assert.Equal({"ポンプ台数の入力", "排水ポンプ台数は 3 台です", "ポンプの選定ＯＫ"}, box.Messages)
        End Using
        ' The data file is closed again.
        File.Open(CYBEVO.savefile, FileMode.Open, FileAccess.ReadWrite, FileShare.None).Dispose()
        Assert.Equal("口径  100㎜ 　1.00m3/min", RecordText(2))
        Assert.Equal(3, Record(82))
        Assert.Equal(3, Record(83))
        Assert.Equal(1, Record(706))
        ' The discharge is the listed pump's 1.00 m3/min times the 3 pumps, shown as 3.000.
        Assert.Equal("3.000 m3/min", form.TextBox1304.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub TooSmallDischargeIsWarned()
        Start().Close()
        Dim form = Opened(Of CYBEVO.Form13)()
        ' The required discharge Qo (C(19), record 125) as the calculation leaves it.
        CYBEVO.C(19) = 5
        ' Index 1 with 2 pumps stores 0.4 in record 83, which falls short of the Qo of 5 set
        ' above. That is why the third message is the warning.
        form.ComboBox1301.SelectedIndex = 1
        Using box As New Dialogs("2", DialogResult.OK, DialogResult.OK, DialogResult.Yes)
            form.Button1303.PerformClick()
            Assert.Equal("必要排水量の確保が出来ていません", box.Messages(2))
        End Using
        Assert.Equal(0.4, Record(83), 6)
        form.Close()
    End Sub

    <Fact>
    Public Sub SheetPileFileIsHeadedByItsWallsInANewRun()
        Start().Close()
        SheetPileTests.SaveBasicData(True)
        ' Reopen reloads the file, so Form13 takes its heading from the stored double-wall choice
        ' rather than from memory.
        Reopen().Close()
        Dim form = Opened(Of CYBEVO.Form13)()
        Assert.Equal("２重矢板締切り浸透排水", form.GroupBox1301.Text)
        form.Close()
    End Sub
End Class
