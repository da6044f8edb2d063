' Draws schematic cross-section figures onto a Graphics surface passed in by the caller, and also
' paints a bitmap loaded from GRAPPATH. VIEW draws a pumping section showing ground, water levels,
' a drawdown curve and dimension arrows labelled GL, S, H, W, t and 2r. WELLVIEW draws a well
' section with arrows labelled SX, HX, FL and LW. Both figure methods write their reference
' coordinates into the class-level VIEWX and VIEWY arrays on every call, so these arrays need at
' least 14 and 8 elements. The arrays keep whichever figure was drawn last. The shared fields X1,
' Y1, X2 and Y2 are also overwritten with arrowhead and marker sizes.
Option Strict Off
Option Explicit On

Imports System.Math
Partial Public Class GOPRI
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every x position is a fixed pixel value, and only the vertical offset J1 moves the figure.
    ''' For example, with J1 = 100 the ground line VIEWY(2) is drawn at y = 310 and the base line
    ''' VIEWY(0) at y = 500.
    ''' </summary>
    Private Sub VIEW(ByVal g As System.Drawing.Graphics)
        '------------------------------------------------------------------------------

        VIEWX(0) = 380 : VIEWX(1) = 100 : VIEWX(2) = 180 : VIEWX(3) = 300 : VIEWX(4) = 360
        VIEWX(5) = 400 : VIEWX(6) = 480 : VIEWX(7) = 580 : VIEWX(8) = 620 : VIEWX(9) = 650
        VIEWX(10) = 680 : VIEWX(11) = 700 : VIEWX(12) = 720 : VIEWX(13) = 540
        VIEWY(0) = J1 + 400 : VIEWY(1) = J1 + 160 : VIEWY(2) = J1 + 210 : VIEWY(3) = J1 + 250 : VIEWY(4) = J1 + 300
        VIEWY(5) = J1 + 330 : VIEWY(6) = J1 + 370 : VIEWY(7) = J1 + 440

        Dim pen1 As New System.Drawing.Pen(Color.Black)
        Dim hb As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black)
        pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot

        '基本
        g.DrawLine(Pens.Black, VIEWX(1), VIEWY(1), VIEWX(12), VIEWY(1)) '上水準線(細い)
        g.DrawLine(pen1, VIEWX(1), VIEWY(2), VIEWX(12), VIEWY(2)) '地表
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(4), VIEWX(5), VIEWY(4)) 'ポンプ 
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(4), VIEWX(9), VIEWY(4))
        g.DrawLine(Pens.Black, VIEWX(1), VIEWY(0), VIEWX(12), VIEWY(0)) '不透水層
        ' The two Bezier curves run from the ground level at x 180 and x 580 down to the pump
        ' level at x 360 and x 400, forming a symmetric drawdown cone. The control points use
        ' absolute x values but J1-relative y values, so they shift with the rest of the figure.
        g.DrawBezier(Pens.Black, VIEWX(2), VIEWY(2), 300, J1 + 240, 340, J1 + 260, VIEWX(4), VIEWY(4)) '内水位
        g.DrawBezier(Pens.Black, VIEWX(7), VIEWY(2), 460, J1 + 240, 420, J1 + 260, VIEWX(5), VIEWY(4))
        ' Draws 16 diagonal strokes, each 4 px wide, hanging 8 px below the top level line and
        ' covering x 480 to 544.
        For I = 0 To 15 '地表の記号
            g.DrawLine(Pens.Black, VIEWX(6) + I * 4, VIEWY(1) + 8, VIEWX(6) + (I + 1) * 4, VIEWY(1))
        Next I
        ' Draws 141 strokes of 4 px starting at x 180, so the hatching ends at 180 + 141 * 4 =
        ' 744, slightly past the right end (720) of the base line.
        For I = 0 To 140 'バックホーの掘りあと
            g.DrawLine(Pens.Black, VIEWX(2) + I * 4, VIEWY(0) + 8, VIEWX(2) + (I + 1) * 4, VIEWY(0))
        Next I

        '----------------------------------------------------------------------
        '鉛直線
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(1), VIEWX(4), VIEWY(6)) '鉛直線B
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(1), VIEWX(5), VIEWY(6)) '鉛直線C
        ' X1 and Y1 are the arrowhead half-width and length. Each arrow tip is two short strokes
        ' from the endpoint to ±2 px sideways and 4 px inward. In the horizontal 2r arrow the two
        ' values swap roles.
        X1 = 2 : Y1 = 4
        ' When OBI is 1, a slanted leader rises from the right vertical line and is labelled L.
        If OBI = 1 Then '　ます断面の時
            g.DrawLine(Pens.Black, VIEWX(5), VIEWY(1), 520, VIEWY(1) - 60)
            g.DrawString("L", FONTAP, Brushes.Black, 460, VIEWY(1) - 40, stringFormat02)
        End If
        '水準線記号
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(1), VIEWX(9), VIEWY(2))
        ' These two arrowheads point inward, one at each end of the span between VIEWY(1) and
        ' VIEWY(2), which is later labelled GL.
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(1), VIEWX(9) - X1, VIEWY(1) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(1), VIEWX(9) + X1, VIEWY(1) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) - X1, VIEWY(2) - Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) + X1, VIEWY(2) - Y1)

        ' A second arrow shares the same x column and runs from the ground line down to the pump
        ' level VIEWY(4). It is labelled S.
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9), VIEWY(4))
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) - X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(2), VIEWX(9) + X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(4), VIEWX(9) - X1, VIEWY(4) - Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(4), VIEWX(9) + X1, VIEWY(4) - Y1)

        'Ｈの線
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10), VIEWY(0))
        ' The H arrow spans from the ground line to the base line, with heads at both ends.
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) - X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) + X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(0), VIEWX(10) - X1, VIEWY(0) - Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(0), VIEWX(10) + X1, VIEWY(0) - Y1)

        ' Short extension lines drop below the two verticals, and a horizontal arrow between them
        ' at VIEWY(7) carries the 2r label.
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(6) + 2, VIEWX(4), VIEWY(7) + 2)
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(6) + 2, VIEWX(5), VIEWY(7) + 2)
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(5), VIEWY(7))
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(4) + Y1, VIEWY(7) - X1)
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(7), VIEWX(4) + Y1, VIEWY(7) + X1)
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(7), VIEWX(5) - Y1, VIEWY(7) - X1)
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(7), VIEWX(5) - Y1, VIEWY(7) + X1)

        ' The W and t dimensions are drawn only when KANNYU is 0.
        If KANNYU = 0 Then
            ' And binds tighter than Or, so the skip happens when OBI = 1 and U(39) = 2 together,
            ' or whenever C(0) = 2 regardless of OBI. GoTo jumps past both the W and t dimensions.
            If OBI = 1 And U(39) = 2 Or C(0) = 2 Then GoTo NEXT_C
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(6), VIEWX(6), VIEWY(6)) 'W
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(5), VIEWX(3), VIEWY(6))
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(5), VIEWX(3) - X1, VIEWY(5) + Y1)
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(5), VIEWX(3) + X1, VIEWY(5) + Y1)
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(6), VIEWX(3) - X1, VIEWY(6) - Y1)
            g.DrawLine(Pens.Black, VIEWX(3), VIEWY(6), VIEWX(3) + X1, VIEWY(6) - Y1)
            ' Each label is centred between the arrow's two ends, then raised 8 px. With J1 = 0
            ' this gives (330 + 370) / 2 - 8 = 342.
            g.DrawString("W", FONTAP, Brushes.Black, VIEWX(3), (VIEWY(5) + VIEWY(6)) / 2 - 8, stringFormat02)


            ' The t arrow runs at x 480 from the pump level down to VIEWY(6).
            g.DrawLine(Pens.Black, VIEWX(6), VIEWY(4), VIEWX(6), VIEWY(6)) 't
            g.DrawLine(Pens.Black, VIEWX(6), VIEWY(4), VIEWX(6) - X1, VIEWY(4) + Y1)
            g.DrawLine(Pens.Black, VIEWX(6), VIEWY(4), VIEWX(6) + X1, VIEWY(4) + Y1)
            g.DrawLine(Pens.Black, VIEWX(6), VIEWY(6), VIEWX(6) - X1, VIEWY(6) - Y1)
            g.DrawLine(Pens.Black, VIEWX(6), VIEWY(6), VIEWX(6) + X1, VIEWY(6) - Y1)
            g.DrawString("t", FONTAP, Brushes.Black, VIEWX(6), (VIEWY(4) + VIEWY(6)) / 2 - 8, stringFormat02)
        End If
' Everything from here on is drawn in every case, including when the W and t dimensions were
' skipped.
NEXT_C:
        'GL位置
        g.DrawString("GL", FONTAP, Brushes.Black, VIEWX(9), (VIEWY(1) + VIEWY(2)) / 2 - 8, stringFormat02)
        g.DrawString("S", FONTAP, Brushes.Black, VIEWX(9), (VIEWY(2) + VIEWY(4)) / 2 - 8, stringFormat02)
        g.DrawString("H", FONTAP, Brushes.Black, VIEWX(10), (VIEWY(2) + VIEWY(0)) / 2 - 8, stringFormat02)
        g.DrawString("2r", FONTAP, Brushes.Black, VIEWX(0), VIEWY(7) - 16, stringFormat01)

        '井戸中心
        X2 = 4 : Y2 = 8
        ' The water-level marker is an inverted triangle (X2 is its half-width, Y2 its height)
        ' with the apex on the level line, plus underlines that shrink from 30 px to 10 px. This
        ' one marks the initial level on the ground line at x 300.
        g.DrawLine(Pens.Black, VIEWX(3) - X2, VIEWY(2) - Y2, VIEWX(3) + X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) - X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) + X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3) - 15, VIEWY(2) + 3, VIEWX(3) + 15, VIEWY(2) + 3)
        g.DrawLine(Pens.Black, VIEWX(3) - 10, VIEWY(2) + 6, VIEWX(3) + 10, VIEWY(2) + 6)
        g.DrawLine(Pens.Black, VIEWX(3) - 5, VIEWY(2) + 9, VIEWX(3) + 5, VIEWY(2) + 9)

        ' The same marker is repeated at x 540 on the pump level for the lowered water level, with
        ' an extra 40 px base line.
        g.DrawLine(Pens.Black, VIEWX(13) - X2, VIEWY(4) - Y2, VIEWX(13) + X2, VIEWY(4) - Y2)
        g.DrawLine(Pens.Black, VIEWX(13), VIEWY(4), VIEWX(13) - X2, VIEWY(4) - Y2)
        g.DrawLine(Pens.Black, VIEWX(13), VIEWY(4), VIEWX(13) + X2, VIEWY(4) - Y2)
        g.DrawLine(Pens.Black, VIEWX(13) - 20, VIEWY(4), VIEWX(13) + 20, VIEWY(4))
        g.DrawLine(Pens.Black, VIEWX(13) - 15, VIEWY(4) + 3, VIEWX(13) + 15, VIEWY(4) + 3)
        g.DrawLine(Pens.Black, VIEWX(13) - 10, VIEWY(4) + 6, VIEWX(13) + 10, VIEWY(4) + 6)
        g.DrawLine(Pens.Black, VIEWX(13) - 5, VIEWY(4) + 9, VIEWX(13) + 5, VIEWY(4) + 9)

        ' Both captions sit 16 px above the level line of their marker.
        g.DrawString("初期水位", FONTAP, Brushes.Black, VIEWX(2), VIEWY(2) - 16)
        g.DrawString("低下水位", FONTAP, Brushes.Black, VIEWX(13) + 16, VIEWY(4) - 16)


    End Sub

    ''' <summary>
    ''' Follows the same drawing conventions as VIEW but uses Y5 as the vertical offset and refills
    ''' VIEWX and VIEWY with different meanings. VIEWY(6) and VIEWY(7) equal VIEWY(1). With Y5 = 0
    ''' the ground line is at y 60 and the bottom at y 220.
    ''' </summary>
    Private Sub WELLVIEW(ByVal g As System.Drawing.Graphics)
        '------------------------------------------------------------------------------
        VIEWX(0) = 380 : VIEWX(1) = 280 : VIEWX(2) = 356 : VIEWX(3) = 300 : VIEWX(4) = 360
        VIEWX(5) = 400 : VIEWX(6) = 320 : VIEWX(7) = 404 : VIEWX(8) = 380 : VIEWX(9) = 440
        VIEWX(10) = 480 : VIEWX(11) = 700 : VIEWX(12) = 500
        VIEWY(0) = Y5 + 220 : VIEWY(1) = Y5 + 40 : VIEWY(2) = Y5 + 60 : VIEWY(3) = Y5 + 110 : VIEWY(4) = Y5 + 155
        VIEWY(5) = Y5 + 160 : VIEWY(6) = Y5 + 40 : VIEWY(7) = Y5 + 40

        ' In Visual Basic, As New with two names creates a separate Pen for each, so the dash
        ' style set on pen2 does not change pen1.
        Dim pen1, pen2 As New System.Drawing.Pen(Color.Black)
        Dim hb As New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, Color.Black)
        pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        pen2.DashStyle = System.Drawing.Drawing2D.DashStyle.Dash
        '基本
        g.DrawLine(Pens.Black, VIEWX(1), VIEWY(1), VIEWX(12), VIEWY(1)) '上水準線(細い)
        g.DrawLine(pen1, VIEWX(1), VIEWY(2), VIEWX(12), VIEWY(2)) '地表
        ' The strainer is drawn as an open U: two walls at x 360 and x 400 run from the top line
        ' to the bottom and are closed there. The dashed lines at x 356 and x 404 lie just outside
        ' each wall and start at different heights, VIEWY(5) and VIEWY(4).
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(0), VIEWX(5), VIEWY(0)) 'ストレーナー
        g.DrawLine(Pens.Black, VIEWX(4), VIEWY(1), VIEWX(4), VIEWY(0))
        g.DrawLine(Pens.Black, VIEWX(5), VIEWY(1), VIEWX(5), VIEWY(0))
        g.DrawLine(pen2, VIEWX(2), VIEWY(5), VIEWX(2), VIEWY(0))
        g.DrawLine(pen2, VIEWX(7), VIEWY(4), VIEWX(7), VIEWY(0))

        '----------------------------------------------------------------------
        '鉛直線
        X1 = 2 : Y1 = 4
        ' The right-hand extension lines start 2 px past the wall and reach the dimension column
        ' at x 480. The left-hand ones run from x 320 to 2 px short of the dashed line.
        g.DrawLine(Pens.Black, VIEWX(5) + 2, VIEWY(3), VIEWX(10), VIEWY(3)) '鉛直線
        g.DrawLine(Pens.Black, VIEWX(7) + 2, VIEWY(4), VIEWX(9), VIEWY(4))
        g.DrawLine(Pens.Black, VIEWX(5) + 2, VIEWY(0), VIEWX(10), VIEWY(0))
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(5), VIEWX(2) - 2, VIEWY(5))
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(0), VIEWX(2) - 2, VIEWY(0))
        ' The FL arrow on the left spans from the top of the left dashed line down to the bottom.
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(5), VIEWX(6), VIEWY(0)) '水準線記号'中央
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(5), VIEWX(6) - X1, VIEWY(5) + Y1)
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(5), VIEWX(6) + X1, VIEWY(5) + Y1)
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(0), VIEWX(6) - X1, VIEWY(0) - Y1)
        g.DrawLine(Pens.Black, VIEWX(6), VIEWY(0), VIEWX(6) + X1, VIEWY(0) - Y1)

        ' HX and SX share x 480 and meet at VIEWY(3). SX covers the ground line down to VIEWY(3),
        ' and HX covers VIEWY(3) down to the bottom, each with its own pair of heads.
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10), VIEWY(0)) 'ＨＸの線
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) - X1, VIEWY(3) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) + X1, VIEWY(3) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(0), VIEWX(10) - X1, VIEWY(0) - Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(0), VIEWX(10) + X1, VIEWY(0) - Y1)

        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10), VIEWY(3)) 'ＳＸの線
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) - X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(2), VIEWX(10) + X1, VIEWY(2) + Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) - X1, VIEWY(3) - Y1)
        g.DrawLine(Pens.Black, VIEWX(10), VIEWY(3), VIEWX(10) + X1, VIEWY(3) - Y1)

        ' The LW arrow at x 440 spans from the top of the right dashed line to the bottom.
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(4), VIEWX(9), VIEWY(0)) '水位2の線
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(4), VIEWX(9) - X1, VIEWY(4) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(4), VIEWX(9) + X1, VIEWY(4) + Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(0), VIEWX(9) - X1, VIEWY(0) - Y1)
        g.DrawLine(Pens.Black, VIEWX(9), VIEWY(0), VIEWX(9) + X1, VIEWY(0) - Y1)

        g.DrawString("SX", FONTAP, Brushes.Black, VIEWX(10), (VIEWY(2) + VIEWY(3)) / 2 - 8, stringFormat02)
        g.DrawString("HX", FONTAP, Brushes.Black, VIEWX(10), (VIEWY(3) + VIEWY(0)) / 2 - 8, stringFormat02)
        g.DrawString("FL", FONTAP, Brushes.Black, VIEWX(6), (VIEWY(5) + VIEWY(0)) / 2 - 8, stringFormat02)
        g.DrawString("LW", FONTAP, Brushes.Black, VIEWX(9), (VIEWY(4) + VIEWY(0)) / 2 - 8, stringFormat02)

        X2 = 4 : Y2 = 8 '井戸
        g.DrawLine(Pens.Black, VIEWX(3) - X2, VIEWY(2) - Y2, VIEWX(3) + X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) - X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3), VIEWY(2), VIEWX(3) + X2, VIEWY(2) - Y2)
        g.DrawLine(Pens.Black, VIEWX(3) - 15, VIEWY(2) + 3, VIEWX(3) + 15, VIEWY(2) + 3)
        g.DrawLine(Pens.Black, VIEWX(3) - 10, VIEWY(2) + 6, VIEWX(3) + 10, VIEWY(2) + 6)
        g.DrawLine(Pens.Black, VIEWX(3) - 5, VIEWY(2) + 9, VIEWX(3) + 5, VIEWY(2) + 9)

        ' The lowered-level marker sits at x 380 on VIEWY(3), between the strainer walls.
        g.DrawLine(Pens.Black, VIEWX(0) - X2, VIEWY(3) - Y2, VIEWX(0) + X2, VIEWY(3) - Y2)
        g.DrawLine(Pens.Black, VIEWX(0), VIEWY(3), VIEWX(0) - X2, VIEWY(3) - Y2)
        g.DrawLine(Pens.Black, VIEWX(0), VIEWY(3), VIEWX(0) + X2, VIEWY(3) - Y2)
        g.DrawLine(Pens.Black, VIEWX(0) - 20, VIEWY(3), VIEWX(0) + 20, VIEWY(3))
        g.DrawLine(Pens.Black, VIEWX(0) - 15, VIEWY(3) + 3, VIEWX(0) + 15, VIEWY(3) + 3)
        g.DrawLine(Pens.Black, VIEWX(0) - 10, VIEWY(3) + 6, VIEWX(0) + 10, VIEWY(3) + 6)
        g.DrawLine(Pens.Black, VIEWX(0) - 5, VIEWY(3) + 9, VIEWX(0) + 5, VIEWY(3) + 9)

    End Sub

    Private Sub SENTENCE()

    End Sub

    ''' <summary>
    ''' Loads the image from GRAPPATH on every call and draws it at its natural size with its
    ''' top-left corner at PLANX, PLANY. It is disposed straight away, so the file lock is released.
    ''' The constructor throws if the file cannot be read as an image.
    ''' </summary>
    Private Sub VIEW1(ByVal g1 As System.Drawing.Graphics)
        Dim b1 As New Bitmap(GRAPPATH)
        g1.DrawImage(b1, PLANX, PLANY)
        b1.Dispose()
    End Sub

    ''' <summary>
    ''' ResetTransform first clears any earlier transform, then the 0.5 scale halves both the image
    ''' and its position. For example, PLANX = 200 and PLANY = 100 place it at (100, 50). The scale
    ''' is still in effect on g1 after return, so any later drawing on it is also halved.
    ''' </summary>
    Private Sub VIEWTEITAI(ByVal g1 As System.Drawing.Graphics)	'定説図
        Dim b1 As New Bitmap(GRAPPATH)
        g1.ResetTransform()
        g1.ScaleTransform(0.5, 0.5)
        g1.DrawImage(b1, PLANX, PLANY)
        b1.Dispose()
    End Sub


End Class
