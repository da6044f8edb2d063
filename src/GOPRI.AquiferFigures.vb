' Draws the explanatory figures for the pumping study onto a caller-supplied Graphics surface: a
' cross-section of the drawdown around a well treated as a single well, a plan-view well circle
' with its radius, and aquifer-type labels. The cross-section routines place everything on the
' shared coordinate arrays VIEWX and VIEWY and take captions from PTEXT with FONTAP. X1, Y1, X2,
' Y2 and LINE1 are scratch fields shared between routines, so each routine sets them before it
' uses them. SUII resets the Graphics transform, which discards any transform the caller had set.
Option Strict Off
Option Explicit On
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    '  揚水検討付図2.4.1
    Private Sub SUII(ByVal SU As Graphics)
        Dim PSUI As New Pen(Color.Black)
        Dim brSUI As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black)

        With SU
            PSUI.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .DrawLine(Pens.Black, VIEWX(1), VIEWY(1), VIEWX(12), VIEWY(1))
            .DrawLine(PSUI, VIEWX(1), VIEWY(2), VIEWX(12), VIEWY(2))
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(3), VIEWX(12), VIEWY(3))
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(5), VIEWX(11), VIEWY(5))
            .DrawLine(Pens.Black, VIEWX(1), VIEWY(0), VIEWX(12), VIEWY(0))
            .DrawLine(Pens.Black, VIEWX(4), VIEWY(1), VIEWX(4), VIEWY(0))
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(1), VIEWX(5), VIEWY(0))
            ' Control points sit 70% and 90% of the way across and 16% and 70% of the way down, so
            ' the curve starts nearly flat and steepens near its end. For example, with
            ' VIEWX(2)=100, VIEWX(4)=200, VIEWY(2)=50 and VIEWY(5)=150, the controls are (170,66)
            ' and (190,120) and the end is (200,150).
            .DrawBezier(Pens.Black, VIEWX(2), VIEWY(2) _
          , VIEWX(2) + (VIEWX(4) - VIEWX(2)) * 0.7, VIEWY(2) + (VIEWY(5) - VIEWY(2)) * 0.16 _
          , VIEWX(2) + (VIEWX(4) - VIEWX(2)) * 0.9, VIEWY(2) + (VIEWY(5) - VIEWY(2)) * 0.7 _
          , VIEWX(4), VIEWY(5))
            ' This is the mirror image of the curve above, running leftward from VIEWX(7) to
            ' VIEWX(5).
            .DrawBezier(Pens.Black, VIEWX(7), VIEWY(2) _
          , VIEWX(7) - (VIEWX(7) - VIEWX(5)) * 0.7, VIEWY(2) + (VIEWY(5) - VIEWY(2)) * 0.16 _
          , VIEWX(7) - (VIEWX(7) - VIEWX(5)) * 0.9, VIEWY(2) + (VIEWY(5) - VIEWY(2)) * 0.7 _
          , VIEWX(5), VIEWY(5))
            ' Sixteen slanted strokes, each 4 px wide and 8 px tall, make a 64 px hatch along
            ' VIEWY(1). They are sized in fixed pixels, not by the VIEWX spacing.
            For I = 0 To 15
                .DrawLine(Pens.Black, VIEWX(6) + I * 4, VIEWY(1) + 8, VIEWX(6) + (I + 1) * 4, VIEWY(1))
            Next I
            ' 141 strokes of 4 px each make a 564 px hatch along VIEWY(0) starting at VIEWX(2).
            For I = 0 To 140
                .DrawLine(Pens.Black, VIEWX(2) + I * 4, VIEWY(0) + 8, VIEWX(2) + (I + 1) * 4, VIEWY(0))
            Next I
            ' Arrowheads are 2 px to each side and 4 px long. The two strokes at each end point
            ' back along the shaft, so the heads read correctly with y growing downward.
            X1 = 2 : Y1 = 4
            .DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10), VIEWY(3))
            .DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) - X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) + X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) - X1, VIEWY(3) - Y1)
            .DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) + X1, VIEWY(3) - Y1)
            .DrawLine(Pens.Black, VIEWX(11), VIEWY(2), VIEWX(11), VIEWY(0))
            .DrawLine(Pens.Black, VIEWX(11), VIEWY(2), VIEWX(11) - X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(11), VIEWY(2), VIEWX(11) + X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(11), VIEWY(0), VIEWX(11) - X1, VIEWY(0) - Y1)
            .DrawLine(Pens.Black, VIEWX(11), VIEWY(0), VIEWX(11) + X1, VIEWY(0) - Y1)
            '   水平距離ｒ1の矢印
            .DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(5), VIEWY(7))
            .DrawLine(Pens.Black, VIEWX(4), VIEWY(0), VIEWX(4), VIEWY(7))
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(0), VIEWX(5), VIEWY(7))
            .DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(4) + Y1, VIEWY(7) - X1)
            .DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(4) + Y1, VIEWY(7) + X1)
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(7), VIEWX(5) - Y1, VIEWY(7) - X1)
            .DrawLine(Pens.Black, VIEWX(5), VIEWY(7), VIEWX(5) - Y1, VIEWY(7) + X1)
            '   単一井戸とみなした場合の水位低下量
            '   平均低下量Srの矢印
            .DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9), VIEWY(5))
            .DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) - X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) + X1, VIEWY(2) + Y1)
            .DrawLine(Pens.Black, VIEWX(9), VIEWY(5), VIEWX(9) - X1, VIEWY(5) - Y1)
            .DrawLine(Pens.Black, VIEWX(9), VIEWY(5), VIEWX(9) + X1, VIEWY(5) - Y1)
            '   Sp曲線距離Bの矢印
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(1), VIEWX(0), VIEWY(4))
            .DrawLine(Pens.Black, VIEWX(7), VIEWY(1), VIEWX(7), VIEWY(4))
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(4), VIEWX(7), VIEWY(4))
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(4), VIEWX(0) + Y1, VIEWY(4) - X1)
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(4), VIEWX(0) + Y1, VIEWY(4) + X1)
            .DrawLine(Pens.Black, VIEWX(7), VIEWY(4), VIEWX(7) - Y1, VIEWY(4) - X1)
            .DrawLine(Pens.Black, VIEWX(7), VIEWY(4), VIEWX(7) - Y1, VIEWY(4) + X1)
            .DrawString(PTEXT(17), FONTAP, Brushes.Black, CSng((VIEWX(0) + VIEWX(7)) / 2) _
             , VIEWY(4) - 16, stringFormat01)
            .DrawString(PTEXT(21), FONTAP, Brushes.Black, VIEWX(0), VIEWY(7) - 16, stringFormat01)
            ' The transform is reset first so that each rotated label starts from device
            ' coordinates and not from the previous label's rotation.
            .ResetTransform()
            ' Len(text) * 4 is about half the text width at roughly 8 px per character. After a
            ' -90 degree rotation the text runs upward from its origin, so moving the origin down
            ' by this amount centres it on the arrow. A 5-character label starts 20 px below the
            ' midpoint.
            LINE1 = Len(PTEXT(18)) * 4
            .TranslateTransform(VIEWX(10) - 16, (VIEWY(2) + VIEWY(3)) / 2 + LINE1)
            .RotateTransform(-90)
            .DrawString(PTEXT(18), FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()
            LINE1 = Len(PTEXT(20)) * 4
            .TranslateTransform(VIEWX(11) - 16, (VIEWY(2) + VIEWY(0)) / 2 + LINE1)
            .RotateTransform(-90)
            .DrawString(PTEXT(20), FONTAP, Brushes.Black, 0, 0)
            .ResetTransform()
            LINE1 = Len(PTEXT(19)) * 4
            .TranslateTransform(VIEWX(9) - 16, (VIEWY(5) + VIEWY(2)) / 2 + LINE1)
            .RotateTransform(-90)
            .DrawString(PTEXT(19), FONTAP, Brushes.Black, 0, 0)
            ' Resetting here keeps the caption and symbols that follow unrotated.
            .ResetTransform()
            .DrawString("図－2.4.1　単一井戸とみなした場合の水位低下分布", _
                FONTAP, Brushes.Black, VIEWX(0), VIEWY(7) + 48, stringFormat01)
            ' The water-level symbol is an inverted triangle, 8 px wide and 8 px tall, with its
            ' tip on the level, followed by shrinking bars 30, 20 and 10 px wide.
            X2 = 4 : Y2 = 8
            .DrawLine(Pens.Black, VIEWX(3) - X2, VIEWY(2) - Y2, VIEWX(3) + X2, VIEWY(2) - Y2)
            .DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) - X2, VIEWY(2) - Y2)
            .DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) + X2, VIEWY(2) - Y2)
            .DrawLine(Pens.Black, VIEWX(3) - 15, VIEWY(2) + 3, VIEWX(3) + 15, VIEWY(2) + 3)
            .DrawLine(Pens.Black, VIEWX(3) - 10, VIEWY(2) + 6, VIEWX(3) + 10, VIEWY(2) + 6)
            .DrawLine(Pens.Black, VIEWX(3) - 5, VIEWY(2) + 9, VIEWX(3) + 5, VIEWY(2) + 9)
            ' This symbol at VIEWY(6) also draws a 40 px bar on the level itself.
            .DrawLine(Pens.Black, VIEWX(0) - X2, VIEWY(6) - Y2, VIEWX(0) + X2, VIEWY(6) - Y2)
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(6), VIEWX(0) - X2, VIEWY(6) - Y2)
            .DrawLine(Pens.Black, VIEWX(0), VIEWY(6), VIEWX(0) + X2, VIEWY(6) - Y2)
            .DrawLine(Pens.Black, VIEWX(0) - 20, VIEWY(6), VIEWX(0) + 20, VIEWY(6))
            .DrawLine(Pens.Black, VIEWX(0) - 15, VIEWY(6) + 3, VIEWX(0) + 15, VIEWY(6) + 3)
            .DrawLine(Pens.Black, VIEWX(0) - 10, VIEWY(6) + 6, VIEWX(0) + 10, VIEWY(6) + 6)
            .DrawLine(Pens.Black, VIEWX(0) - 5, VIEWY(6) + 9, VIEWX(0) + 5, VIEWY(6) + 9)
        End With

    End Sub

    '   井戸の半径
    Private Sub WELLRADIUS(ByVal WR As Graphics)
        With WR
            ' Plan coordinates are scaled by SSCALE from the origin PLANX/PLANY. Y is subtracted
            ' because screen y grows downward. With PLANX=300, D(21)=5, SSCALE=10 the result is
            ' X1=350; with PLANY=400, D(22)=2 it is Y1=380.
            X1 = CInt(PLANX + D(21) * SSCALE)
            Y1 = CInt(PLANY - D(22) * SSCALE)
            ' The radius is also scaled by SSCALE. DrawEllipse takes the bounding box, so its
            ' corner is the centre minus WELLR and its size is 2*WELLR.
            WELLR = CInt(D(10) * SSCALE)
            X2 = X1 - WELLR : Y2 = Y1 - WELLR
            X3 = X1 + WELLR : Y3 = Y1
            .DrawEllipse(Pens.Black, X2, Y2, WELLR * 2, WELLR * 2)
            ' A 6 px circle marks the centre.
            .DrawEllipse(Pens.Black, X1 - 3, Y1 - 3, 6, 6)
            ' The radius line runs from the centre to the rightmost point of the circle, with
            ' arrowheads 4 px long and 2 px wide at both ends.
            .DrawLine(Pens.Black, X1, Y1, X3, Y3)
            .DrawLine(Pens.Black, X1, Y1, X1 + 4, Y1 - 2)
            .DrawLine(Pens.Black, X1, Y1, X1 + 4, Y1 + 2)
            .DrawLine(Pens.Black, X3, Y3, X3 - 4, Y3 - 2)
            .DrawLine(Pens.Black, X3, Y3, X3 - 4, Y3 + 2)
            TBNO = "中心(" & PR(708) & "," & PR(709) & ")"
            LINE1 = CInt(.MeasureString(TBNO, FONTAP).Width)
            ' This gives three decimals with thousands grouping, so 1234.5 appears as 1,234.500.
            DAT1 = Format(D(10), "ｒ＝###,##0.000 m")
            .DrawString(TBNO, FONTAP, Brushes.Black, X1 + 4, Y1 - 16)
            .DrawString(DAT1, FONTAP, Brushes.Black, X1 + 8 + LINE1, Y1 - 16)
        End With

    End Sub

    '   自由帯水層

    Private Sub FUATU(ByVal FU As Graphics)
        With FU
            ' The label sits 16 px above the midpoint between VIEWY(2) and VIEWY(0).
            .DrawString("自由帯水層", FONTAP, Brushes.Black, VIEWX(2), (VIEWY(2) + VIEWY(0)) / 2 - 16)
        End With

    End Sub

    '  被圧帯水層

    Private Sub HIATU(ByVal HI As Graphics)
        Dim PHATU As New Pen(Color.Black)
        Dim brHATU As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black)

        With HI
            PHATU.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
            .DrawLine(Pens.Black, VIEWX(1), VIEWY(5), VIEWX(12), VIEWY(5))
            ' 不透水層Bの矢印
            X1 = 2 : Y1 = 4
            ' This is a double-headed vertical arrow between VIEWY(5) and VIEWY(0).
            .DrawLine(Pens.Black, VIEWX(8), VIEWY(5), VIEWX(8), VIEWY(0))
            .DrawLine(Pens.Black, VIEWX(8), VIEWY(5), VIEWX(8) - X1, VIEWY(5) + Y1)
            .DrawLine(Pens.Black, VIEWX(8), VIEWY(5), VIEWX(8) + X1, VIEWY(5) + Y1)
            .DrawLine(Pens.Black, VIEWX(8), VIEWY(0), VIEWX(8) - X1, VIEWY(0) - Y1)
            .DrawLine(Pens.Black, VIEWX(8), VIEWY(0), VIEWX(8) + X1, VIEWY(0) - Y1)
            .DrawString("被圧帯水層", FONTAP, Brushes.Black, VIEWX(2), (VIEWY(5) + VIEWY(0)) / 2 - 16)
            ' "B" is placed 8 px above the arrow's midpoint, with alignment taken from
            ' stringFormat02.
            .DrawString("B", FONTAP, Brushes.Black, VIEWX(8), (VIEWY(5) + VIEWY(0)) / 2 - 8, stringFormat02)

        End With

    End Sub

End Class
