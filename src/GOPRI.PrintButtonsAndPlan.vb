' Prints the form's report pages and draws the plan figure and result table those pages contain.
' Both print buttons pick a page list from OBI and, when OBI is 2, from C(0). Button1 prints every
' page in the list, and Button4 prints the single page chosen in NumericUpDown1; before each Print
' both set BPNON to the page's place in the list. The plan routines share form-level fields:
' GraphicsCALC sets SSCALE from the outline points, and every mark is then placed from the origin
' PLANX, PLANY at that same scale. GraphicsCALCSUII derives VIEWX and VIEWY screen positions from
' SVIEW, and SUIIHYOU draws a ruled table from LINEX and LINEY.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mono's preview leaves its own print controller on a document it has shown, so every page
    ''' gets the printer's controller back before it prints.
    ''' </summary>
    Private Sub RestorePrintControllers()
        ' Both buttons print only these eight documents, so a page added to either button must be
        ' added here too. StandardPrintController sends pages straight to the printer with no
        ' status dialog.
        For Each PAGE As Printing.PrintDocument In {PrintDocument1, PrintDocument2, PrintDocument3, PrintDocument5, PrintDocument6, PrintDocument7, PrintDocument19, PrintDocument23} : PAGE.PrintController = New Printing.StandardPrintController : Next
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Runs before any Print call, so a page first shown in preview still goes to the printer.
        RestorePrintControllers()
        If OBI = 0 Or OBI = 1 Then
            ' NumericUpDown1 counts pages from 1, so subtracting 1 gives a zero-based case. A
            ' value with no matching case prints nothing.
            Select Case NumericUpDown1.Value - 1
                Case 0
                    Try
                        ' Each case uses the same document and BPNON value as the same position in
                        ' Button1's sequence for this OBI. The two methods must be kept in step,
                        ' or a single reprint would differ from that page in the full run.
                        BPNON = 1
                        PrintDocument1.Print()
                    Catch
                        If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        End If
                        ' Leaving here skips any later code in the handler, so a failed page ends
                        ' the click.
                        Exit Sub
                    End Try
                Case 1
                    Try
                        BPNON = 2
                        PrintDocument23.Print()
                    Catch
                        If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        End If
                        Exit Sub
                    End Try
                Case 2
                    Try
                        BPNON = 3
                        PrintDocument2.Print()
                    Catch
                        MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                               "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
                Case 3
                    Try
                        BPNON = 4
                        PrintDocument6.Print()
                    Catch
                        MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                               "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
                Case 4
                    Try
                        BPNON = 5
                        PrintDocument7.Print()
                    Catch
                        MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                               "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
                Case 5
                    Try
                        BPNON = 6
                        PrintDocument19.Print()
                    Catch
                        MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                               "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
            End Select
        ElseIf OBI = 2 Then
            ' When OBI is 2, C(0) = 2 gives a three-page list with no PrintDocument3. Any other
            ' C(0) gives four pages, with PrintDocument3 second and the rest moved down one.
            If C(0) = 2 Then
                Select Case NumericUpDown1.Value - 1
                    Case 0
                        Try
                            BPNON = 1
                            PrintDocument1.Print()
                        Catch
                            If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Else
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            End If
                            Exit Sub
                        End Try
                    Case 1
                        Try
                            BPNON = 2
                            PrintDocument5.Print()
                        Catch
                            If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Else
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            End If
                            Exit Sub
                        End Try
                    Case 2
                        Try
                            BPNON = 3
                            PrintDocument19.Print()
                        Catch
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try
                End Select
            Else
                Select Case NumericUpDown1.Value - 1
                    Case 0
                        Try
                            BPNON = 1
                            PrintDocument1.Print()
                        Catch
                            If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Else
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            End If
                            Exit Sub
                        End Try
                    Case 1
                        Try
                            BPNON = 2
                            PrintDocument3.Print()
                        Catch
                            If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Else
                                MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                       "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            End If
                            Exit Sub
                        End Try
                    Case 2
                        Try
                            BPNON = 3
                            PrintDocument5.Print()
                        Catch
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try
                    Case 3
                        Try
                            BPNON = 4
                            PrintDocument19.Print()
                        Catch
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                            Exit Sub
                        End Try
                End Select
            End If
        ElseIf OBI = 3 Then
            ' An OBI outside 0 to 3 matches no branch, and nothing prints.
            Select Case NumericUpDown1.Value - 1
                Case 0
                    Try
                        BPNON = 1
                        PrintDocument1.Print()
                    Catch
                        If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        End If
                        Exit Sub
                    End Try
                Case 1
                    Try
                        BPNON = 2
                        PrintDocument5.Print()
                    Catch
                        If Err.Number = 482 Then '482は印刷設定を行っていない場合表示するエラー 
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Else
                            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        End If
                        Exit Sub
                    End Try
                Case 2
                    Try
                        BPNON = 3
                        PrintDocument19.Print()
                    Catch
                        MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                               "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
                        Exit Sub
                    End Try
            End Select

        End If
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RestorePrintControllers()
        ' Only the first page is inside the Try, so a printer that cannot be reached is caught on
        ' page 1. In that case the handler stops before any later page.
        Try
            BPNON = 1
            PrintDocument1.Print()

        Catch
            MsgBox("ErrorNo=999" + ControlChars.CrLf + _
                   "プリンターの電源が入っていないか接続されていません", MsgBoxStyle.Exclamation)
            Exit Sub
        End Try
        ' BPNON always counts up from 2 in print order, so it tells each page its position in this
        ' run. Page 1 is always PrintDocument1.
        If OBI = 0 Or OBI = 1 Then
            BPNON = 2
            PrintDocument23.Print()
            BPNON = 3
            PrintDocument2.Print()
            BPNON = 4
            PrintDocument6.Print()
            BPNON = 5
            PrintDocument7.Print()
            BPNON = 6
            PrintDocument19.Print()

        ElseIf OBI = 2 Then
            If C(0) = 2 Then
                BPNON = 2
                PrintDocument5.Print()
                BPNON = 3
                PrintDocument19.Print()

            Else
                BPNON = 2
                PrintDocument3.Print()
                BPNON = 3
                PrintDocument5.Print()
                BPNON = 4
                PrintDocument19.Print()

            End If
        ElseIf OBI = 3 Then
            BPNON = 2
            PrintDocument5.Print()
            BPNON = 3
            PrintDocument19.Print()
        End If
    End Sub
    ''' <summary>
    ''' GraphicsCALC runs here first, so SSCALE matches the current outline before any point is
    ''' placed. WELL, POINT and CENTER reuse SSCALE without computing it, so they are only correct
    ''' after this call for the same data.
    ''' </summary>
    Private Sub PLAN(ByVal G As System.Drawing.Graphics)
        Dim P As Pen
        Call GraphicsCALC()
        P = New Pen(Color.Black)
        P.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        ' The X axis starts 4 units left of the origin and runs PLANX1 to the right. The Y axis
        ' runs PLANY1 upward and ends 4 units below the origin.
        G.DrawLine(P, PLANX - 4, PLANY, PLANX + PLANX1, PLANY)
        G.DrawLine(P, PLANX, PLANY - PLANY1, PLANX, PLANY + 4)
        G.DrawString("X", FONTAP, Brushes.Black, PLANX + PLANX1 - 8, PLANY + 8)
        G.DrawString("Y", FONTAP, Brushes.Black, PLANX - 12, PLANY - PLANY1 + 8)

        ' Draws D(5) vertices from row 0 of X and Y, each joined to the next. If D(5) is 0 the
        ' loop does not run.
        For I = 0 To D(5) - 1
            X1 = PLANX + X(0, I) * SSCALE
            ' Y is subtracted because screen Y grows downward. With PLANY = 500, Y = 10 and SSCALE
            ' = 10, the point lands at 400, 100 units above the axis.
            Y1 = PLANY - Y(0, I) * SSCALE
            ' The last vertex joins back to vertex 0, closing the outline.
            If I = D(5) - 1 Then
                X2 = PLANX + X(0, 0) * SSCALE
                Y2 = PLANY - Y(0, 0) * SSCALE
            Else
                X2 = PLANX + X(0, I + 1) * SSCALE
                Y2 = PLANY - Y(0, I + 1) * SSCALE
            End If
            ' CStr adds no leading space, so a vertex at (12,5) is labelled "3(12,5)" when it is
            ' the third.
            TBNO = CStr(I + 1) + "(" + CStr(X(0, I)) + _
                  "," + CStr(Y(0, I)) + ")"
            ' The 6-unit circle is offset by its radius of 3 so that it centres on the vertex.
            G.DrawEllipse(Pens.Black, X1 - 3, Y1 - 3, 6, 6)
            G.DrawLine(Pens.Black, X1, Y1, X2, Y2)
            G.DrawString(TBNO, FONTAP, Brushes.Black, X1, Y1)
        Next
    End Sub
    ''' <summary>
    ''' Finds the largest X and the largest Y, starting from 0, so a negative coordinate never
    ''' raises either maximum. The smaller of the two ratios wins, so both directions fit the
    ''' drawing area.
    ''' </summary>
    Private Sub GraphicsCALC()
        XMAX = 0
        YMAX = 0
        For I = 0 To D(5) - 1
            If XMAX < X(0, I) Then XMAX = X(0, I)
            If YMAX < Y(0, I) Then YMAX = Y(0, I)
        Next
        SSCALE = 1
        ' With PLANSIZEX = 400, XMAX = 20 and YMAX = 40, XSCALE = 20 and YSCALE = 10, so SSCALE
        ' becomes 10.
        XSCALE = PLANSIZEX / XMAX
        YSCALE = PLANSIZEX / YMAX
        If XSCALE > YSCALE Then SSCALE = YSCALE Else SSCALE = XSCALE
    End Sub
    ''' <summary>
    ''' Scales SVIEW(6) across 260 units and SVIEW(1) + SVIEW(2) down 300 units, with the base point
    ''' fixed at (380, 900). The fixed VIEWX columns at 500 and from 640 to 720 do not depend on
    ''' SVIEW.
    ''' </summary>
    Private Sub GraphicsCALCSUII()
        XMAX = SVIEW(6)
        YMAX = SVIEW(1) + SVIEW(2)
        XSSCALE = 1
        YSSCALE = 1
        XSCALE = 260 / XMAX
        YSCALE = 300 / YMAX
        VIEWX(0) = 380
        VIEWY(0) = 900
        VIEWX(1) = 100
        ' The left edge is the base X minus the scaled SVIEW(6), which always comes to 380 - 260 =
        ' 120. VIEWX(7) mirrors it at 640.
        VIEWX(2) = VIEWX(0) - SVIEW(6) * XSCALE
        VIEWX(3) = 220
        VIEWX(4) = VIEWX(0) - SVIEW(5) * XSCALE
        ' Keeps the two SVIEW(5) marks at least 5 units either side of the base X, so a very small
        ' SVIEW(5) still draws as a visible width.
        If VIEWX(4) > (VIEWX(0) - 5) Then VIEWX(4) = VIEWX(0) - 5
        VIEWX(5) = VIEWX(0) + SVIEW(5) * XSCALE
        If VIEWX(5) < (VIEWX(0) + 5) Then VIEWX(5) = VIEWX(0) + 5
        VIEWX(6) = 500
        VIEWX(7) = VIEWX(0) + SVIEW(6) * XSCALE
        VIEWX(8) = 640
        VIEWX(9) = 680
        VIEWX(10) = 660
        VIEWX(11) = 700
        VIEWX(12) = 720
        ' Because YSCALE × (SVIEW(1) + SVIEW(2)) is 300, the top VIEWY(1) always comes to 900 -
        ' 300 = 600. VIEWY(2), VIEWY(3) and VIEWY(5) are measured down from that top by SVIEW(1),
        ' SVIEW(1) + SVIEW(3) and SVIEW(1) + SVIEW(4).
        VIEWY(1) = VIEWY(0) - (SVIEW(1) + SVIEW(2)) * YSCALE
        VIEWY(2) = VIEWY(1) + SVIEW(1) * YSCALE
        VIEWY(3) = VIEWY(1) + (SVIEW(1) + SVIEW(3)) * YSCALE
        ' VIEWY(4) sits 40 units above the top, and VIEWY(7) sits 40 units below the base.
        VIEWY(4) = VIEWY(1) - 40
        VIEWY(5) = VIEWY(1) + (SVIEW(1) + SVIEW(4)) * YSCALE
        VIEWY(6) = VIEWY(5)
        VIEWY(7) = VIEWY(0) + 40
    End Sub
    ''' <summary>
    ''' Plots D(13) points from row 1 of X and Y as 12-unit circles, using the same origin and
    ''' SSCALE as PLAN.
    ''' </summary>
    Private Sub WELL(ByVal G As System.Drawing.Graphics)
        For I = 0 To D(13) - 1
            X1 = PLANX + X(1, I) * SSCALE
            Y1 = PLANY - Y(1, I) * SSCALE
            G.DrawEllipse(Pens.Black, X1 - 6, Y1 - 6, 12, 12)
            ' A point with Y = 0 sits on the X axis line. Its label is raised 16 instead of 8 so
            ' the text sits higher above the axis.
            If Y(1, I) = 0 Then
                Y2 = Y1 - 16
            Else
                Y2 = Y1 - 8
            End If
            ' Str puts a leading space before non-negative numbers, so the labels read like "No. 1
            ' ( 5, 3)".
            TBNO = "No." + Str(I + 1) + " (" + Str(X(1, I)) + "," + Str(Y(1, I)) + ")"
            G.DrawString(TBNO, FONTAP, Brushes.Black, X1 + 4, Y2)
        Next
        ' The legend is placed 150 units left of the X axis end and 28 below the axis.
        G.DrawString("○No.XX:ウエル位置", FONTAP, Brushes.Black, PLANX + PLANX1 - 150, PLANY + 28)
    End Sub
    Private Sub CENTER(ByVal G As System.Drawing.Graphics)
        ' The cross is placed from the numbers Z(1) and Z(2), but its label shows the text in
        ' PR(71) and PR(72). The two are drawn from separate fields.
        X1 = PLANX + Z(1) * SSCALE
        Y1 = PLANY - Z(2) * SSCALE
        G.DrawLine(Pens.Black, X1 - 8, Y1 + 8, X1 + 8, Y1 - 8)
        G.DrawLine(Pens.Black, X1 - 8, Y1 - 8, X1 + 8, Y1 + 8)
        TBNO = "Ｐ：排水計画位置 (" + PR(71) + "," + PR(72) + ")"
        G.DrawString(TBNO, FONTAP, Brushes.Black, X1, Y1 - 24)
    End Sub
    ''' <summary>
    ''' Plots row 2 of X and Y, with D(16) entries, in the same way WELL plots row 1, without WELL's
    ''' closing legend.
    ''' </summary>
    Private Sub POINT(ByVal G As System.Drawing.Graphics)
        For I = 0 To D(16) - 1
            X1 = PLANX + X(2, I) * SSCALE
            Y1 = PLANY - Y(2, I) * SSCALE
            G.DrawEllipse(Pens.Black, X1 - 6, Y1 - 6, 12, 12)
            If Y(2, I) = 0 Then
                Y2 = Y1 - 16
            Else
                Y2 = Y1 - 8
            End If
            TBNO = "No." + Str(I + 1) + " (" + Str(X(2, I)) + "," + Str(Y(2, I)) + ")"
            G.DrawString(TBNO, FONTAP, Brushes.Black, X1 + 4, Y2)
        Next
    End Sub
    Private Sub SUIIHYOU(ByVal G As System.Drawing.Graphics)
        ' Draws a horizontal rule every 32 units from LINEY(1) to LINEY(2), and four columns
        ' between the five LINEX positions.
        For I = LINEY(1) To LINEY(2) Step 32
            G.DrawLine(Pens.Black, LINEX(1), I, LINEX(5), I)
        Next
        For I = 1 To 5
            G.DrawLine(Pens.Black, LINEX(I), LINEY(1), LINEX(I), LINEY(2))
        Next
        ' The headings are centred on each column's midpoint using stringFormat01.
        G.DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, LINEY(3), stringFormat01)
        G.DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(3), stringFormat01)
        G.DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, LINEY(3), stringFormat01)
        G.DrawString("結　 　 果", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, LINEY(3), stringFormat01)
        ' The five item rows are 32 units apart from LINEY(4), the same step as the rules, so each
        ' label sits in its own row.
        J1 = LINEY(4)
        G.DrawString("影響半径", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
        G.DrawString("仮想井戸半径", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 32)
        G.DrawString("初期水位から帯水層下端までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 64)
        G.DrawString("計画水位低下量", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 96)
        G.DrawString("計算水位低下量", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 128)
        G.DrawString("Ｒ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(4), stringFormat01)
        G.DrawString("ｒ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(4) + 32, stringFormat01)
        G.DrawString("Ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(4) + 64, stringFormat01)
        G.DrawString("Ｓ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(4) + 96, stringFormat01)
        G.DrawString("ＳＤ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, LINEY(4) + 128, stringFormat01)
        ' Writes the unit once per 32-unit step from LINEY(4) to LINEY(5), so LINEY(5) sets how
        ' many rows get a unit.
        For I = LINEY(4) To LINEY(5) Step 32
            G.DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, I, stringFormat01)
        Next
    End Sub

End Class
