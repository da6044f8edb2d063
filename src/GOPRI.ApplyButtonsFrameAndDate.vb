' Applies print settings and draws page decorations for the GOPRI form: three buttons copy the
' shared page settings in PPrintSetting into the PrintDocument objects picked by OBI (and, when
' OBI is 2, by C(0)), then call PageSet and show the form, with ButtonC first writing TextBoxC's
' text into the save file. A combo box sets the preview zoom, and another button opens the font
' dialog before calling PageSet again. Three helpers draw onto a given Graphics: PrintArea draws
' the frame, GridLine draws a numbered dotted grid, and PageDate places a formatted date near a
' corner. The helpers read shared fields (XXTOP, YYTOP, XXWIDTH, YYHEIGHT, PAPERSIZEWIDTH,
' XXBOTTOM, fonts and string formats), so these need their values before anything is drawn.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies PPrintSetting into a different set of documents for each OBI value: 0 or 1 gives six
    ''' documents, 2 gives three when C(0) is 2 and four otherwise, and 3 gives three. Any other OBI
    ''' value does nothing. Every branch ends with PageSet and Me.Show, so the settings are in place
    ''' before PageSet runs.
    ''' </summary>
    Private Sub ButtonA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA.Click
        ' Both comparisons are always evaluated because Or does not short-circuit, which is
        ' harmless here since they only read OBI.
        If OBI = 0 Or OBI = 1 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument23.DefaultPageSettings = PPrintSetting
                PrintDocument2.DefaultPageSettings = PPrintSetting
                PrintDocument6.DefaultPageSettings = PPrintSetting
                PrintDocument7.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf OBI = 2 Then
            ' The only difference between this branch and the Else branch is that the Else branch
            ' also updates PrintDocument3.
            If C(0) = 2 Then
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument3.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        ElseIf OBI = 3 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument5.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Follows exactly the same OBI and C(0) branches as ButtonA_Click, so a change to the document
    ''' sets in one handler has to be repeated in the other to keep the two buttons consistent.
    ''' </summary>
    Private Sub ButtonB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB.Click
        If OBI = 0 Or OBI = 1 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument23.DefaultPageSettings = PPrintSetting
                PrintDocument2.DefaultPageSettings = PPrintSetting
                PrintDocument6.DefaultPageSettings = PPrintSetting
                PrintDocument7.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf OBI = 2 Then
            If C(0) = 2 Then
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument3.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        ElseIf OBI = 3 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument5.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Saves the text from TextBoxC before applying the settings, so the stored value is written
    ''' even if a later print step fails.
    ''' </summary>
    Private Sub ButtonC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC.Click
        ' FreeFile returns a file number that is not in use, so this open does not clash with any
        ' other file opened through the VB file functions.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        ComName = TextBoxC.Text
        ' Writes ComName as record 800 of the random-access file, and the file is closed right
        ' away so it is not left open while the print steps run.
        FilePut(filenum, ComName, 800)
        FileClose(filenum)
        ' From here on, the branches match ButtonA_Click: OBI and C(0) decide which documents get
        ' PPrintSetting, followed by PageSet and Me.Show.
        If OBI = 0 Or OBI = 1 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument23.DefaultPageSettings = PPrintSetting
                PrintDocument2.DefaultPageSettings = PPrintSetting
                PrintDocument6.DefaultPageSettings = PPrintSetting
                PrintDocument7.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        ElseIf OBI = 2 Then
            If C(0) = 2 Then
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            Else
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument3.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
            End If
        ElseIf OBI = 3 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument5.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Matches on the combo box text, so the item strings have to match these labels exactly,
    ''' including the leading space on the two-digit percentages. Text that matches no case leaves
    ''' the current zoom unchanged.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged
        Select Case ComboBox6.Text
            Case "自動"
                ' With AutoZoom on, the control picks the zoom itself. Every other case turns
                ' AutoZoom off before setting Zoom, because otherwise the control would size the
                ' page itself and ignore the fixed value.
                PrintPreviewControl1.AutoZoom = True
            Case "500%"
                PrintPreviewControl1.AutoZoom = False
                ' Zoom is a scale factor, so 500% maps to 5.0 and 10% maps to 0.1.
                PrintPreviewControl1.Zoom = 5.0#
            Case "200%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 2.0#
            Case "150%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 1.5#
            Case "100%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 1.0#
            Case " 75%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.75#
            Case " 50%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.5#
            Case " 25%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.25#
            Case " 10%"
                PrintPreviewControl1.AutoZoom = False
                PrintPreviewControl1.Zoom = 0.1#
        End Select
    End Sub
    ''' <summary>
    ''' The two steps have separate Try blocks, so PageSet and Me.Show still run when the dialog
    ''' throws. They also run whether the dialog is confirmed or cancelled, because its result is
    ''' not checked.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Try
            FontDialog1.ShowEffects = True
            FontDialog1.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Try
            PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Draws the frame only when WAKUSEN is 1. It uses the same rectangle, at XXTOP and YYTOP with
    ''' size XXWIDTH by YYHEIGHT, that GridLine divides up.
    ''' </summary>
    Private Sub PrintArea(ByVal PA As Graphics)
        With PA
            If WAKUSEN = 1 Then
                .DrawRectangle(System.Drawing.Pens.Black, XXTOP, YYTOP, XXWIDTH, YYHEIGHT)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Draws dotted vertical lines every 20 units across the frame width and dotted horizontal
    ''' lines spaced one text-line height apart down the frame, and labels each line with its index
    ''' just outside the top or left edge.
    ''' </summary>
    Private Sub GridLine(ByVal GL As Graphics)
        Dim raipens As System.Drawing.Pen
        With GL
            raipens = New System.Drawing.Pen(System.Drawing.Color.Black)
            ' A thin dotted pen keeps the grid lighter than the solid black frame that PrintArea
            ' draws.
            raipens.Width = 0.2
            raipens.DashStyle = Drawing2D.DashStyle.Dot
            NYYB = 20
            ' Format rounds to a whole number and returns a string, which is then converted back
            ' into NYYA. For example, an XXWIDTH of 610 gives 610 / 20 = 30.5, which becomes 30 or
            ' 31 depending on how Format rounds the half.
            NYYA = Format(XXWIDTH / NYYB, "##0")
            ' The upper bound is evaluated once, before the loop starts, so reusing NYYA as the
            ' counter still runs from 0 to the count just computed. A count of 30 draws 31 lines,
            ' from 0 to 600 units from the left edge.
            For NYYA = 0 To NYYA
                .DrawLine(raipens, NYYA * NYYB + XXTOP, YYTOP, NYYA * NYYB + XXTOP, YYTOP + YYHEIGHT)
                ' The label is centred on the half-step after its line, at NYYB / 2, and raised by
                ' its own height so that it sits just above the frame top.
                .DrawString(NYYA, FONTST, System.Drawing.Brushes.Black, NYYA * NYYB + XXTOP + NYYB / 2 - .MeasureString(NYYA, FONTST).Height / 2, YYTOP - .MeasureString(NYYA, FONTST).Height)
            Next
            ' The row spacing is the rounded height of a fixed sample string in FONTAP, so the
            ' rows follow that font's line height. If FONTAP is very small and this rounds to 0,
            ' the division on the next line would fail.
            NXXB = Format(.MeasureString("釜場排水の計算", FONTAP).Height, "##0")
            NXXA = Format(YYHEIGHT / NXXB, "##0")
            For NXXA = 0 To NXXA
                .DrawLine(raipens, XXTOP, NXXA * NXXB + YYTOP, XXTOP + XXWIDTH, NXXA * NXXB + YYTOP)
                ' Each row label is right-aligned against the frame's left edge by subtracting its
                ' measured width, and centred vertically in the half-step after its row line.
                .DrawString(NXXA, FONTST, System.Drawing.Brushes.Black, XXTOP - .MeasureString(NXXA, FONTST).Width, NXXA * NXXB + YYTOP + NXXB / 2 - .MeasureString(NXXA, FONTST).Height / 2)
            Next
        End With
    End Sub
    ''' <summary>
    ''' Draws the date from DateTimePickerA only when CheckBoxA is checked, at the position chosen
    ''' in ComboBoxA2, and can add an underline and a box around it. Text in ComboBoxA2 that matches
    ''' no case draws nothing.
    ''' </summary>
    Private Sub PageDate(ByVal PD As Graphics)
        Dim DTyyyy As String
        With PD
            ' Each case writes its own pair of slots (0 and 1, 2 and 3, and so on), so in any one
            ' call only two of the ten slots are used.
            Dim POST(9) As Integer
            '日時
            If (CheckBoxAS.Checked) Then
                ' The offsets come from the NumericUpDown text and are converted implicitly. They
                ' are added to whichever anchor point is chosen, so they shift the date in any of
                ' the positions.
                AXXX = NumericUpDownAX.Text
                AYYY = NumericUpDownAY.Text
            Else
                AXXX = 0
                AYYY = 0
            End If
            If (CheckBoxA.Checked) Then
                Select Case ComboBoxA2.Text
                    Case ""
                        ' The right-hand anchor is PAPERSIZEWIDTH minus XXBOTTOM. The vertical
                        ' position is three line heights above the frame top: with YYTOP 100 and a
                        ' measured height of 15, the text starts at 55 plus AYYY. The height comes
                        ' from measuring the picker value, not the formatted string.
                        POST(0) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                        POST(1) = YYTOP - .MeasureString(DateTimePickerA.Value, FONTA).Height * 3 + AYYY
                        ' An empty format box falls back to the fixed year-month-day pattern. Any
                        ' other text is passed to Format as the pattern.
                        If ComboBoxA1.Text = "" Then
                            DTyyyy = Format(DateTimePickerA.Value, "yyyy年M月d日")
                        Else
                            DTyyyy = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                        End If
                        .DrawString(DTyyyy, FONTA, System.Drawing.Brushes.Black, POST(0), POST(1), stringFormat02)
                        If (CheckBoxAU.Checked) Then
                            ' The underline and box extend to the left of the anchor by the
                            ' measured width of the text, so in the right-hand cases the anchor is
                            ' the right end of the date.
                            .DrawLine(System.Drawing.Pens.Black, POST(0) - .MeasureString(DTyyyy, FONTA).Width, POST(1) + .MeasureString(DTyyyy, FONTA).Height, POST(0), POST(1) + .MeasureString(DTyyyy, FONTA).Height)
                        End If
                        If (CheckBoxAB.Checked) Then
                            .DrawRectangle(System.Drawing.Pens.Black, POST(0) - .MeasureString(DTyyyy, FONTA).Width, POST(1), .MeasureString(DTyyyy, FONTA).Width, .MeasureString(DTyyyy, FONTA).Height)
                        End If
                    Case "右上"
                        ' This case repeats the empty-text case exactly, so both the blank
                        ' selection and this entry place the date at the top right.
                        POST(2) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                        POST(3) = YYTOP - .MeasureString(DateTimePickerA.Value, FONTA).Height * 3 + AYYY
                        If ComboBoxA1.Text = "" Then
                            DTyyyy = Format(DateTimePickerA.Value, "yyyy年M月d日")
                        Else
                            DTyyyy = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                        End If
                        .DrawString(DTyyyy, FONTA, System.Drawing.Brushes.Black, POST(2), POST(3), stringFormat02)
                        If (CheckBoxAU.Checked) Then
                            .DrawLine(System.Drawing.Pens.Black, POST(2) - .MeasureString(DTyyyy, FONTA).Width, POST(3) + .MeasureString(DTyyyy, FONTA).Height, POST(2), POST(3) + .MeasureString(DTyyyy, FONTA).Height)
                        End If
                        If (CheckBoxAB.Checked) Then
                            .DrawRectangle(System.Drawing.Pens.Black, POST(2) - .MeasureString(DTyyyy, FONTA).Width, POST(3), .MeasureString(DTyyyy, FONTA).Width, .MeasureString(DTyyyy, FONTA).Height)
                        End If
                    Case "左上"
                        ' The left-hand cases anchor at XXTOP and use stringFormat03. Their
                        ' underline and box extend to the right of the anchor.
                        POST(4) = XXTOP + AXXX
                        POST(5) = YYTOP - .MeasureString(DateTimePickerA.Value, FONTA).Height * 3 + AYYY
                        If ComboBoxA1.Text = "" Then
                            DTyyyy = Format(DateTimePickerA.Value, "yyyy年M月d日")
                        Else
                            DTyyyy = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                        End If
                        .DrawString(DTyyyy, FONTA, System.Drawing.Brushes.Black, POST(4), POST(5), stringFormat03)
                        If (CheckBoxAU.Checked) Then
                            .DrawLine(System.Drawing.Pens.Black, POST(4), POST(5) + .MeasureString(DTyyyy, FONTA).Height, POST(4) + .MeasureString(DTyyyy, FONTA).Width, POST(5) + .MeasureString(DTyyyy, FONTA).Height)
                        End If
                        If (CheckBoxAB.Checked) Then
                            .DrawRectangle(System.Drawing.Pens.Black, POST(4), POST(5), .MeasureString(DTyyyy, FONTA).Width, .MeasureString(DTyyyy, FONTA).Height)
                        End If
                    Case "右下"
                        POST(6) = PAPERSIZEWIDTH - XXBOTTOM + AXXX
                        ' The bottom cases mirror the top ones: three line heights below the frame
                        ' bottom at YYTOP + YYHEIGHT. With YYTOP 100, a YYHEIGHT of 900 and a
                        ' height of 15, the text starts at 1045 plus AYYY.
                        POST(7) = YYTOP + YYHEIGHT + .MeasureString(DateTimePickerA.Value, FONTA).Height * 3 + AYYY
                        If ComboBoxA1.Text = "" Then
                            DTyyyy = Format(DateTimePickerA.Value, "yyyy年M月d日")
                        Else
                            DTyyyy = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                        End If
                        .DrawString(DTyyyy, FONTA, System.Drawing.Brushes.Black, POST(6), POST(7), stringFormat02)
                        If (CheckBoxAU.Checked) Then
                            .DrawLine(System.Drawing.Pens.Black, POST(6) - .MeasureString(DTyyyy, FONTA).Width, POST(7) + .MeasureString(DTyyyy, FONTA).Height, POST(6), POST(7) + .MeasureString(DTyyyy, FONTA).Height)
                        End If
                        If (CheckBoxAB.Checked) Then
                            .DrawRectangle(System.Drawing.Pens.Black, POST(6) - .MeasureString(DTyyyy, FONTA).Width, POST(7), .MeasureString(DTyyyy, FONTA).Width, .MeasureString(DTyyyy, FONTA).Height)
                        End If
                    Case "左下"
                        POST(8) = XXTOP + AXXX
                        ' This is the same bottom offset as the previous case, combined with the
                        ' left-hand anchor and text format.
                        POST(9) = YYTOP + YYHEIGHT + .MeasureString(DateTimePickerA.Value, FONTA).Height * 3 + AYYY
                        If ComboBoxA1.Text = "" Then
                            DTyyyy = Format(DateTimePickerA.Value, "yyyy年M月d日")
                        Else
                            DTyyyy = Format(DateTimePickerA.Value, ComboBoxA1.Text)
                        End If
                        .DrawString(DTyyyy, FONTA, System.Drawing.Brushes.Black, POST(8), POST(9), stringFormat03)
                        If (CheckBoxAU.Checked) Then
                            .DrawLine(System.Drawing.Pens.Black, POST(8), POST(9) + .MeasureString(DTyyyy, FONTA).Height, POST(8) + .MeasureString(DTyyyy, FONTA).Width, POST(9) + .MeasureString(DTyyyy, FONTA).Height)
                        End If
                        If (CheckBoxAB.Checked) Then
                            .DrawRectangle(System.Drawing.Pens.Black, POST(8), POST(9), .MeasureString(DTyyyy, FONTA).Width, .MeasureString(DTyyyy, FONTA).Height)
                        End If
                End Select
            End If
        End With
    End Sub
End Class
