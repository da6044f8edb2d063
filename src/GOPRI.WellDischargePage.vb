' Prints one page of the seepage-drainage calculation report: the section heading, the method used
' for the virtual well radius with its formula, and a figure of the well. The handler increments
' the shared page counter PNO and draws the frame, date, page number and footer. It then formats
' values from the shared array D into PTEXT lines and draws them. D(1) decides which text and
' formulas appear, and OBI picks the heading. Next GraphicsCALC runs, the figure fields are set
' from D(10), D(21), D(22) and SSCALE, PLAN and WELLRADIUS draw the figure, and a caption labels
' it.
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' PNO is incremented on every call, before the frame, date, page number and footer are drawn.
    ''' </summary>
    Private Sub PrintDocument6_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument6.PrintPage
        '印刷ページのカウンター
        PNO += 1
        '　用紙の印刷可能な範囲　---------------------------------------------
        PrintArea(e.Graphics)
        '　計算期日  -----------------------------
        PageDate(e.Graphics)
        '  ページ表示  --------------------------------
        PageNumber(e.Graphics)
        '  フッター表示  --------------------------------
        PageFooter(e.Graphics)
        '------------------------------------------------------------
        PTEXT(1) = Format(D(10), "       仮想井戸半径：ｒ＝###,###,##0.000 m")
        ' Each Format call puts a D value into a custom pattern with group separators and three
        ' decimals, keeping the surrounding text; e.g. D(6)=1234.5 prints as "1,234.500". π is
        ' appended as the text " ／ 3.142", not computed.
        PTEXT(40) = Format(D(6), "ｒ ＝   Ａ／π    ＝     ###,###,##0.000") + " ／ 3.142"
        ' PTEXT(41) and PTEXT(43) show the area and perimeter results from D(8) and D(9);
        ' PTEXT(44) shows D(10), the same value as PTEXT(1).
        PTEXT(41) = Format(D(8), "＝  ###,###,##0.000 m")
        PTEXT(42) = Format(D(7), "ｒ ＝ Ｕ／2π ＝###,###,##0.000") + " ／(2×3.142)"
        PTEXT(43) = Format(D(9), "＝  ###,###,##0.000 m")
        PTEXT(44) = Format(D(10), "採用仮想井戸半径：ｒ ＝ ###,###,##0.000 m")
        With e.Graphics
            ' Str adds a leading space to a non-negative BPNON.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            '##############################################################
            If OBI = 0 Then
                '#############################################################
                .DrawString("§2.　軸対称浸透排水の計算", FONTAP, Brushes.Black, 116, 100)
                '##############################################################
            Else
                '#############################################################
                .DrawString("§2.　断面二次元浸透排水の計算", FONTAP, Brushes.Black, 116, 100)
                '##############################################################
            End If
            .DrawString("  1.　掘削部全体の必要排水量", FONTAP, Brushes.Black, 116, 132)
            .DrawString("   (1)　仮想井戸半径", FONTAP, Brushes.Black, 116, 164)
            ' D(1)=1 means an input radius, 2 the area formula, 3 the perimeter formula, and any
            ' other value shows both formulas and the adopted larger result.
            If D(1) = 1 Then
                .DrawString("       仮想井戸半径は、入力値を用いる。", FONTAP, Brushes.Black, 116, 196)
                .DrawString(PTEXT(1), FONTAP, Brushes.Black, 116, 228)
            ElseIf D(1) = 2 Then
                .DrawString("       仮想井戸半径は、図-2.1.1の範囲の面積から次式で計算する。", FONTAP, Brushes.Black, 116, 196)
                'ｒ　＝　Ａ／π
                X5 = 192 - 4
                Y5 = 228
                ' The three lines after this text form a root sign: a short downstroke, an
                ' upstroke to Y5, and a bar from X5+40 to X5+96 over Ａ／π; with X5=188 the bar runs
                ' from 228 to 284.
                .DrawString(PTEXT(40), FONTAP, Brushes.Black, X5, Y5)
                '式の横線
                .DrawLine(Pens.Black, X5 + 32, Y5 + 11, X5 + 36, Y5 + 14)
                .DrawLine(Pens.Black, X5 + 36, Y5 + 14, X5 + 40, Y5)
                .DrawLine(Pens.Black, X5 + 40, Y5, X5 + 96, Y5)
                'ｒ　＝　Ａ／（Ｕ／2）
                X5 = 272 - 4
                ' The second root sign uses X5=268, with its bar from 328 to 460.
                Y5 = 228
                '式の横線
                .DrawLine(Pens.Black, X5 + 52, Y5 + 11, X5 + 56, Y5 + 14)
                .DrawLine(Pens.Black, X5 + 56, Y5 + 14, X5 + 60, Y5)
                .DrawLine(Pens.Black, X5 + 60, Y5, X5 + 192, Y5)
                ' 406/2 evaluates to 203, so the result line starts slightly right of the formula
                ' at 188.
                .DrawString(PTEXT(41), FONTAP, Brushes.Black, 406 / 2, 260)
                .DrawString("ここに、", FONTAP, Brushes.Black, 188, 292)
                ' Symbols are drawn at x=243 with stringFormat02 and their meanings at 246, so the
                ' legend columns align on rows 20 apart.
                .DrawString("ｒ", FONTAP, Brushes.Black, 243, 292, stringFormat02)
                .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 246, 292)
                .DrawString("Ａ", FONTAP, Brushes.Black, 243, 312, stringFormat02)
                .DrawString("：掘削部の面積（㎡）", FONTAP, Brushes.Black, 246, 312)
            ElseIf D(1) = 3 Then
                .DrawString("       仮想井戸半径は、図-2.1.1の範囲の周長から次式で計算する。", FONTAP, Brushes.Black, 132, 196)
                ' The perimeter formula and its result are plain text at x=172, with no root sign.
                .DrawString(PTEXT(42), FONTAP, Brushes.Black, 172, 228)
                .DrawString(PTEXT(43), FONTAP, Brushes.Black, 172, 260)
                .DrawString("ここに、", FONTAP, Brushes.Black, 188, 292)
                .DrawString("ｒ", FONTAP, Brushes.Black, 243, 292, stringFormat02)
                .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 246, 292)
                .DrawString("Ｕ", FONTAP, Brushes.Black, 243, 312, stringFormat02)
                .DrawString("：掘削部の周長（ｍ）", FONTAP, Brushes.Black, 246, 312)
            Else
                ' This branch stacks the area lines at y=228 and 260, the perimeter lines at 296
                ' and 328, and the adopted radius at 360, so the legend moves down to 392.
                .DrawString("       仮想井戸半径は、図-2.1.1の範囲の面積又は周長の大きい方から次式で計算する。", FONTAP, Brushes.Black, 132, 196)
                'ｒ　＝　Ａ／π
                X5 = 192 - 4
                Y5 = 228
                .DrawString(PTEXT(40), FONTAP, Brushes.Black, X5, Y5)
                '式の横線
                .DrawLine(Pens.Black, X5 + 32, Y5 + 11, X5 + 36, Y5 + 14)
                .DrawLine(Pens.Black, X5 + 36, Y5 + 14, X5 + 40, Y5)
                .DrawLine(Pens.Black, X5 + 40, Y5, X5 + 96, Y5)
                'ｒ　＝　Ａ／（Ｕ／2）
                X5 = 272 - 4
                Y5 = 228
                '式の横線
                .DrawLine(Pens.Black, X5 + 52, Y5 + 11, X5 + 56, Y5 + 14)
                .DrawLine(Pens.Black, X5 + 56, Y5 + 14, X5 + 60, Y5)
                .DrawLine(Pens.Black, X5 + 60, Y5, X5 + 192, Y5)
                .DrawString(PTEXT(41), FONTAP, Brushes.Black, 406 / 2, 260)
                .DrawString(PTEXT(42), FONTAP, Brushes.Black, 384 / 2, 296)
                .DrawString(PTEXT(43), FONTAP, Brushes.Black, 406 / 2, 328)
                .DrawString(PTEXT(44), FONTAP, Brushes.Black, 384 / 2, 360)
                .DrawString("ここに、", FONTAP, Brushes.Black, 188, 392)
                .DrawString("ｒ", FONTAP, Brushes.Black, 243, 392, stringFormat02)
                .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 246, 392)
                .DrawString("Ａ", FONTAP, Brushes.Black, 243, 412, stringFormat02)
                .DrawString("：掘削部の面積（㎡）", FONTAP, Brushes.Black, 246, 412)
                .DrawString("Ｕ", FONTAP, Brushes.Black, 243, 432, stringFormat02)
                .DrawString("：掘削部の周長（ｍ）", FONTAP, Brushes.Black, 246, 432)
            End If
            ' The figure fields below are set only after GraphicsCALC returns.
            GraphicsCALC()
            ' Each field is shifted by |D(10)−D(21)| or |D(10)−D(22)| times SSCALE; e.g. D(10)=5,
            ' D(21)=3, SSCALE=10 gives 20, so PLANX=180, PLANX1=530, PLANSIZEX=430.
            PLANX = 160 + Math.Abs((D(10) - D(21))) * SSCALE
            ' PLANY is measured down the page, so the offset is subtracted from 1020.
            PLANY = 1020 - Math.Abs((D(10) - D(22))) * SSCALE
            PLANX1 = 550 - Math.Abs((D(10) - D(21))) * SSCALE
            PLANY1 = 550 - Math.Abs((D(10) - D(22))) * SSCALE
            PLANSIZEX = 450 - Math.Abs((D(10) - D(21))) * SSCALE
            PLANSIZEY = 450 - Math.Abs((D(10) - D(22))) * SSCALE
            '横断面形状の印字
            Call PLAN(e.Graphics)
            '　仮想井戸　施設WELLRADIUS を印字する
            Call WELLRADIUS(e.Graphics)
            ' The caption sits 28 below PLANY, at PLANX plus half of PLANX1−8; with PLANX=180 and
            ' PLANX1=530 that is x=441.
            .DrawString("図－2.1.1　仮想井戸", FONTAP, Brushes.Black, PLANX + (PLANX1 - 8) / 2, PLANY + 28, stringFormat01)
            '------------------------------------------------------------
        End With
    End Sub
	
End Class
