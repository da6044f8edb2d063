Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws a schematic cross-section of a sheet-pile excavation, with water-level marks, hatched
    ''' ground and dimension arrows for h1, h2, d and H, onto the given Graphics at the origin
    ''' PLANX, PLANY. The Graphics is reset, scaled by half and switched to millimetres, and those
    ''' settings stay on it after return. C(0) picks the layout: 1 draws one wall, 2 draws two walls
    ''' with a span S between them, and any other value draws nothing. The caption's figure number
    ''' depends on PNO.
    ''' </summary>
    Private Sub VIEW2(ByVal g As System.Drawing.Graphics)


        XP = 0
        YP = 0
        SP = 0
        XP1 = 5
        YP1 = 0
        '各図面毎の原点設定
        XP = PLANX
        ' Every coordinate below is XP or YP plus a fixed offset, so PLANX and PLANY move the
        ' whole figure; with the half scale, PLANX = 200 lands 100 mm from the page's left.
        YP = PLANY

        Dim bpen As New System.Drawing.Pen(System.Drawing.Color.Black)
        Dim hb As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black)


        ' Reset first so the halving does not compound with a scale left on this Graphics by an
        ' earlier call.
        g.ResetTransform()
        g.ScaleTransform(0.5, 0.5)

        Dim drpen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.1F)
        Dim dpen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.4F)
        Dim spen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)
        Dim tpen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)
        Dim npen As New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)
        Dim font01 As New System.Drawing.Font("Arial", 14)

        Dim fontH11 As New System.Drawing.Font("MS UI Gothic", 11, System.Drawing.FontStyle.Regular)
        Dim fontH14 As New System.Drawing.Font("MS UI Gothic", 14, System.Drawing.FontStyle.Regular)
        Dim fontH9 As New System.Drawing.Font("MS UI Gothic", 9, System.Drawing.FontStyle.Regular)


        ' In millimetres the pen widths are millimetres too, and the scale halves them, so dpen's
        ' 0.4 draws about 0.2 mm.
        g.PageUnit = System.Drawing.GraphicsUnit.Millimeter
        drpen.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        'ArrowCapクラスのインスタンスを作成する
        Dim drcap As New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        Dim spcap As New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        Dim tpcap As New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        '三角形にする
        spen.CustomStartCap = drcap
        spen.CustomEndCap = spcap
        tpen.CustomEndCap = tpcap

        ' Only cases 1 and 2 draw; the scale and page unit set above are applied whatever C(0) is.
        Select Case C(0)

            Case 1

                g.DrawRectangle(dpen, XP + 113, YP + 22, 2, 74)
                ' DrawLines draws an open polyline, so repeating the first point closes the
                ' downward triangle that marks a water level.
                Dim HT(0 To 3) As Point

                HT(0) = New Point(XP + 145, YP + 80)
                HT(1) = New Point(XP + 141, YP + 76)
                HT(2) = New Point(XP + 149, YP + 76)
                HT(3) = New Point(XP + 145, YP + 80)
                Dim ln1 As Point() = HT
                Dim HT1(0 To 3) As Point
                HT1(0) = New Point(XP + 47, YP + 34)
                HT1(1) = New Point(XP + 43, YP + 30)
                HT1(2) = New Point(XP + 51, YP + 30)
                HT1(3) = New Point(XP + 47, YP + 34)
                Dim ln2 As Point() = HT1

                g.DrawLines(dpen, ln1)
                g.DrawLines(dpen, ln2)

                ' Three shorter lines, 18, 14 and 10 wide, under the triangle finish the level
                ' mark.
                g.DrawLine(npen, XP + 136, YP + 81, XP + 154, YP + 81)   'H
                g.DrawLine(npen, XP + 138, YP + 82, XP + 152, YP + 82)   'H
                g.DrawLine(npen, XP + 140, YP + 83, XP + 150, YP + 83)   'H

                g.DrawLine(npen, XP + 38, YP + 35, XP + 56, YP + 35)   'H1
                g.DrawLine(npen, XP + 40, YP + 36, XP + 54, YP + 36)   'H1
                g.DrawLine(npen, XP + 42, YP + 37, XP + 52, YP + 37)   'H1


                ' The level line stops at 113 and resumes at 115, leaving the 2-wide wall drawn at
                ' x 113 clear.
                g.DrawLine(npen, XP + 19, YP + 34, XP + 113, YP + 34)
                g.DrawLine(npen, XP + 115, YP + 34, XP + 167, YP + 34)


                g.DrawLine(npen, XP + 19, YP + 52, XP + 113, YP + 52)
                g.DrawLine(npen, XP + 115, YP + 72, XP + 211, YP + 72)
                g.DrawLine(npen, XP + 115, YP + 80, XP + 211, YP + 80)
                g.DrawLine(drpen, XP + 19, YP + 96, XP + 211, YP + 96)
                g.DrawLine(npen, XP + 19, YP + 120, XP + 211, YP + 120)

                ' Ground ticks every 5 from 21 to 111, 19 in all, each slanting 4 left and 4 down.
                For I = 21 To 113 Step 5
                    g.DrawLine(npen, XP + I, YP + 52, XP + (I - 4), YP + 56)
                Next I
                ' Eight shorter ticks, 174 to 209, each 2 left and 2 down, hatch the right-side
                ' ground line.
                For I = 174 To 211 Step 5
                    g.DrawLine(npen, XP + I, YP + 72, XP + (I - 2), YP + 74)
                Next I

                ' Step 5 from 21 to 219 gives 40 ticks along the bottom line, the last starting at
                ' 216.
                For I = 21 To 219 Step 5
                    g.DrawLine(npen, XP + I, YP + 120, XP + (I - 4), YP + 124)
                Next I

                ' Each span is split at 96 so h1 and d, and H and h2, get their own arrowheads at
                ' the shared level.
                g.DrawLine(spen, XP + 59, YP + 52, XP + 59, YP + 96)
                g.DrawLine(spen, XP + 59, YP + 96, XP + 59, YP + 120)
                g.DrawLine(spen, XP + 167, YP + 34, XP + 167, YP + 80)
                g.DrawLine(spen, XP + 167, YP + 80, XP + 167, YP + 96)

                ' The labels use the hatch brush, so their glyphs are filled with diagonal lines.
                g.DrawString("h1", fontH14, hb, XP + 53, YP + 71)
                g.DrawString("h2", fontH14, hb, XP + 161, YP + 86)
                g.DrawString("ｄ", fontH14, hb, XP + 53, YP + 105)
                g.DrawString("Ｈ", fontH14, hb, XP + 161, YP + 55)
                g.DrawString("(施工基面)", fontH14, hb, XP + 176, YP + 67)

                ' PNO = 1 captions the figure as 1, any other page number as 2.
                If PNO = 1 Then
                    g.DrawString("図－1　模　式　図", fontH14, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)
                Else
                    g.DrawString("図－2　模　式　図", fontH14, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)


                End If

            ' Same figure as case 1, with a second wall at 131 and a span S measured between the
            ' outer faces 113 and 133.
            Case 2

                g.DrawRectangle(dpen, XP + 113, YP + 22, 2, 74)
                g.DrawRectangle(dpen, XP + 131, YP + 22, 2, 74)
                Dim HT0(0 To 3) As Point

                HT0(0) = New Point(XP + 145, YP + 80)
                HT0(1) = New Point(XP + 141, YP + 76)
                HT0(2) = New Point(XP + 149, YP + 76)
                HT0(3) = New Point(XP + 145, YP + 80)
                Dim ln1 As Point() = HT0
                Dim HT10(0 To 3) As Point
                HT10(0) = New Point(XP + 47, YP + 34)
                HT10(1) = New Point(XP + 43, YP + 30)
                HT10(2) = New Point(XP + 51, YP + 30)
                HT10(3) = New Point(XP + 47, YP + 34)
                Dim ln2 As Point() = HT10

                g.DrawLines(dpen, ln1)
                g.DrawLines(dpen, ln2)

                g.DrawLine(npen, XP + 136, YP + 81, XP + 154, YP + 81)   'H
                g.DrawLine(npen, XP + 138, YP + 82, XP + 152, YP + 82)   'H
                g.DrawLine(npen, XP + 140, YP + 83, XP + 150, YP + 83)   'H

                g.DrawLine(npen, XP + 38, YP + 35, XP + 56, YP + 35)   'H1
                g.DrawLine(npen, XP + 40, YP + 36, XP + 54, YP + 36)   'H1
                g.DrawLine(npen, XP + 42, YP + 37, XP + 52, YP + 37)   'H1

                g.DrawLine(npen, XP + 112, YP + 26, XP + 134, YP + 26)   'S
                g.DrawLine(npen, XP + 19, YP + 34, XP + 113, YP + 34)
                ' The level between the walls sits at 32, 2 above the outside level at 34.
                g.DrawLine(npen, XP + 115, YP + 32, XP + 131, YP + 32)
                g.DrawLine(npen, XP + 133, YP + 34, XP + 167, YP + 34)


                g.DrawLine(npen, XP + 19, YP + 52, XP + 113, YP + 52)
                ' Right-side lines start at 133, the outer face of the second wall, not at 115.
                g.DrawLine(npen, XP + 133, YP + 72, XP + 211, YP + 72)
                g.DrawLine(npen, XP + 133, YP + 80, XP + 211, YP + 80)
                g.DrawLine(drpen, XP + 19, YP + 96, XP + 211, YP + 96)
                g.DrawLine(npen, XP + 19, YP + 120, XP + 211, YP + 120)

                ' Extension lines rise from the wall tops at 22 to 12, where the S arrow runs.
                g.DrawLine(npen, XP + 113, YP + 12, XP + 113, YP + 22)    'S1
                g.DrawLine(npen, XP + 133, YP + 12, XP + 133, YP + 22)    'S2

                ' Only three ticks, at 118, 123 and 128, fit between the walls.
                For I = 118 To 128 Step 5
                    g.DrawLine(npen, XP + I, YP + 32, XP + (I - 2), YP + 34)
                Next I

                For I = 21 To 113 Step 5
                    g.DrawLine(npen, XP + I, YP + 52, XP + (I - 4), YP + 56)
                Next I
                For I = 174 To 211 Step 5
                    g.DrawLine(npen, XP + I, YP + 72, XP + (I - 2), YP + 74)
                Next I

                For I = 21 To 219 Step 5
                    g.DrawLine(npen, XP + I, YP + 120, XP + (I - 4), YP + 124)
                Next I

                ' The S arrow spans 113 to 133, the outer faces of both walls.
                g.DrawLine(spen, XP + 113, YP + 12, XP + 133, YP + 12)
                g.DrawLine(spen, XP + 59, YP + 52, XP + 59, YP + 96)
                g.DrawLine(spen, XP + 59, YP + 96, XP + 59, YP + 120)
                g.DrawLine(spen, XP + 167, YP + 34, XP + 167, YP + 80)
                g.DrawLine(spen, XP + 167, YP + 80, XP + 167, YP + 96)

                g.DrawString("Ｓ", fontH14, hb, XP + 120, YP + 7)
                g.DrawString("h1", fontH14, hb, XP + 53, YP + 71)
                g.DrawString("h2", fontH14, hb, XP + 161, YP + 86)
                g.DrawString("ｄ", fontH14, hb, XP + 53, YP + 105)
                g.DrawString("Ｈ", fontH14, hb, XP + 161, YP + 55)
                g.DrawString("(施工基面)", fontH14, hb, XP + 176, YP + 67)

                If PNO = 1 Then
                    g.DrawString("図－1　模　式　図", fontH14, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)
                Else
                    g.DrawString("図－2　模　式　図", fontH14, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)


                End If


        End Select




    End Sub

End Class
