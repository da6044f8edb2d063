' Draws two report pages through PrintPage handlers: one explains how many drainage pumps are
' needed and the total flow they deliver, and the other shows each layer's thickness and
' permeability as a table and as a scaled section drawing. Both pages first raise the shared page
' counter PNO and then draw the common frame, date, number and footer. After that they place text
' with fixed pixel coordinates and a running Y5 or VIEWY cursor. Branches on OBI choose the
' wording, and TOUSUI chooses the permeability unit label. The remaining handlers refresh the date
' picker and apply a newly chosen font.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Drawing.Font
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This handler and the other empty PrintPage handlers in this file draw nothing, so printing
    ''' their documents gives a blank page with no frame, number or footer.
    ''' </summary>
    Private Sub PrintDocument8_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument8.PrintPage
    End Sub

    Private Sub PrintDocument19_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument19.PrintPage
        ' PNO is raised before PageNumber runs, so the number printed is this page's own number.
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)      'フッタ印刷
        With e.Graphics
            ' Str adds a leading space to non-negative numbers, and this value sits at the lower
            ' left of the page, apart from PageNumber's output.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            .DrawString("§3.　排水ポンプ", FONTAP, Brushes.Black, 116, 100)
            .DrawString("  1.　釜場排水ポンプの規格", FONTAP, Brushes.Black, 116, 132)
            X5 = 157
            ' The two spaces in "m  /min" leave room for a superscript 3 drawn separately. DAT1
            ' omits "/min", so measuring it gives the x offset where that 3 goes.
            PTEXT(34) = Format(D(17), " ###,##0.000 m  /min")
            DAT1 = Format(D(17), " ###,##0.000 m ")
            PTEXT(35) = "使用排水ポンプ名称： " & PR(2)
            .DrawString(PTEXT(35), FONTAP, Brushes.Black, X5, 164)
            LINE1 = .MeasureString("使用排水ポンプの可能排水量　　ｑ ＝ " & DAT1, FONTAP).Width
            .DrawString("使用排水ポンプの可能排水量　　ｑ ＝ " & PTEXT(34), FONTAP, Brushes.Black, X5, 196)
            ' The 3 is drawn in the smaller FONTMP, 2 px above the line at y 196, so it reads as a
            ' cube exponent after "m ".
            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE1, 194)
            Y5 = 258
            .DrawString("  2.　釜場排水ポンプの必要台数", FONTAP, Brushes.Black, 116, Y5)
            ' OBI 0 and 1 describe the flow for the whole excavation, and every other value
            ' describes the flow along the cofferdam length.
            If OBI = 0 Or OBI = 1 Then
                .DrawString("       釜場排水ポンプの必要台数は掘削部全体の必要排水量を釜場排水ポンプの１台当りの", FONTAP, Brushes.Black, 116, Y5 + 32)
                .DrawString("     可能排水量で除して求める。", FONTAP, Brushes.Black, 116, Y5 + 52)
            Else
                .DrawString("       釜場排水ポンプの必要台数は締切り延長の必要排水量を釜場排水ポンプの１台当りの", FONTAP, Brushes.Black, 116, Y5 + 32)
                .DrawString("     可能排水量で除して求める。", FONTAP, Brushes.Black, 116, Y5 + 52)
            End If
            Y5 = Y5 + 72
            ' The safety-factor sentence is printed only when the factor is above 1. OBI 0 uses
            ' C(10) with PR(48), OBI 1 uses U(10) with PR(60), and other values use C(10) with
            ' PR(48) and skip the lead-in line, so Y5 advances by 52 or 32.
            If OBI = 0 Then
                If C(10) > 1 Then
                    DAT1 = "     計算値の" & PR(48) & "倍を総排水量とする。"
                    .DrawString("       尚、排水の初期段階に於いては、定常状態より排水量が多くなることを考慮して、", FONTAP, Brushes.Black, 116, Y5)
                    .DrawString(DAT1, FONTAP, Brushes.Black, 116, Y5 + 20)
                    Y5 = Y5 + 52
                End If
            ElseIf OBI = 1 Then
                If U(10) > 1 Then
                    DAT1 = "     計算値の" & PR(60) & "倍を総排水量とする。"
                    .DrawString("       尚、排水の初期段階に於いては、定常状態より排水量が多くなることを考慮して、", FONTAP, Brushes.Black, 116, Y5)
                    .DrawString(DAT1, FONTAP, Brushes.Black, 116, Y5 + 20)
                    Y5 = Y5 + 52
                End If
            Else
                If C(10) > 1 Then
                    DAT1 = "     計算値の" & PR(48) & "倍を総排水量とする。"
                    .DrawString(DAT1, FONTAP, Brushes.Black, 116, Y5)
                    Y5 = Y5 + 32
                End If
            End If
            X5 = 188
            X6 = 228
            ' The pump count is n = f·Qo / q. For example, C(10)=1.2, C(14)=5.0 and D(17)=2.0
            ' print "＝ 3.000 台". OBI 1 takes its factor and flow from U instead of C.
            If OBI = 0 Then
                PTEXT(13) = PR(48) & " × " & PR(120)
                LINE1 = .MeasureString(PTEXT(13), FONTAP).Width - .MeasureString(PR(120), FONTAP).Width + 42
                PTEXT(14) = Format((C(10) * C(14) / D(17)), "＝  ###,##0.000 台")
            ElseIf OBI = 1 Then
                PTEXT(13) = PR(60) & " × " & PR(251)
                LINE1 = .MeasureString(PTEXT(13), FONTAP).Width - .MeasureString(PR(251), FONTAP).Width + 42
                PTEXT(14) = Format((U(10) * U(17) / D(17)), "＝  ###,##0.000 台")
            Else
                PTEXT(13) = PR(48) & " × " & PR(120)
                LINE1 = .MeasureString(PTEXT(13), FONTAP).Width - .MeasureString(PR(120), FONTAP).Width + 42
                PTEXT(14) = Format((C(10) * C(14) / D(17)), "＝  ###,##0.000 台")
            End If
            ' The left fraction is centred at X6+32 = 260, and the bar from X5+42 to X5+102 (230
            ' to 290) has the same centre. The right fraction starts its numerator at X6+90 = 318.
            .DrawString("ｆ・Ｑｏ", FONTAP, Brushes.Black, X6 + 32, Y5, stringFormat01)
            .DrawString(PTEXT(13), FONTAP, Brushes.Black, X6 + 90, Y5)
            .DrawString("ｎ   ＝", FONTAP, Brushes.Black, X5, Y5 + 8)
            .DrawString("＝", FONTAP, Brushes.Black, X5 + 104, Y5 + 8)
            LINE2 = .MeasureString(PTEXT(13), FONTAP).Width
            .DrawLine(Pens.Black, X5 + 42, Y5 + 16, X5 + 102, Y5 + 16)   '釜場排水量
            ' The right bar runs from X6+86 to 12 px past the numerator's measured width, so it
            ' grows with the length of the PR text.
            .DrawLine(Pens.Black, X6 + 86, Y5 + 16, X6 + 86 + LINE2 + 12, Y5 + 16) '総排水量
            .DrawString("ｑ", FONTAP, Brushes.Black, X6 + 32, Y5 + 16, stringFormat01)
            If OBI = 0 Then
                ' The denominator is centred under the numerator by offsetting half of LINE2 from
                ' the numerator's start.
                .DrawString(PR(706), FONTAP, Brushes.Black, X6 + 90 + LINE2 / 2, Y5 + 16, stringFormat01)
                DAT1 = "     は、ｎｄ＝" & PR(82) & "台とする。"
            Else
                .DrawString(PR(706), FONTAP, Brushes.Black, X6 + 90 + LINE2 / 2, Y5 + 16, stringFormat01)
                DAT1 = "     は、ｎｄ＝" & PR(82) & "台とする。"
            End If
            .DrawString(PTEXT(14), FONTAP, Brushes.Black, X5 + 24, Y5 + 48)
            Y5 = Y5 + 80
            .DrawString("       釜場排水ポンプの必要台数は上記のようになるが、この必要台数に対して、配置台数", FONTAP, Brushes.Black, 116, Y5)
            .DrawString(DAT1, FONTAP, Brushes.Black, 116, Y5 + 20)
            .DrawString("       したがって、配置した釜場排水ポンプによる総排水量は次のようになる。", FONTAP, Brushes.Black, 116, Y5 + 40)
            ' Q is the printed total, D(17) × DAISUU. For example, q = 2.5 with DAISUU = 3 prints
            ' "＝ 7.500 m³/min". The text line shows the factors taken from PR(82) and PR(706).
            If D(0) = 1 Then
                Q = D(17) * DAISUU
                PTEXT(15) = "Ｑｗ＝　nd × ｑ ＝　" & PR(82) & " × " & PR(706)
                PTEXT(16) = Format(Q, "＝  ###,###,##0.000 m  /min")
            Else
                Q = D(17) * DAISUU
                PTEXT(15) = "Ｑｗ＝　nd × ｑ ＝　" & PR(82) & " × " & PR(706)
                PTEXT(16) = Format(Q, "＝  ###,###,##0.000 m  /min")
            End If
            ' PTEXT(16) is drawn at X5+24, so its right end is X5+24+LINE1. Placing the 3 at
            ' X5-20+LINE1 puts it 44 px left of that end, in the gap between "m" and "/min".
            LINE1 = .MeasureString(PTEXT(16), FONTAP).Width
            ' The legend symbols are drawn at x 255 with stringFormat02 and their meanings at 258.
            ' Rows are 20 px apart. Only the wording changes between the excavation (OBI 0/1),
            ' earth embankment cofferdam (OBI 2) and sheet pile cofferdam cases.
            If OBI = 0 Or OBI = 1 Then
                Y5 = Y5 + 72
                .DrawString(PTEXT(15), FONTAP, Brushes.Black, X5 + 0, Y5)
                .DrawString(PTEXT(16), FONTAP, Brushes.Black, X5 + 24, Y5 + 32)
                .DrawString("3", FONTMP, Brushes.Black, X5 - 20 + LINE1, Y5 + 30)
                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)
                .DrawString("ｎ", FONTAP, Brushes.Black, 255, Y5 + 64, stringFormat02)
                .DrawString("：釜場排水ポンプの必要台数（台）", FONTAP, Brushes.Black, 258, Y5 + 64)
                .DrawString("ｎｄ", FONTAP, Brushes.Black, 255, Y5 + 84, stringFormat02)
                .DrawString("：釜場排水ポンプの配置台数（台）", FONTAP, Brushes.Black, 258, Y5 + 84)
                .DrawString("ｑ", FONTAP, Brushes.Black, 255, Y5 + 104, stringFormat02)
                .DrawString("：釜場排水ポンプの１台当りの可能排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 104)
                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5 + 124, stringFormat02)
                .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 124)
                .DrawString("Ｑｗ", FONTAP, Brushes.Black, 255, Y5 + 144, stringFormat02)
                .DrawString("：掘削部全体の総排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 144)
                .DrawString("ｆ", FONTAP, Brushes.Black, 255, Y5 + 164, stringFormat02)
                .DrawString("：初期排水を考慮した安全率", FONTAP, Brushes.Black, 258, Y5 + 164)
            ElseIf OBI = 2 Then
                Y5 = Y5 + 72
                .DrawString(PTEXT(15), FONTAP, Brushes.Black, X5 + 0, Y5)
                .DrawString(PTEXT(16), FONTAP, Brushes.Black, X5 + 24, Y5 + 32)
                .DrawString("3", FONTMP, Brushes.Black, X5 - 20 + LINE1, Y5 + 30)
                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)
                .DrawString("ｎ", FONTAP, Brushes.Black, 255, Y5 + 64, stringFormat02)
                .DrawString("：土提締切り排水ポンプの必要台数（台）", FONTAP, Brushes.Black, 258, Y5 + 64)
                .DrawString("ｎｄ", FONTAP, Brushes.Black, 255, Y5 + 84, stringFormat02)
                .DrawString("：土提締切り排水ポンプの配置台数（台）", FONTAP, Brushes.Black, 258, Y5 + 84)
                .DrawString("ｑ", FONTAP, Brushes.Black, 255, Y5 + 104, stringFormat02)
                .DrawString("：土提締切り排水ポンプの１台当りの可能排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 104)
                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5 + 124, stringFormat02)
                .DrawString("：土提締切り延長の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 124)
                .DrawString("Ｑｗ", FONTAP, Brushes.Black, 255, Y5 + 144, stringFormat02)
                .DrawString("：土提締切り延長の総排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 144)
                .DrawString("ｆ", FONTAP, Brushes.Black, 255, Y5 + 164, stringFormat02)
                .DrawString("：締切り排水の安全率", FONTAP, Brushes.Black, 258, Y5 + 164)
            Else
                Y5 = Y5 + 72
                .DrawString(PTEXT(15), FONTAP, Brushes.Black, X5 + 0, Y5)
                .DrawString(PTEXT(16), FONTAP, Brushes.Black, X5 + 24, Y5 + 32)
                .DrawString("3", FONTMP, Brushes.Black, X5 - 20 + LINE1, Y5 + 30)
                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)
                .DrawString("ｎ", FONTAP, Brushes.Black, 255, Y5 + 64, stringFormat02)
                .DrawString("：矢板締切り排水ポンプの必要台数（台）", FONTAP, Brushes.Black, 258, Y5 + 64)
                .DrawString("ｎｄ", FONTAP, Brushes.Black, 255, Y5 + 84, stringFormat02)
                .DrawString("：矢板締切り排水ポンプの配置台数（台）", FONTAP, Brushes.Black, 258, Y5 + 84)
                .DrawString("ｑ", FONTAP, Brushes.Black, 255, Y5 + 104, stringFormat02)
                .DrawString("：矢板締切り排水ポンプの１台当りの可能排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 104)
                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5 + 124, stringFormat02)
                .DrawString("：矢板締切り延長の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 124)
                .DrawString("Ｑｗ", FONTAP, Brushes.Black, 255, Y5 + 144, stringFormat02)
                .DrawString("：矢板締切り延長の総排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5 + 144)
                .DrawString("ｆ", FONTAP, Brushes.Black, 255, Y5 + 164, stringFormat02)
                .DrawString("：締切り排水の安全率", FONTAP, Brushes.Black, 258, Y5 + 164)
            End If
        End With
    End Sub

    Private Sub PrintDocument9_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument9.PrintPage
    End Sub

    Private Sub PrintDocument10_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument10.PrintPage
    End Sub

    Private Sub PrintDocument11_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument11.PrintPage
    End Sub

    Private Sub PrintDocument12_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument12.PrintPage
    End Sub

    Private Sub PrintDocument20_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument20.PrintPage
    End Sub

    Private Sub PrintDocument13_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument13.PrintPage
    End Sub

    Private Sub PrintDocument21_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument21.PrintPage
    End Sub

    Private Sub PrintDocument14_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument14.PrintPage
    End Sub

    Private Sub PrintDocument15_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument15.PrintPage
    End Sub

    Private Sub PrintDocument22_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument22.PrintPage
    End Sub

    Private Sub PrintDocument16_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument16.PrintPage
    End Sub

    Private Sub PrintDocument17_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument17.PrintPage
    End Sub

    Private Sub PrintDocument18_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument18.PrintPage
    End Sub

    Private Sub PrintDocument23_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument23.PrintPage
        PNO = PNO + 1
        Call PrintArea(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)      'フッタ印刷
        With e.Graphics
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            .DrawString("    　各地層別地質データ", FONTAP, Brushes.Black, 116, 100)
            ' The table frame starts with the top edge at y 181. The header is 40 px tall, down to
            ' 221, and each layer adds a 32 px row. For HK(2) = 3, the horizontal lines fall at
            ' 221, 253, 285 and 317, and J4 ends as the bottom edge.
            .DrawLine(Pens.Black, 244, 181, 580, 181)
            J2 = HK(2)
            J3 = 221
            For I = 0 To J2
                J4 = J3 + I * 32
                .DrawLine(Pens.Black, 244, J4, 580, J4)
            Next
            ' TOUSUI values 1 to 4 pick the unit label. Any other value leaves DAT103 with
            ' whatever it held before.
            Select Case TOUSUI
                Case 1
                    DAT103 = "ｋ(ｍ/min)"
                Case 2
                    DAT103 = "ｋ(ｍ/sec)"
                Case 3
                    DAT103 = "ｋ(cm/min)"
                Case 4
                    DAT103 = "ｋ(cm/sec)"
            End Select
            Select Case TOUSUI
                Case 1
                    DAT104 = Format(C(8) * KEISUU, "###,##0.0000000000")
                Case 2
                    DAT104 = Format(C(8) * KEISUU, "###,##0.0000000000")
                Case 3
                    DAT104 = Format(C(8) * KEISUU, "###,##0.0000000000")
                Case 4
                    DAT104 = Format(C(8) * KEISUU, "###,##0.0000000000")
            End Select
            ' The vertical lines run from the top edge (J3 - 40 = 181) to the last row line J4.
            ' They divide three columns whose headings are centred at the midpoints 284, 388 and
            ' 516.
            .DrawLine(Pens.Black, 244, J3 - 40, 244, J4)
            .DrawLine(Pens.Black, 324, J3 - 40, 324, J4)
            .DrawLine(Pens.Black, 452, J3 - 40, 452, J4)
            .DrawLine(Pens.Black, 580, J3 - 40, 580, J4)
            .DrawString("各地層別地質データ", FONTAP, Brushes.Black, 412, 164, stringFormat01)
            .DrawString("層番号", FONTAP, Brushes.Black, 284, 194, stringFormat01)
            .DrawString("層厚", FONTAP, Brushes.Black, 388, 184, stringFormat01)
            .DrawString("ｈ(ｍ)", FONTAP, Brushes.Black, 388, 204, stringFormat01)
            .DrawString("透水係数", FONTAP, Brushes.Black, 516, 184, stringFormat01)
            .DrawString(DAT103, FONTAP, Brushes.Black, 516, 204, stringFormat01)
            J5 = 229
            J6 = 384
            J7 = 400
            ' Each row's text starts 8 px below its row line (229 = 221 + 8). Thickness is shown
            ' to three decimals and permeability in exponent form, drawn at 444 and 572, which is
            ' 8 px inside the right edge of each column.
            For I = 1 To HK(2)
                .DrawString("第" & I & "層", FONTAP, Brushes.Black, 284, J5, stringFormat01)
                DAT1 = Format(DT(I - 1, 0), "###,##0.000")
                DAT2 = Format(DT(I - 1, 1), "0.00000e+00")
                .DrawString(DAT1, FONTAP, Brushes.Black, 444, J5, stringFormat02)
                .DrawString(DAT2, FONTAP, Brushes.Black, 572, J5, stringFormat02)
                J6 = J6 + 1
                J7 = J7 + 1
                J5 = J5 + 32
            Next
            VIEWX(0) = 120
            VIEWX(1) = 720
            VIEWX(2) = 480
            VIEWX(3) = 300
            VIEWX(4) = 240
            VIEWX(5) = 500
            ' The diagram's top moves up 32 px for each layer below ten. Its gap under the table's
            ' bottom line (221 + 32·HK(2)) therefore stays at 59 px for any layer count.
            VIEWY(0) = 600 - (10 - HK(2)) * 32
            ' This is the vertical scale in pixels per metre of thickness. With HK(6) = 10 it is
            ' 40 px, so a 2.5 m layer is drawn 100 px tall.
            Y2 = 400 / HK(6)    '６：縮尺
            I1 = HK(2)
            I2 = HK(2) + 1
            VIEWY(1) = VIEWY(0)

            ' Layer boundaries add up downward from the top. VIEWY(I) is the bottom of layer I,
            ' which is also the top of layer I+1.
            For I = 1 To I1
                VIEWY(I) = VIEWY(I - 1) + Y2 * DT(I - 1, 0)
            Next

            For I = 0 To I1
                .DrawLine(Pens.Black, VIEWX(0), VIEWY(I), VIEWX(1), VIEWY(I))
            Next
            For i = 0 To 30            '目盛り
                .DrawLine(Pens.Black, VIEWX(3) + 10 + i * 4, VIEWY(0) + 8, _
                    VIEWX(3) + 10 + (i + 1) * 4, VIEWY(0))
            Next i
            ' The 141 ticks span x 130 to 694 along the bottom boundary, just inside the 120 to
            ' 720 layer lines.
            For i = 0 To 140           '目盛り
                .DrawLine(Pens.Black, VIEWX(0) + 10 + i * 4, VIEWY(I1) + 8, _
                    VIEWX(0) + 10 + (i + 1) * 4, VIEWY(I1))
            Next i
            ' The caption is centred at x 420, midway between VIEWX(0) and VIEWX(1), and sits 28
            ' px under the bottom boundary.
            .DrawString("図－1.1.2　地層図", FONTAP, Brushes.Black, 420, VIEWY(I1) + 28, stringFormat01)
            X1 = 2 : Y1 = 4
            ' Each layer gets a dimension line at x 480, with arrowheads 2 px wide and 4 px tall
            ' pointing at both of its boundaries. Its labels are vertically centred between the
            ' two boundaries.
            For I = 0 To I1 - 1
                .DrawLine(Pens.Black, VIEWX(2), VIEWY(I), VIEWX(2), VIEWY(I + 1))
                .DrawLine(Pens.Black, VIEWX(2), VIEWY(I), VIEWX(2) - X1, VIEWY(I) + Y1)
                .DrawLine(Pens.Black, VIEWX(2), VIEWY(I), VIEWX(2) + X1, VIEWY(I) + Y1)
                .DrawLine(Pens.Black, VIEWX(2), VIEWY(I + 1), VIEWX(2) - X1, VIEWY(I + 1) - Y1)
                .DrawLine(Pens.Black, VIEWX(2), VIEWY(I + 1), VIEWX(2) + X1, VIEWY(I + 1) - Y1)
                DAT1 = Format(DT(I, 0), "###,##0.000")
                DAT2 = Format(DT(I, 1), "0.00000e+00")
                .DrawString("層厚：h=" & DAT1 & "m", FONTAP, Brushes.Black, VIEWX(2), (VIEWY(I) + VIEWY(I + 1)) / 2 - 8, stringFormat02)
                .DrawString("K=" & DAT2 & DAT103, FONTAP, Brushes.Black, VIEWX(5), (VIEWY(I) + VIEWY(I + 1)) / 2 - 8)
                ' A non-zero T(I) marks the layer as an aquifer (滞水層) in its label. Otherwise the
                ' plain label is padded with spaces.
                If T(I) = 0 Then
                    .DrawString("第" & (I + 1) & "層        ", FONTAP, Brushes.Black, VIEWX(4) - 20, (VIEWY(I) + VIEWY(I + 1)) / 2 - 8, stringFormat03)
                Else
                    .DrawString("第" & (I + 1) & "層(滞水層)", FONTAP, Brushes.Black, VIEWX(4) - 20, (VIEWY(I) + VIEWY(I + 1)) / 2 - 8, stringFormat03)
                End If
            Next
        End With
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Resetting the picker on every tick keeps it on the current day after midnight passes
        ' while the form is open.
        DateTimePickerA.Value = Today
    End Sub

    Private Sub ButtonFA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFA.Click
        Try
            FontDialogA.ShowEffects = True
            ' The dialog result is not checked, so cancelling still assigns the dialog's current
            ' Font, which is the one it held before.
            FontDialogA.ShowDialog()
            ' Mono disposes the font it handed out before, so FONTA takes the new one here.
            FONTA = FontDialogA.Font
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' Page setup runs in its own Try, so it still runs and the form is shown again even if
        ' font selection failed.
        Try
            Call PageSet()
            Me.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
