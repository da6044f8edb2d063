' Prints the design-conditions page from PrintDocument1: the PrintPage handler resets page state,
' reads fonts and margin-derived frame values, and calls the page-frame helpers first. It then
' writes the title, the section heading and one sentence for the design case chosen by TEKIYOU.
' OBI selects one of four table layouts, each a five-column grid of label, symbol, unit and value
' taken from the string array PR, with the running row position J1 setting the grid's size. After
' the grid a drawing routine is called: VIEW and then HIATU or FUATU for OBI 0 and 1, VIEW0 for
' OBI 2, VIEW2 for OBI 3. Layout values such as LINEX, J1, PLANX and PLANY are class-level state
' rather than locals, so they stay visible to those routines once set here.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles one PrintPage event and draws the whole page on e.Graphics. Because e.HasMorePages
    ''' is left at its default of False, the print job ends after this page. Body positions are
    ''' fixed numbers in the Graphics page units, so the table does not scale with paper size; only
    ''' the frame values below follow the margins.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, _
                                         ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
                                         Handles PrintDocument1.PrintPage
        ' PNO is forced to 1 on every call, so no page count carries over from an earlier print
        ' event.
        PNO = 1

        ' The three formats fix horizontal alignment. 01 centres text on the x given, 02
        ' right-aligns it so the text ends at that x (used with LINEX(5) - 8 for values), and 03
        ' left-aligns.
        stringFormat01.Alignment = StringAlignment.Center
        stringFormat02.Alignment = StringAlignment.Far
        stringFormat03.Alignment = StringAlignment.Near

        ' The fonts are read from the dialogs each time a page prints, so a font chosen in a
        ' dialog takes effect on the next print without further code.
        FONTST = FontDialog1.Font
        FONTA = FontDialogA.Font
        FONTB = FontDialogB.Font
        FONTC = FontDialogC.Font

        ' Fixed fonts for the page body. In this method every string is drawn with FONTAP at size
        ' 11.
        FONTAP = New Font("MS UI Gothic", 11, FontStyle.Regular)
        FONTSP = New Font("MS UI Gothic", 14, FontStyle.Regular)
        FONTMP = New Font("MS UI Gothic", 9, FontStyle.Regular)

        ' The frame rectangle is the margin box grown by 20 on every side. For example, a left
        ' margin of 100 with a margin width of 650 gives XXTOP = 80 and XXWIDTH = 690, so the
        ' frame runs from x 80 to 770.
        XXTOP = e.MarginBounds.Left - 20
        YYTOP = e.MarginBounds.Top - 20
        XXWIDTH = e.MarginBounds.Width + 40
        YYHEIGHT = e.MarginBounds.Height + 40

        ' Paper size comes from this page's settings, in the same hundredths of an inch as
        ' MarginBounds, so the subtractions below mix consistent units.
        PAPERSIZEWIDTH = e.PageSettings.PaperSize.Width
        PAPERSIZEHEIGHT = e.PageSettings.PaperSize.Height

        ' XXBOTTOM and YYBOTTOM are the right and bottom margins measured from the paper edge. On
        ' paper 850 wide with left margin 100 and width 650, XXBOTTOM = 850 - 100 - 650 = 100.
        XXBOTTOM = e.PageSettings.PaperSize.Width - e.MarginBounds.Left - e.MarginBounds.Width
        YYBOTTOM = e.PageSettings.PaperSize.Height - e.MarginBounds.Top - e.MarginBounds.Height

        With e.Graphics

            ' The frame helpers run before any body text and get the same Graphics, so the table
            ' and drawings below are painted on top of whatever they draw.
            Call PrintArea(e.Graphics)
            Call PageDate(e.Graphics)
            Call PageNumber(e.Graphics)
            Call PageFooter(e.Graphics)

            ' Str puts a leading space before a non-negative number, so a BPNON of 3 prints as "
            ' 3" at the fixed spot (20, 1100).
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20.0F, 1100.0F)
            ' The title is drawn at a point, not in a layout rectangle, so a long TITLE is not
            ' wrapped and can run past the right margin.
            .DrawString(" **　工事名：" & TITLE & " **", FONTAP, Brushes.Black, 100.0F, 100.0F)

            ' D(0) = 1 selects the stratum and groundwater heading; any other value gets the
            ' cofferdam and stratum heading.
            .DrawString("§1.　設計条件", FONTAP, Brushes.Black, 116.0F, 172.0F)
            If D(0) = 1 Then
                .DrawString("  1.　地層・地下水状態", FONTAP, Brushes.Black, 116.0F, 204.0F)
            Else
                .DrawString("  1.　締切り・地層状態", FONTAP, Brushes.Black, 116.0F, 204.0F)
            End If

            ' J1 holds the y of the current row. Every layout branch below sets it again before a
            ' row depends on it.
            J1 = 236

            ' TEKIYOU picks the sentence naming the design case. Values 1 to 5 are axisymmetric
            ' drainage, 6 to 10 are two-dimensional cross-section drainage, 12 to 14 are
            ' earth-embankment cofferdams, and 15 and 16 are single and double sheet piles. Any
            ' other value, including 11, prints no sentence and leaves the rest of the page
            ' unchanged.
            Select Case TEKIYOU
                Case 1
                    .DrawString("      軸対称浸透排水被圧地下水完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 2
                    .DrawString("      軸対称浸透排水被圧地下水不完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 3
                    .DrawString("      軸対称浸透排水不圧地下水完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 4
                    .DrawString("      軸対称浸透排水不圧地下水不完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 5
                    .DrawString("      軸対称浸透排水不圧地下水不完全貫入状態（井底からのみ排水）について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)


                Case 6
                    .DrawString("      断面二次元浸透排水被圧地下水完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 7
                    .DrawString("      断面二次元浸透排水被圧地下水不完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 8
                    .DrawString("      断面二次元浸透排水不圧地下水完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 9
                    .DrawString("      断面二次元浸透排水不圧地下水不完全貫入状態について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 10
                    .DrawString("      断面二次元浸透排水不圧地下水不完全貫入（不透水層が深い場合）について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)

                Case 12
                    .DrawString("      土提による締切り（堤体の基礎地盤が不透水層の場合）について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 13
                    .DrawString("      土提による締切り（堤体が不透過性堤体の場合）について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 14
                    .DrawString("      土提による締切り（堤体・基礎地盤共に透水層の場合）について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)

                Case 15
                    .DrawString("      １重矢板による締切りの場合について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)
                Case 16
                    .DrawString("      ２重矢板による締切りの場合について設計する。", FONTAP, Brushes.Black, 116.0F, 236.0F)

            End Select

            ' OBI chooses the table layout independently of TEKIYOU. A value outside 0 to 3 draws
            ' no table, no drawing routine and no caption.
            If OBI = 0 Then

                ' Column edges in x are: item 132-420, symbol 420-468, unit 468-532 and value
                ' 532-660. Headers are centred on the midpoints; for example, (132 + 420) / 2 =
                ' 276 for the item header.
                LINEX(1) = 132
                LINEX(2) = 420
                LINEX(3) = 468
                LINEX(4) = 532
                LINEX(5) = 660

                J1 += 40

                .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, 276.0F, stringFormat01)
                .DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 276.0F, stringFormat01)
                .DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 276.0F, stringFormat01)
                .DrawString("数　 　 値", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, 276.0F, stringFormat01)


                ' Each row puts its label 8 to the right of LINEX(1), centres the symbol and unit
                ' in their columns, and right-aligns the value 8 to the left of LINEX(5). Rows are
                ' 32 apart from 308, and each text sits 8 below its grid line at 300, 332 and so
                ' on.
                .DrawString("地表面から初期水位までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, 308.0F)
                .DrawString("GL", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 308.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 308.0F, stringFormat01)
                ' PR supplies the printed value text. This layout reads indices 39 to 46 and 48,
                ' and the text is drawn exactly as PR holds it.
                .DrawString(PR(39), FONTAP, Brushes.Black, LINEX(5) - 8, 308.0F, stringFormat02)

                .DrawString("初期水位から帯水層下端までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, 340.0F)
                .DrawString("Ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 340.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 340.0F, stringFormat01)
                .DrawString(PR(40), FONTAP, Brushes.Black, LINEX(5) - 8, 340.0F, stringFormat02)

                .DrawString("帯水層の厚さ", FONTAP, Brushes.Black, LINEX(1) + 8, 372.0F)
                .DrawString("Ｂ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 372.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 372.0F, stringFormat01)
                .DrawString(PR(41), FONTAP, Brushes.Black, LINEX(5) - 8, 372.0F, stringFormat02)

                .DrawString("計画水位低下量", FONTAP, Brushes.Black, LINEX(1) + 8, 404.0F)
                .DrawString("Ｓ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 404.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 404.0F, stringFormat01)
                .DrawString(PR(42), FONTAP, Brushes.Black, LINEX(5) - 8, 404.0F, stringFormat02)

                .DrawString("井戸の半径", FONTAP, Brushes.Black, LINEX(1) + 8, 436.0F)
                .DrawString("ｒ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 436.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 436.0F, stringFormat01)
                .DrawString(PR(43), FONTAP, Brushes.Black, LINEX(5) - 8, 436.0F, stringFormat02)

                ' The five fixed rows end above 468. Each optional row after this pushes J1 down
                ' by 32, so the later rows and the grid follow whatever was included.
                J1 = 468

                ' KANNYU = 0 adds the well-depth row t. Only inside that case can C(0) = 1 add the
                ' penetration row W, so W never appears without t.
                If KANNYU = 0 Then

                    .DrawString("内水位以深の井戸の深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("ｔ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(44), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                    ' After t, J1 moves to 500 whether or not the W row follows.
                    J1 = 500
                    '被圧貫入長'
                    If C(0) = 1 Then

                        .DrawString("被圧帯水層への貫入長", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                        .DrawString("Ｗ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                        .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        .DrawString(PR(45), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                        J1 = 532

                    End If

                End If

                ' SANTEI picks one of two permeability label wordings. For any other value the
                ' label cell stays empty, but the symbol, unit and value are still drawn.
                If SANTEI = 0 Then
                    .DrawString("透水係数(帯水層全体の加重平均値)", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                ElseIf SANTEI = 1 Then
                    .DrawString("透水係数(水位低下計画範囲加重平均値)", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                End If

                .DrawString("ｋ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                ' TOUSUI 1 to 4 selects the unit text m/min, m/sec, cm/min or cm/sec. Any other
                ' value leaves the unit cell blank; the same mapping is repeated in every layout
                ' below.
                Select Case TOUSUI
                    Case 1
                        .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 2
                        .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 3
                        .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 4
                        .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                End Select
                .DrawString(PR(46), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                '断面二次元延長'
                If OBI = 1 Then

                    J1 += 32

                    .DrawString("断面二次元浸透排水延長", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(88), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                End If

                ' The safety-factor row f closes the table one row below the last row written. It
                ' has no unit text.
                J1 += 32

                .DrawString("排水安全率", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("ｆ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                .DrawString(PR(48), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                ' J2 is the table height from the top line at 268 to the bottom edge at J1 + 24.
                ' Every J1 used here is 308 plus a multiple of 32, so J2 is a multiple of 32 and
                ' the last line lands exactly on J1 + 24. For example, with both t and W, f is at
                ' 564, J2 = 320, and lines are drawn at 268, 300 … 588, eleven in all.
                J2 = J1 + 24 - 268

                For I = 0 To J2 Step 32
                    .DrawLine(Pens.Black, LINEX(1), 268 + I, LINEX(5), 268 + I)
                Next I

                ' Five vertical lines run from the top line to the same bottom edge, which closes
                ' the four columns.
                For I = 1 To 5
                    .DrawLine(Pens.Black, LINEX(I), 268, LINEX(I), J1 + 24)
                Next I

                ' VIEW is called first; then C(0) = 1 adds HIATU and any other value adds FUATU.
                ' This is the same test that decided whether the W row appears. Each routine
                ' receives only the Graphics.
                Call VIEW(e.Graphics)
                If C(0) = 1 Then
                    Call HIATU(e.Graphics)
                Else
                    Call FUATU(e.Graphics)
                End If

            ElseIf OBI = 1 Then

                ' Same columns and header as the OBI = 0 layout. The values come from PR(50) to
                ' PR(57) and PR(60) instead, plus PR(88) for the length row.
                LINEX(1) = 132
                LINEX(2) = 420
                LINEX(3) = 468
                LINEX(4) = 532
                LINEX(5) = 660

                .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, 276.0F, stringFormat01)
                .DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 276.0F, stringFormat01)
                .DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 276.0F, stringFormat01)
                .DrawString("数　 　 値", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, 276.0F, stringFormat01)

                .DrawString("地表面から初期水位までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, 308.0F)
                .DrawString("GL", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 308.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 308.0F, stringFormat01)
                .DrawString(PR(50), FONTAP, Brushes.Black, LINEX(5) - 8, 308.0F, stringFormat02)

                .DrawString("初期水位から帯水層下端までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, 340.0F)
                .DrawString("Ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 340.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 340.0F, stringFormat01)
                .DrawString(PR(51), FONTAP, Brushes.Black, LINEX(5) - 8, 340.0F, stringFormat02)

                .DrawString("帯水層の厚さ", FONTAP, Brushes.Black, LINEX(1) + 8, 372.0F)
                .DrawString("Ｂ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 372.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 372.0F, stringFormat01)
                .DrawString(PR(52), FONTAP, Brushes.Black, LINEX(5) - 8, 372.0F, stringFormat02)

                .DrawString("計画水位低下量", FONTAP, Brushes.Black, LINEX(1) + 8, 404.0F)
                .DrawString("Ｓ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 404.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 404.0F, stringFormat01)
                .DrawString(PR(53), FONTAP, Brushes.Black, LINEX(5) - 8, 404.0F, stringFormat02)

                .DrawString("井戸の半径", FONTAP, Brushes.Black, LINEX(1) + 8, 436.0F)
                .DrawString("ｒ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 436.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 436.0F, stringFormat01)
                .DrawString(PR(54), FONTAP, Brushes.Black, LINEX(5) - 8, 436.0F, stringFormat02)

                J1 = 468

                ' U(39) = 2 skips both the t and W rows whatever KANNYU is, which leaves the
                ' permeability row at 468. Otherwise KANNYU = 0 adds t, and U(39) = 1 adds W,
                ' taking the role C(0) has in the OBI = 0 layout.
                If U(39) = 2 Then

                ElseIf KANNYU = 0 Then

                    .DrawString("内水位以深の井戸の深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("ｔ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(55), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                    J1 = 500
                    '被圧貫入長'
                    If U(39) = 1 Then

                        .DrawString("被圧帯水層への貫入長", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                        .DrawString("Ｗ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                        .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        .DrawString(PR(56), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                        J1 = 532

                    End If

                End If

                If SANTEI = 0 Then
                    .DrawString("透水係数(帯水層全体の加重平均値)", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                ElseIf SANTEI = 1 Then
                    .DrawString("透水係数(水位低下計画範囲加重平均値)", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                End If

                .DrawString("ｋ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                Select Case TOUSUI
                    Case 1
                        .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 2
                        .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 3
                        .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 4
                        .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                End Select
                .DrawString(PR(57), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                '断面二次元延長'
                If OBI = 1 Then

                    ' Inside this branch OBI is 1, so the two-dimensional length row L from PR(88)
                    ' is always printed here.
                    J1 += 32

                    .DrawString("断面二次元浸透排水延長", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("Ｌ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(88), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                End If

                J1 += 32

                .DrawString("排水安全率", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("ｆ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                .DrawString(PR(60), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                ' With U(39) = 2 the rows are GL to r, then k at 468, L at 500 and f at 532. That
                ' gives J2 = 288 and lines from 268 to 556.
                J2 = J1 + 24 - 268

                For I = 0 To J2 Step 32
                    .DrawLine(Pens.Black, LINEX(1), 268 + I, LINEX(5), 268 + I)
                Next I

                For I = 1 To 5
                    .DrawLine(Pens.Black, LINEX(I), 268, LINEX(I), J1 + 24)
                Next I

                Call VIEW(e.Graphics)

                ' U(39) = 1 selects HIATU after VIEW, matching the test that added the W row. Any
                ' other U(39) value, including 2, selects FUATU.
                If U(39) = 1 Then
                    Call HIATU(e.Graphics)
                Else
                    Call FUATU(e.Graphics)
                End If

            ElseIf OBI = 2 Then

                ' The embankment layout keeps the same columns but describes the embankment's
                ' geometry. It reuses PR indices 39 to 44, 48 and 49 under different labels than
                ' the OBI = 0 layout.
                LINEX(1) = 132
                LINEX(2) = 420
                LINEX(3) = 468
                LINEX(4) = 532
                LINEX(5) = 660

                J1 += 40

                .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, 276.0F, stringFormat01)
                .DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 276.0F, stringFormat01)
                .DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 276.0F, stringFormat01)
                .DrawString("数　 　 値", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, 276.0F, stringFormat01)

                .DrawString("堤体天端幅", FONTAP, Brushes.Black, LINEX(1) + 8, 308.0F)
                .DrawString("L0", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 308.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 308.0F, stringFormat01)
                .DrawString(PR(39), FONTAP, Brushes.Black, LINEX(5) - 8, 308.0F, stringFormat02)

                .DrawString("堤体底敷幅", FONTAP, Brushes.Black, LINEX(1) + 8, 340.0F)
                .DrawString("L2", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 340.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 340.0F, stringFormat01)
                .DrawString(PR(40), FONTAP, Brushes.Black, LINEX(5) - 8, 340.0F, stringFormat02)

                .DrawString("堤体高さ", FONTAP, Brushes.Black, LINEX(1) + 8, 372.0F)
                .DrawString("ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 372.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 372.0F, stringFormat01)
                .DrawString(PR(41), FONTAP, Brushes.Black, LINEX(5) - 8, 372.0F, stringFormat02)

                .DrawString("堤体前面勾配　1:n1", FONTAP, Brushes.Black, LINEX(1) + 8, 404.0F)
                .DrawString("n1", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 404.0F, stringFormat01)
                ' A slope is written as 1:n, a ratio, so its unit cell gets an empty string. The
                ' n2 row does the same.
                .DrawString("", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 404.0F, stringFormat01)
                .DrawString(PR(42), FONTAP, Brushes.Black, LINEX(5) - 8, 404.0F, stringFormat02)


                .DrawString("堤体背面勾配　1:n2", FONTAP, Brushes.Black, LINEX(1) + 8, 436.0F)
                .DrawString("n2", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 436.0F, stringFormat01)
                .DrawString("", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 436.0F, stringFormat01)
                .DrawString(PR(43), FONTAP, Brushes.Black, LINEX(5) - 8, 436.0F, stringFormat02)

                .DrawString("堤体延長", FONTAP, Brushes.Black, LINEX(1) + 8, 468.0F)
                .DrawString("BL", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 468.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 468.0F, stringFormat01)
                ' BL reads PR(49) while the rows around it read PR(43) and PR(44), so row order
                ' and PR index order do not match.
                .DrawString(PR(49), FONTAP, Brushes.Black, LINEX(5) - 8, 468.0F, stringFormat02)


                .DrawString("基礎地盤から水面までの高さ", FONTAP, Brushes.Black, LINEX(1) + 8, 500.0F)
                .DrawString("Ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 500.0F, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 500.0F, stringFormat01)
                .DrawString(PR(44), FONTAP, Brushes.Black, LINEX(5) - 8, 500.0F, stringFormat02)
                ' C(0) chooses the permeability rows that start at 532. A value of 1 adds the
                ' embankment K row (f then at 564), 2 adds foundation K0 and layer thickness d (f
                ' at 596), and 3 adds all three (f at 628). Any other value adds none, so f prints
                ' at 532.
                J1 = 532
                If C(0) = 1 Then

                    .DrawString("堤体の透水係数", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("K", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    Select Case TOUSUI
                        Case 1
                            .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 2
                            .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 3
                            .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 4
                            .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    End Select
                    .DrawString(PR(45), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                    J1 = 564

                ElseIf C(0) = 2 Then

                    .DrawString("基礎地盤の透水係数", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("K0", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    Select Case TOUSUI
                        Case 1
                            .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 2
                            .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 3
                            .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 4
                            .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    End Select
                    .DrawString(PR(46), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                    J1 = 564

                    .DrawString("基礎地盤透水層の厚さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(47), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                    J1 = 596

                ElseIf C(0) = 3 Then

                    .DrawString("堤体の透水係数", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("K", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    Select Case TOUSUI
                        Case 1
                            .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 2
                            .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 3
                            .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 4
                            .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    End Select
                    .DrawString(PR(45), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                    J1 = 564

                    ' In this case the rows run K, K0, d at 532, 564 and 596, each moving J1 by
                    ' 32.
                    .DrawString("基礎地盤の透水係数", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("K0", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    Select Case TOUSUI
                        Case 1
                            .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 2
                            .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 3
                            .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                        Case 4
                            .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    End Select
                    .DrawString(PR(46), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                    J1 = 596

                    .DrawString("基礎地盤透水層の厚さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                    .DrawString("ｄ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    .DrawString(PR(47), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)
                    J1 = 628

                End If

                ' f is drawn at whatever J1 the C(0) choice left, and the grid below sizes itself
                ' from that position.
                .DrawString("排水安全率", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("ｆ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                .DrawString(PR(48), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                J2 = J1 + 24 - 268

                For I = 0 To J2 Step 32
                    .DrawLine(Pens.Black, LINEX(1), 268 + I, LINEX(5), 268 + I)
                Next I

                For I = 1 To 5
                    .DrawLine(Pens.Black, LINEX(I), 268, LINEX(I), J1 + 24)
                Next I

                ' PLANX and PLANY are set just before VIEW0, and PLANY is derived from the table
                ' bottom J1 + 24. For C(0) = 2, J1 = 596 gives (620 / 3.82 + 20) * 2, about 364.6,
                ' so a taller table gives a larger PLANY.
                PLANX = 91
                PLANY = ((J1 + 24) / 3.82 + 20) * 2

                Call VIEW0(e.Graphics)

            ElseIf OBI = 3 Then

                ' The sheet-pile layout widens the item column to 132-440 and shifts the other
                ' edges right by 20, so the value column ends at 680.
                LINEX(1) = 132
                LINEX(2) = 440
                LINEX(3) = 488
                LINEX(4) = 552
                LINEX(5) = 680

                J1 += 40

                .DrawString("項　　　　　　　　 目", FONTAP, Brushes.Black, (LINEX(1) + LINEX(2)) / 2, 276.0F, stringFormat01)
                .DrawString("記号", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 276.0F, stringFormat01)
                .DrawString("単位", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 276.0F, stringFormat01)
                .DrawString("数　 　 値", FONTAP, Brushes.Black, (LINEX(4) + LINEX(5)) / 2, 276.0F, stringFormat01)

                ' C(0) = 2 adds the top-width row S at 308 and starts the water-level-difference
                ' row H at 340; otherwise H takes 308. The next four rows are placed at J1 + 32 to
                ' J1 + 128, relative to H.
                If C(0) = 2 Then
                    .DrawString("締切り天端幅", FONTAP, Brushes.Black, LINEX(1) + 8, 308.0F)
                    .DrawString("Ｓ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, 308.0F, stringFormat01)
                    .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, 308.0F, stringFormat01)
                    .DrawString(PR(39), FONTAP, Brushes.Black, LINEX(5) - 8, 308.0F, stringFormat02)

                    J1 = 340
                Else
                    J1 = 308
                End If
                .DrawString("締切りの内側と外側の水位差", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("Ｈ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                .DrawString(PR(40), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                .DrawString("締切り先端から不透水層までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 32)
                .DrawString("ｄ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1 + 32, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1 + 32, stringFormat01)
                .DrawString(PR(41), FONTAP, Brushes.Black, LINEX(5) - 8, J1 + 32, stringFormat02)

                .DrawString("河床から締切り先端までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 64)
                .DrawString("h1", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1 + 64, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1 + 64, stringFormat01)
                .DrawString(PR(42), FONTAP, Brushes.Black, LINEX(5) - 8, J1 + 64, stringFormat02)

                .DrawString("締切り内側の水位から締切り先端までの深さ", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 96)
                .DrawString("h2", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1 + 96, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1 + 96, stringFormat01)
                .DrawString(PR(43), FONTAP, Brushes.Black, LINEX(5) - 8, J1 + 96, stringFormat02)

                .DrawString("締切り延長", FONTAP, Brushes.Black, LINEX(1) + 8, J1 + 128)
                .DrawString("BL", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1 + 128, stringFormat01)
                .DrawString("ｍ", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1 + 128, stringFormat01)
                .DrawString(PR(49), FONTAP, Brushes.Black, LINEX(5) - 8, J1 + 128, stringFormat02)

                ' Adding 160, five rows, moves past H and the four rows after it to the
                ' permeability row Kf. Kf is at 500 when C(0) = 2 and at 468 otherwise.
                J1 += 160

                .DrawString("基礎地盤の透水係数", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("Kf", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                Select Case TOUSUI
                    Case 1
                        .DrawString("m /min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 2
                        .DrawString("m /sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 3
                        .DrawString("cm/min", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                    Case 4
                        .DrawString("cm/sec", FONTAP, Brushes.Black, (LINEX(3) + LINEX(4)) / 2, J1, stringFormat01)
                End Select
                .DrawString(PR(46), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                J1 += 32

                .DrawString("排水安全率", FONTAP, Brushes.Black, LINEX(1) + 8, J1)
                .DrawString("ｆ", FONTAP, Brushes.Black, (LINEX(2) + LINEX(3)) / 2, J1, stringFormat01)
                .DrawString(PR(48), FONTAP, Brushes.Black, LINEX(5) - 8, J1, stringFormat02)

                ' After f the bottom edge is J1 + 24: 556 with the S row and 524 without. Both
                ' stay on the 32 grid from 268, so the horizontal lines close exactly.
                J2 = J1 + 24 - 268

                For I = 0 To J2 Step 32
                    .DrawLine(Pens.Black, LINEX(1), 268 + I, LINEX(5), 268 + I)
                Next I

                For I = 1 To 5
                    .DrawLine(Pens.Black, LINEX(I), 268, LINEX(I), J1 + 24)
                Next I

                ' The same PLANX and PLANY rule as the embankment layout applies before VIEW2.
                ' With the S row, J1 = 532 gives (556 / 3.82 + 20) * 2, about 331.1.
                PLANX = 91
                PLANY = ((J1 + 24) / 3.82 + 20) * 2

                Call VIEW2(e.Graphics)

            End If

            ' The caption is centred at x 380, 456 below the last row, and only for OBI 0 and 1;
            ' with J1 = 564 it prints at y 1020. The embankment and sheet-pile layouts get no
            ' caption from this method.
            If OBI = 0 Or OBI = 1 Then
                .DrawString("図－1.1.1　模　式　図", FONTAP, Brushes.Black, 380.0F, J1 + 456.0F, stringFormat01)
            End If

        End With

    End Sub

End Class
