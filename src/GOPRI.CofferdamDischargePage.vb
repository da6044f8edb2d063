' Draws one printed page of a cofferdam seepage-discharge calculation, choosing the formula layout
' from shared state. OBI picks the embankment forms (2) or the sheet-pile forms (3), and C(0)
' picks the sub-case. For embankments, C(45) and the angle in C(24) pick between the guidebook
' form and the Casagrande forms. Numbers come from C and PR and are only formatted and
' concatenated here; the angle conversion and its sine and tangent are the only values worked out.
' Y5 is a shared vertical cursor, DAT* strings are measured into LINE* widths that place bars,
' exponents and radicals, and each body ends by setting PLANX/PLANY and calling VIEW3 or VIEW2.
Option Strict Off
Option Explicit On
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form
#Region "印刷"
    '*******************************************
    '***      印刷
    '*******************************************
    Private Sub PrintDocument5_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument5.PrintPage
        ' PNO is incremented before PageDate, PageNumber and PageFooter run, so any of them that
        ' reads PNO gets a count that includes this page. e.HasMorePages is never set, and
        ' PrintPageEventArgs defaults it to False, so each print of PrintDocument5 ends after this
        ' one page.
        PNO = PNO + 1
        PrintArea(e.Graphics)
        PageDate(e.Graphics)
        PageNumber(e.Graphics)
        PageFooter(e.Graphics)
        ' Every DrawString, DrawLine and MeasureString below goes through the page Graphics with
        ' FONTAP (FONTMP for exponents), so measured widths match the drawn text.
        With e.Graphics
            ' TABSET(1..5), X5, Y5 and X6 are shared form fields set again on each page. Y5 starts
            ' at 196, but every heading branch below overwrites it with 164, so 196 survives only
            ' when OBI is neither 2 nor 3.
            TABSET(1) = 258
            TABSET(2) = 208
            TABSET(3) = 140
            TABSET(4) = 140
            TABSET(5) = 188
            X5 = 188
            Y5 = 196
            X6 = 312
            ' BPNON is drawn near the bottom-left at (20, 1100) for every OBI value. Str puts a
            ' leading space before a non-negative number, so Str(12) prints as " 12".
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            ' Heading block. With OBI = 2, C(0) = 2 gets the section title plus item (1) on the
            ' rows at y = 100 and 132. Every other C(0) gets item (2) at y = 100 and a line naming
            ' the method at 132. Either way the first body line starts at Y5 = 164.
            If OBI = 2 Then
                Select Case C(0)
                    Case 2
                        Call .DrawString("§2.　土提による締切りの浸透排水の計算", FONTAP, Brushes.Black, 116, 100)
                        Call .DrawString("   (1)　堤体浸透流量の計算", FONTAP, Brushes.Black, 116, 132)
                        Y5 = 164

                    Case Else

                        ' Every C(0) other than 2 lands here, including values that the body
                        ' Select below has no case for.
                        Call .DrawString("   (2)　堤体浸透流量の計算", FONTAP, Brushes.Black, 116, 100)
                        ' C(45) = 0 selects the guidebook form (4k·H² / 9L1); any other value
                        ' selects the Casagrande forms, split by angle. The same flag is tested again
                        ' in the bodies below.
                        If (C(45) = 0) Then
                            Call .DrawString("     堤体浸透流量の計算は仮設計画ガイドブック（Ⅱ）による", FONTAP, Brushes.Black, 116, 132)
                        Else
                            Call .DrawString("     堤体浸透流量の計算はキャサグランデ法による", FONTAP, Brushes.Black, 116, 132)
                        End If
                        Y5 = 164
                End Select
            ElseIf OBI = 3 Then
                ' The heading treats every C(0) other than 1 as a double sheet pile. The body
                ' Select below has bodies only for 1 and 2.
                If (C(0) = 1) Then

                    ' Both sheet-pile headings use the same rows, 100 and 132, as the embankment
                    ' headings and leave Y5 at 164.
                    Call .DrawString("§2.　１重矢板締切りによる締切りの浸透排水の計算", FONTAP, Brushes.Black, 116, 100)
                    Call .DrawString("   (1)　１重矢板締切りの浸透流量の計算", FONTAP, Brushes.Black, 116, 132)
                    Y5 = 164
                Else

                    Call .DrawString("§2.　２重矢板締切りによる締切りの浸透排水の計算", FONTAP, Brushes.Black, 116, 100)
                    Call .DrawString("   (1)　２重矢板締切りの浸透流量の計算", FONTAP, Brushes.Black, 116, 132)
                    Y5 = 164
                End If
            End If
            ' C(24) is treated as an angle in radians. DEG converts it to degrees for the α line,
            ' and cos, sin and tan are formatted to five decimals with a space on each side. For
            ' C(24) = 0.5236, DEG ≈ 30.00007, DATSIN is " 0.50000 " and DATTAN is " 0.57735 ".
            DEG = (C(24) * 180 / Math.PI)
            DATCOS = Format(Math.Cos(C(24)), " ##0.00000 ")
            DATSIN = Format(Math.Sin(C(24)), " ##0.00000 ")
            DATTAN = Format(Math.Tan(C(24)), " ##0.00000 ")
            ' DAT101 and DAT102 are C(7) and C(8) scaled by KEISUU, printed with seven decimals
            ' and thousands separators; a product of 0.0003 prints as "0.0003000". In the
            ' substituted rows below, DAT101 takes the place of k and DAT102 the place of ko or
            ' kf.
            DAT101 = Format(C(7) * KEISUU, "###,##0.0000000")
            DAT102 = Format(C(8) * KEISUU, "###,##0.0000000")
            ' DAT103 is the final result row, from C(14) with three decimals. The gap in "m  /min"
            ' leaves room for a superscript 3 that is drawn separately in FONTMP. DAT104 repeats
            ' the same number after "Ｑo ＝ " and stops at "m ". It is never drawn; its width only
            ' marks where the unit letter ends.
            DAT103 = Format(C(14), "＝ ###,###,##0.000 m  /min")
            DAT104 = Format(C(14), "Ｑo ＝ ###,###,##0.000 m ")
            ' DAT105 shows C(12) with five decimals. Every body prints it as the value just before
            ' the final "× PR(119)" step.
            DAT105 = Format(C(12), "##0.00000")
            ' The result row draws DAT103 at X5 + LINE102, the width of "Ｑo ", so it begins
            ' exactly where DAT104's "＝" begins. The superscript at X5 + LINE101 − 3 therefore
            ' lands just after the "m". If "Ｑo " measures 30 px and DAT104 210 px, the text starts
            ' at X5 + 30 and the 3 at X5 + 207.
            LINE101 = CInt(.MeasureString(DAT104, FONTAP).Width)
            LINE102 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
            LINE103 = CInt(.MeasureString("Ｑo ＝ ", FONTAP).Width)
            ' Body block. X5 = 188 is the left edge of every formula row. Each case ends by
            ' recomputing PLANX and PLANY and calling VIEW3. A C(0) outside 1 to 3 draws no body
            ' and no view.
            If OBI = 2 Then
                X5 = 188
                Select Case C(0)
                    Case 1
                        ' Case 1 carries flow through the embankment only. The guidebook form is
                        ' drawn as a symbolic fraction 4k·H² over 9L1, then a substituted copy,
                        ' then the result rows.
                        Call .DrawString("     基礎地盤が不透水層の場合", FONTAP, Brushes.Black, 116, Y5)
                        Y5 = Y5 + 32
                        If (C(45) = 0) Then
                            ' These flat strings are only measured. LINE1 is the fraction's indent
                            ' after "Ｑo＝" and LINE2 the symbolic numerator's width. LINE5 is the
                            ' substituted numerator's width. LINE12 and LINE13 are the widths up
                            ' to H and up to the substituted H, where the two squares go.
                            DAT1 = "Ｑo＝  "
                            DAT2 = "  4ｋ・Ｈ2"
                            DAT5 = " 4 × " & DAT101 & " × " & PR(44)
                            DAT6 = " 9 × " & PR(136)
                            DAT12 = "Ｑo ＝ 4ｋ・Ｈ2"
                            DAT13 = "Ｑo ＝  4 × " & DAT101 & " × " & PR(44)
                            LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                            LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                            LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                            LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                            LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                            LINE14 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                            ' The symbolic fraction uses three rows: numerator at Y5, the "Ｑo ＝ …
                            ' × BL" row at Y5 + 10 and the denominator at Y5 + 20, with the bar at
                            ' Y5 + 18. Spaces inside these literals do the horizontal alignment,
                            ' so they must stay in step with DAT1 and DAT2.
                            Call .DrawString("          4ｋ・Ｈ ", FONTAP, Brushes.Black, X5, Y5)
                            Call .DrawString("Ｑo ＝　　  　　　 × BL ", FONTAP, Brushes.Black, X5, Y5 + 10)
                            Call .DrawString("      　   9L1 ", FONTAP, Brushes.Black, X5, Y5 + 20)
                            ' The exponent of H is drawn in FONTMP 2 px above the numerator row,
                            ' at the width of DAT12. Changing DAT12 moves the exponent even though
                            ' DAT12 is never drawn.
                            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE12 + 0, Y5 - 2)
                            .DrawLine(Pens.Black, X5 + LINE1 + 2, Y5 + 18, X5 + LINE1 + LINE2 + 2, Y5 + 18)
                            ' Y5 moves 52 past the symbolic fraction, its 20 px of rows plus a 32
                            ' px gap. The substituted fraction repeats the same three-row pattern
                            ' from the new Y5.
                            Y5 = Y5 + 52
                            ' DAT5 and DAT6 are both centred on X5 + LINE1 + LINE5/2, the middle
                            ' of the substituted numerator. PR(44) stands where H stood and
                            ' PR(136) where L1 stood. The "× PR(119)" row piece follows at LINE13
                            ' + 8, past the substituted numerator.
                            .DrawString(DAT5, FONTAP, Brushes.Black, X5 + LINE1 + LINE5 / 2, Y5, stringFormat01)
                            .DrawString("＝ ", FONTAP, Brushes.Black, X5 + LINE14, Y5 + 10)
                            .DrawString(" × " & PR(119), FONTAP, Brushes.Black, X5 + LINE13 + 8, Y5 + 10)
                            .DrawString(DAT6, FONTAP, Brushes.Black, X5 + LINE1 + LINE5 / 2, Y5 + 20, stringFormat01)
                            ' The substituted exponent sits at LINE13, the end of "Ｑo ＝  4 × k ×
                            ' PR(44)", so it follows the substituted H.
                            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE13 + 0, Y5 - 2)
                            ' The result rows are 32 px apart. DAT105 × PR(119) sits at +52, then
                            ' DAT103 at +84, with its superscript 3 2 px higher at +82.
                            .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE14, Y5 + 52)
                            .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE102, Y5 + 84)
                            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 82)
                            ' This bar belongs to the substituted fraction. It uses the +18 offset
                            ' from the advanced Y5 and ends at LINE13 + 2, past the substituted
                            ' numerator.
                            .DrawLine(Pens.Black, X5 + LINE1 + 2, Y5 + 18, X5 + LINE13 + 2, Y5 + 18)
                            ' The step of 116 clears the rows at +52 and +84 plus a 32 px gap.
                            Y5 = Y5 + 116
                            ' α is printed in degrees with six decimals from DEG. For C(24) =
                            ' 0.5236 the row reads "α ＝ 30.000070 度".
                            DAT1 = Format(DEG, "##0.000000")
                            PTEXT(4) = " α ＝ " & DAT1 & " 度 "
                            .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                            Y5 = Y5 + 32
                            ' Legend block: "ここに、" at x = 184, each symbol passed at x = 255 with
                            ' stringFormat02, and its description from x = 258, one row every 20
                            ' px. Afterwards Y5 moves by the last row's offset plus 32. Five rows
                            ' end at +80, so the step is 112.
                            .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                            .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                            .DrawString("：締切り延長部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                            .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                            .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                            .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                            .DrawString("：基礎地盤から水面までの高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)
                            .DrawString("L1", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                            .DrawString("：湿潤線の水平距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                            .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                            .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                            Y5 = Y5 + 112
                        Else
                            ' The Casagrande forms have no fraction. "Ｑo " only sets LINE1, so the
                            ' continuation rows begin under "＝".
                            DAT1 = "Ｑo "
                            LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                            ' C(24) is compared in radians against 30° (about 0.5236). Above it
                            ' the yo form is used. At exactly 30° or less the form with sin, tan
                            ' and ａ is used. The same threshold appears again below.
                            If (C(24) > (30 * Math.PI / 180)) Then
                                ' For angles above 30° the form is Q = k·yo·BL, with PR(138)
                                ' substituted for yo. Rows sit at 0, 32, 64 and 96. The following
                                ' step of 126 is 30 px past the result row, where the guidebook
                                ' block leaves 32.
                                .DrawString("Ｑo ＝ k × yo × BL ", FONTAP, Brushes.Black, X5, Y5)
                                .DrawString("＝ " & DAT101 & " × " & PR(138) & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
                                .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
                                .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE102, Y5 + 96)
                                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 94)
                                Y5 = Y5 + 126
                                DAT1 = Format(DEG, "##0.000000")
                                PTEXT(4) = " α ＝ " & DAT1 & " 度 "
                                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                                Y5 = Y5 + 32
                                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                                .DrawString("：締切り延長部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                                .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                                .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                                .DrawString("yo", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                                .DrawString("：基本放物線x=0のy座標値（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)
                                .DrawString("α", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                                .DrawString("：堤体前面傾斜角（度）", FONTAP, Brushes.Black, 258, Y5 + 60)
                                .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                                .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                                Y5 = Y5 + 112
                            Else
                                ' For 30° or less, sin and tan come from the five-decimal strings
                                ' DATSIN and DATTAN, and PR(135) is substituted for ａ. At exactly
                                ' π/6 the row reads "… × 0.50000 × 0.57735 × …".
                                .DrawString("Ｑo ＝ k × sinα × tanα × ａ × BL ", FONTAP, Brushes.Black, X5, Y5)
                                .DrawString("＝ " & DAT101 & " × " & DATSIN & " × " & DATTAN & " × " & PR(135) & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 32)
                                .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE1, Y5 + 64)
                                .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE102, Y5 + 96)
                                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 94)
                                Y5 = Y5 + 126
                                DAT1 = Format(DEG, "##0.000000")
                                PTEXT(4) = " α ＝ " & DAT1 & " 度 "
                                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                                Y5 = Y5 + 32
                                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                                .DrawString("：締切り延長部全体の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                                .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                                .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                                .DrawString("ａ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                                .DrawString("：浸出点（浸潤面と前面側堤体法面の交点）までの法面の距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 40)
                                .DrawString("α", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                                .DrawString("：堤体前面傾斜角（度）", FONTAP, Brushes.Black, 258, Y5 + 60)
                                .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                                .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                                Y5 = Y5 + 112
                            End If
                        End If
                        ' PLANX and PLANY are recomputed from the final Y5 just before VIEW3
                        ' receives the same Graphics. In the guidebook path the cursor goes 164,
                        ' 196, 248, 364, 396 and 508, so PLANY = (510 / 3.82 + 20) × 2 ≈ 307.02.
                        PLANX = 91
                        PLANY = (((Y5 + 2) / 3.82 + 20) * 2)
                        Call VIEW3(e.Graphics)

                    Case 2
                        ' Case 2 has one form whatever C(45) holds: Q = ρ·ko·H·BL, with ρ = d /
                        ' (L2 + 0.86d) shown beneath. The substituted row DAT13 uses PR(129) for
                        ' ρ, DAT102 for ko, PR(44) for H and PR(119) for BL.
                        Call .DrawString("     堤体が不透過性堤体の場合", FONTAP, Brushes.Black, 116, Y5)
                        Y5 = Y5 + 32
                        DAT1 = "Ｑo＝ "
                        DAT2 = " ρ・ｋ・Ｈ"
                        DAT3 = "ρ ＝ "
                        DAT4 = " L2 ＋ 0.86ｄ"
                        ' DAT5 is the substituted denominator PR(133) + 0.86 × PR(47), and PR(47)
                        ' is also the substituted numerator. The value PR(129) printed for ρ is
                        ' the same one that opens DAT13.
                        DAT5 = PR(133) & " ＋ 0.86 ×" & PR(47)
                        DAT12 = "Ｑo ＝  ρ・ｋo・Ｈ"
                        DAT13 = "＝ " & PR(129) & " × " & DAT102 & " × " & PR(44) & " × " & PR(119)
                        LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                        LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                        LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                        LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                        LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                        LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                        LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                        LINE14 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                        LINE15 = CInt(.MeasureString("ρ ", FONTAP).Width)
                        .DrawString("Ｑo ＝ ρ・ｋo・Ｈ・BL ", FONTAP, Brushes.Black, X5, Y5)
                        .DrawString(DAT13, FONTAP, Brushes.Black, X5 + LINE14, Y5 + 32)
                        .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE14, Y5 + 64)
                        ' DAT103 is drawn at X5 + LINE14, and LINE14 measures the same "Ｑo " as
                        ' LINE102, so the superscript at LINE101 − 3 still lines up.
                        .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE14, Y5 + 96)
                        .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 94)
                        Y5 = Y5 + 126
                        ' X6 = 208 indents the ρ fraction 20 px right of X5. LINE3, the width of
                        ' "ρ ＝ ", places the numerator, denominator and bar after the equals sign.
                        ' LINE15, the width of "ρ ", puts the substituted row's "＝" under the
                        ' first one.
                        X6 = 208
                        ' The symbolic numerator d is centred over DAT4's width, and the bar spans
                        ' LINE3 to LINE3 + LINE4.
                        .DrawString("d ", FONTAP, Brushes.Black, X6 + LINE3 + LINE4 / 2, Y5, stringFormat01)
                        .DrawString("ρ ＝ ", FONTAP, Brushes.Black, X6, Y5 + 10)
                        .DrawString(DAT4, FONTAP, Brushes.Black, X6 + LINE3 + LINE4 / 2, Y5 + 20, stringFormat01)
                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE4 - 0, Y5 + 18)
                        Y5 = Y5 + 52
                        ' Substituted ρ: PR(47) over DAT5, both centred on the middle of DAT5's
                        ' width, with the value PR(129) 52 px lower.
                        .DrawString(PR(47), FONTAP, Brushes.Black, X6 + LINE3 + LINE5 / 2, Y5, stringFormat01)
                        .DrawString("＝ ", FONTAP, Brushes.Black, X6 + LINE15, Y5 + 10)
                        .DrawString(DAT5, FONTAP, Brushes.Black, X6 + LINE3 + LINE5 / 2, Y5 + 20, stringFormat01)
                        .DrawString("＝ " & PR(129), FONTAP, Brushes.Black, X6 + LINE15, Y5 + 52)
                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE5 - 0, Y5 + 18)
                        ' The step of 84 is the +52 value row plus the usual 32 px gap.
                        Y5 = Y5 + 84
                        ' Seven legend rows end at +120, so Y5 then steps by 152.
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                        .DrawString("ρ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：堤体の断面形状に対する係数", FONTAP, Brushes.Black, 258, Y5 + 20)
                        .DrawString("ko", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 40)
                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：基礎地盤から水面までの高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                        .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：基礎地盤透水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                        .DrawString("L2", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：堤体底敷幅（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                        .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)
                        Y5 = Y5 + 152
                        PLANX = 91
                        PLANY = (((Y5 + 2) / 3.82 + 20) * 2)
                        Call VIEW3(e.Graphics)

                    Case 3
                        ' Case 3 adds a foundation term to the embankment term. The guidebook form
                        ' is {4k·H²/(9L1) + ko·H·d/L1} × BL. The Casagrande forms replace the
                        ' first fraction with k·yo or k·sinα·tanα·ａ.
                        Call .DrawString("     堤体・基礎地盤共に透水層の場合", FONTAP, Brushes.Black, 116, Y5)
                        Y5 = Y5 + 32
                        If (C(45) = 0) Then
                            ' DAT2, DAT3 and DAT4 are growing prefixes of the symbolic brace.
                            ' LINE2 ends the first fraction, LINE3 ends just before the second
                            ' numerator and LINE4 ends the second, and these three widths place
                            ' both numerators, both denominators and both bars.
                            DAT1 = "Ｑo＝ "
                            DAT2 = " { 4ｋ・Ｈ2"
                            DAT3 = " { 4ｋ・Ｈ2 +  "
                            DAT4 = " { 4ｋ・Ｈ2 + ko・Ｈ・ｄ "
                            DAT5 = "4 × " & DAT101 & " × " & PR(44)
                            DAT6 = "9 × " & PR(136)
                            DAT7 = DAT102 & " × " & PR(44) & " × " & PR(47)
                            ' DAT8 and DAT9 are the two substituted terms as flat text. LINE8 and
                            ' LINE9 place the second substituted fraction, the closing "}×
                            ' PR(119)" and both substituted bars.
                            DAT8 = "{ 4 × " & DAT101 & " × " & PR(44) & "2 "
                            DAT9 = " + " & DAT102 & " × " & PR(44) & " × " & PR(47) & " }"
                            DAT12 = "Ｑo ＝ 4ｋ・Ｈ2"
                            DAT13 = "Ｑo ＝ { 4 × " & DAT101 & " × " & PR(44)
                            LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                            LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                            LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                            LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                            LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                            LINE6 = CInt(.MeasureString(DAT6, FONTAP).Width)
                            LINE7 = CInt(.MeasureString(DAT7, FONTAP).Width)
                            LINE8 = CInt(.MeasureString(DAT8, FONTAP).Width)
                            LINE9 = CInt(.MeasureString(DAT9, FONTAP).Width)
                            LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                            LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                            LINE14 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                            ' The numerators are centred on offsets from LINE1 and LINE3, each
                            ' using half of LINE2. The small constants (+4, +6, +8) nudge them
                            ' over their bars.
                            .DrawString(" 4ｋ・Ｈ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2 + 4, Y5, stringFormat01)
                            .DrawString(" ko・Ｈ・ｄ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 8, Y5, stringFormat01)
                            .DrawString("Ｑo ＝ { ", FONTAP, Brushes.Black, X5, Y5 + 10)
                            .DrawString(" + ", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 + 4, Y5 + 10)
                            .DrawString(" } × BL", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + 12, Y5 + 10)
                            .DrawString(" 9L1", FONTAP, Brushes.Black, X5 + LINE1 + LINE2 / 2 + 6, Y5 + 20, stringFormat01)
                            .DrawString(" L1", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 8, Y5 + 20, stringFormat01)
                            ' The symbolic exponent is placed at LINE1 + LINE2 − 2, the end of the
                            ' first numerator, 2 px above the row.
                            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE1 + LINE2 - 2, Y5 - 2)
                            .DrawLine(Pens.Black, X5 + LINE1 + 12, Y5 + 18, X5 + LINE1 + LINE2 + 8, Y5 + 18)
                            ' The first bar runs LINE1 + 12 to LINE1 + LINE2 + 8 and the second
                            ' LINE1 + LINE3 + 8 to LINE1 + LINE4 + 12, so the two bars do not
                            ' touch the "+" between them.
                            .DrawLine(Pens.Black, X5 + LINE1 + LINE3 + 8, Y5 + 18, X5 + LINE1 + LINE4 + 12, Y5 + 18)
                            Y5 = Y5 + 52
                            ' Substituted row: DAT5 over DAT6 for the first term, DAT7 over
                            ' PR(136) for the second. PR(136) serves as L1 in both denominators.
                            .DrawString(DAT5, FONTAP, Brushes.Black, X5 + LINE14 + LINE8 / 2 + 16, Y5, stringFormat01)
                            .DrawString(DAT7, FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 / 2 + 18, Y5, stringFormat01)
                            .DrawString("＝ { ", FONTAP, Brushes.Black, X5 + LINE14 + 0, Y5 + 10)
                            .DrawString("   +   ", FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + 0, Y5 + 10)
                            .DrawString(" }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 + 8, Y5 + 10)
                            .DrawString(DAT6, FONTAP, Brushes.Black, X5 + LINE14 + LINE8 / 2 + 12, Y5 + 20, stringFormat01)
                            .DrawString(PR(136), FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 / 2 + 14, Y5 + 20, stringFormat01)
                            ' The substituted exponent goes at LINE13, the end of "Ｑo ＝ { 4 × k ×
                            ' PR(44)", matching the H it squares.
                            .DrawString("2", FONTMP, Brushes.Black, X5 + LINE13 + 0, Y5 - 2)
                            ' The two term values PR(145) and PR(146) are printed inside braces
                            ' ahead of the PR(119) factor, and DAT103 follows 32 px lower.
                            .DrawString("＝ {" & PR(145) & " ＋" & PR(146) & " }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14, Y5 + 52)
                            .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE14, Y5 + 84)
                            .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 82)
                            .DrawLine(Pens.Black, X5 + LINE14 + 28, Y5 + 18, X5 + LINE14 + LINE8 + 12, Y5 + 18)
                            .DrawLine(Pens.Black, X5 + LINE14 + LINE8 + 26, Y5 + 18, X5 + LINE14 + LINE8 + LINE9 + 4, Y5 + 18)
                            ' The step of 116 again clears the +52 and +84 rows plus a 32 px gap.
                            Y5 = Y5 + 116
                            DAT1 = Format(DEG, "##0.000000")
                            PTEXT(4) = "　α ＝ " & DAT1 & " 度 "
                            .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                            Y5 = Y5 + 32
                            ' Eight legend rows end at +140, so the step afterwards is 172.
                            .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                            .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                            .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                            .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                            .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                            .DrawString("ko", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                            .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 40)
                            .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                            .DrawString("：基礎地盤から水面までの高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                            .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                            .DrawString("：基礎地盤透水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                            .DrawString("L1", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                            .DrawString("：湿潤線の水平距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                            .DrawString("α", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                            .DrawString("：堤体前面傾斜角（度）", FONTAP, Brushes.Black, 258, Y5 + 120)
                            .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                            .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 140)
                            Y5 = Y5 + 172
                        Else
                            ' Above 30° the first term k·yo has no denominator. Only the second
                            ' term gets a numerator, denominator and bar, centred with the same
                            ' LINE1 + LINE3 + LINE2/2 + 8 as in the guidebook branch.
                            If (C(24) > (30 * Math.PI / 180)) Then
                                DAT1 = "Ｑo＝ "
                                DAT2 = " { ｋ・yo"
                                DAT3 = " { ｋ・yo +  "
                                DAT4 = " { ｋ・yo + ko・Ｈ・ｄ "
                                DAT5 = "＝ { " & DAT101 & " × " & PR(138) & " + "
                                DAT6 = "9 × " & PR(136)
                                DAT7 = DAT102 & " × " & PR(44) & " × " & PR(47)
                                DAT8 = "{ " & DAT101 & " × " & PR(138) & " + "
                                DAT9 = " + " & DAT102 & " × " & PR(44) & " × " & PR(47) & " }"
                                DAT12 = "Ｑo ＝ ｋ・yo"
                                DAT13 = "Ｑo ＝ { " & DAT101 & " × " & PR(138)
                                LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                                LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                                LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                                LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                                LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                                LINE6 = CInt(.MeasureString(DAT6, FONTAP).Width)
                                LINE7 = CInt(.MeasureString(DAT7, FONTAP).Width)
                                LINE8 = CInt(.MeasureString(DAT8, FONTAP).Width)
                                LINE9 = CInt(.MeasureString(DAT9, FONTAP).Width)
                                LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                                LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                                LINE14 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                                .DrawString(" ko・Ｈ・ｄ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 8, Y5, stringFormat01)
                                .DrawString("Ｑo ＝ {  ｋ・yo + ", FONTAP, Brushes.Black, X5, Y5 + 10)
                                .DrawString(" } × BL", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + 12, Y5 + 10)
                                .DrawString(" L1", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 8, Y5 + 20, stringFormat01)
                                .DrawLine(Pens.Black, X5 + LINE1 + LINE3 + 8, Y5 + 18, X5 + LINE1 + LINE4 + 12, Y5 + 18)
                                Y5 = Y5 + 52
                                .DrawString(DAT7, FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 / 2 + 18, Y5, stringFormat01)
                                ' DAT5 carries "＝ { k × PR(138) + " on the middle row. The second
                                ' fraction, DAT7 over PR(136), and its bar are placed by LINE8 and
                                ' LINE9.
                                .DrawString(DAT5, FONTAP, Brushes.Black, X5 + LINE14 + 0, Y5 + 10)
                                .DrawString(" }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 + 8, Y5 + 10)
                                .DrawString(PR(136), FONTAP, Brushes.Black, X5 + LINE14 + LINE8 + LINE9 / 2 + 14, Y5 + 20, stringFormat01)
                                .DrawString("＝ {" & PR(145) & " ＋" & PR(146) & " }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14, Y5 + 52)
                                .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE14, Y5 + 84)
                                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 82)
                                .DrawLine(Pens.Black, X5 + LINE14 + LINE8 + 26, Y5 + 18, X5 + LINE14 + LINE8 + LINE9 + 4, Y5 + 18)
                                Y5 = Y5 + 116
                                DAT1 = Format(DEG, "##0.000000")
                                PTEXT(4) = "　α ＝ " & DAT1 & " 度 "
                                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                                Y5 = Y5 + 32
                                ' Nine legend rows end at +160, so the step afterwards is 192.
                                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                                .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                                .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                                .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                                .DrawString("ko", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                                .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 40)
                                .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                                .DrawString("：基礎地盤から水面までの高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                                .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                                .DrawString("：基礎地盤透水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                                .DrawString("L1", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                                .DrawString("：湿潤線の水平距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                                .DrawString("yo", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                                .DrawString("：基本放物線x=0のy座標値（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)
                                .DrawString("α", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                                .DrawString("：堤体前面傾斜角（度）", FONTAP, Brushes.Black, 258, Y5 + 140)
                                .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 160, stringFormat02)
                                .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 160)
                                Y5 = Y5 + 192
                            Else
                                ' At 30° or less DAT2 is the ko·H·d numerator. DAT3 and DAT4 are
                                ' prefixes ending before and after it, and they fix the second
                                ' fraction's centre and bar ends.
                                DAT1 = "Ｑo＝ "
                                DAT2 = "  ko・Ｈ・ｄ "
                                DAT3 = " { ｋ・sinα・tanα・ａ +  "
                                DAT4 = " { ｋ・sinα・tanα・ａ + ko・Ｈ・ｄ "
                                DAT5 = "＝ { " & DAT101 & " × " & DATSIN & " × " & DATTAN & " × " & PR(135)
                                DAT6 = "9 × " & PR(136)
                                DAT7 = DAT102 & " × " & PR(44) & " × " & PR(47)
                                DAT8 = "{ " & DAT101 & " × " & DATSIN & " × " & DATTAN & " × " & 135 & " + "
                                DAT9 = " + " & DAT102 & " × " & PR(44) & " × " & PR(47) & " }"
                                DAT12 = "Ｑo ＝ ｋ・yo"
                                DAT13 = "Ｑo ＝ { " & DAT101 & " × " & PR(138)
                                LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                                LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                                LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                                LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                                LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                                LINE6 = CInt(.MeasureString(DAT6, FONTAP).Width)
                                LINE7 = CInt(.MeasureString(DAT7, FONTAP).Width)
                                LINE8 = CInt(.MeasureString(DAT8, FONTAP).Width)
                                LINE9 = CInt(.MeasureString(DAT9, FONTAP).Width)
                                LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                                LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                                LINE14 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                                .DrawString(" ko・Ｈ・ｄ ", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 0, Y5, stringFormat01)
                                .DrawString("Ｑo ＝ {  ｋ・sinα・tanα・ａ + ", FONTAP, Brushes.Black, X5, Y5 + 10)
                                .DrawString(" } × BL", FONTAP, Brushes.Black, X5 + LINE1 + LINE4 + 12, Y5 + 10)
                                .DrawString(" L1", FONTAP, Brushes.Black, X5 + LINE1 + LINE3 + LINE2 / 2 + 0, Y5 + 20, stringFormat01)
                                .DrawLine(Pens.Black, X5 + LINE1 + LINE3 + 8, Y5 + 18, X5 + LINE1 + LINE4 + 12, Y5 + 18)
                                Y5 = Y5 + 52
                                ' The substituted expression is split over rows. The first term
                                ' DAT5 is written alone and Y5 moves 32 before the second
                                ' fraction. With the later steps identical, this branch ends 32 px
                                ' lower than the branch above 30°.
                                .DrawString(DAT5, FONTAP, Brushes.Black, X5 + LINE14 + 0, Y5)
                                Y5 = Y5 + 32
                                ' The second fraction is centred at LINE14 + LINE9/2 + 26, and its
                                ' bar runs from LINE14 + 34 to LINE14 + LINE9 + 16. Change
                                ' these offsets together.
                                .DrawString(DAT7, FONTAP, Brushes.Black, X5 + LINE14 + LINE9 / 2 + 26, Y5, stringFormat01)
                                ' The " + " opens the second row and the fraction follows it, so
                                ' the fraction's centre and bar carry extra fixed offsets of 26
                                ' and 34 past LINE14.
                                .DrawString(" + ", FONTAP, Brushes.Black, X5 + LINE14 + 12, Y5 + 10)
                                .DrawString(" }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14 + LINE9 + 20, Y5 + 10)
                                .DrawString(PR(136), FONTAP, Brushes.Black, X5 + LINE14 + LINE9 / 2 + 26, Y5 + 20, stringFormat01)
                                .DrawString("＝ {" & PR(145) & " ＋" & PR(146) & " }× " & PR(119), FONTAP, Brushes.Black, X5 + LINE14, Y5 + 52)
                                .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE14, Y5 + 84)

                                .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 82)
                                .DrawLine(Pens.Black, X5 + LINE14 + 34, Y5 + 18, X5 + LINE14 + LINE9 + 16, Y5 + 18)
                                Y5 = Y5 + 116
                                DAT1 = Format(DEG, "##0.000000")
                                PTEXT(4) = "　α ＝ " & DAT1 & " 度 "
                                .DrawString(PTEXT(4), FONTAP, Brushes.Black, X5, Y5)
                                Y5 = Y5 + 32
                                .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                                .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                                .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                                .DrawString("ｋ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                                .DrawString("：堤体の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 20)
                                .DrawString("ko", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                                .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 40)
                                .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                                .DrawString("：基礎地盤から水面までの高さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                                .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                                .DrawString("：基礎地盤透水層の厚さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                                .DrawString("L1", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                                .DrawString("：湿潤線の水平距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                                .DrawString("ａ", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                                .DrawString("：浸出点（浸潤面と前面側堤体法面の交点）までの法面の距離（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)
                                .DrawString("α", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                                .DrawString("：堤体前面傾斜角（度）", FONTAP, Brushes.Black, 258, Y5 + 140)
                                .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 160, stringFormat02)
                                .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 160)
                                Y5 = Y5 + 192
                            End If

                        End If
                        ' All three Case 3 paths end here. Above 30° the cursor goes 164, 196,
                        ' 248, 364, 396 and 588, so PLANY = (590 / 3.82 + 20) × 2 ≈ 348.9.
                        PLANX = 91
                        PLANY = (((Y5 + 2) / 3.82 + 20) * 2)
                        Call VIEW3(e.Graphics)
                End Select
            ElseIf OBI = 3 Then
                ' Sheet-pile bodies. Both cases draw Q = ρ·kf·H·BL, then ρ with square roots built
                ' from line segments, and end with VIEW2 rather than VIEW3. A C(0) other than 1 or
                ' 2 draws only the heading.
                Select Case C(0)
                    Case 1
                        Call .DrawString("     １重矢板締切りの場合", FONTAP, Brushes.Black, 116, Y5)
                        Y5 = Y5 + 32
                        ' DAT6, DAT7 and DAT8 are pieces of the symbolic denominator √(h1·d) +
                        ' √(h2·d). DAT14 and DAT15 are the same pieces with PR(42), PR(43) and
                        ' PR(41) substituted, and DAT12 is the whole substituted denominator.
                        ' Their widths place each radical.
                        DAT1 = "Ｑo＝ "
                        DAT2 = " ρ・kf・Ｈ"
                        DAT3 = "ρ ＝ "
                        DAT4 = "   h1・ｄ +    h2・ｄ "
                        DAT5 = "ρ ＝ "
                        DAT6 = "   h1・ｄ "
                        DAT7 = "   h1・ｄ +  "
                        DAT8 = "   h2・ｄ "
                        DAT9 = "  "
                        DAT10 = "   " & PR(42) & " ×" & PR(41)
                        DAT11 = "   " & PR(42) & " ×" & PR(41) & " +   "
                        DAT12 = "   " & PR(42) & " ×" & PR(41) & " +   " & PR(43) & " ×" & PR(41)
                        DAT13 = " 　"
                        DAT14 = "   " & PR(42) & " ×" & PR(41)
                        DAT15 = "   " & PR(42) & " ×" & PR(41) & " +  "
                        DAT16 = "Ｑo ＝  ρ・kf・Ｈ"
                        ' DAT17 substitutes PR(129) for ρ, DAT102 for kf, PR(40) for H and PR(119)
                        ' for BL.
                        DAT17 = "＝ " & PR(129) & " × " & DAT102 & " × " & PR(40) & " × " & PR(119)
                        LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                        LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                        LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                        LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                        LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                        LINE6 = CInt(.MeasureString(DAT6, FONTAP).Width)
                        LINE7 = CInt(.MeasureString(DAT7, FONTAP).Width)
                        LINE8 = CInt(.MeasureString(DAT8, FONTAP).Width)
                        LINE9 = CInt(.MeasureString(DAT9, FONTAP).Width)
                        LINE10 = CInt(.MeasureString(DAT10, FONTAP).Width)
                        LINE11 = CInt(.MeasureString(DAT11, FONTAP).Width)
                        LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                        LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                        LINE14 = CInt(.MeasureString(DAT14, FONTAP).Width)
                        LINE15 = CInt(.MeasureString(DAT15, FONTAP).Width)
                        LINE16 = CInt(.MeasureString(DAT16, FONTAP).Width)
                        LINE17 = CInt(.MeasureString(DAT17, FONTAP).Width)
                        LINE18 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                        LINE19 = CInt(.MeasureString("ρ ", FONTAP).Width)
                        ' The Q rows sit at +0, +32, +64 and +96, and the step afterwards is 128,
                        ' two more than the 126 used after the embankment results.
                        .DrawString("Ｑo ＝ ρ・kf・Ｈ・BL ", FONTAP, Brushes.Black, X5, Y5)
                        .DrawString(DAT17, FONTAP, Brushes.Black, X5 + LINE18 + 0, Y5 + 32)
                        .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE18, Y5 + 64)
                        .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE18, Y5 + 96)
                        .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 94)
                        Y5 = Y5 + 128
                        X6 = 208
                        ' The numerator d is centred over DAT4. The two radicands are centred over
                        ' DAT6 and DAT8; the second is shifted by LINE7, the width of the first
                        ' radicand plus its "+".
                        .DrawString(" d ", FONTAP, Brushes.Black, X6 + LINE3 + LINE4 / 2 + 0, Y5, stringFormat01)
                        .DrawString("ρ ＝ ", FONTAP, Brushes.Black, X6, Y5 + 10)
                        .DrawString(" h1・ｄ ", FONTAP, Brushes.Black, X6 + LINE3 + LINE6 / 2 + 0, Y5 + 20, stringFormat01)
                        .DrawString(" + ", FONTAP, Brushes.Black, X6 + LINE3 + LINE4 / 2 + 0, Y5 + 20, stringFormat01)
                        .DrawString(" h2・ｄ ", FONTAP, Brushes.Black, X6 + LINE3 + LINE7 + LINE8 / 2 + 0, Y5 + 20, stringFormat01)
                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE7 + LINE8 + 6, Y5 + 18)
                        ' Each √ is three segments: a short tick from (x, +31) to (x + 4, +34), a
                        ' rising stroke to (x + 8, +20), then the overbar along +20 to the end of
                        ' the radicand. x starts at X6 + LINE5, and LINE5 measures the same "ρ ＝ "
                        ' as LINE3, so it equals the fraction's left edge.
                        .DrawLine(Pens.Black, X6 + LINE5, Y5 + 31, X6 + LINE5 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE5 + 4, Y5 + 34, X6 + LINE5 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + 8, Y5 + 20, X6 + LINE5 + LINE6 + 0, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE7, Y5 + 31, X6 + LINE5 + LINE7 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE7 + 4, Y5 + 34, X6 + LINE5 + LINE7 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE7 + 8, Y5 + 20, X6 + LINE5 + LINE7 + LINE8 + 0, Y5 + 20)
                        Y5 = Y5 + 52
                        ' Substituted ρ: PR(41) over DAT12, with PR(129) at +52. The radicals
                        ' start at LINE5 and LINE5 + LINE15 and take their lengths from LINE14.
                        .DrawString(PR(41), FONTAP, Brushes.Black, X6 + LINE3 + LINE12 / 2, Y5, stringFormat01)
                        .DrawString("＝ ", FONTAP, Brushes.Black, X6 + LINE19, Y5 + 10)
                        .DrawString(DAT12, FONTAP, Brushes.Black, X6 + LINE3 + LINE12 / 2, Y5 + 20, stringFormat01)
                        .DrawString("＝ " & PR(129), FONTAP, Brushes.Black, X6 + LINE19, Y5 + 52)
                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE12 + 6, Y5 + 18)
                        .DrawLine(Pens.Black, X6 + LINE5, Y5 + 31, X6 + LINE5 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE5 + 4, Y5 + 34, X6 + LINE5 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + 8, Y5 + 20, X6 + LINE5 + LINE14 + 2, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE15, Y5 + 31, X6 + LINE5 + LINE15 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE15 + 4, Y5 + 34, X6 + LINE5 + LINE15 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE5 + LINE15 + 8, Y5 + 20, X6 + LINE5 + LINE15 + LINE14 + 0, Y5 + 20)
                        ' The step of 84 is the +52 value row plus 32.
                        Y5 = Y5 + 84
                        ' Eight legend rows end at +140, so Y5 then steps by 172.
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                        .DrawString("ρ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：係数", FONTAP, Brushes.Black, 258, Y5 + 20)
                        .DrawString("kf", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 40)
                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：２重矢板による締切りの内側と外側の水位差（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 60)
                        .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：締切り先端から不透水層までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                        .DrawString("h1", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：河床から締切り先端までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                        .DrawString("h2", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：締切り内側の水位から締切り先端までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)
                        .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                        .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 140)
                        Y5 = Y5 + 172
                        ' The cursor here goes 164, 196, 324, 376, 460 and 632, so PLANY = (634 /
                        ' 3.82 + 20) × 2 ≈ 371.9 before VIEW2 is called.
                        PLANX = 91
                        PLANY = (((Y5 + 2) / 3.82 + 20) * 2)
                        Call VIEW2(e.Graphics)
                    Case 2
                        ' Double sheet pile: ρ = d / (S + √(h1·d) + √(h2·d)), with PR(39)
                        ' substituted for S ahead of the same radicands as in Case 1.
                        Call .DrawString("     ２重矢板締切りの場合", FONTAP, Brushes.Black, 116, Y5)
                        Y5 = Y5 + 32
                        DAT1 = "Ｑo＝ "
                        DAT2 = " ρ・kf・Ｈ"
                        DAT3 = "ρ ＝ "
                        DAT4 = "  Ｓ +  h1・ｄ  +   h2・ｄ"
                        DAT5 = " Ｓ + "
                        DAT6 = "  h1・ｄ + "
                        DAT7 = "  h1・ｄ "
                        DAT8 = "  h2・ｄ "
                        ' DAT9 to DAT15 build the substituted denominator as prefixes. DAT13 ends
                        ' after "PR(39) + ", DAT14 after the first radicand and DAT15 after the
                        ' second plus sign, while DAT12 is the whole. Their widths give where each
                        ' substituted radical starts and ends.
                        DAT9 = PR(39) & " + "
                        DAT10 = PR(39) & " +   " & PR(42) & " ×" & PR(41)
                        DAT11 = PR(39) & " +   " & PR(42) & " ×" & PR(41) & "  +   "
                        DAT12 = PR(39) & " +   " & PR(42) & " ×" & PR(41) & "  +   " & PR(43) & " ×" & PR(41)
                        DAT13 = PR(39) & " + "
                        DAT14 = PR(39) & " +   " & PR(42) & " ×" & PR(41)
                        DAT15 = PR(39) & " +   " & PR(42) & " ×" & PR(41) & " +  "

                        DAT16 = "Ｑo ＝  ρ・kf・Ｈ"
                        DAT17 = "＝ " & PR(129) & " × " & DAT102 & " × " & PR(40) & " × " & PR(119)
                        LINE1 = CInt(.MeasureString(DAT1, FONTAP).Width)
                        LINE2 = CInt(.MeasureString(DAT2, FONTAP).Width)
                        LINE3 = CInt(.MeasureString(DAT3, FONTAP).Width)
                        LINE4 = CInt(.MeasureString(DAT4, FONTAP).Width)
                        LINE5 = CInt(.MeasureString(DAT5, FONTAP).Width)
                        LINE6 = CInt(.MeasureString(DAT6, FONTAP).Width)
                        LINE7 = CInt(.MeasureString(DAT7, FONTAP).Width)
                        LINE8 = CInt(.MeasureString(DAT8, FONTAP).Width)
                        LINE9 = CInt(.MeasureString(DAT9, FONTAP).Width)
                        LINE10 = CInt(.MeasureString(DAT10, FONTAP).Width)
                        LINE11 = CInt(.MeasureString(DAT11, FONTAP).Width)
                        LINE12 = CInt(.MeasureString(DAT12, FONTAP).Width)
                        LINE13 = CInt(.MeasureString(DAT13, FONTAP).Width)
                        LINE14 = CInt(.MeasureString(DAT14, FONTAP).Width)
                        ' LINE15 adds 4 px before rounding, which moves the second substituted
                        ' radical 4 px to the right.
                        LINE15 = CInt(.MeasureString(DAT15, FONTAP).Width + 4)
                        LINE16 = CInt(.MeasureString(DAT16, FONTAP).Width)
                        LINE17 = CInt(.MeasureString(DAT17, FONTAP).Width)
                        LINE18 = CInt(.MeasureString("Ｑo ", FONTAP).Width)
                        LINE19 = CInt(.MeasureString("ρ ", FONTAP).Width)
                        .DrawString("Ｑo ＝ ρ・kf・Ｈ・BL ", FONTAP, Brushes.Black, X5, Y5)
                        .DrawString(DAT17, FONTAP, Brushes.Black, X5 + LINE18 + 0, Y5 + 32)
                        .DrawString("＝ " & DAT105 & " × " & PR(119), FONTAP, Brushes.Black, X5 + LINE18, Y5 + 64)
                        .DrawString(DAT103, FONTAP, Brushes.Black, X5 + LINE18, Y5 + 96)
                        .DrawString("3", FONTMP, Brushes.Black, X5 + LINE101 - 3, Y5 + 94)
                        Y5 = Y5 + 128
                        X6 = 208
                        ' The numerator d is centred over DAT4, the full symbolic denominator, and
                        ' the bar below spans LINE3 to LINE3 + LINE4.
                        .DrawString(" d ", FONTAP, Brushes.Black, X6 + LINE3 + LINE4 / 2 + 0, Y5, stringFormat01)
                        .DrawString("ρ ＝ ", FONTAP, Brushes.Black, X6, Y5 + 10)
                        .DrawString(" Ｓ +   h1・ｄ +   h2・ｄ", FONTAP, Brushes.Black, X6 + LINE3 + 0, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE4 + 0, Y5 + 18)
                        ' The denominator is drawn as one left-aligned string at LINE3, so these
                        ' radical positions rely on the widths of its parts. The first radical
                        ' comes after " Ｓ + " (LINE5) with bar LINE7. The second comes after LINE5
                        ' + LINE6 with bar LINE8. Editing the denominator's literal moves the ticks
                        ' out of place.
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5, Y5 + 31, X6 + LINE3 + LINE5 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5 + 4, Y5 + 34, X6 + LINE3 + LINE5 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5 + 8, Y5 + 20, X6 + LINE3 + LINE5 + LINE7 + 0, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5 + LINE6, Y5 + 31, X6 + LINE3 + LINE5 + LINE6 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5 + LINE6 + 4, Y5 + 34, X6 + LINE3 + LINE5 + LINE6 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE5 + LINE6 + 8, Y5 + 20, X6 + LINE3 + LINE5 + LINE6 + LINE8 + 0, Y5 + 20)
                        Y5 = Y5 + 52
                        ' Substituted ρ: PR(41) over DAT12, both centred on DAT12's middle, with
                        ' PR(129) at +52 and a bar running 6 px past DAT12.
                        .DrawString(PR(41), FONTAP, Brushes.Black, X6 + LINE3 + LINE12 / 2, Y5, stringFormat01)
                        .DrawString("＝ ", FONTAP, Brushes.Black, X6 + LINE19, Y5 + 10)
                        .DrawString(DAT12, FONTAP, Brushes.Black, X6 + LINE3 + LINE12 / 2, Y5 + 20, stringFormat01)
                        .DrawString("＝ " & PR(129), FONTAP, Brushes.Black, X6 + LINE19, Y5 + 52)

                        .DrawLine(Pens.Black, X6 + LINE3 - 0, Y5 + 18, X6 + LINE3 + LINE12 + 6, Y5 + 18)
                        ' The first substituted radical starts at LINE3 + LINE13, after "PR(39) +
                        ' ", with its bar to LINE14 + 2. The second starts at LINE3 + LINE15 and
                        ' its bar runs to LINE12, the end of the denominator.
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE13, Y5 + 31, X6 + LINE3 + LINE13 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE13 + 4, Y5 + 34, X6 + LINE3 + LINE13 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE13 + 8, Y5 + 20, X6 + LINE3 + LINE14 + 2, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE15, Y5 + 31, X6 + LINE3 + LINE15 + 4, Y5 + 34)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE15 + 4, Y5 + 34, X6 + LINE3 + LINE15 + 8, Y5 + 20)
                        .DrawLine(Pens.Black, X6 + LINE3 + LINE15 + 8, Y5 + 20, X6 + LINE3 + LINE12 + 0, Y5 + 20)
                        ' The step of 84 is the +52 value row plus 32.
                        Y5 = Y5 + 84
                        ' Nine legend rows end at +160, so Y5 then steps by 192.
                        .DrawString("ここに、", FONTAP, Brushes.Black, 184, Y5)
                        .DrawString("Ｑｏ", FONTAP, Brushes.Black, 255, Y5, stringFormat02)
                        .DrawString("：締切り延長部の必要排水量（m3/min）", FONTAP, Brushes.Black, 258, Y5)
                        .DrawString("Ｓ", FONTAP, Brushes.Black, 255, Y5 + 20, stringFormat02)
                        .DrawString("：２重矢板締切り幅（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 20)
                        .DrawString("ρ", FONTAP, Brushes.Black, 255, Y5 + 40, stringFormat02)
                        .DrawString("：係数", FONTAP, Brushes.Black, 258, Y5 + 40)
                        .DrawString("kf", FONTAP, Brushes.Black, 255, Y5 + 60, stringFormat02)
                        .DrawString("：基礎地盤の透水係数（ｍ/min）", FONTAP, Brushes.Black, 258, Y5 + 60)
                        .DrawString("Ｈ", FONTAP, Brushes.Black, 255, Y5 + 80, stringFormat02)
                        .DrawString("：２重矢板による締切りの内側と外側の水位差（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 80)
                        .DrawString("ｄ", FONTAP, Brushes.Black, 255, Y5 + 100, stringFormat02)
                        .DrawString("：締切り先端から不透水層までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 100)
                        .DrawString("h1", FONTAP, Brushes.Black, 255, Y5 + 120, stringFormat02)
                        .DrawString("：河床から締切り先端までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 120)
                        .DrawString("h2", FONTAP, Brushes.Black, 255, Y5 + 140, stringFormat02)
                        .DrawString("：締切り内側の水位から締切り先端までの深さ（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 140)
                        .DrawString("BL", FONTAP, Brushes.Black, 255, Y5 + 160, stringFormat02)
                        .DrawString("：堤体延長（ｍ）", FONTAP, Brushes.Black, 258, Y5 + 160)
                        Y5 = Y5 + 192
                        ' The cursor here goes 164, 196, 324, 376, 460 and 652, so PLANY = (654 /
                        ' 3.82 + 20) × 2 ≈ 382.4 before VIEW2 is called.
                        PLANX = 91
                        PLANY = (((Y5 + 2) / 3.82 + 20) * 2)
                        Call VIEW2(e.Graphics)
                End Select
            End If
        End With
    End Sub
#End Region
End Class
