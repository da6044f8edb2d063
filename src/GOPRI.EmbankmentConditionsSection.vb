' Draws a schematic embankment cross-section as figure 1 onto a supplied Graphics, in one of three
' variants picked by C(0). VIEW0 takes its drawing origin from the shared form fields PLANX and
' PLANY, copied into XP and YP, so those must be set before it is called. Every shape is then
' placed as a fixed offset from that origin, at half scale in millimetres. Case 1 draws a single
' hatched base layer. Cases 2 and 3 add a second hatched layer below it with a depth dimension,
' and differ from each other only in the label inside the embankment.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System
Imports System.Drawing

Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region "VIEW0"
    ''' <summary>
    ''' Draws nothing beyond the field resets and the transform setup when C(0) is not 1, 2 or 3.
    ''' </summary>
    Private Sub VIEW0(ByVal VI9 As Graphics)
        ' Resets the shared position fields before XP and YP are overwritten with the plan origin
        ' below.
        XP = 0
        YP = 0
        SP = 0
        XP1 = 5
        YP1 = 0

        XP = PLANX
        YP = PLANY

        Dim FB As Pen = New Pen(Color.Black)
        Dim FB2 As HatchBrush = New HatchBrush(HatchStyle.BackwardDiagonal, Color.Black)

        ' ResetTransform clears any earlier transform first, so calling this twice does not
        ' compound the 0.5 scale into 0.25.
        VI9.ResetTransform()
        VI9.ScaleTransform(0.5, 0.5)

        Dim FP4 As Pen
        Dim FP1 As Pen
        Dim FP5 As Pen
        Dim FP3 As Pen
        Dim FP2 As Pen

        ' Pen widths are in page units. With the half scale applied, a width of 0.4 prints as 0.2
        ' mm.
        FP4 = New Pen(System.Drawing.Color.Black, 0.1)
        FP1 = New Pen(System.Drawing.Color.Black, 0.4)
        FP5 = New Pen(System.Drawing.Color.Black, 0.2)
        FP3 = New Pen(Color.Black, 0.2)
        FP2 = New Pen(Color.Black, 0.2)

        Dim FF1 As Font = New Font("Arial", 14)
        Dim FF2 As Font = New Font("MS UI Gothic", 11, FontStyle.Regular)
        Dim FF4 As Font = New Font("MS UI Gothic", 14, FontStyle.Regular)
        Dim FF3 As Font = New Font("MS UI Gothic", 9, FontStyle.Regular)


        ' With millimetre page units and a 0.5 world scale, every offset below is half a
        ' millimetre. For example, the 200-unit ground line is 100 mm long.
        VI9.PageUnit = GraphicsUnit.Millimeter

        FP4.DashStyle = Drawing2D.DashStyle.DashDot
        ' Arrow cap sizes are multiples of the pen width. On the 0.2 pens, each arrowhead is 1.6
        ' by 2 units, which is 0.8 by 1 mm.
        FP5.CustomStartCap = New AdjustableArrowCap(2 * 4, 2.5 * 4, False)
        FP5.CustomEndCap = New AdjustableArrowCap(2 * 4, 2.5 * 4, False)
        FP3.CustomEndCap = New AdjustableArrowCap(2 * 4, 2.5 * 4, False)

        ' Each case redraws the shared outline in full instead of layering on a common part.
        Select Case C(0)
            Case 1
                ' Trapezoid outline: the crest runs from x 113 to 133 (20 units), the base from 43
                ' to 203 (160 units), and both slopes drop 70 units over a 70-unit run.
                Dim points1() As Point = {New Point((XP + 43), (YP + 92)), New Point((XP + 113), (YP + 22)), New Point((XP + 133), (YP + 22)), New Point((XP + 203), (YP + 92))}
                ' Closed small downward triangle whose tip sits at y 32. The three shortening
                ' lines below it, of 18, 14 and 10 units, complete the marker.
                Dim points2() As Point = {New Point(XP + 47, YP + 32), New Point(XP + 43, YP + 28), New Point(XP + 51, YP + 28), New Point(XP + 47, YP + 32)}
                VI9.DrawLines(FP1, points1)
                VI9.DrawLines(FP1, points2)
                VI9.DrawLine(FP2, XP + 38, YP + 33, XP + 38 + 18, YP + 33)
                VI9.DrawLine(FP2, XP + 40, YP + 34, XP + 40 + 14, YP + 34)
                VI9.DrawLine(FP2, XP + 42, YP + 35, XP + 42 + 10, YP + 35)
                ' Horizontal reference lines end exactly on the left slope, where x = 43 + (92 −
                ' y). At y 22 that gives 113, and at y 32 it gives 103.
                VI9.DrawLine(FP2, XP + 27, YP + 22, XP + 27 + 86, YP + 22)
                VI9.DrawLine(FP2, XP + 35, YP + 32, XP + 35 + 68, YP + 32)
                VI9.DrawLine(FP2, XP + 19, YP + 92, XP + 19 + 200, YP + 92)
                ' Extension lines for the crest and base width dimensions: 10 units above the
                ' crest corners and 16 units below the base corners.
                VI9.DrawLine(FP2, XP + 113, YP + 22 - 10, XP + 113, YP + 22)
                VI9.DrawLine(FP2, XP + 133, YP + 22 - 10, XP + 133, YP + 22)
                VI9.DrawLine(FP2, XP + 43, YP + 92, XP + 43, YP + 92 + 16)
                VI9.DrawLine(FP2, XP + 203, YP + 92, XP + 203, YP + 92 + 16)
                ' Hatches under the ground line with 40 ticks, at x 21, 26, … 216. Each runs 4
                ' units left and 4 down.
                For I = 21 To 219 Step 5
                    VI9.DrawLine(FP2, XP + I, YP + 92, XP + I - 4, YP + 92 + 4)
                Next
                ' Double-headed vertical dimensions from the ground line up to y 22 (70 units) and
                ' up to y 32 (60 units), followed by the crest-width and base-width arrows.
                VI9.DrawLine(FP5, XP + 19 + 8, YP + 22, XP + 19 + 8, YP + 92)
                VI9.DrawLine(FP5, XP + 19 + 16, YP + 32, XP + 19 + 16, YP + 92)
                VI9.DrawLine(FP5, XP + 113, YP + 22 - 10, XP + 133, YP + 22 - 10)
                VI9.DrawLine(FP5, XP + 43, YP + 92 + 16, XP + 203, YP + 92 + 16)
                ' Labels are filled with the diagonal hatch brush FB2. Only the title below uses
                ' solid black.
                VI9.DrawString("L0", FF4, FB2, XP + 119 + 1, YP + 6 + 1)
                VI9.DrawString("L2", FF4, FB2, XP + 119 + 1, YP + 91 + 12)
                VI9.DrawString("ｈ", FF4, FB2, XP + 16 + 5, YP + 47 + 5)
                VI9.DrawString("Ｈ", FF4, FB2, XP + 21 + 8, YP + 50 + 7)
                VI9.DrawString("1:n1", FF4, FB2, XP + 152 + 16, YP + 47 + 5)
                VI9.DrawString("1:n2", FF4, FB2, XP + 52 + 16, YP + 47 + 5)
                VI9.DrawString("不透水層", FF4, FB2, XP + 101 + 11, YP + 103 + 7)
                VI9.DrawString("(施工基面)", FF4, FB2, XP + 186 + 19, YP + 81 + 5)
                ' The title sits at y 128, just under the base-width arrow at 108 and its label.
                VI9.DrawString("図－1　模　式　図", FF4, Brushes.Black, XP + 97 + 22, YP + 123 + 5, stringFormat01)

            ' Same outline as case 1, plus a second ground line at y 120 with its own hatching and
            ' depth arrow.
            Case 2
                Dim points1() As Point = {New Point((XP + 43), (YP + 92)), New Point((XP + 113), (YP + 22)), New Point((XP + 133), (YP + 22)), New Point((XP + 203), (YP + 92))}
                Dim points2() As Point = {New Point(XP + 47, YP + 32), New Point(XP + 43, YP + 28), New Point(XP + 51, YP + 28), New Point(XP + 47, YP + 32)}
                VI9.DrawLines(FP1, points1)
                VI9.DrawLines(FP1, points2)
                VI9.DrawLine(FP2, XP + 38, YP + 33, XP + 38 + 18, YP + 33)
                VI9.DrawLine(FP2, XP + 40, YP + 34, XP + 40 + 14, YP + 34)
                VI9.DrawLine(FP2, XP + 42, YP + 35, XP + 42 + 10, YP + 35)
                VI9.DrawLine(FP2, XP + 27, YP + 22, XP + 27 + 86, YP + 22)
                VI9.DrawLine(FP2, XP + 35, YP + 32, XP + 35 + 68, YP + 32)
                VI9.DrawLine(FP2, XP + 19, YP + 92, XP + 19 + 200, YP + 92)
                ' Lower ground line, 28 units below the first. The ｄ arrow below spans this gap.
                VI9.DrawLine(FP2, XP + 19, YP + 120, XP + 19 + 200, YP + 120)
                VI9.DrawLine(FP2, XP + 113, YP + 22 - 10, XP + 113, YP + 22)
                VI9.DrawLine(FP2, XP + 133, YP + 22 - 10, XP + 133, YP + 22)
                VI9.DrawLine(FP2, XP + 43, YP + 92, XP + 43, YP + 92 + 16)
                VI9.DrawLine(FP2, XP + 203, YP + 92, XP + 203, YP + 92 + 16)
                For I = 21 To 219 Step 5
                    VI9.DrawLine(FP2, XP + I, YP + 92, XP + I - 4, YP + 92 + 4)
                    ' Second hatch row, 29 to 33 units below the y-91 reference, so it starts on
                    ' the y-120 line.
                    VI9.DrawLine(FP2, XP + I, YP + 91 + 29, XP + I - 4, YP + 91 + 33)
                Next
                VI9.DrawLine(FP5, XP + 19 + 8, YP + 22, XP + 19 + 8, YP + 92)
                ' Continues the x 27 dimension downward from 92 to 120, making it a separate arrow
                ' for the lower layer.
                VI9.DrawLine(FP5, XP + 19 + 8, YP + 92, XP + 19 + 8, YP + 120)
                VI9.DrawLine(FP5, XP + 19 + 16, YP + 32, XP + 19 + 16, YP + 92)
                VI9.DrawLine(FP5, XP + 113, YP + 22 - 10, XP + 133, YP + 22 - 10)
                VI9.DrawLine(FP5, XP + 43, YP + 92 + 16, XP + 203, YP + 92 + 16)
                VI9.DrawString("L0", FF4, FB2, XP + 119 + 1, YP + 6 + 1)
                VI9.DrawString("L2", FF4, FB2, XP + 119 + 1, YP + 91 + 12)
                VI9.DrawString("ｈ", FF4, FB2, XP + 16 + 5, YP + 47 + 5)
                VI9.DrawString("ｄ", FF4, FB2, XP + 16 + 5, YP + 96 + 5)
                VI9.DrawString("Ｈ", FF4, FB2, XP + 21 + 8, YP + 50 + 7)
                VI9.DrawString("1:n1", FF4, FB2, XP + 152 + 16, YP + 47 + 5)
                VI9.DrawString("1:n2", FF4, FB2, XP + 52 + 16, YP + 47 + 5)
                VI9.DrawString("不透過性堤体", FF4, FB2, XP + 81 + 27, YP + 47 + 5)
                VI9.DrawString("透水層", FF4, FB2, XP + 100 + 16, YP + 103 + 7)
                VI9.DrawString("(施工基面)", FF4, FB2, XP + 186 + 19, YP + 81 + 5)
                ' The title moves down to y 144 (113 + 16 + 15) so it clears the lower hatching,
                ' which ends at y 124.
                VI9.DrawString("図－1　模　式　図", FF4, Brushes.Black, XP + 97 + 22, YP + 113 + 16 + 15, stringFormat01)

            ' Identical to case 2 except for the text drawn inside the embankment.
            Case 3
                Dim points1() As Point = {New Point((XP + 43), (YP + 92)), New Point((XP + 113), (YP + 22)), New Point((XP + 133), (YP + 22)), New Point((XP + 203), (YP + 92))}
                Dim points2() As Point = {New Point(XP + 47, YP + 32), New Point(XP + 43, YP + 28), New Point(XP + 51, YP + 28), New Point(XP + 47, YP + 32)}
                VI9.DrawLines(FP1, points1)
                VI9.DrawLines(FP1, points2)
                VI9.DrawLine(FP2, XP + 38, YP + 33, XP + 38 + 18, YP + 33)
                VI9.DrawLine(FP2, XP + 40, YP + 34, XP + 40 + 14, YP + 34)
                VI9.DrawLine(FP2, XP + 42, YP + 35, XP + 42 + 10, YP + 35)
                VI9.DrawLine(FP2, XP + 27, YP + 22, XP + 27 + 86, YP + 22)
                VI9.DrawLine(FP2, XP + 35, YP + 32, XP + 35 + 68, YP + 32)
                VI9.DrawLine(FP2, XP + 19, YP + 92, XP + 19 + 200, YP + 92)
                VI9.DrawLine(FP2, XP + 19, YP + 120, XP + 19 + 200, YP + 120)
                VI9.DrawLine(FP2, XP + 113, YP + 22 - 10, XP + 113, YP + 22)
                VI9.DrawLine(FP2, XP + 133, YP + 22 - 10, XP + 133, YP + 22)
                VI9.DrawLine(FP2, XP + 43, YP + 92, XP + 43, YP + 92 + 16)
                VI9.DrawLine(FP2, XP + 203, YP + 92, XP + 203, YP + 92 + 16)
                For I = 21 To 219 Step 5
                    VI9.DrawLine(FP2, XP + I, YP + 92, XP + I - 4, YP + 92 + 4)
                    VI9.DrawLine(FP2, XP + I, YP + 91 + 29, XP + I - 4, YP + 91 + 33)
                Next
                VI9.DrawLine(FP5, XP + 19 + 8, YP + 22, XP + 19 + 8, YP + 92)
                VI9.DrawLine(FP5, XP + 19 + 8, YP + 92, XP + 19 + 8, YP + 120)
                VI9.DrawLine(FP5, XP + 19 + 16, YP + 32, XP + 19 + 16, YP + 92)
                VI9.DrawLine(FP5, XP + 113, YP + 22 - 10, XP + 133, YP + 22 - 10)
                VI9.DrawLine(FP5, XP + 43, YP + 92 + 16, XP + 203, YP + 92 + 16)
                VI9.DrawString("L0", FF4, FB2, XP + 119 + 1, YP + 6 + 1)
                VI9.DrawString("L2", FF4, FB2, XP + 119 + 1, YP + 91 + 12)
                VI9.DrawString("ｈ", FF4, FB2, XP + 16 + 5, YP + 47 + 5)
                VI9.DrawString("ｄ", FF4, FB2, XP + 16 + 5, YP + 96 + 5)
                VI9.DrawString("Ｈ", FF4, FB2, XP + 21 + 8, YP + 50 + 7)
                VI9.DrawString("1:n1", FF4, FB2, XP + 152 + 16, YP + 47 + 5)
                VI9.DrawString("1:n2", FF4, FB2, XP + 52 + 16, YP + 47 + 5)
                ' This label is the only drawing that separates case 3 from case 2.
                VI9.DrawString("透水性堤体", FF4, FB2, XP + 81 + 27, YP + 47 + 5)
                VI9.DrawString("透水層", FF4, FB2, XP + 100 + 16, YP + 103 + 7)
                VI9.DrawString("(施工基面)", FF4, FB2, XP + 186 + 19, YP + 81 + 5)
                VI9.DrawString("図－1　模　式　図", FF4, Brushes.Black, XP + 97 + 22, YP + 113 + 16 + 15, stringFormat01)

        End Select

    End Sub
#End Region


End Class
