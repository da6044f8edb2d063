' Edits, stores and sketches the input set for a single or double cofferdam, kept in the shared
' arrays C and D and in shared scalars such as TEKIYOU, OBI and TOUSUI. On load the form reads
' these values from fixed record numbers of the random-access file savefile, fills the text boxes
' and draws a sketch whose layout follows C(0). Button401 checks every box in screen order and
' copies a few derived entries. It then asks for confirmation in a message box that a thread-local
' CBT hook moves, writes the values back to the same record numbers and sets NEW4 to 9999.
' Button402 blanks the boxes and sets NEW4 back to 999.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms
Public Class Form6
    ''' <summary>
    ''' With GWL_HINSTANCE this returns the module instance handle of this form's window, which
    ''' Button401 passes as hMod when installing the hook.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Int32) As IntPtr
    Public Const GWL_HINSTANCE As Integer = (-6)
    ''' <summary>
    ''' WH_CBT selects the computer-based-training hook type, and HCBT_ACTIVATE is the only hook
    ''' code CBTProc reacts to.
    ''' </summary>
    Private Const WH_CBT = 5
    Private Const HCBT_ACTIVATE = &H5
    ''' <summary>
    ''' CBTProc combines these flags so SetWindowPos only moves the message box, without resizing
    ''' it, changing its Z order or activating it.
    ''' </summary>
    Private Const SWP_NOSIZE = &H1
    Private Const SWP_NOZORDER = &H4
    Private Const SWP_NOACTIVATE = &H10
    ''' <summary>
    ''' Handle returned by SetWindowsHookEx, which CBTProc needs to remove the hook. It must be
    ''' stored before the hooked MsgBox appears.
    ''' </summary>
    Private intHookProcHandle As Int32
    ' Kept in a field so that the delegate lives as long as the native hook that calls it.
    Private HookProc As tagCBTProc = AddressOf CBTProc
    Public Declare Function GetCurrentThreadId Lib "kernel32" () As Integer
    Public Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As tagCBTProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
    ''' <summary>
    ''' Signature of the native hook callback as this class sees it. lParam is declared as a 32-bit
    ''' Integer.
    ''' </summary>
    Delegate Function tagCBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As Integer) As Integer
    ''' <summary>
    ''' Backing field for Instance. It holds a Form4, not a Form6.
    ''' </summary>
    Private Shared _instance As Form4


    Private Sub Form6_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These sizes feed CBTProc's placement of the confirmation box. Bounds is the whole
        ' primary screen, taskbar included.
        DISPH = Screen.PrimaryScreen.Bounds.Height   '使用可能画面縦幅
        DISPW = Screen.PrimaryScreen.Bounds.Width    '使用可能画面横幅

        ' Basic data has not been entered. OK opens Form2 modally and skips loading, so the
        ' boxes stay empty and no sketch is drawn.
        If NEW4 = 999 AndAlso NEW2 <> 9999 Then
            Msg = MsgBox("基本データが未入力です", MsgBoxStyle.OkOnly, "データ入力不足")
            If Msg = vbOK Then
                Me.DialogResult = DialogResult.OK
                Dim F2 As New Form2()
                F2.ShowDialog()
                F2.Dispose()
                Exit Sub
            End If
        End If

        PictureBoxCls()
        TextBoxCls()

        ' Record numbers read here must match the ones Button401 writes. Changing either side
        ' alone shifts values between fields.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        ' D(0) to D(10) come from records 3 to 13, since J = I + 3.
        I = 0
        Do
            J = I + 3
            FileGet(filenum, D(I), J)
            I = I + 1
        Loop While I <= 10
        ' C(0) to C(11) come from records 38 to 49, and Button401 writes them back to the same
        ' records.
        I = 0
        Do
            J = I + 38
            FileGet(filenum, C(I), J)
            I = I + 1
        Loop While I <= 11
        ' The hex record numbers are 64, 77, 80, 81, 85, 86, 87, 88, 90 and 91 in decimal.
        FileGet(filenum, D(11), &H40)
        FileGet(filenum, TEKIYOU, &H4D)
        FileGet(filenum, SANTEI, &H50)
        FileGet(filenum, EIKYO, &H51)
        FileGet(filenum, YAITA, &H55)
        FileGet(filenum, OBI, &H56)
        FileGet(filenum, KANNYU, &H57)
        FileGet(filenum, ENTYOU, &H58)
        FileGet(filenum, TOUSUI, &H5A)
        FileGet(filenum, KEISUU, &H5B)

        FileClose(filenum)

        ' The shared values are already loaded at this point, but TextBoxCls has run, so with NEWF
        ' = 999999 the boxes stay blank and no sketch is drawn.
        If NEWF = 999999 Then Exit Sub

        ' D(0) and OBI are forced to 3 whatever the file held. Button401 forces them again before
        ' writing.
        D(0) = 3
        OBI = 3

        Label1.ForeColor = Color.Red
        Label1.Font = New Font("ＭＳ ゴシック", 20, FontStyle.Underline)                '書式指定
        If C(0) = 1 Then Label1.Text = "１重締切り "
        If C(0) = 2 Then Label1.Text = "２重締切り "

        ' TOUSUI values 1 to 4 pick the unit shown for the coefficient. Any other value leaves the
        ' label's designer text.
        If TOUSUI = 1 Then Label408.Text = "基礎地盤の透水係数               Kf(m/min) "
        If TOUSUI = 2 Then Label408.Text = "基礎地盤の透水係数               Kf(m/sec) "
        If TOUSUI = 3 Then Label408.Text = "基礎地盤の透水係数               Kf(cm/min) "
        If TOUSUI = 4 Then Label408.Text = "基礎地盤の透水係数               Kf(cm/sec) "

        ' Any C(0) other than 1 or 2 leaves TextBox401 blank and SANTEI, TEKIYOU and EIKYO as read
        ' from the file. GraphicsRedraw1 then draws nothing, because its Select has no Case Else.
        If C(0) = 1 Then
            TextBox401.Text = "**********"
            TextBox401.BackColor = System.Drawing.Color.DarkGray
            TextBox401.ReadOnly = True
            Label401.BackColor = System.Drawing.Color.DarkGray
            SANTEI = 0
            SANTEIF4 = SANTEI
            TEKIYOU = 15
            EIKYO = 0
            C(1) = 0
        ElseIf C(0) = 2 Then
            TextBox401.Text = Format$(C(1), "###,##0.000")
            SANTEI = 1
            SANTEIF4 = SANTEI
            TEKIYOU = 16
        End If


        ' The pattern adds group separators, so 1234.5 shows as "1,234.500". C(8) gets ten
        ' decimals so that a small value such as 0.00001 shows as "0.0000100000" instead of
        ' rounding to 0.000.
        TextBox402.Text = Format$(C(2), "###,##0.000")
        TextBox403.Text = Format$(C(3), "###,##0.000")
        TextBox404.Text = Format$(C(4), "###,##0.000")
        TextBox405.Text = Format$(C(5), "###,##0.000")
        TextBox21.Text = Format$(C(11), "###,##0.000")
        TextBox408.Text = Format$(C(8), "###,##0.0000000000")
        TextBox410.Text = Format$(C(10), "###,##0.000")
        PictureBoxCls()
        GraphicsRedraw1()


    End Sub
    ''' <summary>
    ''' Blanks all eight entry boxes. Button401 rejects any box left blank, because IsNumeric("") is
    ''' False.
    ''' </summary>
    Private Sub TextBoxCls()
        TextBox401.Text = ""
        TextBox402.Text = ""
        TextBox403.Text = ""
        TextBox404.Text = ""
        TextBox405.Text = ""
        TextBox408.Text = ""
        TextBox410.Text = ""
        TextBox21.Text = ""
    End Sub
    ''' <summary>
    ''' Blanks only the water level difference, permeability and depth boxes.
    ''' </summary>
    Private Sub TextBoxCls1()
        TextBox402.Text = ""
        TextBox408.Text = ""
        TextBox403.Text = ""
    End Sub
    ''' <summary>
    ''' Refresh only repaints the box with whatever Image it holds. It does not remove the image.
    ''' </summary>
    Private Sub PictureBoxCls()                                    '作図ピクチャークリア
        PictureBox401.Refresh()
    End Sub
    ''' <summary>
    ''' Checks each box in screen order. The first failure exits with nothing written to the file,
    ''' but C entries assigned before that failure stay changed in memory. For example, a negative
    ''' depth in TextBox403 leaves the new C(1) and C(2) in place.
    ''' </summary>
    Private Sub Button401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button401.Click
        D(0) = 3
        OBI = 3

        ' For a single wall TextBox401 holds asterisks, so it is not parsed and C(1) is set to 0
        ' directly.
        If C(0) = 1 Then
            C(1) = 0
        Else
            If IsNumeric(TextBox401.Text) = False Then
                MsgBox("締切り天端幅は数値を入力してください", , "締切り天端幅の数値入力ミス")
                Exit Sub
            End If
            C(1) = CDbl(TextBox401.Text)
            If C(1) < 0 Then
                Msg = MsgBox("締切り天端幅は+で入力です", , "締切り天端幅の入力ミス")
                Exit Sub
            End If
            ' Values above the soft limit are allowed once the user confirms. No cancels the save.
            If C(1) > 20 Then
                Msg = MsgBox("締切り天端幅が 20ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "締切り天端幅は適正？")
                If Msg = vbNo Then Exit Sub
            End If
        End If

        If IsNumeric(TextBox402.Text) = False Then
            MsgBox("締切りの内側と外側の水位差は数値を入力してください", , "内側と外側の水位差の数値入力ミス")
            Exit Sub
        End If
        C(2) = CDbl(TextBox402.Text)
        If C(2) < 0 Then
            Msg = MsgBox("締切りの内側と外側の水位差は+で入力です", , "内側と外側の水位差の入力ミス")
            Exit Sub
        End If
        If C(2) > 20 Then
            Msg = MsgBox("締切りの内側と外側の水位差が 20ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "内側と外側の水位差は適正？")
            If Msg = vbNo Then Exit Sub
        End If

        If IsNumeric(TextBox403.Text) = False Then
            MsgBox("締切り先端から不透水層までの深さは数値を入力してください", , "不透水層までの深さの数値入力ミス")
            Exit Sub
        End If
        C(3) = CDbl(TextBox403.Text)
        If C(3) < 0 Then
            Msg = MsgBox("締切り先端から不透水層までの深さは+で入力です", , "不透水層までの深さの入力ミス")
            Exit Sub
        End If
        If C(3) > 50 Then
            Msg = MsgBox("締切り先端から不透水層までの深さが 50ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "不透水層までの深さは適正？")
            If Msg = vbNo Then Exit Sub
        End If

        If IsNumeric(TextBox404.Text) = False Then
            MsgBox("河床から締切り先端までの深さは数値を入力してください", , "河床から先端までの深さの数値入力ミス")
            Exit Sub
        End If
        C(4) = CDbl(TextBox404.Text)
        If C(4) < 0 Then
            Msg = MsgBox("河床から締切り先端までの深さは+で入力です", , "河床から先端までの深さの入力ミス")
            Exit Sub
        End If
        If C(4) > 50 Then
            Msg = MsgBox("河床から締切り先端までの深さが 50ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "河床から先端までの深さは適正？")
            If Msg = vbNo Then Exit Sub
        End If

        If IsNumeric(TextBox405.Text) = False Then
            MsgBox("締切り内側の水位から締切り先端までの深さは数値を入力してください", , "内側の水位から先端までの深さの数値入力ミス")
            Exit Sub
        End If
        C(5) = CDbl(TextBox405.Text)
        If C(5) < 0 Then
            Msg = MsgBox("締切り内側の水位から締切り先端までの深さは+で入力です", , "内側の水位から先端までの深さの入力ミス")
            Exit Sub
        End If
        If C(5) > 50 Then
            Msg = MsgBox("締切り内側の水位から締切り先端までの深さが 50ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "内側の水位から先端までの深さは適正？")
            If Msg = vbNo Then Exit Sub
        End If

        If IsNumeric(TextBox21.Text) = False Then
            MsgBox("堤体延長は数値を入力してください", , "堤体延長の数値入力ミス")
            Exit Sub
        End If
        C(11) = CDbl(TextBox21.Text)
        If C(11) < 0 Then
            Msg = MsgBox("堤体延長は+で入力です", , "堤体延長の入力ミス")
            Exit Sub
        End If
        If C(11) > 500 Then
            Msg = MsgBox("堤体延長が 500ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体延長は適正？")
            If Msg = vbNo Then Exit Sub
        End If

        ' The permeability coefficient has no upper soft limit, only the sign check.
        If IsNumeric(TextBox408.Text) = False Then
            MsgBox("基礎地盤の透水係数は数値を入力してください", , "基礎地盤の透水係数の数値入力ミス")
            Exit Sub
        End If
        C(8) = CDbl(TextBox408.Text)
        If C(8) < 0 Then
            Msg = MsgBox("基礎地盤の透水係数は+で入力です", , "基礎地盤の透水係数の入力ミス")
            Exit Sub
        End If


        If IsNumeric(TextBox410.Text) = False Then
            MsgBox("排水安全率は数値を入力してください", , "排水安全率の数値入力ミス")
            Exit Sub
        End If
        C(10) = CDbl(TextBox410.Text)
        If C(10) < 0 Then
            Msg = MsgBox("排水安全率は+で入力です", , "排水安全率の入力ミス")
            Exit Sub
        End If
        If C(10) > 3 Then
            Msg = MsgBox("排水安全率が 3 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "排水安全率は適正？")
            If Msg = vbNo Then Exit Sub
        End If

        ' C(6), C(7) and C(9) lie inside records 38 to 49, so they must be set before the save
        ' loop below writes them.
        C(6) = C(2)
        C(7) = C(8)                                           '計算透水係数をkfに代入
        C(9) = C(3)                                           '計算不透水層までの深さをｄに代入

        ' The hook is scoped to this form's module and the current UI thread, so only windows
        ' created on this thread are seen.
        Dim hInst = GetWindowLong(Me.Handle, GWL_HINSTANCE)
        Dim dwThreadID = GetCurrentThreadId()
        ' The hook is installed for this thread only and must be in place before MsgBox runs. If
        ' it fails (0), no confirmation box is shown and Msg keeps its previous value. No leaves
        ' the form open, unsaved.
        intHookProcHandle = SetWindowsHookEx(WH_CBT, HookProc, hInst, dwThreadID)
        If intHookProcHandle <> 0 Then
            Msg = MsgBox("入力終了ＯＫ", MsgBoxStyle.YesNo)
            If Msg = vbNo Then Exit Sub
        End If

        filenum = FreeFile()                                  'データ保存
        FileOpen(filenum, savefile, OpenMode.Random)          'ファイルオープン

        I = 0
        Do
            J = I + 38
            FilePut(filenum, C(I), J)
            I = I + 1
        Loop While I <= 11

        ' Only these records are rewritten. D(1) to D(11) and records 64, 80, 81, 85, 87 and 88
        ' keep whatever the file held.
        FilePut(filenum, D(0), 3)

        FilePut(filenum, TEKIYOU, &H4D)
        FilePut(filenum, OBI, &H56)

        FilePut(filenum, TOUSUI, &H5A)
        FilePut(filenum, KEISUU, &H5B)

        FileClose(filenum)                                    ' ファイルを閉じる
        ' 9999 marks the data set as entered, while Form6_Load tests NEW4 for 999.
        NEW4 = 9999

        ' The sketch bitmap is owned by the picture box and released here before the form closes.
        If PictureBox401.Image IsNot Nothing Then
            PictureBox401.Image.Dispose()
            PictureBox401.Image = Nothing
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' No closes the file number and the form without saving. Yes blanks the boxes and sets NEW4 to
    ''' 999, which together with NEW2 &lt;&gt; 9999 makes the next load show the missing-data
    ''' message. The values in C and D stay unchanged in memory.
    ''' </summary>
    Private Sub Button402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button402.Click
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")
        If Msg = vbNo Then
            FileClose(filenum)
            Me.Close()
            Exit Sub
        End If

        TextBoxCls()
        NEW4 = 999
    End Sub
    Private Sub TextBox401_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox401.KeyPress
        ' Only digits, "." and Backspace get through. Enter is also marked handled, so the
        ' multiline box gets no line break, and focus moves on to the next field in screen order.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox402.Focus()
    End Sub
    ''' <summary>
    ''' Each box sends Enter to the next: 402, 403, 404, 405, 21, 408, 410, then Button401. Minus
    ''' signs and exponent letters cannot be typed, so negative values reach the sign checks only
    ''' through pasted text.
    ''' </summary>
    Private Sub TextBox402_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox402.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox403.Focus()
    End Sub
    Private Sub TextBox403_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox403.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox404.Focus()
    End Sub
    Private Sub TextBox404_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox404.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox405.Focus()
    End Sub
    Private Sub TextBox405_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox405.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox21.Focus()
    End Sub
    Private Sub TextBox21_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox21.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox408.Focus()
    End Sub
    Private Sub TextBox408_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox408.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = Chr(13) Then TextBox410.Focus()
    End Sub
    Private Sub TextBox410_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox410.KeyPress
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        ' Focus moves to Button401 from the last box, so a further Enter presses the button.
        If e.KeyChar = Chr(13) Then Button401.Focus()
    End Sub
    ''' <summary>
    ''' Sets drawflag, after which every repaint of the form rebuilds the sketch in Form6_Paint.
    ''' </summary>
    Private Sub Graphics()
        drawflag = True
    End Sub
    ''' <summary>
    ''' Rebuilds the sketch bitmap on each form repaint once drawflag is set.
    ''' </summary>
    Private Sub Form6_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If drawflag = True Then
            PictureBox401.Refresh()
            GraphicsRedraw1()
        End If
    End Sub
    ''' <summary>
    ''' Draws into a new bitmap the size of the picture box. PageUnit is millimetres and the scale
    ''' is 0.6, so coordinate 211 lands at 126.6 mm on the bitmap. Pen widths are also millimetres
    ''' and are scaled the same way.
    ''' </summary>
    Private Sub GraphicsRedraw1()
        ' XP and YP offset every point below. At zero the layout starts at the bitmap origin.
        XP = 0
        YP = 0
        SP = 0
        XP1 = 5
        YP1 = 0
        Dim bmp As New Bitmap(PictureBox401.Width, PictureBox401.Height)
        Dim g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(bmp)  '作画セット
        Dim PBRUSH As New SolidBrush(Color.Black)                         '色の設定
        g.ResetTransform()
        g.ScaleTransform(0.6, 0.6)
        Dim D1 As New Pen(Color.Black, 0.1)                             '（色とペン幅の設定）
        Dim D2 As New Pen(Color.Black, 0.5)
        Dim D4 As New Pen(Color.Black, 0.2)
        Dim D3 As New Pen(Color.Black, 0.2)
        Dim D5 As New Pen(Color.Black, 0.2)
        Dim mojif As Font = New Font("Arial", 14)                      'フォントの設定
        Dim mojic As Font = New Font("MS UI Gothic", 11, FontStyle.Regular)          'フォントの設定
        Dim mojis As Font = New Font("MS UI Gothic", 14, FontStyle.Regular)          'フォントの設定
        Dim mojid As Font = New Font("MS UI Gothic", 9, FontStyle.Regular)          'フォントの設定
        g.PageUnit = GraphicsUnit.Millimeter                               '単位ｍｍで作画
        ' D1 draws the dash-dot line at y 96, and D4 puts arrowheads on both ends of the dimension
        ' lines.
        D1.DashStyle = Drawing2D.DashStyle.DashDot                      '線の種類（一点破線）
        D4.CustomStartCap = New AdjustableArrowCap(8, 10, False)
        D4.CustomEndCap = New AdjustableArrowCap(8, 10, False)
        D3.CustomEndCap = New AdjustableArrowCap(8, 10, False)
        ' Case 1 draws one wall between x 113 and 115. Case 2 adds a second wall between x 131 and
        ' 133 and a top-width dimension labelled S.
        Select Case C(0)
            Case 1
                g.DrawRectangle(D2, 113, 22, 2, 74)                                       '矩形の描画
                ' The last point repeats the first, so DrawLines closes the triangle. Its apex at
                ' (145, 80) sits just above three bars at y 81 to 83, 18, 14 and 10 wide.
                Dim p3(3) As Point
                p3(0) = New Point(XP + 145, YP + 80)
                p3(1) = New Point(XP + 141, YP + 76)
                p3(2) = New Point(XP + 149, YP + 76)
                p3(3) = New Point(XP + 145, YP + 80)
                Dim p1() As Point = {p3(0), p3(1), p3(2), p3(3)}
                Dim p4(3) As Point
                p4(0) = New Point(XP + 47, YP + 34)
                p4(1) = New Point(XP + 43, YP + 30)
                p4(2) = New Point(XP + 51, YP + 30)
                p4(3) = New Point(XP + 47, YP + 34)
                Dim p2() As Point = {p4(0), p4(1), p4(2), p4(3)}
                g.DrawLines(D2, p1)
                g.DrawLines(D2, p2)
                '雨・水面記号作成
                g.DrawLine(D5, XP + 136, YP + 81, XP + 154, YP + 81)
                g.DrawLine(D5, XP + 138, YP + 82, XP + 152, YP + 82)
                g.DrawLine(D5, XP + 140, YP + 83, XP + 150, YP + 83)
                g.DrawLine(D5, XP + 38, YP + 35, XP + 56, YP + 35)
                g.DrawLine(D5, XP + 40, YP + 36, XP + 54, YP + 36)
                g.DrawLine(D5, XP + 42, YP + 37, XP + 52, YP + 37)

                g.DrawLine(D5, XP + 19, YP + 34, XP + 113, YP + 34)                          'デジタル土圧作成
                g.DrawLine(D5, XP + 115, YP + 34, XP + 167, YP + 34)
                g.DrawLine(D5, XP + 19, YP + 52, XP + 113, YP + 52)
                g.DrawLine(D5, XP + 115, YP + 72, XP + 211, YP + 72)
                g.DrawLine(D5, XP + 115, YP + 80, XP + 211, YP + 80)
                g.DrawLine(D1, XP + 19, YP + 96, XP + 211, YP + 96)
                g.DrawLine(D5, XP + 19, YP + 120, XP + 211, YP + 120)
                For I = 21 To 113 Step 5
                    g.DrawLine(D5, I, 52, I - 4, 56)
                Next
                For I = 174 To 211 Step 5
                    g.DrawLine(D5, I, 72, I - 2, 74)
                Next I
                For I = 21 To 211 Step 5
                    g.DrawLine(D5, I, 120, I - 4, 124)
                Next I


                ' Each dimension is drawn as two arrowed segments meeting at the dash-dot line or
                ' water level, with the label placed beside it.
                g.DrawLine(D4, XP + 59, YP + 52, XP + 59, YP + 96)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 59, YP + 96, XP + 59, YP + 120)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 167, YP + 34, XP + 167, YP + 80)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 167, YP + 80, XP + 167, YP + 96)                                      'ｈ１寸法線作成
                g.DrawString("h1", mojis, PBRUSH, XP + 53, YP + 71)                                        '文字の出力
                g.DrawString("h2", mojis, PBRUSH, XP + 161, YP + 86)                                        '文字の出力
                g.DrawString("ｄ", mojis, PBRUSH, XP + 53, YP + 105)                                        '文字の出力
                g.DrawString("Ｈ", mojis, PBRUSH, XP + 161, YP + 55)                                        '文字の出力
                g.DrawString("(施工基面)", mojis, PBRUSH, XP + 172, YP + 67)                                        '文字の出力


            Case 2
                g.DrawRectangle(D2, 113, 22, 2, 74)                                       '矩形の描画
                g.DrawRectangle(D2, 131, 22, 2, 74)                                       '矩形の描画
                Dim p3(3) As Point
                p3(0) = New Point(XP + 145, YP + 80)
                p3(1) = New Point(XP + 141, YP + 76)
                p3(2) = New Point(XP + 149, YP + 76)
                p3(3) = New Point(XP + 145, YP + 80)
                Dim p1() As Point = {p3(0), p3(1), p3(2), p3(3)}
                Dim p4(3) As Point
                p4(0) = New Point(XP + 47, YP + 34)
                p4(1) = New Point(XP + 43, YP + 30)
                p4(2) = New Point(XP + 51, YP + 30)
                p4(3) = New Point(XP + 47, YP + 34)
                Dim p2() As Point = {p4(0), p4(1), p4(2), p4(3)}
                g.DrawLines(D2, p1)
                g.DrawLines(D2, p2)
                '雨・水面記号作成
                g.DrawLine(D5, XP + 136, YP + 81, XP + 154, YP + 81)
                g.DrawLine(D5, XP + 138, YP + 82, XP + 152, YP + 82)
                g.DrawLine(D5, XP + 140, YP + 83, XP + 150, YP + 83)
                g.DrawLine(D5, XP + 38, YP + 35, XP + 56, YP + 35)
                g.DrawLine(D5, XP + 40, YP + 36, XP + 54, YP + 36)
                g.DrawLine(D5, XP + 42, YP + 37, XP + 52, YP + 37)
                'デジタル土圧作成
                g.DrawLine(D5, XP + 112, YP + 26, XP + 134, YP + 26)
                g.DrawLine(D5, XP + 19, YP + 34, XP + 113, YP + 34)
                g.DrawLine(D5, XP + 115, YP + 32, XP + 131, YP + 32)
                g.DrawLine(D5, XP + 133, YP + 34, XP + 167, YP + 34)
                g.DrawLine(D5, XP + 19, YP + 52, XP + 113, YP + 52)
                g.DrawLine(D5, XP + 133, YP + 72, XP + 211, YP + 72)
                g.DrawLine(D5, XP + 133, YP + 80, XP + 211, YP + 80)
                g.DrawLine(D1, XP + 19, YP + 96, XP + 211, YP + 96)
                g.DrawLine(D5, XP + 19, YP + 120, XP + 211, YP + 120)
                ' Extension lines rise from both walls to y 12, where the S dimension arrow runs
                ' between x 113 and 133.
                g.DrawLine(D5, XP + 113, YP + 12, XP + 113, YP + 22)
                g.DrawLine(D5, XP + 133, YP + 12, XP + 133, YP + 22)
                For I = 118 To 128 Step 5
                    g.DrawLine(D5, I, 32, I - 2, 34)
                Next I
                For I = 21 To 113 Step 5
                    g.DrawLine(D5, I, 52, I - 4, 56)
                Next I
                For I = 174 To 211 Step 5
                    g.DrawLine(D5, I, 72, I - 2, 74)
                Next I
                For I = 21 To 211 Step 5
                    g.DrawLine(D5, I, 120, I - 4, 124)
                Next I
                g.DrawLine(D4, XP + 113, YP + 12, XP + 133, YP + 12)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 59, YP + 52, XP + 59, YP + 96)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 59, YP + 96, XP + 59, YP + 120)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 167, YP + 34, XP + 167, YP + 80)                                      'ｈ１寸法線作成
                g.DrawLine(D4, XP + 167, YP + 80, XP + 167, YP + 96)                                      'ｈ１寸法線作成
                g.DrawString("Ｓ", mojis, PBRUSH, XP + 120, YP + 7)                                        '文字の出力
                g.DrawString("h1", mojis, PBRUSH, XP + 53, YP + 71)                                        '文字の出力
                g.DrawString("h2", mojis, PBRUSH, XP + 161, YP + 86)                                        '文字の出力
                g.DrawString("ｄ", mojis, PBRUSH, XP + 53, YP + 105)                                        '文字の出力
                g.DrawString("Ｈ", mojis, PBRUSH, XP + 161, YP + 55)                                        '文字の出力
                g.DrawString("(施工基面)", mojis, PBRUSH, XP + 172, YP + 67)                                        '文字の出力


        End Select
        ' The Graphics is released before the bitmap is handed to the picture box.
        g.Dispose()                                                      'メモリの解放
        PictureBox401.Image = bmp
    End Sub
    ''' <summary>
    ''' Refresh only repaints the existing image, so the sketch reflects the new C(0) once
    ''' GraphicsRedraw1 runs again.
    ''' </summary>
    Private Sub Radio401_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        C(0) = 1
        PictureBox401.Refresh()
    End Sub
    Private Sub Radio402_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        C(0) = 2
        PictureBox401.Refresh()
    End Sub
    ''' <summary>
    ''' For a current directory of "C:\work", Drive gets its first character "C" and Folder gets the
    ''' full path.
    ''' </summary>
    Private Sub CurDrv()
        Drive = CurDir()(0)
        Folder = CurDir()
    End Sub
    ''' <summary>
    ''' On the first window activation on this thread it moves that window so its top-left corner is
    ''' at half the screen width minus 600 and half the screen height. For example, 1920 by 1080
    ''' gives x 360 and y 540. It then removes the hook, so later windows are untouched. On Error
    ''' Resume Next keeps errors from leaving the native callback, and returning 0 lets the
    ''' activation proceed.
    ''' </summary>
    Private Function CBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
        On Error Resume Next
        If nCode = HCBT_ACTIVATE Then
            Dim x As Integer = DISPW / 2 - 600
            Dim y As Integer = DISPH / 2
            SetWindowPos(wParam, IntPtr.Zero, x, y, 0, 0, SWP_NOSIZE Or SWP_NOZORDER Or SWP_NOACTIVATE)
            UnhookWindowsHookEx(intHookProcHandle)
        End If
        CBTProc = 0
        On Error GoTo 0
    End Function
    ''' <summary>
    ''' Returns the cached Form4 and creates a new one when none exists or the previous one has been
    ''' disposed.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Form4
        Get
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                _instance = New Form4()
            End If
            Return _instance
        End Get
    End Property
End Class
