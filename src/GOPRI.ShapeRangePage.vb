' Prints the shape-range page of the report. Each page bumps the page counter and draws the shared
' border, date, page number and footer. It then draws a title, a grid-lined table of D(5) points
' read as X,Y pairs from PR, and a plan drawing placed by the PLAN* fields.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Drawing
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

#Region "Event Handlers"
    Private Sub PrintDocument2_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        ' The counter advances once per printed page, before any page furniture is drawn.
        PNO = PNO + 1
        'ページ罫線
        PrintArea(e.Graphics)
        '日付印字
        PageDate(e.Graphics)
        '頁数印字
        PageNumber(e.Graphics)
        'ページフッダー
        PageFooter(e.Graphics)
        With e.Graphics
            .DrawString(Str(BPNON), FONTAP, Brushes.Black, 20, 1100)
            If OBI = 1 Then
                .DrawString("  2.　断面二次元浸透排水幅（井戸半径）・形状範囲", FONTAP, Brushes.Black, 116, 100)
                ' D(10) is doubled here, so a D(10) of 1.5 prints as 3.000 m.
                PTEXT(1) = Format(D(10) * 2, "      断面二次元浸透排水幅（井戸半径Ｘ2）：2ｒ＝###,###,##0.000 m")
                .DrawString(PTEXT(1), FONTAP, Brushes.Black, 132, 132)

                ' The extra width line pushes the table's base height J from 140 down to 172.
                J = 172
            Else
                .DrawString("  2.　形状範囲", FONTAP, Brushes.Black, 116, 100)
                J = 140

            End If

            ' There are D(5)+2 horizontal rules: one above the header, one below it, and one under
            ' each point. With D(5)=4, six rules run from J3 to J3+100.
            J2 = D(5) + 1
            J3 = J + 65
            For I = 0 To J2
                J4 = J3 + I * 20
                .DrawLine(Pens.Black, 244, J4, 484, J4)
            Next
            ' J4 still holds the last rule's height, so the vertical lines stop at the table's
            ' bottom edge.
            .DrawLine(Pens.Black, 244, J3, 244, J4)
            .DrawLine(Pens.Black, 292, J3, 292, J4)
            .DrawLine(Pens.Black, 388, J3, 388, J4)
            .DrawLine(Pens.Black, 484, J3, 484, J4)
            .DrawString("形状範囲の座標(m)", FONTAP, Brushes.Black, 364, J + 48, stringFormat01)
            .DrawString("番号", FONTAP, Brushes.Black, 268, J + 68, stringFormat01)
            .DrawString("Ｘ座標(m)", FONTAP, Brushes.Black, 340, J + 68, stringFormat01)
            .DrawString("Ｙ座標(m)", FONTAP, Brushes.Black, 436, J + 68, stringFormat01)
            J5 = J + 88
            J6 = 14
            For I = 1 To D(5)

                .DrawString(I, FONTAP, Brushes.Black, 276, J5, stringFormat02)
                .DrawString(PR(J6), FONTAP, Brushes.Black, 384, J5, stringFormat02)
                .DrawString(PR(J6 + 1), FONTAP, Brushes.Black, 480, J5, stringFormat02)
                J6 = J6 + 2
                J5 = J5 + 20
            Next


            PLANX = 200
            ' The plan sits 12 px higher for each point fewer than 12. For example, D(5)=4 gives
            ' 1020-96=924.
            PLANY = 1020 - (12 - D(5)) * 12
            If D(5) < 6 Then
                PLANX1 = 500 : PLANY1 = 500 : PLANSIZEX = 300 : PLANSIZEY = 300
            Else
                PLANX1 = 500 : PLANY1 = 400 : PLANSIZEX = 300 : PLANSIZEY = 300
            End If
            PLAN(e.Graphics)
            If D(1) = 1 Then
                .DrawString("図－1.2.1　形状範囲", FONTAP, Brushes.Black, 300, PLANY + 28)
            Else
                .DrawString("図－1.2.1　形状範囲", FONTAP, Brushes.Black, 300, PLANY + 28)
            End If

        End With
    End Sub
#End Region
End Class
