' Draws one of three fixed schematic cross-sections of a trapezoidal embankment onto a Graphics
' supplied by the caller, chosen by the value of C(0). VIEW3 sets a millimetre page unit at half
' scale and builds pens, a hatch brush and fonts. It then draws every line and label at hard-coded
' coordinates shifted by XP and YP, which are taken from PLANX and PLANY. Layout 1 shows the
' embankment on an impermeable base with a seepage construction. Layout 2 adds a permeable layer
' beneath an impermeable body, and layout 3 combines that layer with the seepage construction. The
' shapes are fixed, so labels such as L0, h and 1:n1 are symbols and no input values are drawn.
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region "----- VIEW3 -----"
    ''' <summary>
    ''' G3 keeps the half-scale transform and the millimetre page unit after this returns, so
    ''' anything the caller draws on it afterwards uses these units too.
    ''' </summary>
    Private Sub VIEW3(ByVal G3 As System.Drawing.Graphics)
        XP = 0  ' X方向オフセット
        YP = 0  ' Y方向オフセット
        SP = 0  ' 表示スケール
        XP1 = 5  ' X方向オフセット２
        YP1 = 0  ' Y方向オフセット２

        ' Every coordinate below is offset by XP and YP, so changing PLANX or PLANY moves the
        ' whole figure without altering its shape.
        XP = PLANX
        YP = PLANY


        Dim hatubr As System.Drawing.Drawing2D.HatchBrush
        Dim plus As System.Drawing.Pen
        plus = New System.Drawing.Pen(System.Drawing.Color.Black)
        hatubr = New System.Drawing.Drawing2D.HatchBrush(System.Drawing.Drawing2D.HatchStyle.BackwardDiagonal, System.Drawing.Color.Black)

        ' Resetting first stops the 0.5 scale from compounding with a transform left by an earlier
        ' call. With the millimetre page unit set below, a coordinate of 100 lands 50 mm from the
        ' origin. Pen widths shrink by the same factor, so pen2's 0.4 becomes 0.2 mm.
        G3.ResetTransform()
        G3.ScaleTransform(0.5, 0.5)

        Dim pen1 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 0.1F)
        Dim pen2 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 0.4F)
        Dim pen3 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)
        Dim pen4 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)
        Dim pen8 As System.Drawing.Pen = New System.Drawing.Pen(System.Drawing.Color.Black, 0.2F)

        Dim fontHP As System.Drawing.Font = New Font("Arial", _
                                              14)
        Dim fontHP4 As System.Drawing.Font = New Font("MS UI Gothic", _
                                        11, _
                                        System.Drawing.FontStyle.Regular)

        Dim fontHP1 As System.Drawing.Font = New Font("MS UI Gothic", _
                                              14, _
                                              System.Drawing.FontStyle.Regular)
        Dim fontHP5 As System.Drawing.Font = New Font("MS UI Gothic", _
                                              9, _
                                              System.Drawing.FontStyle.Regular)

        G3.PageUnit = Drawing.GraphicsUnit.Millimeter
        pen1.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot


        ' pen3 gets open arrowheads at both ends and is used for dimension lines; the cap sizes
        ' scale with the pen width.
        pen3.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        pen3.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        pen4.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)

        ' Only the values 1, 2 and 3 draw anything; any other value leaves the surface untouched
        ' apart from the transform and unit changes above.
        Select Case C(0)


            Case 1

                ' Embankment outline: the toes sit at x 43 and 203 on the ground line y 92, and
                ' the crest runs from x 113 to 133 at y 22. Each slope rises 70 units over 70, so
                ' both are drawn at 1:1 whatever 1:n1 and 1:n2 stand for.
                Dim p1(3) As System.Drawing.Point
                p1(0) = New Point(XP + 43, YP + 92)
                p1(1) = New Point(XP + 113, YP + 22)
                p1(2) = New Point(XP + 133, YP + 22)
                p1(3) = New Point(XP + 203, YP + 92)
                Dim P9 As System.Drawing.Point() = p1

                ' Closed inverted triangle with its tip at (47,32), the water-surface mark; the
                ' three shrinking lines just below it complete the symbol.
                Dim p2(3) As System.Drawing.Point
                p2(0) = New Point(XP + 47, YP + 32)
                p2(1) = New Point(XP + 43, YP + 28)
                p2(2) = New Point(XP + 51, YP + 28)
                p2(3) = New Point(XP + 47, YP + 32)
                Dim P8 As System.Drawing.Point() = p2

                G3.DrawLines(pen2, P9)
                G3.DrawLines(pen2, P8)

                G3.DrawLine(pen8, XP + 38, YP + 33, XP + 56, YP + 33)
                G3.DrawLine(pen8, XP + 40, YP + 34, XP + 54, YP + 34)
                G3.DrawLine(pen8, XP + 42, YP + 35, XP + 52, YP + 35)
                ' Extension lines: y 22 runs from the crest corner back to the x 27 dimension
                ' line. y 32 is the water line, which ends at x 103 because the upstream slope x =
                ' 43 + (92 - y) gives 103 at y 32.
                G3.DrawLine(pen8, XP + 27, YP + 22, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 35, YP + 32, XP + 103, YP + 32)

                G3.DrawLine(pen8, XP + 19, YP + 92, XP + 219, YP + 92)
                G3.DrawLine(pen8, XP + 113, YP + 12, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 133, YP + 12, XP + 133, YP + 22)
                G3.DrawLine(pen8, XP + 43, YP + 92, XP + 43, YP + 108)
                G3.DrawLine(pen8, XP + 203, YP + 92, XP + 203, YP + 108)

                For I = 21 To 219 Step 5
                    G3.DrawLine(pen8, XP + I, YP + 92, XP + I - 4, YP + 96)
                Next

                ' Vertical dimensions at x 27 (crest height, 70 units) and x 35 (from the water
                ' line down to the ground, 60 units). Horizontal dimensions follow between the x
                ' 113/133 extension lines (labelled L0) and the x 43/203 ones (labelled L2).
                G3.DrawLine(pen3, XP + 27, YP + 22, XP + 27, YP + 92)
                G3.DrawLine(pen3, XP + 35, YP + 32, XP + 35, YP + 92)
                G3.DrawLine(pen3, XP + 113, YP + 12, XP + 133, YP + 12)
                G3.DrawLine(pen3, XP + 43, YP + 108, XP + 203, YP + 108)

                ' Labels use the hatch brush, so their glyphs are filled with diagonal hatching;
                ' only the caption uses a solid black brush.
                G3.DrawString("L0", fontHP1, hatubr, XP + 120, YP + 7)
                G3.DrawString("L2", fontHP1, hatubr, XP + 120, YP + 103)
                G3.DrawString("ｈ", fontHP1, hatubr, XP + 21, YP + 52)
                G3.DrawString("Ｈ", fontHP1, hatubr, XP + 29, YP + 57)
                G3.DrawString("1:n1", fontHP1, hatubr, XP + 168, YP + 52)
                G3.DrawString("1:n2", fontHP1, hatubr, XP + 68, YP + 52)
                G3.DrawString("不透水層", fontHP1, hatubr, XP + 120, YP + 110)
                G3.DrawString("(施工基面)", fontHP1, hatubr, XP + 205, YP + 86)

                ' Line from (83,32) on the water line down to (183,72) on the downstream slope
                ' (133 + (72 - 22) = 183), with a gradient of 0.4. The short line from the
                ' slope/water intersection (103,32) meets it at (123,48), and the dash-dot segment
                ' retraces the same 0.4 gradient from x 83 to 123.
                G3.DrawLine(pen8, XP + 83, YP + 32, XP + 183, YP + 72)
                G3.DrawLine(pen8, XP + 103, YP + 32, XP + 123, YP + 48)
                G3.DrawLine(pen1, XP + 83, YP + 32, XP + 123, YP + 48)
                G3.DrawLine(pen1, XP + 173, YP + 68, XP + 193, YP + 82)
                ' Extension lines at x 83, 103 and 193 bound the horizontal dimensions drawn
                ' below. The 20-unit span from x 83 to 103 is measured back from where the water
                ' line meets the upstream slope.
                G3.DrawLine(pen8, XP + 83, YP + 24, XP + 83, YP + 60)
                G3.DrawLine(pen8, XP + 103, YP + 24, XP + 103, YP + 100)
                G3.DrawLine(pen8, XP + 193, YP + 60, XP + 193, YP + 82)

                ' Each short segment runs 8 right and 8 up, perpendicular to the 1:1 downstream
                ' slope, starting from the slope points at y 72 and 82 and from the toe at y 92.
                G3.DrawLine(pen8, XP + 183, YP + 72, XP + 191, YP + 64)
                G3.DrawLine(pen8, XP + 193, YP + 82, XP + 201, YP + 74)
                G3.DrawLine(pen8, XP + 203, YP + 92, XP + 211, YP + 84)

                ' Dimension lines: 0.3L3 spans x 83–103 (20 units), L3 spans the toe to x 103 (60
                ' units), and L1 spans x 83–193 at y 60. The last two run along the slope between
                ' the perpendicular ticks, for Δa and a, each covering 10 vertical units.
                G3.DrawLine(pen3, XP + 83, YP + 24, XP + 103, YP + 24)
                G3.DrawLine(pen3, XP + 43, YP + 100, XP + 103, YP + 100)
                G3.DrawLine(pen3, XP + 83, YP + 60, XP + 193, YP + 60)
                G3.DrawLine(pen3, XP + 191, YP + 64, XP + 201, YP + 74)
                G3.DrawLine(pen3, XP + 201, YP + 74, XP + 211, YP + 84)

                G3.DrawString("L1", fontHP1, hatubr, XP + 133, YP + 55)
                G3.DrawString("0.3L3", fontHP1, hatubr, XP + 87, YP + 19)
                G3.DrawString("L3", fontHP1, hatubr, XP + 67, YP + 95)
                G3.DrawString("Δa", fontHP1, hatubr, XP + 194, YP + 64)
                G3.DrawString("a", fontHP1, hatubr, XP + 206, YP + 74)

                ' Where the caption lands relative to this point depends on stringFormat01, which
                ' is defined outside this method.
                G3.DrawString("図－1　模　式　図", fontHP1, System.Drawing.Brushes.Black, XP + 119, YP + 128, stringFormat01)


            ' Same outline, water mark and upper dimensions as layout 1, plus a second ground line
            ' at y 120 that bounds a layer 28 units thick; the seepage construction is left out.
            Case 2

                Dim p5(3) As System.Drawing.Point
                p5(0) = New Point(XP + 43, YP + 92)
                p5(1) = New Point(XP + 113, YP + 22)
                p5(2) = New Point(XP + 133, YP + 22)
                p5(3) = New Point(XP + 203, YP + 92)
                Dim p11 As System.Drawing.Point() = p5

                Dim p6(3) As System.Drawing.Point
                p6(0) = New Point(XP + 47, YP + 32)
                p6(1) = New Point(XP + 43, YP + 28)
                p6(2) = New Point(XP + 51, YP + 28)
                p6(3) = New Point(XP + 47, YP + 32)
                Dim p10 As System.Drawing.Point() = p6

                G3.DrawLines(pen2, p11)
                G3.DrawLines(pen2, p10)

                G3.DrawLine(pen8, XP + 38, YP + 33, XP + 56, YP + 33)
                G3.DrawLine(pen8, XP + 40, YP + 34, XP + 54, YP + 34)
                G3.DrawLine(pen8, XP + 42, YP + 35, XP + 52, YP + 35)
                G3.DrawLine(pen8, XP + 27, YP + 22, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 35, YP + 32, XP + 103, YP + 32)

                G3.DrawLine(pen8, XP + 19, YP + 92, XP + 219, YP + 92)
                G3.DrawLine(pen8, XP + 19, YP + 120, XP + 219, YP + 120)
                G3.DrawLine(pen8, XP + 113, YP + 12, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 133, YP + 12, XP + 133, YP + 22)
                G3.DrawLine(pen8, XP + 43, YP + 92, XP + 43, YP + 108)
                G3.DrawLine(pen8, XP + 203, YP + 92, XP + 203, YP + 108)

                For I = 21 To 219 Step 5
                    G3.DrawLine(pen8, XP + I, YP + 92, XP + I - 4, YP + 96)
                    ' Both ground lines get the same 40 ticks in a single pass.
                    G3.DrawLine(pen8, XP + I, YP + 120, XP + I - 4, YP + 124)
                Next

                G3.DrawLine(pen3, XP + 27, YP + 22, XP + 27, YP + 92)
                ' Continues the x 27 dimension below the ground line down to y 120 for the layer
                ' thickness labelled d.
                G3.DrawLine(pen3, XP + 27, YP + 92, XP + 27, YP + 120)
                G3.DrawLine(pen3, XP + 35, YP + 32, XP + 35, YP + 92)
                G3.DrawLine(pen3, XP + 113, YP + 12, XP + 133, YP + 12)
                G3.DrawLine(pen3, XP + 43, YP + 108, XP + 203, YP + 108)

                G3.DrawString("L0", fontHP1, hatubr, XP + 120, YP + 7)
                G3.DrawString("L2", fontHP1, hatubr, XP + 120, YP + 103)
                G3.DrawString("ｈ", fontHP1, hatubr, XP + 21, YP + 52)
                G3.DrawString("ｄ", fontHP1, hatubr, XP + 21, YP + 101)
                G3.DrawString("Ｈ", fontHP1, hatubr, XP + 29, YP + 57)
                G3.DrawString("1:n1", fontHP1, hatubr, XP + 168, YP + 52)
                G3.DrawString("1:n2", fontHP1, hatubr, XP + 68, YP + 52)
                G3.DrawString("不透過性堤体", fontHP1, hatubr, XP + 108, YP + 52)

                G3.DrawString("透水層", fontHP1, hatubr, XP + 116, YP + 110)
                G3.DrawString("(施工基面)", fontHP1, hatubr, XP + 205, YP + 86)

                ' The caption sits at y 144, lower than layout 1's y 128, so it clears the ticks
                ' under the second ground line, which reach y 124.
                G3.DrawString("図－2　模　式　図", fontHP1, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)

            ' Layout 2's two ground lines and layer, with layout 1's seepage construction and its
            ' dimensions drawn on top; only the body label and the caption number differ.
            Case 3

                Dim p3(3) As System.Drawing.Point
                p3(0) = New Point(XP + 43, YP + 92)
                p3(1) = New Point(XP + 113, YP + 22)
                p3(2) = New Point(XP + 133, YP + 22)
                p3(3) = New Point(XP + 203, YP + 92)
                Dim p7 As System.Drawing.Point() = p3

                Dim p4(3) As System.Drawing.Point
                p4(0) = New Point(XP + 47, YP + 32)
                p4(1) = New Point(XP + 43, YP + 28)
                p4(2) = New Point(XP + 51, YP + 28)
                p4(3) = New Point(XP + 47, YP + 32)
                Dim p6 As System.Drawing.Point() = p4

                G3.DrawLines(pen2, p7)
                G3.DrawLines(pen2, p6)

                G3.DrawLine(pen8, XP + 38, YP + 33, XP + 56, YP + 33)
                G3.DrawLine(pen8, XP + 40, YP + 34, XP + 54, YP + 34)
                G3.DrawLine(pen8, XP + 42, YP + 35, XP + 52, YP + 35)
                G3.DrawLine(pen8, XP + 27, YP + 22, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 35, YP + 32, XP + 103, YP + 32)

                G3.DrawLine(pen8, XP + 19, YP + 92, XP + 219, YP + 92)
                G3.DrawLine(pen8, XP + 19, YP + 120, XP + 219, YP + 120)
                G3.DrawLine(pen8, XP + 113, YP + 12, XP + 113, YP + 22)
                G3.DrawLine(pen8, XP + 133, YP + 12, XP + 133, YP + 22)
                G3.DrawLine(pen8, XP + 43, YP + 92, XP + 43, YP + 108)
                G3.DrawLine(pen8, XP + 203, YP + 92, XP + 203, YP + 108)

                For I = 21 To 219 Step 5
                    G3.DrawLine(pen8, XP + I, YP + 92, XP + I - 4, YP + 96)
                    G3.DrawLine(pen8, XP + I, YP + 120, XP + I - 4, YP + 124)
                Next

                G3.DrawLine(pen3, XP + 27, YP + 22, XP + 27, YP + 92)
                G3.DrawLine(pen3, XP + 27, YP + 92, XP + 27, YP + 120)
                G3.DrawLine(pen3, XP + 35, YP + 32, XP + 35, YP + 92)
                G3.DrawLine(pen3, XP + 113, YP + 12, XP + 133, YP + 12)
                G3.DrawLine(pen3, XP + 43, YP + 108, XP + 203, YP + 108)

                G3.DrawString("L0", fontHP1, hatubr, XP + 120, YP + 7)
                G3.DrawString("L2", fontHP1, hatubr, XP + 120, YP + 103)
                G3.DrawString("ｈ", fontHP1, hatubr, XP + 21, YP + 52)
                G3.DrawString("ｄ", fontHP1, hatubr, XP + 21, YP + 101)
                G3.DrawString("Ｈ", fontHP1, hatubr, XP + 29, YP + 57)
                G3.DrawString("1:n1", fontHP1, hatubr, XP + 168, YP + 52)
                G3.DrawString("1:n2", fontHP1, hatubr, XP + 68, YP + 52)
                G3.DrawString("透水性堤体", fontHP1, hatubr, XP + 108, YP + 52)

                G3.DrawString("透水層", fontHP1, hatubr, XP + 116, YP + 110)
                G3.DrawString("(施工基面)", fontHP1, hatubr, XP + 205, YP + 86)

                G3.DrawLine(pen8, XP + 83, YP + 32, XP + 183, YP + 72)
                G3.DrawLine(pen8, XP + 103, YP + 32, XP + 123, YP + 48)
                G3.DrawLine(pen1, XP + 83, YP + 32, XP + 123, YP + 48)
                G3.DrawLine(pen1, XP + 173, YP + 68, XP + 193, YP + 82)
                G3.DrawLine(pen8, XP + 83, YP + 24, XP + 83, YP + 60)
                G3.DrawLine(pen8, XP + 103, YP + 24, XP + 103, YP + 100)
                G3.DrawLine(pen8, XP + 193, YP + 60, XP + 193, YP + 82)

                G3.DrawLine(pen8, XP + 183, YP + 72, XP + 191, YP + 64)
                G3.DrawLine(pen8, XP + 193, YP + 82, XP + 201, YP + 74)
                G3.DrawLine(pen8, XP + 203, YP + 92, XP + 211, YP + 84)

                G3.DrawLine(pen3, XP + 83, YP + 24, XP + 103, YP + 24)
                G3.DrawLine(pen3, XP + 43, YP + 100, XP + 103, YP + 100)
                G3.DrawLine(pen3, XP + 83, YP + 60, XP + 193, YP + 60)
                G3.DrawLine(pen3, XP + 191, YP + 64, XP + 201, YP + 74)
                G3.DrawLine(pen3, XP + 201, YP + 74, XP + 211, YP + 84)

                G3.DrawString("L1", fontHP1, hatubr, XP + 133, YP + 55)
                G3.DrawString("0.3L3", fontHP1, hatubr, XP + 87, YP + 19)
                G3.DrawString("L3", fontHP1, hatubr, XP + 67, YP + 95)
                G3.DrawString("Δa", fontHP1, hatubr, XP + 194, YP + 64)
                G3.DrawString("a", fontHP1, hatubr, XP + 206, YP + 74)

                G3.DrawString("図－3　模　式　図", fontHP1, System.Drawing.Brushes.Black, XP + 119, YP + 144, stringFormat01)

        End Select


    End Sub
#End Region
End Class
