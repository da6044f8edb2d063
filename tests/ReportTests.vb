Imports System.Drawing.Printing

''' <summary>The report (GOPRI, 印刷) on data files made through the input forms.</summary>
Public Class ReportTests

    ''' <summary>
    ''' A well case file: Form2 with the given discharge method (OBI 0 or 1), then Form13. No form
    ''' here enters the excavation outline, so the test writes it as that input leaves it: four
    ''' corners (D(5), record 8; X/Y from record 14), the virtual well radius (D(10), record 13)
    ''' and its centre (records 708 and 709); nor the calculation's case (TEKIYOU 1 to 10, record
    ''' 77), which picks the figure of the discharge page.
    ''' </summary>
    Private Shared Sub WellCase(ByVal obi As Integer)
        Start().Close()
        Dim form = Opened(Of CYBEVO.Form2)()
        If obi = 0 Then form.RadioButton5.Checked = True Else form.RadioButton2.Checked = True
        form.Button201.PerformClick()
        Store(8, 4)
        Store(13, 5)
        For Each corner In {(16, 20.0), (18, 20.0), (19, 10.0), (21, 10.0)}
            Store(corner.Item1, corner.Item2)
        Next
        Store(708, 10)
        Store(709, 5)
        Store(77, 1)
        SelectPump()
    End Sub

    ''' <summary>An embankment case file: Form7 with the condition, Form5 with sizes, then Form13.</summary>
    Private Shared Sub EmbankmentCase(ByVal condition As Integer)
        Dim sizes = EmbankmentTests.DimensionsForm(condition)
        Using New Dialogs(DialogResult.Yes)
            sizes.Button401.PerformClick()
        End Using
        SelectPump()
    End Sub

    ''' <summary>A sheet-pile case file: Form11 (2重締切り), Form6 with sizes, then Form13.</summary>
    Private Shared Sub SheetPileCase()
        Dim sizes = SheetPileTests.DimensionsForm()
        Using New Dialogs(DialogResult.Yes)
            sizes.Button401.PerformClick()
        End Using
        SelectPump()
    End Sub

    Private Shared Sub SelectPump()
        Dim pump = Opened(Of CYBEVO.Form13)()
        pump.ComboBox1301.SelectedIndex = 2
        Using box As New Dialogs("2", DialogResult.OK, DialogResult.Yes)
            pump.Button1303.PerformClick()
            Assert.Equal(0, box.Unanswered)
        End Using
        pump.Close()
    End Sub

    ''' <summary>
    ''' Shows each page number in turn, as NumericUpDown1 does, and renders the document that the
    ''' preview then holds; returns the documents in page order.
    ''' </summary>
    Private Shared Function PreviewEveryPage(ByVal report As CYBEVO.GOPRI) As List(Of PrintDocument)
        Dim pages As New List(Of PrintDocument)
        For number = 1 To 6
            report.NumericUpDown1.Value = number
            Dim document = report.PrintPreviewControl1.Document
            If pages.Contains(document) Then Exit For
            pages.Add(document)
            Render(document)
        Next
        Return pages
    End Function

    ''' <summary>
    ''' Opens the report, which shows page 1 first, and renders the page with the given number as
    ''' the preview then shows it.
    ''' </summary>
    Private Shared Sub ShowPage(ByVal number As Integer)
        Using report As New CYBEVO.GOPRI
            Render(report.PrintDocument1)
            report.NumericUpDown1.Value = number
            Render(report.PrintPreviewControl1.Document)
        End Using
    End Sub

    ''' <summary>Renders a document as the preview does; returns its page image.</summary>
    Private Shared Function Render(ByVal document As PrintDocument) As Bitmap
        Dim preview As New PreviewPrintController
        document.PrintController = preview
        document.Print()
        Return CType(preview.GetPreviewPageInfo().Single().Image.Clone(), Bitmap)
    End Function

    Private Shared Function Contents(ByVal report As CYBEVO.GOPRI) As String()
        Return report.ListBox1.Items.Cast(Of String)().Skip(3).ToArray()
    End Function

    <Fact>
    Public Sub WellCaseHasSixPages()
        For Each obi In {0, 1}
            WellCase(obi)
            Using report As New CYBEVO.GOPRI
                Assert.Equal(7, Contents(report).Length)
                Assert.Equal({report.PrintDocument1, report.PrintDocument23, report.PrintDocument2, report.PrintDocument6, report.PrintDocument7, report.PrintDocument19}, PreviewEveryPage(report))
                Assert.Equal(If(obi = 0, " 4:§2.軸対称浸透排水の計算", " 4:§2.断面二次元浸透排水の計算"), Contents(report)(4))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub EmbankmentCaseDropsTheDischargePageForAnImperviousBody()
        EmbankmentCase(2)
        Using report As New CYBEVO.GOPRI
            Assert.Equal({" 1:§1.設計条件", " 1:　1.堤体・地層状態", " 2:§2.土提による締切りの浸透排水の計算", " 3:§3.排水ポンプ"}, Contents(report))
            Assert.Equal({report.PrintDocument1, report.PrintDocument5, report.PrintDocument19}, PreviewEveryPage(report))
        End Using
    End Sub

    <Fact>
    Public Sub EmbankmentCaseWithItsFigurePage()
        For Each condition In {1, 3}
            EmbankmentCase(condition)
            Using report As New CYBEVO.GOPRI
                Assert.Equal(5, Contents(report).Length)
                Assert.Equal({report.PrintDocument1, report.PrintDocument3, report.PrintDocument5, report.PrintDocument19}, PreviewEveryPage(report))
            End Using
        Next
    End Sub

    <Fact>
    Public Sub SheetPileCaseHasThreePages()
        SheetPileCase()
        Using report As New CYBEVO.GOPRI
            Assert.Equal(" 2:§2.２重矢板締切りの浸透排水の計算", Contents(report)(2))
            Assert.Equal({report.PrintDocument1, report.PrintDocument5, report.PrintDocument19}, PreviewEveryPage(report))
        End Using
    End Sub

    <Fact>
    Public Sub SteepFrontSlopeLengthsAreWorkedWithTheirOwnValues()
        EmbankmentCase(1)
        ' α (C(24), record 130) above 30°, as the calculation leaves it.
        Store(130, 0.7)
        ShowPage(2)
        ' L2 = 10 from Form5.
        Assert.StartsWith("L4 ＝ L2 - L3 ＝ 10.000 - ", CYBEVO.PTEXT(2))
        Assert.Contains("＝ 0.000 + 0.3 × 0.000 ＝", CYBEVO.PTEXT(3))
    End Sub

    <Fact>
    Public Sub GentleFrontSlopeDischargeIsPrintedWithSinAndTan()
        EmbankmentCase(1)
        Dim before = PrintedFiles()
        Using report As New CYBEVO.GOPRI
            Render(report.PrintDocument1)
            report.NumericUpDown1.Value = 3
            report.Button4.PerformClick()
        End Using
        Assert.Equal(before + 1, PrintedFiles(before + 1))
        Assert.Contains("Ｑo ＝ k × sinα × tanα × ａ × BL", PrintedText())
    End Sub

    <Fact>
    Public Sub WellReportReadsTheStoredRecords()
        WellCase(1)
        ' Layers 1 and 3 are aquifers (T, records 380 to 389); the radii of influence as the
        ' calculation leaves them: confined C(13) (record 119), unconfined U(15) (record 249).
        Store(380, 1)
        Store(382, 1)
        Store(119, 80)
        Store(249, 150)
        ' 影響範囲の決定方法: 入力値 (Form2's Radio209, D(2) in record 5).
        Store(5, 2)
        ShowPage(5)
        Assert.Equal({"1.00000000e+00", "1.00000000e+00"}, {CYBEVO.PR(380), CYBEVO.PR(382)})
        Assert.Equal("Ｒ＝  150.000 m", CYBEVO.PTEXT(5))

        ' クサキンの式 (Form2's RadioButton11): its own coefficient in the substituted row.
        Store(5, 3)
        ShowPage(5)
        Assert.StartsWith("Ｒ＝   575×Ｓ×　　Ｂ・ｋ ＝   575 ×", CYBEVO.PTEXT(4))
    End Sub

    <Fact>
    Public Sub ContentsLineAndZoomChooseWhatThePreviewShows()
        EmbankmentCase(1)
        Using report As New CYBEVO.GOPRI
            report.ListBox1.SelectedIndex = report.ListBox1.Items.IndexOf(" 3: 1.締切り部全体の必要排水量")
            Assert.Equal(3D, report.NumericUpDown1.Value)
            Assert.Same(report.PrintDocument5, report.PrintPreviewControl1.Document)
            report.ComboBox6.SelectedItem = "200%"
            Assert.False(report.PrintPreviewControl1.AutoZoom)
            Assert.Equal(2.0, report.PrintPreviewControl1.Zoom)
        End Using
    End Sub

    <Fact>
    Public Sub DateSettingDrawsTheDateOnThePage()
        WellCase(0)
        Using report As New CYBEVO.GOPRI
            Dim plain = Render(report.PrintDocument1)
            report.CheckBoxA.Checked = True
            report.ComboBoxA2.Text = "左下"
            report.CheckBoxAB.Checked = True
            report.ButtonA.PerformClick()
            Dim dated = Render(report.PrintDocument1)
            Assert.NotEqual(Pixels(plain), Pixels(dated))
        End Using
    End Sub

    <Fact>
    Public Sub DateFontChosenOnALaterPageDrawsThere()
        EmbankmentCase(2)
        Using report As New CYBEVO.GOPRI
            Render(report.PrintDocument1)
            report.CheckBoxA.Checked = True
            report.NumericUpDown1.Value = 2
            Using New Dialogs("12")
                report.ButtonFA.PerformClick()
            End Using
            Assert.Equal(12.0F, report.FontDialogA.Font.Size)
            Render(report.PrintDocument5)
        End Using
    End Sub

    Private Shared Function Pixels(ByVal page As Bitmap) As Integer
        Dim dark = 0
        For x = 0 To page.Width - 1 Step 2
            For y = 0 To page.Height - 1 Step 2
                If page.GetPixel(x, y).GetBrightness() < 0.5 Then dark += 1
            Next
        Next
        Return dark
    End Function

    <Fact>
    Public Sub TimerSetsTodaysDate()
        WellCase(0)
        Using report As New CYBEVO.GOPRI
            Dim until = Now.AddSeconds(3)
            While report.DateTimePickerA.Value <> Today AndAlso Now < until
                Application.DoEvents()
            End While
            Assert.Equal(Today, report.DateTimePickerA.Value)
        End Using
    End Sub

    <Fact>
    Public Sub FooterCompanyNameIsStoredAndReadBack()
        WellCase(0)
        Using report As New CYBEVO.GOPRI
            report.CheckBoxC.Checked = True
            report.TextBoxC.Text = "東京建設株式会社"
            report.ButtonC.PerformClick()
        End Using
        Assert.Equal("東京建設株式会社", RecordText(800))
        Reopen().Close()
        Using report As New CYBEVO.GOPRI
            Assert.Equal("東京建設株式会社", report.TextBoxC.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FrameChoiceSetsWakusen()
        WellCase(0)
        Using report As New CYBEVO.GOPRI
            Using box As New Dialogs(DialogResult.No)
                report.Button6.PerformClick()
                Assert.Equal({"枠線有り"}, box.Messages)
            End Using
            Assert.Equal(2, CYBEVO.WAKUSEN)
            Using New Dialogs(DialogResult.Yes)
                report.Button6.PerformClick()
            End Using
            Assert.Equal(1, CYBEVO.WAKUSEN)
        End Using
    End Sub

    Private Shared ReadOnly Printed As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")

    ''' <summary>The number of PDFs in the printer stand-in's folder once it has the expected count or 60 s have passed.</summary>
    Private Shared Function PrintedFiles(ByVal expected As Integer) As Integer
        Dim until = Now.AddSeconds(60)
        While PrintedFiles() < expected AndAlso Now < until
            Threading.Thread.Sleep(200)
        End While
        Return PrintedFiles()
    End Function

    ''' <summary>The text of the newest PDF in the printer stand-in's folder, in the order it was drawn.</summary>
    Private Shared Function PrintedText() As String
        Dim newest = New DirectoryInfo(Printed).GetFiles().OrderBy(Function(f) f.LastWriteTime).Last()
        Dim until = Now.AddSeconds(10)
        Do
            Using pdftotext = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("pdftotext", "-raw """ & newest.FullName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim text = pdftotext.StandardOutput.ReadToEnd()
                If text <> "" OrElse Now > until Then Return text
            End Using
            Threading.Thread.Sleep(200)
        Loop
    End Function

    Private Shared Function PrintedFiles() As Integer
        Return If(Directory.Exists(Printed), Directory.GetFiles(Printed).Length, 0)
    End Function

    <Fact>
    Public Sub PreviewedPageIsPrinted()
        WellCase(1)
        Dim before = PrintedFiles()
        Using report As New CYBEVO.GOPRI
            Render(report.PrintDocument1)
            report.NumericUpDown1.Value = 2
            Render(report.PrintDocument23)
            report.Button4.PerformClick()
        End Using
        Assert.Equal(before + 1, PrintedFiles(before + 1))
    End Sub

    <Fact>
    Public Sub WellCaseIsPrintedPageByPage()
        WellCase(0)
        Dim before = PrintedFiles()
        Using report As New CYBEVO.GOPRI
            report.Button1.PerformClick()
        End Using
        Assert.Equal(before + 6, PrintedFiles(before + 6))
    End Sub
End Class
