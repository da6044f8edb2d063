' Renders one printed page of a calculation report that uses Casagrande's method to find the
' seepage length through an embankment cofferdam. The PrintPage handler increments the shared page
' counter PNO and runs the common page routines. It then picks one of two layouts from the front
' slope angle held in radians in C(24). Every numeric value arrives as a preformatted string in
' PR, so this page only places text. Fractions, square roots and superscripts are built by
' measuring text prefixes and drawing lines and small-font digits at offsets from those widths. Y5
' is the running vertical cursor, and its final value together with the chosen branch sets PLANY,
' PLANX and GRAPPATH before VIEW1 is called.
Imports System.Drawing.Printing
Imports System.Math
Partial Public Class GOPRI

    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs once per page of PrintDocument3, and all drawing goes through e.Graphics. It reads PR,
    ''' C and the fonts from shared state set before printing starts, and writes only to shared
    ''' layout fields and PTEXT.
    ''' </summary>
    Private Sub PrintDocument3_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument3.PrintPage
        ' The increment comes before the header and footer calls, so any of them that read PNO
        ' sees this page's count rather than the previous one.
        PNO = PNO + 1

        Call PrintArea(e.Graphics)
        Call PageDate(e.Graphics)
        Call PageNumber(e.Graphics)
        Call PageFooter(e.Graphics)

        With e.Graphics
            '************
            '* ＰＡＧＥ　*
            '************
            TABSET(1) = 258
            ' These tab stops are written into the shared TABSET array for this page; nothing in
            ' this handler reads them back.
            TABSET(2) = 208
            TABSET(3) = 140
            TABSET(4) = 140
            TABSET(5) = 188
            ' BPNON is drawn near the bottom-left edge at Y 1100, apart from the cursor-driven
            ' layout below.
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, X:=20, Y:=1100)

            .DrawString("§2.　土提による締切りの浸透排水の計算", FONTAP, Brushes.Black, X:=116, Y:=100)
            .DrawString("  1.　締切り部全体の必要排水量", FONTAP, Brushes.Black, X:=116, Y:=132)
            .DrawString("   (1)　キャサグランデによる堤体浸透長の計算", FONTAP, Brushes.Black, X:=116, Y:=164)

            ' Converts the angle from radians to degrees for both the printed label and the branch
            ' test. For example, C(24) = π/4 gives DEG = 45, which takes the first branch.
            DEG = 180 * C(24) / Math.PI
            ' The test is strict, so an angle of exactly 30° takes the second layout; the diagram
            ' selection below uses the same test, so text and figure always agree.
            If DEG > 30 Then
                X5 = 188
                Y5 = 196
                X6 = 312

                ' Six fixed decimals, so 45 prints as 45.000000.
                DAT6 = Format(DEG, "##0.000000")
                .DrawString("    1)　前面側堤体傾斜角（α ＝ " & DAT6 & " °）α＞30°の場合", FONTAP, Brushes.Black, X:=116, Y:=Y5)
                Y5 = Y5 + 32
                ' The equation is written as flat text. The square roots and exponents are drawn
                ' over it next, using the widths of its left-hand prefixes.
                PTEXT(4) = "yo＝   Ｈ  + L5　  -　L5 ＝    " & PR(44) & "   + " & PR(134) & "    - " & PR(134)
                PTEXT(5) = "＝ " & PR(138) & " m"

                DAT1 = "yo＝   "
                DAT2 = "yo＝   Ｈ  + L5 "
                DAT3 = "yo＝   Ｈ  + L5　　-　L5 ＝ "
                DAT4 = "yo＝   Ｈ  + L5　　-　L5 ＝  " & PR(44) & "   + " & PR(134)
                DAT5 = "yo＝   Ｈ  + L5　　-　L5 ＝  " & PR(44) & " "

                ' Each width is measured on a prefix that ends where a radical or exponent must
                ' start, so the overlays follow the text if the font size changes.
                LINE1 = .MeasureString(DAT1, FONTAP).Width
                LINE2 = .MeasureString(DAT2, FONTAP).Width
                LINE3 = .MeasureString(DAT3, FONTAP).Width
                LINE4 = .MeasureString(DAT4, FONTAP).Width
                LINE5 = .MeasureString(DAT5, FONTAP).Width
                LINE6 = .MeasureString("yo", FONTAP).Width
                LINE7 = .MeasureString(PTEXT(4), FONTAP).Width

                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X:=X5, Y:=Y5)
                ' Exponent digits use the smaller FONTMP and sit 2 units above the baseline Y5 to
                ' read as superscripts.
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE1 + 24, Y:=Y5 - 2)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE2, Y:=Y5 - 2)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE5 + 7, Y:=Y5 - 2)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE4 + 7, Y:=Y5 - 2)
                ' Each radical sign takes three segments: a short down tick, a long rising stroke
                ' to Y5 - 2, and an overbar running right to the end of the radicand.
                .DrawLine(Pens.Black, X5 + LINE1, Y5 + 11, X5 + LINE1 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X5 + LINE1 + 4, Y5 + 14, X5 + LINE1 + 8, Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE1 + 8, Y5 - 2, X5 + LINE2 + 10, Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE3, Y5 + 11, X5 + LINE3 + 4, Y5 + 14)
                .DrawLine(Pens.Black, X5 + LINE3 + 4, Y5 + 14, X5 + LINE3 + 8, Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE3 + 8, Y5 - 2, X5 + LINE4 + 16, Y5 - 2)

                ' The result is placed 12 units past the measured end of the whole equation text
                ' so it never overlaps it.
                .DrawString(PTEXT(5), FONTAP, Brushes.Black, X:=X5 + LINE7 + 12, Y:=Y5)

                Y5 = Y5 + 32
                LINE1 = .MeasureString("ａ + Δａ ＝ １ - cosα ", FONTAP).Width
                LINE2 = .MeasureString("ａ + Δａ ＝ ", FONTAP).Width
                LINE3 = .MeasureString(" １ - cosα ", FONTAP).Width
                LINE4 = .MeasureString("ａ + Δａ ＝ １ - cosα ＝ ", FONTAP).Width

                ' A fraction is built as a numerator at Y5, a rule at Y5 + 18 and a denominator at
                ' Y5 + 20. X is taken as the midpoint of the denominator column.
                .DrawString("ｙo", FONTAP, Brushes.Black, X:=X5 + LINE2 + LINE3 / 2 - 2, Y:=Y5, Format:=StringFormat01)

                .DrawString("ａ + Δａ ＝  ", FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 10)
                .DrawString(" １ - cosα ", FONTAP, Brushes.Black, X:=X5 + LINE2 + LINE3 / 2 + 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString(" ＝  ", FONTAP, Brushes.Black, X:=X5 + LINE1, Y:=Y5 + 10)
                .DrawLine(Pens.Black, X5 + LINE2 + 2, Y5 + 18, X5 + LINE1 + 4, Y5 + 18)


                ' Three decimals for the printed cosine, so a cosine of 0.70711 shows as " 0.707
                ' ". Only the label is rounded; the printed result is PR(139), computed elsewhere.
                DATCOS = Format(Cos(C(24)), " ##0.000 ")
                PTEXT(6) = "  1 - " & DATCOS
                PTEXT(7) = " ＝ " & PR(139) & " ｍ"
                LINE6 = .MeasureString(PTEXT(6), FONTAP).Width
                LINE7 = .MeasureString(PR(138), FONTAP).Width
                LINE8 = .MeasureString("ａ＋Δａ ", FONTAP).Width

                .DrawString(PR(138), FONTAP, Brushes.Black, X:=X5 + LINE4 + LINE6 / 2 + 2, Y:=Y5, Format:=StringFormat01)
                .DrawString(PTEXT(6), FONTAP, Brushes.Black, X:=X5 + LINE4 + LINE6 / 2 + 2, Y:=Y5 + 20, Format:=StringFormat01)

                .DrawString(PTEXT(7), FONTAP, Brushes.Black, X:=X5 + LINE4 + LINE6 + 2, Y:=Y5 + 10)
                .DrawLine(Pens.Black, X5 + LINE4 + 2, Y5 + 18, X5 + LINE4 + LINE6 + 4, Y5 + 18)
                Y5 = Y5 + 52

                ' The C = Δa / (a + Δa) fraction reuses the same three-part layout. The rearranged
                ' form and the coefficient PR(137) are printed to its right.
                LINE1 = .MeasureString("Ｃ ＝ ａ＋Δａ ", FONTAP).Width
                LINE2 = .MeasureString("Ｃ ＝ ", FONTAP).Width
                LINE3 = .MeasureString(" ａ＋Δａ ", FONTAP).Width

                .DrawString("Δａ", FONTAP, Brushes.Black, X:=X5 + LINE2 + LINE3 / 2 - 2, Y:=Y5, Format:=StringFormat01)
                .DrawString("Ｃ ＝ ", FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 10)
                .DrawString(" ａ＋Δａ", FONTAP, Brushes.Black, X:=X5 + LINE2 + LINE3 / 2 + 2, Y:=Y5 + 20, Format:=StringFormat01)

                .DrawLine(Pens.Black, X5 + LINE2 - 0, Y5 + 18, X5 + LINE1 + 2, Y5 + 18)
                .DrawString("   より Δａ ＝（ａ＋Δａ）× Ｃ", FONTAP, Brushes.Black, X:=X5 + LINE1 + 8, Y:=Y5 + 10)
                PTEXT(10) = "         係数ＣはCasagrande,A.の方法の係数図より  Ｃ ＝ " & PR(137)
                .DrawString(PTEXT(10), FONTAP, Brushes.Black, X:=X5 + LINE1 + 8, Y:=Y5 + 42)

                Y5 = Y5 + 74
                ' These lines show the chain Δa = (a + Δa) × C and then a = (a + Δa) − Δa, ending
                ' in PR(135), the seepage point a.
                PTEXT(6) = "Δａ ＝（ａ＋Δａ）× Ｃ ＝ " & PR(139) & " ×" & PR(137) & " ＝ " & PR(140) & " ｍ"
                .DrawString(PTEXT(6), FONTAP, Brushes.Black, X:=X5, Y:=Y5)
                PTEXT(8) = "ａ ＝（ａ＋Δａ）―　Δａ ＝ " & PR(139) & " ―" & PR(140) & " ＝ " & PR(135) & " ｍ"
                .DrawString(PTEXT(8), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 32)

                Y5 = Y5 + 64
                DAT1 = Format(DEG, "##0.000000")
                PTEXT(4) = "α ＝ " & DAT1 & " 度 "
                PTEXT(1) = "L3 ＝ Ｈ × n2 ＝ " & PR(44) & " × " & PR(43) & " ＝ " & PR(131) & " ｍ "
                PTEXT(2) = "L4 ＝ L2 - L3 ＝ " & PR(40) & " - " & PR(131) & " ＝ " & PR(147) & " ｍ "
                PTEXT(3) = "L5 ＝ L4 + 0.3×L3 ＝ " & PR(147) & " + 0.3 × " & PR(131) & " ＝ " & PR(148) & " ｍ "
                ' In this layout L1 is shown as L5 minus a·cosα. It is drawn first, with L3, L4
                ' and L5 following at 20-unit spacing.
                PTEXT(5) = "L1 ＝ L5 - ａ×cosα ＝ " & PR(148) & " - " & PR(135) & " × cos" & DAT1 & "° ＝ " & PR(136) & " ｍ "
                .DrawString(PTEXT(5), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 0)
                .DrawString(PTEXT(1), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 20)
                .DrawString(PTEXT(2), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 40)
                .DrawString(PTEXT(3), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 60)
                ' Cursor trace for this branch: starting at 196, it moves through 228, 260, 312,
                ' 386 and 450, and ends at 530.
                Y5 = Y5 + 80

            Else '30°未満
                ' Both branches start at the same origin, so the heading sits at Y 196 in either
                ' layout.
                X5 = 188
                Y5 = 196
                X6 = 312

                DAT6 = Format(DEG, "##0.000000")
                .DrawString("    1)　前面側堤体傾斜角（α ＝ " & DAT6 & " °）α＜30°の場合", FONTAP, Brushes.Black, X:=116, Y:=Y5)
                ' Four lines of explanation at 20-unit spacing precede the formula, which is why
                ' the cursor then jumps by 124.
                .DrawString("      　前面側堤体傾斜角  α＜30°の場合はデュプイの仮定が成立する物とものとして、背面側", FONTAP, Brushes.Black, X:=116, Y:=Y5 + 32)
                .DrawString("    　　法面ＢＤが鉛直な流入面ＨＥとなるような台形断面のフィルダムＡＦＣＥに変換して考える", FONTAP, Brushes.Black, X:=116, Y:=Y5 + 52)
                .DrawString("    　　式より浸出点 ａ を求め堤体浸透長を求める。ただし、Ｃ点は α＞30°の場合と同様に", FONTAP, Brushes.Black, X:=116, Y:=Y5 + 72)
                .DrawString("    　　 0.3L3 だけＢ地点より背面側に位置するものとする。", FONTAP, Brushes.Black, X:=116, Y:=Y5 + 92)

                Y5 = Y5 + 124
                ' Five decimals here, against three in the other branch, because the cosine and
                ' sine appear inside squared terms of the closed-form a.
                DATCOS = Format(Cos(C(24)), " ##0.00000 ")
                DATSIN = Format(Sin(C(24)), " ##0.00000 ")

                ' These fragments are never drawn. They are measured so that each column of a =
                ' L5/cosα − √((L5/cosα)² − (H/sinα)²) has a known width.
                DAT1 = "ａ＝ "
                DAT2 = " cosα "
                DAT3 = " cosα - "
                DAT4 = " cosα -    ( "
                DAT5 = " )2 - ( "
                DAT6 = " sinα ) 2"
                DAT7 = " " & DATCOS & " "
                DAT8 = " " & DATCOS & " - "
                DAT9 = " " & DATCOS & " -    ( "
                DAT10 = " " & DATSIN & " ) 2 "
                DAT11 = "ａ ＝ " & PR(40) & " -   ( " & PR(40) & " )2 - ( " & PR(40) & " )2 "
                DAT12 = "ａ ＝        -   (        )2"
                DAT13 = "ａ ＝ " & PR(40) & " -   ( " & PR(40) & " ) "

                LINE1 = .MeasureString(DAT1, FONTAP).Width
                LINE2 = .MeasureString(DAT2, FONTAP).Width
                LINE3 = .MeasureString(DAT3, FONTAP).Width
                LINE4 = .MeasureString(DAT4, FONTAP).Width
                LINE5 = .MeasureString(DAT5, FONTAP).Width
                LINE6 = .MeasureString(DAT6, FONTAP).Width
                LINE7 = .MeasureString(DAT7, FONTAP).Width
                LINE8 = .MeasureString(DAT8, FONTAP).Width
                LINE9 = .MeasureString(DAT9, FONTAP).Width
                LINE10 = .MeasureString(DAT10, FONTAP).Width
                LINE11 = .MeasureString(DAT11, FONTAP).Width
                LINE12 = .MeasureString(DAT12, FONTAP).Width
                LINE13 = .MeasureString(DAT13, FONTAP).Width
                LINE14 = .MeasureString("ａ ", FONTAP).Width

                ' First row: the symbolic numerators L5, L5 and H, centred over columns whose
                ' offsets add up the measured fragment widths.
                .DrawString("L5 ", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE2 / 2, Y:=Y5, Format:=StringFormat01)
                .DrawString("L5 ", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 / 2, Y:=Y5, Format:=StringFormat01)
                .DrawString("H", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE2 / 2, Y:=Y5, Format:=StringFormat01)

                .DrawString("ａ ＝", FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 10)
                .DrawString("(          )", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 / 2 + 0, Y:=Y5 + 10, Format:=StringFormat01)
                .DrawString("(          )", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE2 / 2 + 0, Y:=Y5 + 10, Format:=StringFormat01)
                .DrawString("-", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE2 + 2, Y:=Y5 + 10)
                .DrawString("-", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + LINE5 / 2 - 2, Y:=Y5 + 10)
                .DrawString("cosα", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE2 / 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString("cosα", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 / 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString("sinα", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE2 / 2, Y:=Y5 + 20, Format:=StringFormat01)

                ' Both exponents sit just after the right edge of their fraction column, raised to
                ' Y5 − 2.
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + 4, Y:=Y5 - 2)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE2 + 4, Y:=Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE1 - 0, Y5 + 18, X5 + LINE1 + LINE2 + 0, Y5 + 18)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE4 + 0, Y5 + 18, X5 + LINE1 + LINE4 + LINE2 + 0, Y5 + 18)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE4 + LINE2 + LINE5 + 0, Y5 + 18, X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE2 + 0, Y5 + 18)

                ' This radical reaches down to Y5 + 40 instead of Y5 + 14 because it has to
                ' enclose the full height of the two stacked fractions.
                .DrawLine(Pens.Black, X5 + LINE1 + LINE3, Y5 + 36, X5 + LINE1 + LINE3 + 4, Y5 + 40)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE3 + 4, Y5 + 40, X5 + LINE1 + LINE3 + 8, Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE3 + 8, Y5 - 2, X5 + LINE1 + LINE4 + LINE2 + LINE5 + LINE6 + 2, Y5 - 2)

                Y5 = Y5 + 52
                ' Second row: the same structure with PR(148) for L5 and PR(44) for H, with the
                ' formatted cosine and sine as denominators. Its column offsets come from the
                ' numeric fragments DAT7 to DAT10.
                .DrawString(PR(148), FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE7 / 2, Y:=Y5, Format:=StringFormat01)
                .DrawString(PR(148), FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 / 2, Y:=Y5, Format:=StringFormat01)
                .DrawString(PR(44), FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE7 / 2, Y:=Y5, Format:=StringFormat01)
                .DrawString("＝ ", FONTAP, Brushes.Black, X:=X5 + LINE14, Y:=Y5 + 10)
                .DrawString("(", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 - 8, Y:=Y5 + 10)
                .DrawString(")", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + 2, Y:=Y5 + 10)
                .DrawString("(", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 - 8, Y:=Y5 + 10)
                .DrawString(")", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE7 + 2, Y:=Y5 + 10)
                .DrawString(DATCOS, FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE7 / 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString("-", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE7 + 2, Y:=Y5 + 10)
                .DrawString("-", FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 / 2 - 2, Y:=Y5 + 10)
                .DrawString(DATCOS, FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 / 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString(DATSIN, FONTAP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE7 / 2, Y:=Y5 + 20, Format:=StringFormat01)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + 4, Y:=Y5 - 2)
                .DrawString("2", FONTMP, Brushes.Black, X:=X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE7 + 4, Y:=Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE1 - 0, Y5 + 18, X5 + LINE1 + LINE7 - 0, Y5 + 18)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE9 - 0, Y5 + 18, X5 + LINE1 + LINE9 + LINE7 - 0, Y5 + 18)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE9 + LINE7 + LINE5 - 0, Y5 + 18, X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE7 - 0, Y5 + 18)

                .DrawLine(Pens.Black, X5 + LINE1 + LINE8 + 0, Y5 + 36, X5 + LINE1 + LINE8 + 4, Y5 + 40)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE8 + 4, Y5 + 40, X5 + LINE1 + LINE8 + 8, Y5 - 2)
                .DrawLine(Pens.Black, X5 + LINE1 + LINE8 + 8, Y5 - 2, X5 + LINE1 + LINE9 + LINE7 + LINE5 + LINE10 + 0, Y5 - 2)
                ' The result PR(135) goes two rows below, aligned after the width of "ａ ".
                .DrawString("＝ " & PR(135), FONTAP, Brushes.Black, X:=X5 + LINE14, Y:=Y5 + 52)

                Y5 = Y5 + 84

                DAT1 = Format(DEG, "##0.000000")
                PTEXT(4) = "α ＝ " & DAT1 & " 度 "
                PTEXT(1) = "L3 ＝ Ｈ × n2 ＝ " & PR(44) & " × " & PR(43) & " ＝ " & PR(131) & " ｍ "
                PTEXT(2) = "L4 ＝ L2 - L3 ＝ " & PR(40) & " - " & PR(131) & " ＝ " & PR(147) & " ｍ "
                PTEXT(3) = "L5 ＝ L4 + 0.3×L3 ＝ " & PR(147) & " + 0.3 × " & PR(131) & " ＝ " & PR(148) & " ｍ "
                ' In this layout L1 is shown as L5 plus a·cosα, with the angle line drawn first.
                PTEXT(5) = "L1 ＝ L5 + ａ×cosα ＝ " & PR(148) & " + " & PR(135) & "× cos" & DAT1 & "° ＝ " & PR(136) & " ｍ "

                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 0)
                .DrawString(PTEXT(5), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 20)
                .DrawString(PTEXT(1), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 40)
                .DrawString(PTEXT(2), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 60)
                .DrawString(PTEXT(3), FONTAP, Brushes.Black, X:=X5, Y:=Y5 + 80)
                ' Cursor trace for this branch: it ends at 556, after 320, 372 and 456.
                Y5 = Y5 + 100

            End If

        End With

        ' The diagram's vertical position follows the text. With the traces above, PLANY is 535 in
        ' the steep case and 566 otherwise, because the second branch overrides the offset to 10.
        PLANY = Y5 + 5
        ' The diagram choice repeats the strict test above. Exactly 30° therefore gets GRAPPATH18,
        ' matching the text layout chosen for it.
        If DEG > 30 Then
            PLANX = 150
            GRAPPATH = GRAPPATH16
        Else
            PLANY = Y5 + 10
            PLANX = 130
            GRAPPATH = GRAPPATH18
        End If

        ' VIEW1 is called last, on the same Graphics, after PLANX, PLANY and GRAPPATH are set for
        ' this page.
        Call VIEW1(e.Graphics)

    End Sub
End Class
