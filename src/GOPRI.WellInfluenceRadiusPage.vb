' Draws one printed report page with the influence radius of the dewatering wells and the drainage
' needed for the whole excavation. Each formula is laid out as stacked fractions, radical signs
' and superscripts. When OBI is 0, the page reads the C values and one set of PR strings and
' leaves through GoTo MM. Otherwise it reads the U values and another set of PR strings (the
' free-groundwater branch). In both branches D(2) picks the radius formula and TEKIYOU picks the
' drainage formula, while Y5 acts as a running vertical cursor shared by every block. After the MM
' label, TEKIYOU also chooses GRAPPATH and the PLANX/PLANY origin that VIEW1 uses to draw the
' schematic diagram under the text.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once for each page PrintDocument7 asks for. It never sets e.HasMorePages, so each call
    ''' produces a single page. All positions are absolute page coordinates, and most text is
    ''' measured with MeasureString before drawing so that bars, radicals and superscripts line up
    ''' with text whose width depends on the formatted values.
    ''' </summary>
    Private Sub PrintDocument7_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument7.PrintPage
        ' Reused for every MeasureString call below; only its Width is ever read, and that width
        ' is copied into the LINEn fields right away.
        Dim SingleSize As New SizeF

        ' PNO is advanced before the header and footer helpers run, so any of them that reads PNO
        ' sees the number of the page now being drawn.
        PNO = PNO + 1

        ' The frame, date, page number and footer are drawn first, so the formula text below is
        ' painted over them.
        Call PrintArea(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)

        ' TABSET is rewritten on every page, so any change made to it elsewhere does not survive
        ' into this layout. Only TABSET(2) (the left edge of the Kozeny G formula) and TABSET(5)
        ' (the left edge of the Qo formulas) are read here.
        With e.Graphics
            TABSET(1) = 258
            TABSET(2) = 208
            TABSET(3) = 140
            TABSET(4) = 140
            TABSET(5) = 188

            ' Str keeps a leading space for non-negative numbers, so this number prints one blank
            ' to the right of x = 20 near the bottom edge (y = 1100).
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)

            .DrawString("   (2)　影響半径", FONTAP, Brushes.Black, 116, 100)

            ' OBI = 0 selects the branch whose legends describe B as the confined aquifer
            ' thickness. That branch reads C and PR(0..129) and skips the free-groundwater part
            ' with GoTo MM.
            If OBI = 0 Then
                ' Every listed case gives the same result: C(8) times KEISUU, divided by 60, with
                ' ten decimals. The radius legend gives k in m/sec, while the drainage section
                ' below uses the same product without the division and labels it m/min. If TOUSUI
                ' is outside 1 to 4, DAT1 keeps whatever text it held before.
                Select Case TOUSUI
                    Case 1
                        DAT1 = Format((C(8) * KEISUU) / 60, "###,##0.0000000000")
                    Case 2
                        DAT1 = Format((C(8) * KEISUU) / 60, "###,##0.0000000000")
                    Case 3
                        DAT1 = Format((C(8) * KEISUU) / 60, "###,##0.0000000000")
                    Case 4
                        DAT1 = Format((C(8) * KEISUU) / 60, "###,##0.0000000000")
                End Select


                ' D(2) = 1 prints the Sichardt radius R = 3000·S·√k, D(2) = 3 prints the Kusakin
                ' radius R = 575·S·√(B·k), and any other value prints the radius as a plain input
                ' value.
                If D(2) = 1 Then             'シーハルト
                    .DrawString("       影響半径は、シーハルトの式により求める。", FONTAP, Brushes.Black, 116, 132)

                    ' X5 and Y5 give the start of the formula line. X6 is the fixed x of the
                    ' radical drawn over the symbolic k, which sits at a constant offset inside
                    ' the fixed symbolic prefix of PTEXT(4).
                    X5 = 188
                    Y5 = 164
                    X6 = 312

                    ' In one line, the symbolic form is followed by the numeric form. PR(42) takes
                    ' the place of S and DAT1 the place of k. The full-width blanks before k and
                    ' before DAT1 leave room for the hand-drawn radical signs.
                    PTEXT(4) = "Ｒ＝   3000×Ｓ×　　ｋ ＝   3000 ×" + PR(42) + "×　  " + DAT1
                    ' C(13) is the computed radius; the leading ＝ lets it print as a continuation
                    ' line under the formula.
                    PTEXT(5) = Format(C(13), "＝  ###,###,##0.000 m")

                    ' The full printed width is needed because the second radical has to sit over
                    ' DAT1, which is the last item of the line and has a variable width.
                    SingleSize = .MeasureString(PTEXT(4), FONTAP)
                    LINE1 = SingleSize.Width

                    .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)

                    ' Each radical is three strokes: a short tick down to Y5+14, a rising stroke
                    ' back up to Y5, and an overbar along Y5. Here the overbar is 20 units long,
                    ' enough to cover the single symbol k.
                    .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                    .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                    .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 28, Y5)

                    X5 = 272
                    Y5 = 164
                    ' The line is drawn from x = 188, so its right end is at 188 + LINE1, and X6 =
                    ' 82 + LINE1 is 106 units left of that end. The overbar then runs from end −
                    ' 98 to end − 2, covering the digits of DAT1. For example, if LINE1 = 500, the
                    ' string ends at 688 and the bar runs from 590 to 686.
                    X6 = 82 + LINE1

                    .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                    .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)

                    ' The 96-unit bar is fixed and is not measured from DAT1. It only matches
                    ' while DAT1 keeps its ten-decimal "###,##0.0000000000" format in this font.
                    .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 104, Y5)

                    ' The value line starts at x = 203, slightly right of the formula start, so
                    ' its ＝ sits under the formula's body.
                    .DrawString(PTEXT(5), FONTAP, Brushes.Black, 203, Y5 + 32)

                    '↓↓↓↓文字↓↓↓↓

                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)

                    ' Symbols are drawn with stringFormat02 at x = 243, and their descriptions
                    ' start at x = 246. Every legend in this method uses this pairing, with rows
                    ' 20 units apart.
                    .DrawString("Ｒ", FONTAP, Brushes.Black, 243, Y5 + 64, stringFormat02)

                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 64)

                    .DrawString("Ｓ", FONTAP, Brushes.Black, 243, Y5 + 84, stringFormat02)
                    .DrawString("：計画水位低下量（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 84)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 243, Y5 + 104, stringFormat02)
                    .DrawString("：透水係数（ｍ/sec）", FONTAP, Brushes.Black, 246, Y5 + 104)

                    ' The next section (3) heading is placed at y = 300, below the three legend
                    ' rows that end at 164 + 104.
                    Y5 = 300
                ElseIf D(2) = 3 Then     'クサキン
                    ' This is the Kusakin version of the same layout. The symbolic part is longer,
                    ' so the first radical starts at 308 and has a 40-unit overbar covering B·k.
                    .DrawString("       影響半径は、クサキンの式により求める。", FONTAP, Brushes.Black, 116, 132)

                    X5 = 188
                    Y5 = 164
                    X6 = 308
                    ' PR(41) stands for B and DAT1 for k. Both sit under the second radical, which
                    ' is placed from the measured total width below.
                    PTEXT(4) = "Ｒ＝   575×Ｓ×　　Ｂ・ｋ ＝   575 ×" + PR(42) + "×　  " + PR(41) + "×" + DAT1
                    PTEXT(5) = Format(C(13), "＝  ###,###,##0.000 m")

                    SingleSize = .MeasureString(PTEXT(4), FONTAP)
                    LINE1 = SingleSize.Width
                    .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)

                    .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                    .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                    .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 48, Y5)

                    X5 = 272
                    Y5 = 164
                    ' The string is drawn from 188, so X6 = 22 + LINE1 places the radical 166
                    ' units before the end. Its 160-unit bar (X6+8 to X6+168) then spans
                    ' "PR(41)×DAT1". For example, with LINE1 = 600 the bar runs from 630 to 790
                    ' against a line end of 788.
                    X6 = 22 + LINE1

                    .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                    .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                    .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 168, Y5)

                    .DrawString(PTEXT(5), FONTAP, Brushes.Black, 203, Y5 + 32)

                    '↓↓↓↓文字↓↓↓↓

                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 243, Y5 + 64, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 64)

                    .DrawString("Ｓ", FONTAP, Brushes.Black, 243, Y5 + 84, stringFormat02)
                    .DrawString("：計画水位低下量（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 84)

                    .DrawString("Ｂ", FONTAP, Brushes.Black, 243, Y5 + 104, stringFormat02)
                    .DrawString("：帯水層の厚さ（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 104)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 243, Y5 + 124, stringFormat02)
                    .DrawString("：透水係数（ｍ/sec）", FONTAP, Brushes.Black, 246, Y5 + 124)

                    ' This uses four legend rows (R, S, B, k), so section (3) starts 20 units
                    ' lower than in the Sichardt layout, at 320.
                    Y5 = 320

                Else                          '入力値
                    ' No formula is shown; the report only states that the radius is an input
                    ' value and prints it.
                    .DrawString("       影響半径は、入力値を用いる。", FONTAP, Brushes.Black, 116, 132)

                    ' The format string puts the literal Ｒ＝ in front of the number, so one
                    ' DrawString shows both the symbol and the value.
                    PTEXT(5) = Format(C(13), "Ｒ＝  ###,###,##0.000 m")

                    .DrawString(PTEXT(5), FONTAP, Brushes.Black, 188, 164)

                    ' With only one line used at y = 164, section (3) moves up to 196.
                    Y5 = 196
                End If

                ' X5 is set here, but the drainage layouts below position everything from
                ' TABSET(2) and TABSET(5) instead.
                X5 = 188

                .DrawString("   (3)　掘削部全体の必要排水量", FONTAP, Brushes.Black, 116, Y5)
                .DrawString("       掘削部全体を所定の水位低下量にする場合の、井戸全体の必要排水量は、", FONTAP, Brushes.Black, 116, Y5 + 32)

                ' This chooses only the formula name. Values 1 to 11 each name a formula, but in
                ' this confined branch only 1 to 5 have a drawn formula block in the Select
                ' further down. For any other value, just the heading and name appear.
                Select Case TEKIYOU
                    Case 1
                        .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 2
                        .DrawString("     コツエニーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 3
                        .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 4
                        .DrawString("     フォルヒハイマーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 5
                        .DrawString("     フォルヒハイマーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 6
                        .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 7
                        .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 8
                        .DrawString("     デュプイの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 9
                        .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 10
                        .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                    Case 11
                        .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                End Select

                ' Cases 1 to 4 below assign PTEXT(7) again before using it, and case 5 does not
                ' use it.
                PTEXT(7) = "ln (" + PR(119) + "／" + PR(118) + ")"

                ' This is the result line of every drainage formula. The two spaces after m leave
                ' room for the small superscript 3 that is drawn over them later to turn the unit
                ' into m³/min.
                PTEXT(8) = Format(C(14), "＝  ###,###,##0.000 m  /min")
                ' DAT1 is reused only for measuring, not drawn. "Ｑo ＝ " plus the same number and "
                ' m " gives a width that ends just past the m. Because PTEXT(8) is drawn at LINE2
                ' (after "Ｑo "), that width marks where the superscript 3 belongs.
                DAT1 = Format(C(14), "Ｑo ＝  ###,###,##0.000 m ")

                SingleSize = .MeasureString(DAT1, FONTAP)
                LINE1 = SingleSize.Width

                ' LINE2 is where each "＝" continuation line starts, so those lines align with the
                ' ＝ of "Ｑo ＝ ".
                SingleSize = .MeasureString("Ｑo ", FONTAP)
                LINE2 = SingleSize.Width

                ' LINE3 is the left edge of every fraction's numerator, bar and denominator, just
                ' after "Ｑo ＝ ".
                SingleSize = .MeasureString("Ｑo ＝ ", FONTAP)
                LINE3 = SingleSize.Width

                ' This leaves room for the heading, explanation and formula-name lines (up to
                ' Y5+52) before the first formula row.
                Y5 = Y5 + 82

                ' DAT101 is the same C(8)·KEISUU product as DAT1 above but without the division by
                ' 60, matching the m/min unit in the drainage legends. Outside TOUSUI 1 to 4 it
                ' keeps its earlier value.
                Select Case TOUSUI
                    Case 1
                        DAT101 = Format((C(8) * KEISUU), "###,##0.0000000000")
                    Case 2
                        DAT101 = Format((C(8) * KEISUU), "###,##0.0000000000")
                    Case 3
                        DAT101 = Format((C(8) * KEISUU), "###,##0.0000000000")
                    Case 4
                        DAT101 = Format((C(8) * KEISUU), "###,##0.0000000000")
                End Select

                ' Each case uses the same vertical grid: the numerator at Y5, "Qo =" at Y5+10, the
                ' bar at Y5+18 and the denominator at Y5+20. The numeric rows follow at Y5+44
                ' (numerator), +54 (＝), +62 (bar), +64 (denominator), with the result at +88 and
                ' its superscript at +86.
                Select Case TEKIYOU
                    Case 1
                        ' Case 1 is the Thiem form for the confined layer: 2πkB(H−h)/ln(R/r).
                        SingleSize = .MeasureString("２π・ｋ・Ｂ（Ｈ－ｈ）", FONTAP)
                        LINE4 = SingleSize.Width

                        ' The x passed is the midpoint of the measured numerator width, counted
                        ' from LINE3. The denominator uses the same midpoint, so both are placed
                        ' about one axis.
                        .DrawString("２π・ｋ・Ｂ（Ｈ－ｈ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                        .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)

                        ' The fraction bar goes from 2 units before LINE3 to 2 units past the
                        ' numerator width, so it is slightly wider than the text above it.
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                        .DrawString("ｌｎ（Ｒ／ｒ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)

                        ' This is the numeric numerator in the same order as the symbols: DAT101
                        ' for k, PR(41) for B, PR(40) for H and PR(0) for h. The width of this
                        ' string, not the symbolic one, sets the numeric bar.
                        PTEXT(6) = " 2×3.14×" + DAT101 + "×" + PR(41) + "×(" + PR(40) + "-" + PR(0) + ")"

                        ' PR(119) and PR(118) appear where R and r stand in ln(R/r).
                        PTEXT(7) = "ln(" + PR(119) + "／" + PR(118) + ")"

                        SingleSize = .MeasureString(PTEXT(6), FONTAP)
                        LINE5 = SingleSize.Width

                        ' This numerator is centred on LINE5, its own width, so the numeric
                        ' fraction can be wider or narrower than the symbolic one above it.
                        .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                        .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                        ' This bar is sized from LINE5. A longer number widens the bar, but it
                        ' does not move the ＝ at LINE2.
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                        .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                        ' The result is drawn at LINE2 so that its ＝ lines up with the ＝ of the
                        ' numeric row.
                        .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                        ' FONTMP draws the small "3". It is raised 2 units above the result line
                        ' and placed 3 units left of LINE1, which puts it over the blank after m.
                        .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 3, Y5 + 86)

                        ' This skips the result line and a gap; the legend rows that follow start
                        ' 120 units below the formula top.
                        Y5 = Y5 + 120


                        '↓↓↓↓文字↓↓↓↓
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                        .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                        .DrawString("Ｂ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：被圧帯水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                        .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                        .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                        .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)

                        ' Seven legend rows take 120 units plus the spacing, so the schematic
                        ' diagram position taken later from Y5 lies below them.
                        Y5 = Y5 + 144

                    Case 2
                        ' Case 2 is the Kozeny form: the Thiem fraction multiplied by the
                        ' correction factor G, which is written out on the following rows.
                        SingleSize = .MeasureString("２π・ｋ・Ｂ（Ｈ－ｈ）", FONTAP)
                        LINE4 = SingleSize.Width

                        .DrawString("２π・ｋ・Ｂ（Ｈ－ｈ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                        .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)
                        ' The symbol "・Ｇ" follows the bar on the "Qo =" baseline, 4 units past the
                        ' numerator width.
                        .DrawString("・Ｇ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 + 4, Y5 + 10)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                        .DrawString("ｌｎ（Ｒ／ｒ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)

                        ' This is the same numeric numerator as in case 1, without the leading
                        ' blank.
                        PTEXT(6) = "2×3.14×" + DAT101 + "×" + PR(41) + "×(" + PR(40) + "-" + PR(0) + ")"
                        PTEXT(7) = "ln (" + PR(119) + "／" + PR(118) + ")"

                        SingleSize = .MeasureString(PTEXT(6), FONTAP)
                        LINE5 = SingleSize.Width

                        .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                        .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                        ' PR(129) is the G value. It is appended after the numeric fraction so the
                        ' row reads "= fraction × G".
                        PTEXT(9) = " ×" + PR(129)

                        .DrawString(PTEXT(9), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5, Y5 + 54)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                        .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                        .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                        .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 3, Y5 + 86)
                        ' The G definition starts 118 units below the Qo formula, just past the
                        ' result line at +88.
                        Y5 = Y5 + 118

                        ' These widths build the symbolic G = W/B·{1 + 7·√(r/2W)·cos(πW/2B)} from
                        ' TABSET(2). LINE7 is the end of "Ｇ ＝ ", LINE8 is the W/B fraction width,
                        ' LINE10 is the offset to the radical, and LINE9 is the width of the r/2W
                        ' fraction under it.
                        SingleSize = .MeasureString("Ｇ ", FONTAP)
                        LINE6 = SingleSize.Width

                        SingleSize = .MeasureString("Ｇ ＝ ", FONTAP)
                        LINE7 = SingleSize.Width

                        SingleSize = .MeasureString(" Ｗ ", FONTAP)
                        LINE8 = SingleSize.Width

                        SingleSize = .MeasureString(" ２Ｗ ", FONTAP)
                        LINE9 = SingleSize.Width

                        SingleSize = .MeasureString(" Ｗ × { 1 + 7 × ", FONTAP)
                        LINE10 = SingleSize.Width

                        ' LINE11 marks the end of the radical block. It is its start (LINE10),
                        ' plus 12 units for the radical strokes, plus the width of the fraction
                        ' under it. The "× COS (" text and the πW/2B fraction are placed after it
                        ' with a 4-unit gap.
                        LINE11 = LINE10 + 12 + LINE9

                        SingleSize = .MeasureString(" × COS ( ", FONTAP)
                        LINE12 = SingleSize.Width

                        SingleSize = .MeasureString(" πＷ ", FONTAP)
                        LINE13 = SingleSize.Width


                        ' The three numerators (W, r, πW) share the baseline Y5. Each is centred
                        ' over its own fraction, using offsets that add up from LINE7.
                        .DrawString("Ｗ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8 / 2, Y5, stringFormat01)
                        .DrawString("ｒ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE10 + 12 + LINE9 / 2, Y5, stringFormat01)
                        .DrawString("πＷ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE11 + 4 + LINE12 + LINE13 / 2, Y5, stringFormat01)

                        .DrawString("Ｇ ＝ ", FONTAP, Brushes.Black, TABSET(2), Y5 + 10)

                        .DrawString(" × { 1 + 7 × ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8, Y5 + 10)

                        .DrawString(" × COS ( ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE11 + 4, Y5 + 10)

                        .DrawString(")} ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE11 + 4 + LINE12 + LINE13, Y5 + 10)

                        ' The three bars are for W/B, for r/2W (starting after the 12-unit
                        ' radical) and for πW/2B.
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 - 2, Y5 + 18, TABSET(2) + LINE7 + LINE8 + 2, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 + LINE10 + 12, Y5 + 18, TABSET(2) + LINE7 + LINE11 + 2, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 + LINE11 + 4 + LINE12, Y5 + 18, TABSET(2) + LINE7 + LINE11 + 4 + LINE12 + LINE13, Y5 + 18)


                        .DrawString("Ｂ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8 / 2, Y5 + 20, stringFormat01)
                        .DrawString("２Ｗ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE10 + 12 + LINE9 / 2, Y5 + 20, stringFormat01)
                        .DrawString("２Ｂ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE11 + 4 + LINE12 + LINE13 / 2, Y5 + 20, stringFormat01)

                        ' The radical over r/2W is drawn from Y5+36 up to Y5−2, so it reaches from
                        ' below the denominator to just above the numerator.
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 + LINE10, Y5 + 36, TABSET(2) + LINE7 + LINE10 + 4, Y5 + 40)
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 + LINE10 + 4, Y5 + 40, TABSET(2) + LINE7 + LINE10 + 8, Y5 - 2)
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 + LINE10 + 8, Y5 - 2, TABSET(2) + LINE7 + LINE11 + 2, Y5 - 2)

                        ' The numeric version of G goes on the next row, 44 units down.
                        Y5 = Y5 + 44

                        ' For the numeric row every offset is measured from TABSET(2) using a full
                        ' prefix string. For example, LINE12 is the width of everything up to the
                        ' radical contents, so each piece starts where the text before it would
                        ' end. CType truncates the widths to whole units.
                        SingleSize = .MeasureString(" " + PR(45) + " ", FONTAP)
                        LINE8 = CType(SingleSize.Width, Integer)

                        SingleSize = .MeasureString(" 3.14 × " + PR(45) + " ", FONTAP)
                        LINE9 = CType(SingleSize.Width, Integer)

                        ' LINE10, the start of the numeric radical, gets 8 units added so that its
                        ' strokes clear the blanks reserved after "7 ×".
                        SingleSize = .MeasureString("Ｇ ＝ " + PR(45) + "× { 1 + 7 ×      ", FONTAP)
                        LINE10 = CType(SingleSize.Width + 8, Integer)

                        ' The radicand fraction starts 12 units after the radical, matching the
                        ' symbolic row.
                        LINE11 = LINE10 + 12

                        SingleSize = .MeasureString("Ｇ ＝ " + PR(45) + "× { 1 + 7 ×       2× " + PR(45) + "  ", FONTAP)
                        LINE12 = CType(SingleSize.Width, Integer)

                        SingleSize = .MeasureString("Ｇ ＝ " + PR(45) + "× { 1 + 7 ×       2× " + PR(45) + "   × COS ( ", FONTAP)
                        LINE13 = CType(SingleSize.Width, Integer)

                        SingleSize = .MeasureString("Ｇ ＝ " + PR(45) + "× { 1 + 7 ×       2× " + PR(45) + "   × COS ( 3.14×" + PR(45) + " ", FONTAP)
                        LINE14 = CType(SingleSize.Width, Integer)

                        SingleSize = .MeasureString(" 2× " + PR(45) + " ", FONTAP)
                        LINE15 = CType(SingleSize.Width, Integer)

                        ' PR(45) stands for W (over B) and PR(123) for r (over 2W), each centred
                        ' on its own measured fraction width.
                        .DrawString(PR(45), FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8 / 2, Y5, stringFormat01)
                        .DrawString(PR(123), FONTAP, Brushes.Black, TABSET(2) + LINE11 + LINE15 / 2, Y5, stringFormat01)

                        ' The cos argument's numerator is "3.14×W"; 3.14 stands in for π in this
                        ' numeric form, as in the Qo rows.
                        .DrawString("3.14×" + PR(45), FONTAP, Brushes.Black, TABSET(2) + LINE13 + LINE9 / 2, Y5, stringFormat01)


                        ' LINE6 is the width of "Ｇ ", so this ＝ sits right under the ＝ of "Ｇ ＝ "
                        ' on the row above.
                        .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(2) + LINE6, Y5 + 10)

                        .DrawString(" × { 1 + 7 ×  ", FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8, Y5 + 10)

                        .DrawString(" × COS ( ", FONTAP, Brushes.Black, TABSET(2) + LINE12, Y5 + 10)

                        .DrawString(" ) ", FONTAP, Brushes.Black, TABSET(2) + LINE14 + 10, Y5 + 10)

                        ' The bars follow the measured pieces: one for W/B, one from the radicand
                        ' start to LINE12, and one under the cos argument ending 8 units past
                        ' LINE14.
                        .DrawLine(Pens.Black, TABSET(2) + LINE7 - 2, Y5 + 18, TABSET(2) + LINE7 + LINE8, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(2) + LINE11 - 2, Y5 + 18, TABSET(2) + LINE12 + 2, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(2) + LINE13, Y5 + 18, TABSET(2) + LINE14 + 8, Y5 + 18)

                        ' PR(41) stands for B in the denominators, and 2×W and 2×B are built from
                        ' the same PR strings.
                        .DrawString(PR(41), FONTAP, Brushes.Black, TABSET(2) + LINE7 + LINE8 / 2, Y5 + 20, stringFormat01)
                        .DrawString(" 2× " + PR(45), FONTAP, Brushes.Black, TABSET(2) + LINE11 + LINE15 / 2, Y5 + 20, stringFormat01)
                        .DrawString(" 2× " + PR(41) + " ", FONTAP, Brushes.Black, TABSET(2) + LINE13 + LINE9 / 2, Y5 + 20, stringFormat01)

                        .DrawLine(Pens.Black, TABSET(2) + LINE10, Y5 + 36, TABSET(2) + LINE10 + 4, Y5 + 40)
                        .DrawLine(Pens.Black, TABSET(2) + LINE10 + 4, Y5 + 40, TABSET(2) + LINE10 + 8, Y5 - 2)
                        .DrawLine(Pens.Black, TABSET(2) + LINE10 + 8, Y5 - 2, TABSET(2) + LINE12 + 2, Y5 - 2)

                        ' The G value is printed as a result line under the numeric expression.
                        .DrawString("＝ " + PR(129), FONTAP, Brushes.Black, TABSET(2) + LINE6, Y5 + 44)


                        ' The legend starts 68 units below the numeric G row. With nine rows, it
                        ' then advances Y5 by 184.
                        Y5 = Y5 + 68

                        '↓↓↓↓文字↓↓↓↓
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                        .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                        .DrawString("Ｂ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：被圧帯水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                        .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                        .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                        .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)

                        .DrawString("Ｗ", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                        .DrawString("：被圧帯水層への貫入深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 140)

                        .DrawString("Ｇ", FONTAP, Brushes.Black, 255, Y5 + 160, stringFormat02)
                        .DrawString("：コツエニーによる修正係数", FONTAP, Brushes.Black, 258, Y5 + 160)

                        Y5 = Y5 + 184

                    Case 3
                        ' Case 3 is πk(H²−h²)/ln(R/r) without B. The squares are small FONTMP "2"s
                        ' placed over blanks left in the numerator text.
                        SingleSize = .MeasureString("π・ｋ（Ｈ2－ｈ2）", FONTAP)
                        LINE4 = SingleSize.Width

                        ' LINE6 and LINE7 are the widths of the text up to just after H and just
                        ' after h. They give the x positions for the two superscripts.
                        SingleSize = .MeasureString("π・ｋ（Ｈ ", FONTAP)
                        LINE6 = SingleSize.Width

                        SingleSize = .MeasureString("π・ｋ（Ｈ －ｈ ", FONTAP)
                        LINE7 = SingleSize.Width

                        ' The drawn numerator has blanks where the exponents go, but it is centred
                        ' using LINE4, which was measured on a string holding inline "2"s. This
                        ' keeps the centring close to the width of the finished numerator.
                        .DrawString("π・ｋ（Ｈ －ｈ ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                        ' The exponents are raised by drawing them 2 units above the numerator
                        ' baseline.
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE6, Y5 - 2)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE7, Y5 - 2)

                        .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                        .DrawString("ｌｎ（Ｒ／ｒ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)


                        ' The numeric numerator keeps three blanks after each value as room for
                        ' its exponents.
                        PTEXT(6) = " 3.14×" + DAT101 + "×(" + PR(40) + "   －" + PR(0) + "   )"

                        PTEXT(7) = "ln (" + PR(119) + "／" + PR(118) + ")"

                        SingleSize = .MeasureString(PTEXT(6), FONTAP)
                        LINE5 = SingleSize.Width

                        ' These prefix widths give the x of each numeric exponent. The small −2
                        ' and −4 offsets pull the digits left into the reserved blanks.
                        SingleSize = .MeasureString(" 3.14×" + DAT101 + "×(" + PR(40) + " ", FONTAP)
                        LINE8 = SingleSize.Width

                        SingleSize = .MeasureString(" 3.14×" + DAT101 + "×(" + PR(40) + "   －" + PR(0) + " ", FONTAP)
                        LINE9 = SingleSize.Width

                        .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE8 - 2, Y5 + 42)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE9 - 4, Y5 + 42)

                        .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                        .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                        .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                        .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 3, Y5 + 86)
                        ' Case 3 uses the same vertical advance as case 1, but its legend has only
                        ' six rows, with no B.
                        Y5 = Y5 + 120

                        '↓↓↓↓文字↓↓↓↓
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                        .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)


                        .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                        .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                        .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                        ' Six legend rows end at +100, so the next block starts 124 below the
                        ' legend top.
                        Y5 = Y5 + 124

                    Case 4
                        ' Case 4 is the Forchheimer form for partial penetration:
                        ' πk(H²−h²)/ln(R/r) · √((t+0.5r)/h) · ⁴√((2h−t)/h), drawn as three
                        ' side-by-side fractions.
                        SingleSize = .MeasureString("π・ｋ（Ｈ2 －ｈ2 ）", FONTAP)
                        LINE4 = SingleSize.Width

                        SingleSize = .MeasureString("π・ｋ（Ｈ ", FONTAP)
                        LINE6 = SingleSize.Width

                        SingleSize = .MeasureString("π・ｋ（Ｈ  －ｈ ", FONTAP)
                        LINE7 = SingleSize.Width

                        ' LINE14 and LINE15 are the widths of the two radicand numerators. LINE10
                        ' (the main numerator + 16) is where the first radicand starts, after the
                        ' radical strokes.
                        SingleSize = .MeasureString(" ｔ + 0.5ｒ ", FONTAP)
                        LINE14 = SingleSize.Width

                        SingleSize = .MeasureString(" 2ｈ－ ｔ ", FONTAP)
                        LINE15 = SingleSize.Width

                        ' LINE11 and LINE13 give the start of the second fraction and of the
                        ' 4th-root index. Each adds the radicand width and a fixed gap to LINE10
                        ' or LINE4.
                        LINE10 = LINE4 + 16
                        LINE11 = LINE14 + 16
                        LINE12 = LINE4 + LINE14 + 8
                        LINE13 = LINE10 + LINE14 + 8

                        .DrawString("π・ｋ（Ｈ  －ｈ  ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE6, Y5 - 2)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE7, Y5 - 2)

                        ' The second radicand is placed using a fixed 32-unit gap plus LINE14, so
                        ' its position follows the width of the first radicand.
                        .DrawString(" ｔ + 0.5ｒ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10 + LINE14 / 2, Y5, stringFormat01)
                        .DrawString(" 2ｈ－ ｔ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 + LINE14 + 32 + LINE15 / 2, Y5, stringFormat01)

                        ' The small 4 at LINE13 is the root index of the second radical.
                        .DrawString("4", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE13, Y5 - 2, stringFormat01)

                        .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE10, Y5 + 18, TABSET(5) + LINE3 + LINE10 + LINE14, Y5 + 18)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE10 + LINE11, Y5 + 18, TABSET(5) + LINE3 + LINE10 + LINE11 + LINE15, Y5 + 18)


                        .DrawString("ｌｎ（Ｒ／ｒ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)
                        .DrawString("ｈ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10 + LINE14 / 2, Y5 + 20, stringFormat01)
                        .DrawString("ｈ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10 + LINE11 + LINE15 / 2, Y5 + 20, stringFormat01)


                        ' Each radical rises from Y5+36 to Y5−2, framing a radicand and its h
                        ' denominator. The overbar reaches 2 units past the radicand.
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE4 + 8, Y5 + 36, TABSET(5) + LINE3 + LINE4 + 12, Y5 + 40)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE4 + 12, Y5 + 40, TABSET(5) + LINE3 + LINE4 + 16, Y5 - 2)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE4 + 16, Y5 - 2, TABSET(5) + LINE3 + LINE10 + LINE14 + 2, Y5 - 2)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE13, Y5 + 36, TABSET(5) + LINE3 + LINE13 + 4, Y5 + 40)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE13 + 4, Y5 + 40, TABSET(5) + LINE3 + LINE13 + 8, Y5 - 2)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE13 + 8, Y5 - 2, TABSET(5) + LINE3 + LINE10 + LINE11 + LINE15 + 2, Y5 - 2)

                        ' The numeric numerator again leaves blanks after H (PR(40)) and h (PR(0))
                        ' for the exponents.
                        PTEXT(6) = " 3.14×" + DAT101 + "×(" + PR(40) + "   －" + PR(0) + "  ) "

                        PTEXT(7) = "ln (" + PR(119) + "／" + PR(118) + ")"

                        SingleSize = .MeasureString(PTEXT(6), FONTAP)
                        LINE5 = SingleSize.Width

                        SingleSize = .MeasureString(" 3.14×" + DAT101 + "×(" + PR(40) + "  ", FONTAP)
                        LINE8 = SingleSize.Width

                        SingleSize = .MeasureString(" 3.14×" + DAT101 + "×(" + PR(40) + "   －" + PR(0) + " ", FONTAP)
                        LINE9 = SingleSize.Width

                        ' LINE16 is the width of the numeric t + 0.5r, with PR(44) standing for t
                        ' and PR(43) for r. LINE17 is the width of 2h − t.
                        SingleSize = .MeasureString(" " + PR(44) + "＋0.5×" + PR(43) + " ", FONTAP)
                        LINE16 = SingleSize.Width


                        SingleSize = .MeasureString(" 2×" + PR(0) + "－" + PR(44) + " ", FONTAP)
                        LINE17 = SingleSize.Width

                        ' LINE18 is the numerator with its exponents written inline, plus 10
                        ' units. It sets where the first numeric radicand is placed after the ×
                        ' sign.
                        SingleSize = .MeasureString(" 3.14×" + DAT101 + "×(" + PR(40) + " 2 －" + PR(0) + " 2 )", FONTAP)
                        LINE18 = SingleSize.Width + 10

                        SingleSize = .MeasureString(" × 4  ", FONTAP)
                        LINE20 = SingleSize.Width

                        SingleSize = .MeasureString(" × ", FONTAP)
                        LINE21 = SingleSize.Width

                        ' LINE19 is the right end of the first numeric radical: the fraction
                        ' width, the "×" width, 20 units for the radical, and the radicand width.
                        LINE19 = LINE5 + LINE21 + 20 + LINE16

                        .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE8, Y5 + 42)
                        .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE9 - 8, Y5 + 42)
                        ' The numeric t+0.5r radicand is placed using LINE18, so its position
                        ' follows the measured numeric numerator.
                        .DrawString(" " + PR(44) + "＋0.5×" + PR(43) + " ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE18 + LINE21 + LINE16 / 2, Y5 + 44, stringFormat01)

                        .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                        .DrawString(" × ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 + 8, Y5 + 54)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)
                        ' The radicand bar starts 18 units past the × sign, inside the radical
                        ' strokes, and ends at LINE19.
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE5 + LINE21 + 18, Y5 + 62, TABSET(5) + LINE3 + LINE19, Y5 + 62)

                        .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)
                        .DrawString(PR(0), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE18 + LINE21 + LINE16 / 2, Y5 + 64, stringFormat01)

                        ' The numeric radical spans Y5+42 to Y5+84, so it encloses its radicand
                        ' row (+44) and the h row under it (+64).
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE5 + LINE21 + 2, Y5 + 80, TABSET(5) + LINE3 + LINE5 + LINE21 + 6, Y5 + 84)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE5 + LINE21 + 6, Y5 + 84, TABSET(5) + LINE3 + LINE5 + LINE21 + 10, Y5 + 42)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE5 + LINE21 + 10, Y5 + 42, TABSET(5) + LINE3 + LINE19, Y5 + 42)

                        ' The second radical does not fit on the same row, so Y5 moves down 44
                        ' here. The 4th-root term is then drawn on its own row starting at LINE3.
                        Y5 = Y5 + 44

                        ' LINE20 is the width of " × 4  ", so the 2h − t radicand starts after the
                        ' × sign and the space taken by the index.
                        .DrawString(" 2×" + PR(0) + "－" + PR(44) + " ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE20 + LINE17 / 2, Y5 + 44, stringFormat01)
                        .DrawString("4", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE21, Y5 + 42, stringFormat01)

                        .DrawString("× ", FONTAP, Brushes.Black, TABSET(5) + LINE3, Y5 + 54)

                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE20, Y5 + 62, TABSET(5) + LINE3 + LINE20 + LINE17 + 2, Y5 + 62)
                        .DrawString(PR(0), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE20 + LINE17 / 2, Y5 + 64, stringFormat01)

                        ' The second radical starts at LINE21, just past "× ", and its bar ends 2
                        ' units past the radicand width.
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE21 + 0, Y5 + 80, TABSET(5) + LINE3 + LINE21 + 4, Y5 + 84)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE21 + 4, Y5 + 84, TABSET(5) + LINE3 + LINE21 + 8, Y5 + 42)
                        .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE21 + 8, Y5 + 42, TABSET(5) + LINE3 + LINE20 + LINE17 + 2, Y5 + 42)


                        ' Because of the extra 44-unit shift, the result line here sits 132 units
                        ' below the formula top instead of 88.
                        .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                        .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 3, Y5 + 86)
                        ' This advance counts from the already-shifted Y5, so case 4 takes 44
                        ' units more height than case 3.
                        Y5 = Y5 + 120

                        '↓↓↓↓文字↓↓↓↓
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                        .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                        .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                        .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                        .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                        .DrawString("ｔ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：内水位以深の井戸の長さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)

                        ' Seven legend rows (adding t, the well length below the inner water
                        ' level) end at +120, so Y5 advances 144.
                        Y5 = Y5 + 144

                    Case 5
                        ' Case 5 has no fraction: the formula, the numeric line and the result are
                        ' three plain rows 24 units apart.
                        .DrawString("Ｑo ＝ ４・ｋ・ｒ（Ｈ－ｈ）", FONTAP, Brushes.Black, TABSET(5), Y5)

                        ' PR(43) takes the place of r, as in the t + 0.5r term of case 4.
                        PTEXT(6) = "＝ 4×" + DAT101 + "×" + PR(43) + "×(" + PR(40) + "-" + PR(0) + ")"

                        ' Both continuation rows start at LINE2, so they line up under the ＝ of
                        ' the formula.
                        .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 24)
                        .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 48)
                        ' The superscript is raised 2 units above the result row at +48. It uses
                        ' the same LINE1 offset as in the fraction layouts.
                        .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 3, Y5 + 46)
                        Y5 = Y5 + 80

                        '↓↓↓↓文字↓↓↓↓
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                        .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                        .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                        .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                        ' The legend has five rows (no R or B), and Y5 advances 104.
                        Y5 = Y5 + 104
                End Select

                ' This jumps over the whole free-groundwater branch, so both branches go to the
                ' diagram code at MM with Y5 pointing below their own legend.
                GoTo MM
            End If

            '「自由地下水」
            Select Case TOUSUI
                ' This is the same k conversion as in the confined branch, but from U(7). The
                ' per-second DAT1 feeds the radius formula.
                Case 1
                    DAT1 = Format((U(7) * KEISUU) / 60, "###,##0.0000000000")
                Case 2
                    DAT1 = Format((U(7) * KEISUU) / 60, "###,##0.0000000000")
                Case 3
                    DAT1 = Format((U(7) * KEISUU) / 60, "###,##0.0000000000")
                Case 4
                    DAT1 = Format((U(7) * KEISUU) / 60, "###,##0.0000000000")
            End Select

            ' D(2) selects the radius formula in the same way as in the confined branch. The
            ' values shown now come from PR(53), PR(52) and U(15).
            If D(2) = 1 Then             'シーハルト
                .DrawString("       影響半径は、シーハルトの式により求める。", FONTAP, Brushes.Black, 116, 132)

                Y5 = 164
                X6 = 312

                ' PR(53) takes the place of S. The layout matches the confined Sichardt line, with
                ' the fixed radical at 312 over k.
                PTEXT(4) = "Ｒ＝   3000×Ｓ×　　ｋ ＝   3000 ×" + PR(53) + "×　  " + DAT1
                PTEXT(5) = Format(U(15), "＝  ###,###,##0.000 m")

                SingleSize = .MeasureString(PTEXT(4), FONTAP)
                LINE1 = SingleSize.Width

                ' TABSET(5) is 188, the same x as X5 in the confined layout. Because of that, the
                ' radical offsets taken from LINE1 below (82 + LINE1) still hold.
                .DrawString(PTEXT(4), FONTAP, Brushes.Black, TABSET(5), Y5)

                .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 28, Y5)

                Y5 = 164
                ' The second radical is 106 units before the line end and its 96-unit overbar
                ' covers DAT1, as in the confined Sichardt layout.
                X6 = 82 + LINE1

                .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)

                .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 104, Y5)

                .DrawString(PTEXT(5), FONTAP, Brushes.Black, 203, Y5 + 32)

                '↓↓↓↓文字↓↓↓↓
                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)

                .DrawString("Ｒ", FONTAP, Brushes.Black, 243, Y5 + 64, stringFormat02)
                .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 64)

                .DrawString("Ｓ", FONTAP, Brushes.Black, 243, Y5 + 84, stringFormat02)
                .DrawString("：計画水位低下量（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 84)

                .DrawString("ｋ", FONTAP, Brushes.Black, 243, Y5 + 104, stringFormat02)
                .DrawString("：透水係数（ｍ/sec）", FONTAP, Brushes.Black, 246, Y5 + 104)


                ' Section (3) again starts at 300 after three legend rows.
                Y5 = 300
            ElseIf D(2) = 3 Then     'クサキン
                .DrawString("       影響半径は、クサキンの式により求める。", FONTAP, Brushes.Black, 116, 132)

                X5 = 188
                Y5 = 164
                X6 = 308
                ' PR(52) stands for B under the radical, next to the k value DAT1.
                PTEXT(4) = "Ｒ＝   575×Ｓ×　　Ｂ・ｋ ＝   575 ×" + PR(53) + "×　  " + PR(52) + "×" + DAT1
                PTEXT(5) = Format(U(15), "＝  ###,###,##0.000 m")
                SingleSize = .MeasureString(PTEXT(4), FONTAP)
                LINE1 = SingleSize.Width
                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)

                .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 48, Y5)

                X5 = 272
                Y5 = 164
                ' The radical starts 166 units before the line end and its 160-unit bar covers
                ' "B×k", as in the confined Kusakin case.
                X6 = 22 + LINE1

                .DrawLine(Pens.Black, X6, Y5 + 11, X6 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X6 + 4, Y5 + 14, X6 + 8, Y5)
                .DrawLine(Pens.Black, X6 + 8, Y5, X6 + 168, Y5)

                .DrawString(PTEXT(5), FONTAP, Brushes.Black, 203, Y5 + 32)

                '↓↓↓↓文字↓↓↓↓
                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5 + 64)

                .DrawString("Ｒ", FONTAP, Brushes.Black, 243, Y5 + 64, stringFormat02)
                .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 64)

                .DrawString("Ｓ", FONTAP, Brushes.Black, 243, Y5 + 84, stringFormat02)
                .DrawString("：計画水位低下量（ｍ）", FONTAP, Brushes.Black, 246, Y5 + 84)

                .DrawString("ｋ", FONTAP, Brushes.Black, 243, Y5 + 104, stringFormat02)
                .DrawString("：透水係数（ｍ/sec）", FONTAP, Brushes.Black, 246, Y5 + 104)


                ' This branch lists three legend rows, so Y5 returns to 300 instead of the 320
                ' used in the confined Kusakin layout.
                Y5 = 300

            Else                          '入力値
                .DrawString("       影響半径は、入力値を用いる。", FONTAP, Brushes.Black, 116, 132)

                ' Input-value case: only the radius U(15) is printed, and section (3) moves up to
                ' 196.
                PTEXT(5) = Format(U(15), "Ｒ＝  ###,###,##0.000 m")

                .DrawString(PTEXT(5), FONTAP, Brushes.Black, 188, 164)

                Y5 = 196
            End If

            ' The heading, explanation and formula-name rows use the same offsets as in the
            ' confined branch.
            .DrawString("   (3)　掘削部全体の必要排水量", FONTAP, Brushes.Black, 116, Y5)
            .DrawString("       掘削部全体を所定の水位低下量にする場合の、井戸全体の必要排水量は、", FONTAP, Brushes.Black, 116, Y5 + 32)

            ' The name is chosen from the same 1 to 11 list, but only 6 to 10 have a formula block
            ' in the Select below.
            Select Case TEKIYOU
                Case 1
                    .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 2
                    .DrawString("     コツエニーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 3
                    .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 4
                    .DrawString("     フォルヒハイマーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 5
                    .DrawString("     フォルヒハイマーの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 6
                    .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 7
                    .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 8
                    .DrawString("     デュプイの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 9
                    .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 10
                    .DrawString("     ティームの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
                Case 11
                    .DrawString("     チャップマンの式により計算する。", FONTAP, Brushes.Black, 116, Y5 + 52)
            End Select

            ' PR(88) stands for L, the drainage length. Cases 6, 7 and 10 append this " × L" text
            ' after their numeric fraction.
            PTEXT(7) = " × " + PR(88)

            '↓↓↓↓   Q0のロッキング↓↓↓↓
            PTEXT(8) = Format(U(17), "＝  ###,###,##0.000 m  /min")

            ' As in the confined branch, this measured width (not drawn) places the superscript 3
            ' after the m of the U(17) result.
            DAT1 = Format(U(17), "Ｑo ＝  ###,###,##0.000 m ")

            ' LINE1, LINE2 and LINE3 play the same roles as before: the superscript position, the
            ' continuation ＝ and the fraction start.
            SingleSize = .MeasureString(DAT1, FONTAP)
            LINE1 = SingleSize.Width

            SingleSize = .MeasureString("Ｑo ", FONTAP)
            LINE2 = SingleSize.Width

            SingleSize = .MeasureString("Ｑo ＝ ", FONTAP)
            LINE3 = SingleSize.Width

            ' The first formula row comes 82 units below the section heading.
            Y5 = Y5 + 82

            ' DAT102 is U(7)·KEISUU without the division by 60, matching the m/min unit in the
            ' legends.
            Select Case TOUSUI
                Case 1
                    DAT102 = Format((U(7) * KEISUU), "###,##0.0000000000")
                Case 2
                    DAT102 = Format((U(7) * KEISUU), "###,##0.0000000000")
                Case 3
                    DAT102 = Format((U(7) * KEISUU), "###,##0.0000000000")
                Case 4
                    DAT102 = Format((U(7) * KEISUU), "###,##0.0000000000")
            End Select

            ' The vertical grid is the same as in the confined branch (numerator, +10, +18, +20,
            ' then +44, +54, +62, +64, +88). These formulas all end with × L.
            Select Case TEKIYOU
                Case 6
                    ' Case 6 is 2kB(H−h)/R × L, a two-dimensional seepage form per unit length
                    ' times L.
                    SingleSize = .MeasureString("２・ｋ・Ｂ（Ｈ－ｈ）", FONTAP)
                    LINE4 = SingleSize.Width

                    .DrawString("２・ｋ・Ｂ（Ｈ－ｈ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                    .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)
                    ' The symbol "× Ｌ" is placed right after the numerator width, at the height of
                    ' "Qo =".
                    .DrawString(" × Ｌ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4, Y5 + 10)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)


                    ' This is the numeric numerator: DAT102 for k, PR(52) for B, PR(51) for H and
                    ' PR(711) for h.
                    PTEXT(6) = " 2×" + DAT102 + "×" + PR(52) + "×(" + PR(51) + "-" + PR(711) + ")"

                    SingleSize = .MeasureString(PTEXT(6), FONTAP)
                    LINE5 = SingleSize.Width

                    .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                    .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                    ' PTEXT(7) (× L value) starts at the right end of the numeric numerator,
                    ' LINE5, not of the bar, which reaches 2 units further.
                    .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5, Y5 + 54)
                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                    ' PR(249) is the R value in the denominator.
                    .DrawString(PR(249), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                    .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                    ' Here the superscript uses stringFormat02 at LINE1 + 4, not LINE1 − 3 as in
                    ' the confined branch. A change to either offset has to be checked against the
                    ' printed output.
                    .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 + 4, Y5 + 86, stringFormat02)

                    Y5 = Y5 + 120


                    '↓↓↓↓文字↓↓↓↓
                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                    .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                    .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                    .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                    .DrawString("Ｂ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                    .DrawString("：被圧帯水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                    .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                    .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                    .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                    .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                    .DrawString("Ｌ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                    .DrawString("：断面二次元浸透排水延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)

                    ' Seven legend rows, ending with L, give a 144-unit advance.
                    Y5 = Y5 + 144

                Case 7
                    SingleSize = .MeasureString("２・ｋ・Ｂ（Ｈ－ｈ）", FONTAP)
                    LINE4 = SingleSize.Width

                    .DrawString("２・ｋ・Ｂ（Ｈ－ｈ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)
                    .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)
                    .DrawString(" × Ｌ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4, Y5 + 10)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                    ' Case 7 (Chapman) has the same numerator, but the denominator R + λ·B adds an
                    ' inflow term.
                    .DrawString("Ｒ＋λ・Ｂ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)

                    PTEXT(6) = " 2×" + DAT102 + "×" + PR(52) + "×(" + PR(51) + "-" + PR(711) + ")"

                    SingleSize = .MeasureString(PTEXT(6), FONTAP)
                    LINE5 = SingleSize.Width

                    .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                    .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                    .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5, Y5 + 54)
                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)
                    ' This is the numeric denominator: PR(249) for R, PR(261) for λ and PR(52) for
                    ' B.
                    .DrawString(PR(249) + " + " + PR(261) + " × " + PR(52), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                    .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                    .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 + 4, Y5 + 86, stringFormat02)

                    Y5 = Y5 + 120

                    '↓↓↓↓文字↓↓↓↓
                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                    .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                    .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                    .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                    .DrawString("Ｂ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                    .DrawString("：被圧帯水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                    .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                    .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                    .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                    .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                    .DrawString("λ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                    .DrawString("：チャップマンによる流入係数", FONTAP, Brushes.Black, 258, Y5 + 120)

                    .DrawString("Ｌ", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                    .DrawString("：断面二次元浸透排水延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 140)

                    ' An extra λ row makes eight legend rows, so Y5 advances 164.
                    Y5 = Y5 + 164

                Case 8
                    ' Case 8 (Dupuit) is k(H²−h²)/R × L, with exponent superscripts placed from
                    ' measured prefix widths as in case 3.
                    SingleSize = .MeasureString("ｋ（Ｈ2－ｈ2 ）", FONTAP)
                    LINE4 = SingleSize.Width

                    SingleSize = .MeasureString("ｋ（Ｈ  ", FONTAP)
                    LINE6 = SingleSize.Width

                    SingleSize = .MeasureString("ｋ（Ｈ －ｈ  ", FONTAP)
                    LINE7 = SingleSize.Width

                    ' Two blanks after each of H and h leave room for the small exponents.
                    .DrawString("ｋ（Ｈ  －ｈ  ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE6, Y5 - 2)
                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE7, Y5 - 2)

                    .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)

                    .DrawString(" × Ｌ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4, Y5 + 10)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4 + 2, Y5 + 18)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)

                    ' The numeric numerator has no leading factor before DAT102, because the
                    ' formula has no constant.
                    PTEXT(6) = DAT102 + " ×( " + PR(51) + "   － " + PR(711) + " 　 )"

                    SingleSize = .MeasureString(PTEXT(6), FONTAP)
                    LINE5 = SingleSize.Width

                    SingleSize = .MeasureString(DAT102 + " ×( " + PR(51) + "  ", FONTAP)
                    LINE8 = SingleSize.Width

                    SingleSize = .MeasureString(DAT102 + " ×( " + PR(51) + "   － " + PR(711) + " 　", FONTAP)
                    LINE9 = SingleSize.Width

                    ' LINE10 is measured with inline "2"s so that " × L value" begins after the
                    ' numerator's full drawn extent. The other cases use LINE5 for this.
                    SingleSize = .MeasureString(DAT102 + " ×( " + PR(51) + "  2 － " + PR(711) + " 2 ) ", FONTAP)
                    LINE10 = SingleSize.Width

                    .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE8, Y5 + 42)
                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE9, Y5 + 42)

                    .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)

                    ' PR(88) is drawn directly here rather than through PTEXT(7). Both give the
                    ' same " × L" text.
                    .DrawString(" × " + PR(88), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10, Y5 + 54)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                    ' PR(249) is the R value under the numeric bar.
                    .DrawString(PR(249), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                    .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)

                    .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 + 4, Y5 + 86, stringFormat02)

                    Y5 = Y5 + 120

                    '↓↓↓↓文字↓↓↓↓
                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                    .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                    .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                    .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                    .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                    .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                    .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                    .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                    .DrawString("Ｌ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                    .DrawString("：断面二次元浸透排水延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                    ' Six legend rows, so Y5 advances 124.
                    Y5 = Y5 + 124

                ' Case 9 (Chapman) is k(H²−h²)/R · L · {0.73 + 0.27(H−h)/H}, with a second
                ' fraction inside the braces.
                Case 9
                    '↓↓↓↓式バラス↓↓↓↓
                    SingleSize = .MeasureString(" ｋ（Ｈ2 －ｈ2 ） ", FONTAP)
                    LINE4 = SingleSize.Width

                    SingleSize = .MeasureString(" ｋ（Ｈ  ", FONTAP)
                    LINE6 = SingleSize.Width

                    SingleSize = .MeasureString(" ｋ（Ｈ  －ｈ  ", FONTAP)
                    LINE7 = SingleSize.Width

                    ' LINE10 and LINE11 are the widths of everything up to the (H−h)/H fraction
                    ' and just past it. They place that fraction's numerator, its bar and the
                    ' closing ")}".
                    SingleSize = .MeasureString(" ｋ（Ｈ2 －ｈ2 ） ・Ｌ・{ 0.73 ＋ 0.27 ( ", FONTAP)
                    LINE10 = SingleSize.Width

                    SingleSize = .MeasureString(" ｋ（Ｈ2 －ｈ2 ） ・Ｌ・{ 0.73 ＋ 0.27 ( Ｈ－ｈ ", FONTAP)
                    LINE11 = SingleSize.Width

                    SingleSize = .MeasureString(" Ｈ－ｈ  ", FONTAP)
                    LINE12 = SingleSize.Width

                    '↓↓↓↓式（上段）↓↓↓↓

                    .DrawString(" ｋ（Ｈ  －ｈ  ） ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)

                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE6, Y5 - 2)
                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE7, Y5 - 2)
                    .DrawString("Ｈ－ｈ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10 + LINE12 / 2, Y5, stringFormat01)

                    .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)

                    ' The "・L・{ 0.73 ＋ 0.27 (" text starts right after the main numerator width,
                    ' on the "Qo =" baseline.
                    .DrawString("・Ｌ・{ 0.73 ＋ 0.27 ( ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4, Y5 + 10)

                    .DrawString(" )}", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE11, Y5 + 10)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4, Y5 + 18)

                    ' The inner bar runs from LINE10 to LINE11, spanning only the H−h text.
                    .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE10, Y5 + 18, TABSET(5) + LINE3 + LINE11, Y5 + 18)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)
                    .DrawString("Ｈ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE10 + LINE12 / 2, Y5 + 20, stringFormat01)

                    '↓↓↓↓式（下段）↓↓↓↓

                    PTEXT(6) = DAT102 + " ×( " + PR(51) + "    - " + PR(711) + "   )"

                    ' PTEXT(10) is the numeric H − h. It becomes the numerator of the inner
                    ' fraction, which moves to a third row because the numeric line is too long.
                    PTEXT(10) = PR(51) + " - " + PR(711)
                    ' DAT2 continues the numeric row after the main fraction with × L, 0.73 and
                    ' 0.27. The inner fraction then follows on the rows below.
                    DAT2 = " × " + PR(88) + " × { 0.73 ＋ 0.27 "

                    ' LINE5 includes one extra blank beyond PTEXT(6). That extra width moves DAT2
                    ' and the bar end slightly right of the numerator.
                    SingleSize = .MeasureString(" " + PTEXT(6), FONTAP)
                    LINE5 = SingleSize.Width

                    SingleSize = .MeasureString(DAT102 + " ×( " + PR(51) + "", FONTAP)
                    LINE8 = SingleSize.Width

                    SingleSize = .MeasureString(DAT102 + " ×( " + PR(51) + " 2 - " + PR(711), FONTAP)
                    LINE9 = SingleSize.Width

                    SingleSize = .MeasureString(" ×( ", FONTAP)
                    LINE16 = SingleSize.Width

                    SingleSize = .MeasureString(" ×( " + PTEXT(10) + " ", FONTAP)
                    LINE17 = SingleSize.Width

                    SingleSize = .MeasureString(PTEXT(10), FONTAP)
                    LINE18 = SingleSize.Width


                    .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE8, Y5 + 42)
                    .DrawString("2", FONTMP, Brushes.Black, TABSET(5) + LINE3 + LINE9, Y5 + 42)

                    .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)
                    .DrawString(DAT2, FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5, Y5 + 54)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5, Y5 + 62)
                    .DrawString(PR(249), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                    ' The inner numeric fraction sits on its own rows: the numerator at +88, "×("
                    ' and ")}" at +98, the bar at +106 and PR(51), the H value, at +108.
                    .DrawString(PTEXT(10), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE16 + LINE18 / 2, Y5 + 88, stringFormat01)

                    .DrawString(" ×( ", FONTAP, Brushes.Black, TABSET(5) + LINE3, Y5 + 98)
                    .DrawString(")}", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE17, Y5 + 98)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 + LINE16, Y5 + 106, TABSET(5) + LINE3 + LINE17, Y5 + 106)
                    .DrawString(PR(51), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE16 + LINE18 / 2, Y5 + 108, stringFormat01)

                    ' The result moves down to +132 to clear the third row, and Y5 therefore
                    ' advances 164 instead of 120.
                    .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 132)

                    .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1 - 4, Y5 + 130)

                    ' The legend starts below the taller formula block, and its six rows then add
                    ' 124.
                    Y5 = Y5 + 164

                    '↓↓↓↓文字↓↓↓↓
                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                    .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                    .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                    .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                    .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                    .DrawString("：影響半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                    .DrawString("ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                    .DrawString("：仮想井戸半径位置の水位高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                    .DrawString("Ｌ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                    .DrawString("：断面二次元浸透排水延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                    Y5 = Y5 + 124

                Case 10
                    ' Case 10 is πkS/ln(2R/r) × L. PR(53) takes the place of S, and PR(249) and
                    ' PR(248) take the places of R and r.
                    SingleSize = .MeasureString(" π・ｋ・Ｓ ", FONTAP)
                    LINE4 = SingleSize.Width

                    .DrawString(" π・ｋ・Ｓ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5, stringFormat01)
                    .DrawString("Ｑo ＝ ", FONTAP, Brushes.Black, TABSET(5), Y5 + 10)
                    .DrawString(" × Ｌ ", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4, Y5 + 10)

                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 18, TABSET(5) + LINE3 + LINE4, Y5 + 18)

                    ' The symbolic denominator is wider than " π・ｋ・Ｓ ", and the bar is still sized
                    ' only from LINE4.
                    .DrawString("ｌｎ（２Ｒ／ｒ）", FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)

                    ' The numeric numerator keeps π as a symbol, unlike the 3.14 used in the other
                    ' cases.
                    PTEXT(6) = " π ×" + DAT102 + "×" + PR(53)

                    PTEXT(10) = "ln ( 2 ×" + PR(249) + "／" + PR(248) + ")"

                    SingleSize = .MeasureString(PTEXT(6), FONTAP)
                    LINE5 = SingleSize.Width

                    SingleSize = .MeasureString(PTEXT(10), FONTAP)
                    LINE8 = SingleSize.Width

                    ' The numeric bar has to cover whichever of numerator or denominator is wider.
                    ' For example, if LINE5 = 120 and LINE8 = 150, the bar and the "× L" text are
                    ' placed from 150.
                    If LINE5 < LINE8 Then LINE5 = LINE8

                    .DrawString(PTEXT(6), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 44, stringFormat01)

                    .DrawString("＝ ", FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 54)
                    ' PTEXT(7) follows the widened LINE5, so the "× L" text never overlaps a wider
                    ' denominator.
                    .DrawString(PTEXT(7), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5, Y5 + 54)
                    .DrawLine(Pens.Black, TABSET(5) + LINE3 - 2, Y5 + 62, TABSET(5) + LINE3 + LINE5 + 2, Y5 + 62)

                    .DrawString(PTEXT(10), FONTAP, Brushes.Black, TABSET(5) + LINE3 + LINE5 / 2, Y5 + 64, stringFormat01)

                    .DrawString(PTEXT(8), FONTAP, Brushes.Black, TABSET(5) + LINE2, Y5 + 88)
                    ' The superscript here uses LINE1 with no offset and stringFormat02.
                    .DrawString("3", FONTMP, Brushes.Black, TABSET(5) + LINE1, Y5 + 86, stringFormat02)
                    Y5 = Y5 + 120

                    '↓↓↓↓文字↓↓↓↓
                    .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)

                    .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                    .DrawString("：掘削部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)

                    .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                    .DrawString("：透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)

                    .DrawString("ｒ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                    .DrawString("：仮想井戸半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)

                    .DrawString("Ｒ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                    .DrawString("：影響半径（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)

                    .DrawString("Ｓ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                    .DrawString("：計画水位低下量（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)

                    .DrawString("Ｌ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                    .DrawString("：断面二次元浸透排水延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)

                    Y5 = Y5 + 124
            End Select

' Both branches arrive here. Y5 is below the last legend row, or at the heading offset when
' TEKIYOU had no formula block.
MM:

            ' These defaults place the diagram at x = 300, 10 units below the text. The cases
            ' below change them for particular formulas.
            PLANX = 300
            PLANY = Y5 + 10

            ' Each drawable TEKIYOU value 1 to 10 has its own GRAPPATHn. For other values
            ' GRAPPATH, and so the diagram VIEW1 draws, stays as it was before this page.
            Select Case TEKIYOU
                Case 1
                    GRAPPATH = GRAPPATH1
                Case 2
                    GRAPPATH = GRAPPATH2
                    ' Cases 2 and 4 remove the 10-unit gap, drawing their diagrams directly at Y5.
                    PLANY = Y5 + 0
                Case 3
                    GRAPPATH = GRAPPATH3
                Case 4
                    GRAPPATH = GRAPPATH4
                    PLANY = Y5 + 0
                Case 5
                    GRAPPATH = GRAPPATH5
                Case 6
                    GRAPPATH = GRAPPATH6
                Case 7
                    GRAPPATH = GRAPPATH7
                    ' Cases 7 and 10 move the diagram left to x = 180 and x = 150.
                    PLANX = 180
                Case 8
                    GRAPPATH = GRAPPATH8
                Case 9
                    GRAPPATH = GRAPPATH9
                Case 10
                    GRAPPATH = GRAPPATH10
                    PLANX = 150
            End Select

            ' VIEW1 is called after PLANX, PLANY and GRAPPATH are set for this page and gets the
            ' same Graphics, so it has to come after the Select above.
            Call VIEW1(e.Graphics)

            ' The caption sits 260 units below PLANY. It is drawn at x = 420 with stringFormat01,
            ' the same format the formula code uses for its midpoint placement.
            .DrawString("図－2.1.2　模　式　図", FONTAP, Brushes.Black, 420, PLANY + 260, stringFormat01)
        End With
    End Sub
End Class
