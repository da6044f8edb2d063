' Draws an optional page number and an optional footer text onto a page's Graphics, and chooses
' which PrintDocument the preview control shows for the page picked in NumericUpDown1. PageNumber
' and PageFooter read their on/off, position, offset, underline and frame settings from form
' controls on every call. They place text relative to the margin and paper-size fields kept by the
' class. PageSet writes BPNON, the value PageNumber draws, before it attaches a document and
' invalidates the preview, so the number drawn follows the selected page. The offsets BXXX/BYYY
' and CXXX/CYYY are class fields that keep the last values used.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the page number at one of four corners chosen by ComboBoxB2, and only when CheckBoxB
    ''' is checked. ComboBoxB2 text other than the five listed cases draws nothing. Each case keeps
    ''' its anchor in its own pair of APPN slots.
    ''' </summary>
    Private Sub PageNumber(ByVal PN As Graphics)
        With PN
            ' APPN is Integer, so the Single results from MeasureString are rounded to whole units
            ' when they are stored in it.
            Dim APPN(9) As Integer
            ' page No
            If CheckBoxBS.Checked = True Then
                ' CInt rounds a fractional entry half to even, so the text "2.5" gives 2 and "3.5"
                ' gives 4. Unchecking CheckBoxBS resets both offsets to 0, which keeps an earlier
                ' offset from carrying into this draw.
                BXXX = CInt(NumericUpDownBX.Text)
                BYYY = CInt(NumericUpDownBY.Text)
            Else
                BXXX = 0
                BYYY = 0
            End If
            Dim PNOTEXT As String
            PNOTEXT = ""
            If CheckBoxB.Checked = True Then
                Select Case ComboBoxB2.Text
                    Case ""
                        ' Empty ComboBoxB2 text draws at the same place as "右上", in the same
                        ' "n/total" form for "XX/TT".
                        APPN(0) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        ' The number sits above YYTOP by two line heights of BPNON, less 10. For
                        ' example, YYTOP 100, a measured height of 15 and BYYY 0 give y = 100 - 30
                        ' + 10 = 80. The height comes from BPNON alone, so the "No. " prefix does
                        ' not change the place.
                        APPN(1) = YYTOP - .MeasureString(BPNON, FONTB).Height * 2 + 10 + BYYY
                        ' If ComboBoxB1 holds any other text, PNOTEXT stays empty, and the underline
                        ' and frame are measured on an empty string.
                        Select Case ComboBoxB1.Text
                            Case ""
                                ' An empty ComboBoxB1 gives the same "No. n" text as "No.  XX".
                                PNOTEXT = "No. " & BPNON
                            Case "No.  XX"
                                PNOTEXT = "No. " & BPNON
                            Case "XX/TT"
                                ' For example, BPNON 3 and BPNOM 6 give "3/6".
                                PNOTEXT = BPNON & "/" & BPNOM
                        End Select
                        ' The underline and frame below treat the anchor as the right end of the
                        ' text: each spans from anchor x minus the measured width of PNOTEXT up to
                        ' anchor x.
                        .DrawString(PNOTEXT, FONTB, Brushes.Black, APPN(0), APPN(1), stringFormat02)
                        If CheckBoxBU.Checked = True Then
                            ' The underline runs along y plus the measured height, the bottom edge
                            ' of the measured text box.
                            .DrawLine(Pens.Black, APPN(0) - .MeasureString(PNOTEXT, FONTB).Width, APPN(1) + .MeasureString(PNOTEXT, FONTB).Height, APPN(0), APPN(1) + .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                        If CheckBoxBB.Checked = True Then
                            ' The frame is the measured box itself, with its top-left corner at
                            ' (anchor x minus width, anchor y).
                            .DrawRectangle(Pens.Black, APPN(0) - .MeasureString(PNOTEXT, FONTB).Width, APPN(1), .MeasureString(PNOTEXT, FONTB).Width, .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                    ' This case matches the empty case except that it uses APPN(2) and APPN(3).
                    Case "右上"
                        APPN(2) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        APPN(3) = YYTOP - .MeasureString(BPNON, FONTB).Height * 2 + 10 + BYYY
                        Select Case ComboBoxB1.Text
                            Case ""
                                PNOTEXT = "No. " & BPNON
                            Case "No.  XX"
                                PNOTEXT = "No. " & BPNON
                            Case "XX/TT"
                                PNOTEXT = BPNON & "/" & BPNOM
                        End Select
                        .DrawString(PNOTEXT, FONTB, Brushes.Black, APPN(2), APPN(3), stringFormat02)
                        If CheckBoxBU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(2) - .MeasureString(PNOTEXT, FONTB).Width, APPN(3) + .MeasureString(PNOTEXT, FONTB).Height, APPN(2), APPN(3) + .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                        If CheckBoxBB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(2) - .MeasureString(PNOTEXT, FONTB).Width, APPN(3), .MeasureString(PNOTEXT, FONTB).Width, .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                    Case "左上"
                        ' The left corners anchor at XXTOP plus BXXX and draw with stringFormat03.
                        ' Their underline and frame start at the anchor and extend right by the
                        ' measured width.
                        APPN(4) = XXTOP + BXXX
                        APPN(5) = YYTOP - .MeasureString(BPNON, FONTB).Height * 2 + 10 + BYYY
                        Select Case ComboBoxB1.Text
                            Case ""
                                PNOTEXT = "No. " & BPNON
                            Case "No.  XX"
                                PNOTEXT = "No. " & BPNON
                            Case "XX/TT"
                                PNOTEXT = BPNON & "/" & BPNOM
                        End Select
                        .DrawString(PNOTEXT, FONTB, Brushes.Black, APPN(4), APPN(5), stringFormat03)
                        If CheckBoxBU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(4), APPN(5) + .MeasureString(PNOTEXT, FONTB).Height, APPN(4) + .MeasureString(PNOTEXT, FONTB).Width, APPN(5) + .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                        If CheckBoxBB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(4), APPN(5), .MeasureString(PNOTEXT, FONTB).Width, .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                    Case "右下"
                        APPN(6) = PAPERSIZEWIDTH - XXBOTTOM + BXXX
                        ' This mirrors the top placement below YYTOP + YYHEIGHT. For example,
                        ' YYTOP 100, YYHEIGHT 900, a height of 15 and BYYY 0 give y = 1000 + 30 -
                        ' 10 = 1020.
                        APPN(7) = (YYTOP + YYHEIGHT) + .MeasureString(BPNON, FONTB).Height * 2 - 10 + BYYY
                        Select Case ComboBoxB1.Text
                            Case ""
                                PNOTEXT = "No. " & BPNON
                            Case "No.  XX"
                                PNOTEXT = "No. " & BPNON
                            Case "XX/TT"
                                PNOTEXT = BPNON & "/" & BPNOM
                        End Select
                        .DrawString(PNOTEXT, FONTB, Brushes.Black, APPN(6), APPN(7), stringFormat02)
                        If CheckBoxBU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(6) - .MeasureString(PNOTEXT, FONTB).Width, APPN(7) + .MeasureString(PNOTEXT, FONTB).Height, APPN(6), APPN(7) + .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                        If CheckBoxBB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(6) - .MeasureString(PNOTEXT, FONTB).Width, APPN(7), .MeasureString(PNOTEXT, FONTB).Width, .MeasureString(PNOTEXT, FONTB).Height)
                        End If

                    Case "左下"
                        ' This case uses the left-margin x of "左上" and the bottom y of "右下".
                        APPN(8) = XXTOP + BXXX
                        APPN(9) = (YYTOP + YYHEIGHT) + .MeasureString(BPNON, FONTB).Height * 2 - 10 + BYYY
                        Select Case ComboBoxB1.Text
                            Case ""
                                PNOTEXT = "No. " & BPNON
                            Case "No.  XX"
                                PNOTEXT = "No. " & BPNON
                            Case "XX/TT"
                                PNOTEXT = BPNON & "/" & BPNOM
                        End Select
                        .DrawString(PNOTEXT, FONTB, Brushes.Black, APPN(8), APPN(9), stringFormat03)
                        If CheckBoxBU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(8), APPN(9) + .MeasureString(PNOTEXT, FONTB).Height, APPN(8) + .MeasureString(PNOTEXT, FONTB).Width, APPN(9) + .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                        If CheckBoxBB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(8), APPN(9), .MeasureString(PNOTEXT, FONTB).Width, .MeasureString(PNOTEXT, FONTB).Height)
                        End If
                End Select
            End If
        End With
    End Sub
   
    ''' <summary>
    ''' Draws TextBoxC's text once as a footer below YYTOP + YYHEIGHT, and only when CheckBoxC is
    ''' checked. ComboBoxC picks center, right or left, and any other text draws nothing. Unlike the
    ''' page number, the footer's vertical place does not depend on the font height.
    ''' </summary>
    Private Sub PageFooter(ByVal PF As Graphics)
        With PF
            Dim APPN(9) As Integer
            If CheckBoxCS.Checked = True Then
                ' These are separate fields from BXXX/BYYY, so the footer and the page number move
                ' independently. Unchecking CheckBoxCS resets both to 0.
                CXXX = CInt(NumericUpDownCX.Text)
                CYYY = CInt(NumericUpDownCY.Text)
            Else
                CXXX = 0
                CYYY = 0
            End If
            Dim PCM As String
            ' The text is read once, so every draw and measure call below uses the same string.
            PCM = TextBoxC.Text
            If CheckBoxC.Checked = True Then
                Select Case ComboBoxC.Text
                    Case ""
                        ' For example, a PAPERSIZEWIDTH of 827 gives 413.5, which is stored in the
                        ' Integer slot as 414 (half rounds to even), and CXXX is then added.
                        APPN(0) = PAPERSIZEWIDTH / 2.0 + CXXX
                        ' The footer sits a fixed 10 units below YYTOP + YYHEIGHT, shifted by
                        ' CYYY.
                        APPN(1) = YYTOP + YYHEIGHT + 10 + CYYY
                        .DrawString(PCM, FONTC, Brushes.Black, APPN(0), APPN(1), stringFormat01)
                        If CheckBoxCU.Checked = True Then 'FOOTER under line
                            ' The centered underline spans half the measured width on each side of
                            ' the anchor, at anchor y plus the measured height.
                            .DrawLine(Pens.Black, APPN(0) - .MeasureString(PCM, FONTC).Width / 2, APPN(1) + .MeasureString(PCM, FONTC).Height, APPN(0) + .MeasureString(PCM, FONTC).Width / 2, APPN(1) + .MeasureString(PCM, FONTC).Height)
                        End If
                        If CheckBoxCB.Checked = True Then 'FOOTER frame
                            .DrawRectangle(Pens.Black, APPN(0) - .MeasureString(PCM, FONTC).Width / 2, APPN(1), .MeasureString(PCM, FONTC).Width, .MeasureString(PCM, FONTC).Height)
                        End If
                    ' This right-end placement uses the same x as the right-side page number, and
                    ' the underline and frame end at the anchor.
                    Case "右端"
                        APPN(2) = PAPERSIZEWIDTH - XXBOTTOM + CXXX
                        APPN(3) = YYTOP + YYHEIGHT + 10 + CYYY
                        .DrawString(PCM, FONTC, Brushes.Black, APPN(2), APPN(3), stringFormat02)
                        If CheckBoxCU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(2) - .MeasureString(PCM, FONTC).Width, APPN(3) + .MeasureString(PCM, FONTC).Height, APPN(2), APPN(3) + .MeasureString(PCM, FONTC).Height)
                        End If
                        If CheckBoxCB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(2) - .MeasureString(PCM, FONTC).Width, APPN(3), .MeasureString(PCM, FONTC).Width, .MeasureString(PCM, FONTC).Height)
                        End If
                    Case "中央"
                        APPN(4) = PAPERSIZEWIDTH / 2.0 + CXXX
                        APPN(5) = YYTOP + YYHEIGHT + 10 + CYYY
                        .DrawString(PCM, FONTC, Brushes.Black, APPN(4), APPN(5), stringFormat01)
                        If CheckBoxCU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(4) - .MeasureString(PCM, FONTC).Width / 2, APPN(5) + .MeasureString(PCM, FONTC).Height, APPN(4) + .MeasureString(PCM, FONTC).Width / 2, APPN(5) + .MeasureString(PCM, FONTC).Height)
                        End If
                        If CheckBoxCB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(4) - .MeasureString(PCM, FONTC).Width / 2, APPN(5), .MeasureString(PCM, FONTC).Width, .MeasureString(PCM, FONTC).Height)
                        End If
                    Case "左端"
                        ' The left-end footer starts at XXTOP, and its underline and frame extend
                        ' right from the anchor.
                        APPN(6) = XXTOP + CXXX
                        APPN(7) = YYTOP + YYHEIGHT + 10 + CYYY
                        .DrawString(PCM, FONTC, Brushes.Black, APPN(6), APPN(7), stringFormat03)
                        If CheckBoxCU.Checked = True Then
                            .DrawLine(Pens.Black, APPN(6), APPN(7) + .MeasureString(PCM, FONTC).Height, APPN(6) + .MeasureString(PCM, FONTC).Width, APPN(7) + .MeasureString(PCM, FONTC).Height)
                        End If
                        If CheckBoxCB.Checked = True Then
                            .DrawRectangle(Pens.Black, APPN(6), APPN(7), .MeasureString(PCM, FONTC).Width, .MeasureString(PCM, FONTC).Height)
                        End If
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Sets BPNON to the page chosen in NumericUpDown1 and shows that page's PrintDocument in the
    ''' preview. OBI selects the page sequence, and within OBI = 2, C(0) = 2 selects a shorter one.
    ''' The sequences are six pages for OBI 0 or 1, three for OBI 2 with C(0) = 2, four otherwise
    ''' under OBI 2, and three for OBI 3. A page beyond a branch's cases, or any other OBI, leaves
    ''' the preview as it was.
    ''' </summary>
    Private Sub PageSet()

        '共通
        If OBI = 0 Or OBI = 1 Then

            ' Value - 1 turns the 1-based page into a 0-based case. For example, Value 3 selects
            ' Case 2, sets BPNON to 3 and shows PrintDocument2. In every branch, page 1 uses
            ' PrintDocument1 and the last page uses PrintDocument19.
            Select Case NumericUpDown1.Value - 1
                Case 0
                    ' Only the document assignment and Show are inside Try. A failure is reported
                    ' in a message box, and the preview is still invalidated, made visible and set
                    ' to one column afterwards.
                    Try
                        ' BPNON is the number PageNumber prints. It is set before the document is
                        ' attached and the preview is invalidated.
                        BPNON = 1
                        PrintPreviewControl1.Document = PrintDocument1
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    ' InvalidatePreview makes the control regenerate its pages from the current
                    ' document, so the new BPNON shows up in the redrawn preview.
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    ' One column shows a single page across the control.
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Try
                        BPNON = 2
                        ' The document for a page differs between branches. Page 2 is
                        ' PrintDocument23 here, PrintDocument5 under OBI 2 with C(0) = 2 and under
                        ' OBI 3, and PrintDocument3 otherwise under OBI 2.
                        PrintPreviewControl1.Document = PrintDocument23
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Try
                        BPNON = 3
                        PrintPreviewControl1.Document = PrintDocument2
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 3
                    Try
                        BPNON = 4
                        PrintPreviewControl1.Document = PrintDocument6
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 4
                    Try
                        BPNON = 5
                        PrintPreviewControl1.Document = PrintDocument7
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 5
                    Try
                        BPNON = 6
                        PrintPreviewControl1.Document = PrintDocument19
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
            End Select
        ElseIf OBI = 2 Then
            ' With C(0) equal to 2, OBI 2 has three pages, mapped exactly as in the OBI 3 branch.
            If C(0) = 2 Then

                Select Case NumericUpDown1.Value - 1
                    Case 0
                        Try
                            BPNON = 1
                            PrintPreviewControl1.Document = PrintDocument1
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1
                    Case 1
                        Try
                            BPNON = 2
                            PrintPreviewControl1.Document = PrintDocument5
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1
                    Case 2
                        Try
                            BPNON = 3
                            PrintPreviewControl1.Document = PrintDocument19
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1

                End Select
            Else
                ' Any other C(0) gives four pages under OBI 2, and PrintDocument3 is inserted as
                ' page 2 ahead of PrintDocument5.
                Select Case NumericUpDown1.Value - 1
                    Case 0
                        Try
                            BPNON = 1
                            PrintPreviewControl1.Document = PrintDocument1
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1
                    Case 1
                        Try
                            BPNON = 2
                            PrintPreviewControl1.Document = PrintDocument3
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1
                    Case 2
                        Try
                            BPNON = 3
                            PrintPreviewControl1.Document = PrintDocument5
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1
                    Case 3
                        Try
                            BPNON = 4
                            PrintPreviewControl1.Document = PrintDocument19
                            Me.Show()
                        Catch ex As Exception
                            MessageBox.Show(ex.Message)
                        End Try
                        PrintPreviewControl1.InvalidatePreview()
                        PrintPreviewControl1.Visible = True
                        PrintPreviewControl1.Columns = 1

                End Select
            End If
        ElseIf OBI = 3 Then

            ' OBI 3 uses the same three-page mapping as OBI 2 with C(0) = 2: PrintDocument1,
            ' PrintDocument5, then PrintDocument19.
            Select Case NumericUpDown1.Value - 1
                Case 0
                    Try
                        BPNON = 1
                        PrintPreviewControl1.Document = PrintDocument1
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 1
                    Try
                        BPNON = 2
                        PrintPreviewControl1.Document = PrintDocument5
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1
                Case 2
                    Try
                        BPNON = 3
                        PrintPreviewControl1.Document = PrintDocument19
                        Me.Show()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                    PrintPreviewControl1.InvalidatePreview()
                    PrintPreviewControl1.Visible = True
                    PrintPreviewControl1.Columns = 1

            End Select
        End If
        '共通
    End Sub
End Class
