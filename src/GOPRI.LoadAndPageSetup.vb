' Loads one saved calculation record from a random-access file into shared arrays and scalars. It
' turns most of those values into a string table for printing and works out plan minima and layout
' codes. It then fills a table-of-contents list whose entries depend on the case mode in OBI and
' on C(0). The other handlers enable option groups, open combo boxes on focus, and copy the shared
' page settings into the print documents for the current mode before calling PageSet and
' refreshing the preview. These handlers read OBI and C(0), which only the load handler fills in.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Partial Public Class GOPRI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every value is read by a fixed record number, so these numbers must match whatever writes
    ''' savefile. Moving one record here alone would silently read a different field.
    ''' </summary>
    Private Sub GOPRI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A NEWF of 999 skips all loading and form setup, so the data, preview and list stay as
        ' they were.
        If NEWF = 999 Then Exit Sub

        ' The bitmap paths are built from the process working directory, not the executable's
        ' folder. The figures are only found if the program is started from the folder that holds
        ' them.
        Dim CURDIR As String = System.IO.Directory.GetCurrentDirectory()
        GRAPPATH1 = Path.Combine(CURDIR, "Fig-TYPE1.BMP")
        GRAPPATH2 = Path.Combine(CURDIR, "Fig-TYPE2.BMP")
        GRAPPATH3 = Path.Combine(CURDIR, "Fig-TYPE3.BMP")
        GRAPPATH4 = Path.Combine(CURDIR, "Fig-TYPE4.BMP")
        GRAPPATH5 = Path.Combine(CURDIR, "Fig-TYPE5.BMP")
        GRAPPATH6 = Path.Combine(CURDIR, "Fig-TYPE6.BMP")
        GRAPPATH7 = Path.Combine(CURDIR, "Fig-TYPE7.BMP")
        GRAPPATH8 = Path.Combine(CURDIR, "Fig-TYPE8.BMP")
        GRAPPATH9 = Path.Combine(CURDIR, "Fig-TYPE9.BMP")
        GRAPPATH10 = Path.Combine(CURDIR, "Fig-TYPE10.BMP")
        GRAPPATH11 = Path.Combine(CURDIR, "Fig-TYPE11.BMP")
        GRAPPATH12 = Path.Combine(CURDIR, "Fig-TYPE12.BMP")
        GRAPPATH13 = Path.Combine(CURDIR, "Fig-TYPE13.BMP")
        GRAPPATH14 = Path.Combine(CURDIR, "Fig-TYPE14.BMP")
        GRAPPATH15 = Path.Combine(CURDIR, "Fig-TYPE15.BMP")
        GRAPPATH16 = Path.Combine(CURDIR, "Fig-Casagrande.BMP")
        GRAPPATH17 = Path.Combine(CURDIR, "Fig-Casagrande_C.BMP")
        GRAPPATH18 = Path.Combine(CURDIR, "Fig-Casagrande2.BMP")

        ' FreeFile returns an unused file number. Random mode lets each FileGet fetch one value by
        ' record number, in any order.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        FileGet(filenum, TITLE, 1)
        FileGet(filenum, PONP, 2)
        ' D(0) to D(10) come from records 3 to 13; for example I=0 reads record 3 and I=10 reads
        ' record 13.
        For I = 0 To 10
            J = I + 3
            FileGet(filenum, D(I), J)
        Next

        ' The X and Y values of row 0 are interleaved from record 14. I=0 reads records 14 and 15,
        ' and I=11 reads 36 and 37, so records 14 to 37 are used.
        J = 14
        For I = 0 To 11
            FileGet(filenum, X(0, I), J)
            FileGet(filenum, Y(0, I), J + 1)
            J = J + 2
        Next

        ' C(I) sits at record I+38, so C(0) is 38 and C(11) is 49. The PR table below relies on
        ' this same numbering.
        For I = 0 To 11
            J = I + 38
            FileGet(filenum, C(I), J)
        Next
        ' U(I) sits at record I+50, which covers records 50 to 63.
        For I = 0 To 13
            J = I + 50
            FileGet(filenum, U(I), J)
        Next

        ' D(11) to D(15) continue at records 64 to 68, so D(13) is record 66.
        For I = 11 To 15
            J = I + 53
            FileGet(filenum, D(I), J)
        Next

        FileGet(filenum, Z(0), 70)
        FileGet(filenum, Z(1), 71)
        FileGet(filenum, Z(2), 72)

        FileGet(filenum, TEKIYOU, 77)
        FileGet(filenum, SANTEI, 80)
        FileGet(filenum, EIKYO, 81)
        FileGet(filenum, DAISUU, 82)
        FileGet(filenum, HAISUI, 83)
        FileGet(filenum, YAITA, 85)
        FileGet(filenum, OBI, 86)
        FileGet(filenum, KANNYU, 87)

        FileGet(filenum, ENTYOU, 88)
        FileGet(filenum, TOUSUI, 90)
        FileGet(filenum, KEISUU, 91)

        ' Modes 2 and 3 read C(12) to C(45) from records 118 to 151. Other modes read only C(12)
        ' to C(32) from records 118 to 138, and take C(33) and C(34) from the separate records 704
        ' and 199.
        If OBI = 2 Or OBI = 3 Then
            For I = 12 To 45
                J = I + 106
                FileGet(filenum, C(I), J)
            Next
        Else
            For I = 12 To 32
                J = I + 106
                FileGet(filenum, C(I), J)
            Next
            FileGet(filenum, C(33), 704)
            FileGet(filenum, C(34), 199)
        End If
        'C
        J = 200
        ' F is filled row by row from record 200. F(0,0) is 200, F(0,4) is 204, F(1,0) is 205, and
        ' F(3,4) is 219.
        For I = 0 To 3
            For I1 = 0 To 4
                FileGet(filenum, F(I, I1), J)
                J = J + 1
            Next
        Next
        ' U(14) to U(36) come from records 248 to 270, so U(24) is record 258.
        For I = 14 To 36
            J = I + 234
            FileGet(filenum, U(I), J)
            'U
        Next

        ' T(0) to T(9) come from records 380 to 389.
        J = 380
        For I = 0 To 9
            FileGet(filenum, T(I), J)
            J = J + 1
        Next
        ' These single values come from records 705 to 710. Each record number is reused below as
        ' the PR index for the same value.
        FileGet(filenum, U(38), 705)
        FileGet(filenum, D(17), 706)
        FileGet(filenum, U(39), 707)
        FileGet(filenum, D(21), 708)
        FileGet(filenum, D(22), 709)
        FileGet(filenum, T(51), 710)
        ' Record 800 holds the text ComName. The numeric loops below skip 800 so it is never read
        ' as a number. LINE1 keeps its length.
        FileGet(filenum, ComName, 800)
        LINE1 = Len(ComName)
        TextBoxC.Text = ComName
        J = 1201

        ' DT is filled row by row from record 1201, two values per row, which ends at record 1220.
        For I = 0 To 9
            For I1 = 0 To 1
                FileGet(filenum, DT(I, I1), J)
                J = J + 1
            Next
        Next

        ' HK uses records 1221 to 1230 and HS uses 1231 to 1240. This packing follows straight on
        ' from DT's range.
        J = 1221
        For I = 0 To 9
            FileGet(filenum, HK(I), J)
            J = J + 1
        Next

        J = 1231
        For I = 0 To 9
            FileGet(filenum, HS(I), J)

            J = J + 1
        Next

        ' HDW(0) to HDW(10) come from records 1730 to 1740.
        J = 1730
        For I = 0 To 10
            FileGet(filenum, HDW(I), J)
            J = J + 1
        Next

        FileGet(filenum, U(39), 707)


        ' PR(n) generally holds the printable text of record n. Entries 1 and 2 keep the raw title
        ' and PONP values unformatted.
        PR(1) = TITLE
        PR(2) = PONP

        ' Records 3 to 559 get thousands separators and three decimals; 1234.5 becomes
        ' "1,234.500".
        For I = 3 To 559
            FileGet(filenum, A, I)
            PR(I) = Format(A, "###,##0.000")
        Next
        ' Records 560 to 599 use a ten-digit scientific format instead, because fixed three
        ' decimals would print small values as 0.000.
        For I = 560 To 599
            FileGet(filenum, A, I)
            PR(I) = Format(A, "0.0000000000e+00")
        Next
        For I = 600 To 799
            FileGet(filenum, A, I)
            PR(I) = Format(A, "###,##0.000")
        Next
        ' The loops jump from 799 to 801 so the text at record 800 is not passed through the
        ' numeric variable A.
        For I = 801 To 1200
            FileGet(filenum, A, I)
            PR(I) = Format(A, "###,##0.000")
        Next

        ' LMAX starts at 0, so when D(13) is 0 or every W(1,I) is negative, it stays 0.
        LMAX = 0
        For I = 0 To D(13) - 1
            If LMAX < W(1, I) Then LMAX = W(1, I)
        Next
        ' PR(0) and PR(711) hold differences rather than single records; C(2)=10 and C(4)=3.5 give
        ' "6.500".
        T1 = C(2) - C(4)
        PR(0) = Format(T1, "##0.000")
        T2 = U(1) - U(3)
        PR(711) = Format(T2, "##0.000")
        ' These lines overwrite entries from the loops with mode-specific precision. Each index
        ' equals the value's own record number; for example C(7) is record 45 and C(39) is record
        ' 145.
        If OBI = 2 Or OBI = 3 Then

            PR(45) = Format(C(7), "##0.0000000")
            PR(46) = Format(C(8), "##0.0000000")
            PR(47) = Format(C(9), "##0.000")

            PR(145) = Format(C(39), "###,##0.0000")
            PR(146) = Format(C(40), "###,##0.0000")
        Else
            PR(45) = Format(C(7), "###,##0.000")
            PR(46) = Format(C(8), "###,##0.0000000000")
            PR(47) = Format(C(9), "###,##0.0000000000")
        End If


        ' U(7) is record 57 and D(13) is record 66, so these reformat the same values that the
        ' loops already wrote.
        PR(48) = Format(C(10), "##0.000")
        PR(49) = Format(C(11), "###,###,##0.000")

        PR(57) = Format(U(7), "###,##0.0000000000")
        PR(58) = Format(U(8), "###,##0.0000000000")
        PR(60) = Format(U(10), "#0.000")
        PR(61) = Format(U(11), "###,###,###0.000")
        PR(62) = Format(U(12), "0.00000000e+00")

        PR(66) = Format(D(13), "##0")
        PR(82) = Format(DAISUU, "##0")

        PR(119) = Format(C(13), "###,###,##0.000")
        PR(118) = Format(C(12), "###,###,##0.000")

        PR(128) = Format(C(22), "##0")
        PR(131) = Format(C(25), "###,###,##0.000")
        PR(258) = Format(U(24), "##0")
        PR(263) = Format(U(29), "###,###,###0.000")
        PR(259) = Format(U(25), "0.00000000e+00")
        PR(380) = Format(T(0), "0.00000000e+00")

        PR(382) = Format(T(2), "0.00000000e+00")
        PR(399) = Format(T(19), "###,##0.0000000000")

        PR(712) = Format(LMAX, "###,##0.000")

        ' PR(708) and PR(709) take D(21) and D(22) directly, with no format string.
        PR(708) = D(21)
        PR(709) = D(22)

        PR(710) = Format(T(51), "###,###,###,##0.000")

        ' Both minima start at 0, so they can never be positive. X values of 5, -2 and 3 give -2,
        ' and all-positive values give 0.
        PLANXMIN = 0
        PLANYMIN = 0
        For I = 0 To D(5) - 1
            PLANXMIN = Math.Min(PLANXMIN, X(0, I))
            PLANYMIN = Math.Min(PLANYMIN, Y(0, I))
        Next

        ' The same clamped minimum is taken over row 1 of X and Y for the first D(13) points.
        DWPXMIN = 0
        DWPYMIN = 0
        For I = 0 To D(13) - 1
            DWPXMIN = Math.Min(DWPXMIN, X(1, I))
            DWPYMIN = Math.Min(DWPYMIN, Y(1, I))
        Next


        ' JR depends only on D(0). JRP depends on D(13), and when D(0) is 1 also on C(0). For
        ' example, D(0)=1, D(13)=15 and C(0)=2 give JR 12 and JRP 5.
        If D(0) = 1 Then
            JR = 12
            If D(13) > 18 Then
                JRP = 3
                If C(0) = 2 Then JRP = 6
            ElseIf D(13) < 13 Then
                JRP = 1
                If C(0) = 2 Then JRP = 4
            Else
                JRP = 2
                If C(0) = 2 Then JRP = 5
            End If


        Else
            ' For other D(0) values the lower threshold is 9 instead of 13 and C(0) is ignored;
            ' D(13)=10 gives JRP 2.
            JR = 8
            If D(13) > 18 Then
                JRP = 3
            ElseIf D(13) < 9 Then
                JRP = 1
            Else
                JRP = 2
            End If

        End If

        ' Closing it here releases savefile before the preview starts drawing.
        FileClose(filenum)
        ' WAKUSEN is set only after the file is closed, so it is set only when every read above
        ' succeeded.
        WAKUSEN = 1


        PrintPreviewControl1.Visible = True

        PrintPreviewControl1.Columns = 1

        ' Setting Value raises ValueChanged only if the value actually changes; that handler runs
        ' PageSet and redraws the preview.
        NumericUpDown1.Value = 1

        ' All position groups and offset spinners start disabled. The CheckBox handlers below are
        ' the only code here that enables them again.
        GroupBoxA.Enabled = False
        GroupBoxB.Enabled = False
        GroupBoxC.Enabled = False

        GroupBoxA2.Enabled = False
        GroupBoxB2.Enabled = False
        GroupBoxC2.Enabled = False

        NumericUpDownAX.Enabled = False
        NumericUpDownAY.Enabled = False

        NumericUpDownBX.Enabled = False
        NumericUpDownBY.Enabled = False

        NumericUpDownCX.Enabled = False
        NumericUpDownCY.Enabled = False

        BPNOM = 24

        ' Each entry after the heading starts with a number before the colon. Mode 2 with C(0)=2
        ' drops the required-drainage entry, so the pump section moves to entry 3. Any OBI outside
        ' 0 to 3 gets only the heading lines.
        ListBox1.Items.Add("")
        ListBox1.Items.Add(" 　　　目　　　次")
        ListBox1.Items.Add("")

        ListBox1.Items.Add(" 1:§1.設計条件")
        If OBI = 0 Then
            ListBox1.Items.Add(" 1:　1.地層・地下水状態")
            ListBox1.Items.Add(" 2:　  地層")
            ListBox1.Items.Add(" 3:　2.仮想井戸半径・形状範囲")
            ListBox1.Items.Add(" 4:§2.軸対称浸透排水の計算")
            ListBox1.Items.Add(" 5: 1.地下掘削部全体の必要排水量")
            ListBox1.Items.Add(" 6:§3.排水ポンプ")
        ElseIf OBI = 1 Then
            ListBox1.Items.Add(" 1:　1.地層・地下水状態")
            ListBox1.Items.Add(" 2:　  地層")
            ListBox1.Items.Add(" 3:　2.仮想井戸半径・形状範囲")
            ListBox1.Items.Add(" 4:§2.断面二次元浸透排水の計算")
            ListBox1.Items.Add(" 5: 1.地下掘削部全体の必要排水量")
            ListBox1.Items.Add(" 6:§3.排水ポンプ")
        ElseIf OBI = 2 Then
            ListBox1.Items.Add(" 1:　1.堤体・地層状態")
            ListBox1.Items.Add(" 2:§2.土提による締切りの浸透排水の計算")
            If C(0) = 2 Then
                ListBox1.Items.Add(" 3:§3.排水ポンプ")
            Else
                ListBox1.Items.Add(" 3: 1.締切り部全体の必要排水量")
                ListBox1.Items.Add(" 4:§3.排水ポンプ")
            End If


        ElseIf OBI = 3 Then
            ListBox1.Items.Add(" 1:　1.締切り・地層状態")
            If C(0) = 1 Then
                ListBox1.Items.Add(" 2:§2.１重矢板締切りの浸透排水の計算")
            Else
                ListBox1.Items.Add(" 2:§2.２重矢板締切りの浸透排水の計算")
            End If
            ListBox1.Items.Add(" 3:§3.排水ポンプ")
        End If

        ' PLANX and PLANY are reset to 0 each time the form loads.
        PLANX = 0
        PLANY = 0


    End Sub


    ''' <summary>
    ''' Each position checkbox controls a pair of group boxes together, so the two groups are always
    ''' enabled or disabled as one.
    ''' </summary>
    Private Sub CheckBoxA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxA.CheckedChanged
        GroupBoxA.Enabled = CheckBoxA.Checked
        GroupBoxA2.Enabled = CheckBoxA.Checked
    End Sub

    Private Sub CheckBoxB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxB.CheckedChanged
        GroupBoxB.Enabled = CheckBoxB.Checked
        GroupBoxB2.Enabled = CheckBoxB.Checked
    End Sub

    Private Sub CheckBoxC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxC.CheckedChanged
        GroupBoxC.Enabled = CheckBoxC.Checked
        GroupBoxC2.Enabled = CheckBoxC.Checked
    End Sub

    ''' <summary>
    ''' Each offset checkbox enables the X and Y spinners of one position as a pair.
    ''' </summary>
    Private Sub CheckBoxAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxAS.CheckedChanged
        NumericUpDownAX.Enabled = CheckBoxAS.Checked
        NumericUpDownAY.Enabled = CheckBoxAS.Checked
    End Sub

    Private Sub CheckBoxBS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxBS.CheckedChanged
        NumericUpDownBX.Enabled = CheckBoxBS.Checked
        NumericUpDownBY.Enabled = CheckBoxBS.Checked
    End Sub

    Private Sub CheckBoxCS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxCS.CheckedChanged
        NumericUpDownCX.Enabled = CheckBoxCS.Checked
        NumericUpDownCY.Enabled = CheckBoxCS.Checked
    End Sub
    ''' <summary>
    ''' Opening the list as soon as the control gets focus lets the user pick an entry without
    ''' clicking the arrow.
    ''' </summary>
    Private Sub ComboBoxA1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxA1.Enter
        ComboBoxA1.DroppedDown = True
    End Sub
    Private Sub ComboBoxA2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxA2.Enter
        ComboBoxA2.DroppedDown = True
    End Sub
    Private Sub ComboBoxB1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxB1.Enter
        ComboBoxB1.DroppedDown = True
    End Sub
    Private Sub ComboBoxB2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxB2.Enter
        ComboBoxB2.DroppedDown = True
    End Sub
    Private Sub ComboBoxC_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxC.Enter
        ComboBoxC.DroppedDown = True
    End Sub
    Private Sub ComboBox6_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.Enter
        ComboBox6.DroppedDown = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()

    End Sub


    ''' <summary>
    ''' PageSet runs first so that the redraw triggered by InvalidatePreview uses the updated page
    ''' setup.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged

        Call PageSet()

        PrintPreviewControl1.InvalidatePreview()

    End Sub


    ''' <summary>
    ''' The dialog edits PPrintSetting. A dialog error is shown, but the copy step below still runs
    ''' with the current settings.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        Try
            Me.PageSetupDialog1.PageSettings = PPrintSetting
            Me.PageSetupDialog1.ShowDialog()

        Catch exp As System.Exception
            MessageBox.Show(exp.Message)
        End Try


        ' Only the print documents used by the current mode get the settings, and PageSet runs
        ' after they are assigned. For an OBI outside 0 to 3, nothing is copied and PageSet is not
        ' called.
        If OBI = 0 Or OBI = 1 Then
            Try

                PrintDocument1.DefaultPageSettings = PPrintSetting

                PrintDocument23.DefaultPageSettings = PPrintSetting
                PrintDocument2.DefaultPageSettings = PPrintSetting
                PrintDocument6.DefaultPageSettings = PPrintSetting
                PrintDocument7.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch exp As System.Exception
                MessageBox.Show(exp.Message)
            End Try
        ElseIf OBI = 2 Then
            ' When C(0) is 2, PrintDocument3 is left out of the set that gets the new settings.
            If C(0) = 2 Then
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch exp As System.Exception
                    MessageBox.Show(exp.Message)
                End Try
            Else
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument3.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch exp As System.Exception
                    MessageBox.Show(exp.Message)
                End Try
            End If
        ElseIf OBI = 3 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument5.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch exp As System.Exception
                MessageBox.Show(exp.Message)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clicking the form or the preview repeats the same per-mode settings copy as Button5, but
    ''' without opening the dialog.
    ''' </summary>
    Private Sub GOPRI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click, PrintPreviewControl1.Click


        If OBI = 0 Or OBI = 1 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting

                PrintDocument23.DefaultPageSettings = PPrintSetting
                PrintDocument2.DefaultPageSettings = PPrintSetting
                PrintDocument6.DefaultPageSettings = PPrintSetting
                PrintDocument7.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch exp As System.Exception
                MessageBox.Show(exp.Message)
            End Try
        ElseIf OBI = 2 Then
            If C(0) = 2 Then
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch exp As System.Exception
                    MessageBox.Show(exp.Message)
                End Try
            Else
                Try
                    PrintDocument1.DefaultPageSettings = PPrintSetting
                    PrintDocument3.DefaultPageSettings = PPrintSetting
                    PrintDocument5.DefaultPageSettings = PPrintSetting
                    PrintDocument19.DefaultPageSettings = PPrintSetting
                    PageSet()
                    Me.Show()
                Catch exp As System.Exception
                    MessageBox.Show(exp.Message)
                End Try
            End If
        ElseIf OBI = 3 Then
            Try
                PrintDocument1.DefaultPageSettings = PPrintSetting
                PrintDocument5.DefaultPageSettings = PPrintSetting
                PrintDocument19.DefaultPageSettings = PPrintSetting
                PageSet()
                Me.Show()
            Catch exp As System.Exception
                MessageBox.Show(exp.Message)
            End Try
        End If

    End Sub


End Class
