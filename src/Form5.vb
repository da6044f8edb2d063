' Lets the user view, check and save the embankment section inputs held in the shared C array, for
' one of three cases chosen by C(0) = 1, 2 or 3. Form5_Load reads C, D and several flags from
' fixed record numbers of the random-access file savefile. It then relabels units by TOUSUI, greys
' out the boxes a case does not use and draws a fixed schematic into PictureBox401.
' Button401_Click validates the boxes in a fixed order, derives C(2), confirms through a MsgBox
' that the thread-local CBT hook repositions, then writes C and the flags back to the same records
' and sets NEW4 to 9999. DISPW and DISPH must be filled by Load before CBTProc runs, because it
' places the box from them.
Option Strict Off
Option Explicit On
Public Class Form5

#Region " API関連宣言"

    ''' <summary>
    ''' Index passed to GetWindowLong to read the module instance handle of a window;
    ''' Button401_Click passes that result as the hMod argument of the hook.
    ''' </summary>
    Public Const GWL_HINSTANCE As Integer = (-6)
    Declare Function GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As System.IntPtr

    ''' <summary>
    ''' WH_CBT selects the computer-based-training hook type for SetWindowsHookEx, and HCBT_ACTIVATE
    ''' is the nCode the hook receives when a window on the hooked thread is about to be activated.
    ''' </summary>
    Const WH_CBT As Integer = 5
    Const HCBT_ACTIVATE As Integer = 5

    ''' <summary>
    ''' Combined in CBTProc so SetWindowPos changes only the position: the size arguments, the
    ''' insert-after handle and activation are all ignored.
    ''' </summary>
    Const SWP_NOSIZE As Integer = &H1
    Const SWP_NOZORDER As Integer = &H4
    Const SWP_NOACTIVATE As Integer = &H10

    Declare Function GetCurrentThreadId Lib "kernel32.dll" () As Integer
    ''' <summary>
    ''' Returns the hook handle as an Integer, 0 when installation fails; the handle is kept in
    ''' intHookProcHandle for UnhookWindowsHookEx.
    ''' </summary>
    Declare Function SetWindowsHookEx Lib "user32.dll" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As tagCBTProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
    Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer
    Declare Function UnhookWindowsHookEx Lib "user32.dll" (ByVal hhk As Integer) As Integer

    ''' <summary>
    ''' Callback shape the hook calls; for HCBT_ACTIVATE, wParam carries the handle of the window
    ''' being activated, which CBTProc hands to SetWindowPos.
    ''' </summary>
    Delegate Function tagCBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Handle of the installed CBT hook; set in Button401_Click just before the confirmation MsgBox
    ''' and released by CBTProc on the first activation it sees.
    ''' </summary>
    Private intHookProcHandle As Integer
    ' Kept in a field so that the delegate lives as long as the native hook that calls it.
    Private HookProc As tagCBTProc = AddressOf CBTProc

#End Region


    ''' <summary>
    ''' Either diverts to Form2 when basic data is missing, or fills the boxes from the save file
    ''' and draws the case diagram. Every early exit jumps to label 445 at the end of this Sub, so
    ''' nothing after the jump runs.
    ''' </summary>
    Private Sub Form5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim F2 As Form2

        '通常20という設定を解像度が1024となっている事で
        '画面の表示をコントロールしていたが、今回は直で行う
        DISPH = Screen.PrimaryScreen.Bounds.Height '解像度の高さを取得　H:768など
        DISPW = Screen.PrimaryScreen.Bounds.Width '解像度の幅を取得　W:1024など

        'ＮＥＷ＝１か２の時にはＮＥＷ４=９９９となっている筈で、ＯＰＥＮ=1の
        'ときは9999となっている筈。１の状態で新規入力で継続した時に999が残る

        '入力が不足していれば強制的に入力モードに移行
        If NEW4 = 999 Then
            If NEW2 <> 9999 Then
                Msg = MsgBox("基本データが未入力です", MsgBoxStyle.OkOnly, "データ入力不足")
                If Msg = vbOK Then
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                    F2 = New Form2
                    F2.ShowDialog()
                    F2.Dispose()
                    GoTo 445
                End If
            End If

        End If

        PictureBoxCls()
        TextBoxCls()
        ' FreeFile hands out an unused file number, kept in the shared filenum; Random mode lets
        ' FileGet address each value by record number.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        ' D(0) to D(10) sit in records 3 to 13 (D(I) at I + 3); record 3, holding D(0), is the
        ' only one of these Button401_Click overwrites.
        For I = 0 To 10
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I

        ' C(0) to C(11) occupy records 38 to 49, the same numbers Button401_Click writes back to.
        ' FileGet decodes each record by the type of its target variable, so readers and writers
        ' of these records must agree on types.
        For I = 0 To 11
            J = I + 38
            FileGet(filenum, C(I), J)
        Next I
        '基本データＤ２の読み込み
        FileGet(filenum, D(11), 64)
        ' Single values at fixed records 77, 80 and 81 here, then 85 to 88, 90 and 91; of all
        ' these, only TEKIYOU (77), OBI (86), TOUSUI (90) and KEISUU (91) are written back on OK.
        FileGet(filenum, TEKIYOU, 77)
        FileGet(filenum, SANTEI, 80)
        FileGet(filenum, EIKYO, 81)

        FileGet(filenum, YAITA, 85)
        FileGet(filenum, OBI, 86)
        FileGet(filenum, KANNYU, 87)
        FileGet(filenum, ENTYOU, 88)

        FileGet(filenum, TOUSUI, 90)
        FileGet(filenum, KEISUU, 91)

        FileClose(filenum)
        'キャンセルでメニューに戻った時のヌル対策
        If NEWF = 999999 Then GoTo 445

        ' Both are forced to 2 on every load, overriding what records 3 and 86 held;
        ' Button401_Click forces them again and stores them.
        D(0) = 2
        OBI = 2

        Label1.ForeColor = System.Drawing.Color.Red
        Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 20, FontStyle.Underline)
        ' C(0) picks the case for the whole form. A value outside 1 to 3 leaves Label1 and the box
        ' states as designed, keeps SANTEI and TEKIYOU as read, and yields an empty diagram.
        If C(0) = 1 Then
            Label1.Text = "基礎地盤が不透水層 "
        ElseIf C(0) = 2 Then
            Label1.Text = "堤体が不透過性堤体 "
        ElseIf C(0) = 3 Then
            Me.Label1.Text = "堤体・基礎地盤共に透水層 "
        End If

        ' TOUSUI only changes the unit shown for K and Ko: 1 m/min, 2 m/sec, 3 cm/min, 4 cm/sec.
        ' C(7) and C(8) are never converted, and any other value leaves the labels unchanged.
        If TOUSUI = 1 Then
            Label407.Text = "堤体の透水係数　　　　　　　　　  K(m/min) "
            Label408.Text = "基礎地盤の透水係数               Ko(m/min) "
        ElseIf TOUSUI = 2 Then
            Label407.Text = "堤体の透水係数　　　　　　　　　  K(m/sec) "
            Label408.Text = "基礎地盤の透水係数               Ko(m/sec) "
        ElseIf TOUSUI = 3 Then
            Label407.Text = "堤体の透水係数　　　　　　　　　  K(cm/min) "
            Label408.Text = "基礎地盤の透水係数               Ko(cm/min) "
        ElseIf TOUSUI = 4 Then
            Label407.Text = "堤体の透水係数　　　　　　　　　  K(cm/sec) "
            Label408.Text = "基礎地盤の透水係数               Ko(cm/sec) "
        End If

        ' Case 1 has no permeable foundation, so Ko (408) and layer thickness (409) are greyed out
        ' and zeroed in C(8) and C(9). Each case also fixes SANTEI, its copy SANTEIF4, and
        ' TEKIYOU: case 1 gives 0 and 12, case 2 gives 1 and 13, case 3 gives 2 and 14.
        If C(0) = 1 Then
            TextBox408.Text = "**********"
            TextBox408.BackColor = Color.DarkGray
            TextBox408.ReadOnly = True
            Me.Label408.BackColor = Color.DarkGray
            TextBox409.Text = "**********"
            TextBox409.BackColor = Color.DarkGray
            TextBox409.ReadOnly = True
            Me.Label409.BackColor = Color.DarkGray
            TextBox407.Text = Format(C(7), "###,##0.0000000000")
            SANTEI = 0
            SANTEIF4 = SANTEI
            TEKIYOU = 12
            EIKYO = 0
            C(8) = 0
            C(9) = 0
        ElseIf C(0) = 2 Then
            TextBox407.Text = "**********"
            TextBox407.BackColor = Color.DarkGray
            TextBox407.ReadOnly = True
            Me.Label407.BackColor = Color.DarkGray
            TextBox408.Text = Format(C(8), "###,##0.0000000000")
            TextBox409.Text = Format(C(9), "###,##0.000")
            SANTEI = 1
            SANTEIF4 = SANTEI
            TEKIYOU = 13
            C(7) = 0
        ElseIf C(0) = 3 Then
            TextBox407.Text = Format(C(7), "###,##0.0000000000")
            TextBox408.Text = Format(C(8), "###,##0.0000000000")
            TextBox409.Text = Format(C(9), "###,##0.000")
            SANTEI = 2
            SANTEIF4 = SANTEI
            TEKIYOU = 14
        End If
        ' The ###,##0.000 mask gives thousands separators and three decimals, e.g. 1234.5 shows as
        ' 1,234.500 and 0 as 0.000.
        TextBox401.Text = Format(C(1), "###,##0.000")
        ' TextBox402 is locked because C(2) is computed from the other inputs on OK; the
        ' placeholder text is replaced just below by the stored value.
        TextBox402.Text = "**********"
        TextBox402.BackColor = Color.DarkGray
        TextBox402.ReadOnly = True
        Me.Label402.BackColor = Color.DarkGray
        TextBox402.Text = Format(C(2), "###,##0.000")
        TextBox403.Text = Format(C(3), "###,##0.000")
        TextBox404.Text = Format(C(4), "###,##0.000")
        TextBox405.Text = Format(C(5), "###,##0.000")
        TextBox21.Text = Format(C(11), "###,##0.000")
        TextBox406.Text = Format(C(6), "###,##0.000")
        TextBox410.Text = Format(C(10), "###,##0.000")

        ' Refresh repaints the box first; GraphicsRedraw1 then replaces its Image with a freshly
        ' drawn bitmap.
        PictureBoxCls()
        GraphicsRedraw1()

445:

    End Sub

    ''' <summary>
    ''' Validates every box in a fixed order and stops at the first failure, leaving the form open.
    ''' Non-numeric or negative text is always rejected; soft limits ask Yes/No and continue only on
    ''' Yes. Passing every check leads to C(2), the confirmation and the write.
    ''' </summary>
    Private Sub Button401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button401.Click

        ' Forced again here so the values written to records 3 and 86 are 2 regardless of what
        ' Load read.
        D(0) = 2
        OBI = 2

        If IsNumeric(TextBox401.Text) = False Then
            MsgBox("堤体天端幅は数値を入力してください", MsgBoxStyle.OkOnly, "堤体天端幅の数値入力ミス")
            Exit Sub
        Else
            ' With Option Strict Off the text converts implicitly to the element type of C; the
            ' IsNumeric check above is what keeps that conversion from failing.
            C(1) = TextBox401.Text  'L0
            If C(1) < 0 Then
                Msg = MsgBox("堤体天端幅は+で入力です", MsgBoxStyle.OkOnly, "堤体天端幅の入力ミス")
                Exit Sub
            End If
            ' Values above 50 only prompt; answering Yes keeps the value and carries on to the
            ' height check.
            If C(1) > 50 Then
                Msg = MsgBox("堤体天端幅が 50ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体天端幅は適正？")
                ' GoTo 145 and Exit Sub end the handler the same way: nothing is saved and the
                ' typed text stays.
                If Msg = vbNo Then GoTo 145
            End If
        End If

        If IsNumeric(TextBox403.Text) = False Then
            MsgBox("堤体高さは数値を入力してください", MsgBoxStyle.OkOnly, "堤体高さの数値入力ミス")
            GoTo 145
        Else
            C(3) = TextBox403.Text
            If C(3) < 0 Then
                Msg = MsgBox("堤体高さは+で入力です", MsgBoxStyle.OkOnly, "堤体高さの入力ミス")
                GoTo 145
            End If
            If C(3) > 10 Then
                Msg = MsgBox("堤体高さが 10ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体高さは適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        If IsNumeric(TextBox404.Text) = False Then
            MsgBox("堤体前面勾配は数値を入力してください", MsgBoxStyle.OkOnly, "堤体前面勾配の数値入力ミス")
            GoTo 145
        Else
            C(4) = TextBox404.Text
            If C(4) < 0 Then
                Msg = MsgBox("堤体前面勾配は+で入力です", MsgBoxStyle.OkOnly, "堤体前面勾配の入力ミス")
                GoTo 145
            End If
            ' Slopes prompt outside 0.5 to 5, e.g. 0.3 or 6 ask, 2 passes silently; exactly 0
            ' passes the negative check and then falls into the lower prompt.
            If C(4) > 5 Then
                Msg = MsgBox("堤体前面勾配が 1：5 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体前面勾配は適正？")
                If Msg = vbNo Then GoTo 145
            ElseIf C(4) < 0.5 Then
                Msg = MsgBox("堤体前面勾配が 1：0.5 以下です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体前面勾配は適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        If IsNumeric(TextBox405.Text) = False Then
            MsgBox("堤体背面勾配は数値を入力してください", MsgBoxStyle.OkOnly, "堤体背面勾配の数値入力ミス")
            GoTo 145
        Else
            C(5) = TextBox405.Text
            If C(5) < 0 Then
                Msg = MsgBox("堤体背面勾配は+で入力です", MsgBoxStyle.OkOnly, "堤体背面勾配の入力ミス")
                GoTo 145
            End If
            If C(5) > 5 Then
                Msg = MsgBox("堤体背面勾配が 1：5 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体背面勾配は適正？")
                If Msg = vbNo Then GoTo 145
            ElseIf C(5) < 0.5 Then
                Msg = MsgBox("堤体背面勾配が 1：0.5 以下です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体背面勾配は適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        If IsNumeric(TextBox21.Text) = False Then
            MsgBox("堤体延長は数値を入力してください", MsgBoxStyle.OkOnly, "堤体延長の数値入力ミス")
            GoTo 145
        Else
            C(11) = TextBox21.Text
            If C(11) < 0 Then
                Msg = MsgBox("堤体延長は+で入力です", MsgBoxStyle.OkOnly, "堤体延長の入力ミス")
                GoTo 145
            End If
            If C(11) > 500 Then
                Msg = MsgBox("堤体延長が 500ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "堤体延長は適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        If IsNumeric(TextBox406.Text) = False Then
            MsgBox("基礎地盤から水面までの高さは数値を入力してください", MsgBoxStyle.OkOnly, "基礎地盤から水面までの高さの数値入力ミス")
            GoTo 145
        Else
            C(6) = TextBox406.Text  'Ｈ
            If C(6) < 0 Then
                Msg = MsgBox("基礎地盤から水面までの高さは+で入力です", MsgBoxStyle.OkOnly, "基礎地盤から水面までの高さの入力ミス")
                Exit Sub
            End If
            ' Unlike the soft limits, a water height above the embankment height is always
            ' rejected: the box offers only OK and the jump follows regardless. Equal heights
            ' pass, and C(3) is already stored, so the comparison uses the height just validated.
            If C(6) > C(3) Then
                Msg = MsgBox("基礎地盤から水面までの高さが堤体高さ以上です[ＯＫ]ですか", MsgBoxStyle.OkOnly, "基礎地盤から水面までの高さの入力ミス")
                GoTo 145
            End If
            If C(6) > 10 Then
                Msg = MsgBox("基礎地盤から水面までの高さが 10ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "基礎地盤から水面までの高さは適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        ' Case 2 does not read K from its greyed box and stores C(7) as 0; the same pattern zeroes
        ' C(8) and C(9) for case 1 below.
        If C(0) = 2 Then
            C(7) = 0
        Else
            '上流域透水係数     　　　   ｋ
            If IsNumeric(Me.TextBox407.Text) = False Then
                MsgBox("堤体の透水係数は数値を入力してください", MsgBoxStyle.OkOnly, "堤体の透水係数の数値入力ミス")
                GoTo 145
            Else
                C(7) = TextBox407.Text
                If C(7) < 0 Then
                    Msg = MsgBox("堤体の透水係数は+で入力です", MsgBoxStyle.OkOnly, "堤体の透水係数の入力ミス")
                    GoTo 145
                End If
            End If
        End If

        If C(0) = 1 Then
            C(8) = 0
        Else
            '基礎地盤の透水係数     　　　   ｋ
            If IsNumeric(TextBox408.Text) = False Then
                MsgBox("基礎地盤の透水係数は数値を入力してください", MsgBoxStyle.OkOnly, "基礎地盤の透水係数の数値入力ミス")
                GoTo 145
            Else
                C(8) = TextBox408.Text
                If C(8) < 0 Then
                    Msg = MsgBox("基礎地盤の透水係数は+で入力です", MsgBoxStyle.OkOnly, "基礎地盤の透水係数の入力ミス")
                    GoTo 145
                End If
            End If
        End If

        If C(0) = 1 Then
            C(9) = 0
        Else
            '基礎地盤透水層の厚さ　　　　　　　　　　　   ｄ　(m)
            If IsNumeric(TextBox409.Text) = False Then
                MsgBox("基礎地盤透水層の厚さは数値を入力してください", MsgBoxStyle.OkOnly, "基礎地盤透水層の厚さの数値入力ミス")
                GoTo 145
            Else
                C(9) = TextBox409.Text
                If C(9) < 0 Then
                    Msg = MsgBox("基礎地盤透水層の厚さは+で入力です", MsgBoxStyle.OkOnly, "基礎地盤透水層の厚さの入力ミス")
                    GoTo 145
                End If
                If C(9) > 50 Then
                    Msg = MsgBox("基礎地盤透水層の厚さが 50ｍ 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "基礎地盤透水層の厚さは適正？")
                    If Msg = vbNo Then GoTo 145
                End If
            End If
        End If


        '排水安全率　　　　　　　　　　　　　ｆ
        If IsNumeric(TextBox410.Text) = False Then
            MsgBox("排水安全率は数値を入力してください", MsgBoxStyle.OkOnly, "排水安全率の数値入力ミス")
            GoTo 145
        Else
            C(10) = TextBox410.Text
            If C(10) < 0 Then
                Msg = MsgBox("排水安全率は+で入力です", MsgBoxStyle.OkOnly, "排水安全率の入力ミス")
                GoTo 145
            End If
            ' The safety factor prompts only above 3; any value from 0 to 3 passes without a
            ' question.
            If C(10) > 3 Then
                Msg = MsgBox("排水安全率が 3 以上です[ＯＫ]ですか", MsgBoxStyle.YesNo, "排水安全率は適正？")
                If Msg = vbNo Then GoTo 145
            End If
        End If

        ' Bottom width is the crest width plus the run-out of both slopes over the height, C(1) +
        ' C(3) × (C(4) + C(5)). With crest 4, height 3 and slope ratios 2 and 2.5 this gives 4 + 3
        ' × 4.5 = 17.5, shown as 17.500.
        C(2) = C(1) + C(3) * (C(4) + C(5))

        TextBox402.Text = ""
        Me.TextBox402.Text = Format(C(2), "###,##0.000")

        ' The instance handle and current thread id restrict the hook to this UI thread, so only
        ' windows activated on it reach CBTProc.
        Dim hInst As IntPtr = GetWindowLong(Me.Handle, GWL_HINSTANCE)
        Dim dwThreadId As Integer = GetCurrentThreadId()

        ' The hook is installed just before MsgBox so that CBTProc sees the message box's
        ' activation. The box is shown only when the hook was installed; No leaves the form open,
        ' unsaved.
        intHookProcHandle = SetWindowsHookEx(WH_CBT, HookProc, hInst, dwThreadId)
        ' If SetWindowsHookEx returns 0 the whole If is skipped and the write below runs without
        ' asking.
        If intHookProcHandle Then
            Msg = MsgBox("入力終了ＯＫ", MsgBoxStyle.YesNo, Nothing)
            If Msg = vbNo Then GoTo 145
        End If

        ' Writes C(I) to record I + 38, the slots Load reads; the file is reopened because Load
        ' closed it after reading.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        For I = 0 To 11
            J = I + 38
            FilePut(filenum, C(I), J)
        Next I

        'D(0)=2を上書き処理
        FilePut(filenum, D(0), 3)
        FilePut(filenum, TEKIYOU, 77)
        FilePut(filenum, OBI, 86)
        FilePut(filenum, TOUSUI, 90)
        FilePut(filenum, KEISUU, 91)
        FileClose(filenum)
        ' Marks this input as complete; Load treats NEW4 = 999 as the sign that basic data is
        ' still missing.
        NEW4 = 9999

        ' Releases the diagram bitmap before closing, since GraphicsRedraw1 created it and left it
        ' to the PictureBox.
        If PictureBox401.Image IsNot Nothing Then
            PictureBox401.Image.Dispose()
            PictureBox401.Image = Nothing
        End If

445:
        ' Reached only by falling through after a successful save; the name matches Load's label,
        ' but labels are local to each Sub.
        Me.Close()
        Exit Sub
145:
        ' Every failed check or No answer lands here, leaving the form open with the user's text
        ' intact.
        Exit Sub
    End Sub

    ''' <summary>
    ''' No closes the file number and the form without saving; Yes empties all eleven boxes and sets
    ''' NEW4 to 999, the value Load treats as incomplete input.
    ''' </summary>
    Private Sub Button402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button402.Click
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")
        If Msg = vbNo Then
            FileClose(filenum)
            Me.Close()
        Else
            TextBoxCls()
            NEW4 = 999
        End If
    End Sub


    Private Sub TextBox401_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox401.KeyPress
        ' Only digits, "." and Backspace get through, so Enter is swallowed here as well and only
        ' moves the focus. A minus sign cannot be typed, so the negative checks on OK catch pasted
        ' text only.
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox402.Focus()
        End If
    End Sub
    ''' <summary>
    ''' TextBox402 is read-only, so typed keys never edit it; Enter is still forwarded to TextBox403
    ''' to keep the chain unbroken.
    ''' </summary>
    Private Sub TextBox402_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox402.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox403.Focus()
        End If
    End Sub
    Private Sub TextBox403_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox403.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox404.Focus()
        End If
    End Sub
    Private Sub TextBox404_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox404.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox405.Focus()
        End If
    End Sub
    Private Sub TextBox405_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox405.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox21.Focus()
        End If
    End Sub
    Private Sub TextBox21_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox21.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox406.Focus()
        End If
    End Sub
    ''' <summary>
    ''' In case 2 Enter skips the greyed K box and goes straight to Ko; otherwise it goes to K.
    ''' </summary>
    Private Sub TextBox406_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox406.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If C(0) = 2 Then
            If e.KeyChar = ControlChars.Cr Then
                TextBox408.Focus()
            End If
        Else
            If e.KeyChar = ControlChars.Cr Then
                TextBox407.Focus()
            End If
        End If

    End Sub
    ''' <summary>
    ''' In case 1 Enter skips the greyed Ko and thickness boxes and jumps to the safety factor box;
    ''' otherwise it continues to Ko.
    ''' </summary>
    Private Sub TextBox407_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox407.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If C(0) = 1 Then
            If e.KeyChar = ControlChars.Cr Then
                TextBox410.Focus()
            End If
        Else
            If e.KeyChar = ControlChars.Cr Then
                TextBox408.Focus()
            End If
        End If
    End Sub
    Private Sub TextBox408_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox408.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox409.Focus()
        End If
    End Sub
    Private Sub TextBox409_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox409.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            TextBox410.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter on the last field moves focus to the OK button, closing the chain 401, 402, 403, 404,
    ''' 405, 21, 406, then the case-dependent permeability boxes, 410.
    ''' </summary>
    Private Sub TextBox410_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox410.KeyPress
        If ((e.KeyChar < "0"c) Or (e.KeyChar > "9"c)) And e.KeyChar <> "." And e.KeyChar <> ControlChars.Back Then
            e.Handled = True
        End If
        If e.KeyChar = ControlChars.Cr Then
            Button401.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only sets drawflag, so that every later Paint of the form redraws the diagram.
    ''' </summary>
    Private Sub Graphics()
        drawflag = True
    End Sub

    ''' <summary>
    ''' Redraws only while drawflag is True; otherwise nothing extra is painted.
    ''' </summary>
    Private Sub Form5_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        If drawflag Then
            GraphicsRedraw1()
        End If
    End Sub

    Private Sub GraphicsRedraw1()

        XP = 0
        YP = 0
        SP = 0
        XP1 = 5
        YP1 = 0

        '描画用の場所
        Dim BMP As New Bitmap(PictureBox401.Width, PictureBox401.Height)
        Dim GF As System.Drawing.Graphics
        GF = System.Drawing.Graphics.FromImage(BMP)

        '描画の基本色
        Dim Brush As New SolidBrush(Color.Black)

        'サイズ変更
        GF.ResetTransform()
        ' Units are millimetres shrunk by 0.6, so the ground line's right end at x = 219 lands at
        ' 131.4 mm on the bitmap; pixels per millimetre depend on the bitmap's resolution.
        GF.ScaleTransform(0.6, 0.6)

        '境界線
        Dim Bpen As New Pen(Color.Black, 0.1)
        '図面の寸法とか
        Dim Apen As New Pen(Color.Black, 0.5)
        Dim Qpen As New Pen(Color.Black, 0.2)
        Dim Epen As New Pen(Color.Black, 0.2) 'エクステンションライン
        Dim Ppen As New Pen(Color.Black, 0.2) '補助線

        Dim Fontpen As New System.Drawing.Font("Arial", 14)
        Dim FontMS As New Font("MS UI Gothic", 11, FontStyle.Regular) '11はfontサイズ
        Dim FontMS1 As New Font("MS UI Gothic", 14, FontStyle.Regular)
        Dim FontMS2 As New Font("MS UI Gothic", 9, FontStyle.Regular)

        'ページ単位の変更
        GF.PageUnit = GraphicsUnit.Millimeter

        '境界線設定
        Bpen.DashStyle = Drawing2D.DashStyle.DashDot

        '寸法線設定
        Qpen.CustomStartCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        ' Qpen gets arrowheads at both ends for dimension lines; Epen gets one at its end only.
        Qpen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False)
        Epen.CustomEndCap = New System.Drawing.Drawing2D.AdjustableArrowCap(8, 10, False) '

        'ＪはＷ１の事　１が不透水層、
        Dim pnt1() As Point
        Dim pnt2() As Point
        Dim pnt3() As Point
        Dim pnt4() As Point
        Dim pnt5() As Point
        Dim pnt6() As Point

        ' A value outside 1 to 3 matches no Case and leaves the bitmap blank.
        Select Case C(0)

            Case 1 '基礎地盤が不透水層の場合 ここから
                '堤体
                ReDim pnt1(3)        ' 配列内の要素数
                ' Four points drawn as an open polyline: both slopes and the crest, with the base
                ' left to the ground line at y = 92. The crest spans 20 units (113 to 133), the
                ' base 160 (43 to 203).
                pnt1(0) = New Point(XP + 43, YP + 92)    ' 左下 ｘ１ ｙ１
                pnt1(1) = New Point(XP + 113, YP + 22)   ' 左上 ｘ２ ｙ２
                pnt1(2) = New Point(XP + 133, YP + 22)   ' 右上 ｘ４ ｙ４
                pnt1(3) = New Point(XP + 203, YP + 92)   ' 右下 ｘ３　ｙ３

                '堤体天端幅部
                ReDim pnt2(3)        ' 配列内の要素数
                ' First and last points coincide, so DrawLines closes a small downward-pointing
                ' triangle whose tip sits at y = 32, the level the Ｈ dimension at x = 35 measures
                ' from.
                pnt2(0) = New Point(XP + 47, YP + 32)      ' 左下
                pnt2(1) = New Point(XP + 43, YP + 28)    ' TENTAN1
                pnt2(2) = New Point(XP + 51, YP + 28)    ' TENTAN2
                pnt2(3) = New Point(XP + 47, YP + 32)      ' 左下

                GF.DrawLines(Apen, pnt1)
                GF.DrawLines(Apen, pnt2)
                '堤体のハッチ
                GF.DrawLine(Ppen, XP + 38, YP + 33, XP + 56, YP + 33)
                GF.DrawLine(Ppen, XP + 40, YP + 34, XP + 54, YP + 34)
                GF.DrawLine(Ppen, XP + 42, YP + 35, XP + 52, YP + 35)

                ' Extension lines from the dimension columns at x = 27 and 35 to the crest at y =
                ' 22 and to the level at y = 32, which ends on the left slope where it crosses x =
                ' 103.
                GF.DrawLine(Ppen, XP + 27, YP + 22, XP + 113, YP + 22)
                GF.DrawLine(Ppen, XP + 35, YP + 32, XP + 103, YP + 32)

                '基礎地盤部の矩形
                GF.DrawLine(Ppen, XP + 19, YP + 92, XP + 219, YP + 92)

                '堤体の底敷幅部寸法記入
                GF.DrawLine(Ppen, XP + 113, YP + 12, XP + 113, YP + 22)
                GF.DrawLine(Ppen, XP + 133, YP + 12, XP + 133, YP + 22)
                '堤体底敷幅部
                GF.DrawLine(Ppen, XP + 43, YP + 92, XP + 43, YP + 108)
                GF.DrawLine(Ppen, XP + 203, YP + 92, XP + 203, YP + 108)

                '基礎地盤のハッチ
                For I = 21 To 219 Step 5
                    ' Steps of 5 from 21 give 40 short strokes (x = 21 to 216), each 4 across and
                    ' 4 down, i.e. a 45° hatch under the ground line.
                    GF.DrawLine(Ppen, I, 92, I - 4, 96) '4の間隔で45度
                Next I

                '堤体高サ部記入
                GF.DrawLine(Qpen, XP + 27, YP + 22, XP + 27, YP + 92)
                '水平距離部記入
                GF.DrawLine(Qpen, XP + 35, YP + 32, XP + 35, YP + 92)

                '堤体天端幅部寸法記入
                GF.DrawLine(Qpen, XP + 113, YP + 12, XP + 133, YP + 12)

                '堤体底敷幅部寸法記入
                GF.DrawLine(Qpen, XP + 43, YP + 108, XP + 203, YP + 108)

                ' Labels sit beside their dimension lines: L0 above the crest, L2 below the base,
                ' ｈ and Ｈ next to the verticals at x = 27 and 35.
                GF.DrawString("L0", FontMS1, Brush, XP + 120, YP + 7)
                GF.DrawString("L2", FontMS1, Brush, XP + 120, YP + 103)
                GF.DrawString("ｈ", FontMS1, Brush, XP + 21, YP + 52)
                GF.DrawString("Ｈ", FontMS1, Brush, XP + 29, YP + 57)

                GF.DrawString("1:n1", FontMS1, Brush, XP + 168, YP + 52)
                GF.DrawString("1:n2", FontMS1, Brush, XP + 68, YP + 52)

                GF.DrawString("不透水層", FontMS1, Brush, XP + 112, YP + 110)

                GF.DrawString("(施工基面)", FontMS1, Brush, XP + 205, YP + 86)

                '基礎地盤が不透水層の場合ここまで---

            Case 2 '堤体が不透過性堤体の場合　ここから
                '堤体
                ReDim pnt3(3)        ' 配列内の要素数
                pnt3(0) = New Point(XP + 43, YP + 92)    ' 左下 ｘ１ ｙ１
                pnt3(1) = New Point(XP + 113, YP + 22)   ' 左上 ｘ２ ｙ２
                pnt3(2) = New Point(XP + 133, YP + 22)   ' 右上 ｘ４ ｙ４
                pnt3(3) = New Point(XP + 203, YP + 92)   ' 右下 ｘ３　ｙ３

                '堤体天端幅部
                ReDim pnt4(3)        ' 配列内の要素数
                pnt4(0) = New Point(XP + 47, YP + 32)      ' 左下
                pnt4(1) = New Point(XP + 43, YP + 28)    ' TENTAN1
                pnt4(2) = New Point(XP + 51, YP + 28)    ' TENTAN2
                pnt4(3) = New Point(XP + 47, YP + 32)      ' 左下

                GF.DrawLines(Apen, pnt3)
                GF.DrawLines(Apen, pnt4)
                '堤体のハッチ
                GF.DrawLine(Ppen, XP + 38, YP + 33, XP + 56, YP + 33)
                GF.DrawLine(Ppen, XP + 40, YP + 34, XP + 54, YP + 34)
                GF.DrawLine(Ppen, XP + 42, YP + 35, XP + 52, YP + 35)
                GF.DrawLine(Ppen, XP + 27, YP + 22, XP + 113, YP + 22)
                GF.DrawLine(Ppen, XP + 35, YP + 32, XP + 103, YP + 32)

                '基礎地盤部の矩形
                GF.DrawLine(Ppen, XP + 19, YP + 92, XP + 219, YP + 92)
                ' Cases 2 and 3 add a lower boundary at y = 120 for a permeable foundation layer,
                ' hatched like the surface and dimensioned as ｄ between y = 92 and 120.
                GF.DrawLine(Ppen, XP + 19, YP + 120, XP + 219, YP + 120)

                '堤体の底敷幅部寸法記入
                GF.DrawLine(Ppen, XP + 113, YP + 12, XP + 113, YP + 22)    '２０寸法線
                GF.DrawLine(Ppen, XP + 133, YP + 12, XP + 133, YP + 22)
                '堤体の底敷幅部
                GF.DrawLine(Ppen, XP + 43, YP + 92, XP + 43, YP + 108)
                GF.DrawLine(Ppen, XP + 203, YP + 92, XP + 203, YP + 108)

                '基礎地盤のハッチ
                For I = 21 To 219 Step 5
                    GF.DrawLine(Ppen, I, 92, I - 4, 96) '4の間隔で45度
                    GF.DrawLine(Ppen, I, 120, I - 4, 124)
                Next I

                '堤体高サ部記入
                GF.DrawLine(Qpen, XP + 27, YP + 22, XP + 27, YP + 92)
                '堤体１部記入
                GF.DrawLine(Qpen, XP + 27, YP + 92, XP + 27, YP + 120)
                '水平距離部記入
                GF.DrawLine(Qpen, XP + 35, YP + 32, XP + 35, YP + 92)

                '堤体天端幅部寸法記入
                GF.DrawLine(Qpen, XP + 113, YP + 12, XP + 133, YP + 12)

                '堤体底敷幅部寸法記入
                GF.DrawLine(Qpen, XP + 43, YP + 108, XP + 203, YP + 108)
                GF.DrawString("L0", FontMS1, Brush, XP + 120, YP + 7)
                GF.DrawString("L2", FontMS1, Brush, XP + 120, YP + 103)
                GF.DrawString("ｈ", FontMS1, Brush, XP + 21, YP + 52)
                GF.DrawString("ｄ", FontMS1, Brush, XP + 21, YP + 101)
                GF.DrawString("Ｈ", FontMS1, Brush, XP + 29, YP + 57)

                GF.DrawString("1:n1", FontMS1, Brush, XP + 168, YP + 52)
                GF.DrawString("1:n2", FontMS1, Brush, XP + 68, YP + 52)

                GF.DrawString("不透過性堤体", FontMS1, Brush, XP + 108, YP + 52)
                GF.DrawString("透水層", FontMS1, Brush, XP + 116, YP + 110)

                GF.DrawString("(施工基面)", FontMS1, Brush, XP + 205, YP + 86)

                '堤体が不透過性堤体の理ここまで-------

            Case 3 '堤体・基礎地盤共に透水層の場合　ここから
                '堤体
                ReDim pnt5(3)        ' 配列内の要素数
                pnt5(0) = New Point(XP + 43, YP + 92)    ' 左下 ｘ１ ｙ１
                pnt5(1) = New Point(XP + 113, YP + 22)   ' 左上 ｘ２ ｙ２
                pnt5(2) = New Point(XP + 133, YP + 22)   ' 右上 ｘ４ ｙ４
                pnt5(3) = New Point(XP + 203, YP + 92)   ' 右下 ｘ３　ｙ３

                '堤体天端幅部
                ReDim pnt6(3)        ' 配列内の要素数
                pnt6(0) = New Point(XP + 47, YP + 32)      ' 左下
                pnt6(1) = New Point(XP + 43, YP + 28)    ' TENTAN1
                pnt6(2) = New Point(XP + 51, YP + 28)    ' TENTAN2
                pnt6(3) = New Point(XP + 47, YP + 32)      ' 左下

                GF.DrawLines(Apen, pnt5)
                GF.DrawLines(Apen, pnt6)
                '堤体のハッチ
                GF.DrawLine(Ppen, XP + 38, YP + 33, XP + 56, YP + 33)
                GF.DrawLine(Ppen, XP + 40, YP + 34, XP + 54, YP + 34)
                GF.DrawLine(Ppen, XP + 42, YP + 35, XP + 52, YP + 35)
                GF.DrawLine(Ppen, XP + 27, YP + 22, XP + 113, YP + 22)
                GF.DrawLine(Ppen, XP + 35, YP + 32, XP + 103, YP + 32)

                '基礎地盤部の矩形
                GF.DrawLine(Ppen, XP + 19, YP + 92, XP + 219, YP + 92)
                GF.DrawLine(Ppen, XP + 19, YP + 120, XP + 219, YP + 120)

                '堤体の底敷幅部寸法記入
                GF.DrawLine(Ppen, XP + 113, YP + 12, XP + 113, YP + 22)
                GF.DrawLine(Ppen, XP + 133, YP + 12, XP + 133, YP + 22)
                '堤体の底敷幅部
                GF.DrawLine(Ppen, XP + 43, YP + 92, XP + 43, YP + 108)
                GF.DrawLine(Ppen, XP + 203, YP + 92, XP + 203, YP + 108)

                '基礎地盤のハッチ
                For I = 21 To 219 Step 5
                    GF.DrawLine(Ppen, I, 92, I - 4, 96) '4の間隔で45度
                    GF.DrawLine(Ppen, I, 120, I - 4, 124)
                Next I

                '堤体高サ部記入
                GF.DrawLine(Qpen, XP + 27, YP + 22, XP + 27, YP + 92)
                '堤体１部記入
                GF.DrawLine(Qpen, XP + 27, YP + 92, XP + 27, YP + 120)
                '水平距離部記入
                GF.DrawLine(Qpen, XP + 35, YP + 32, XP + 35, YP + 92)

                '堤体天端幅部寸法記入
                GF.DrawLine(Qpen, XP + 113, YP + 12, XP + 133, YP + 12)

                '堤体底敷幅部寸法記入
                GF.DrawLine(Qpen, XP + 43, YP + 108, XP + 203, YP + 108)
                GF.DrawString("L0", FontMS1, Brush, XP + 120, YP + 7)
                GF.DrawString("L2", FontMS1, Brush, XP + 120, YP + 103)
                GF.DrawString("ｈ", FontMS1, Brush, XP + 21, YP + 52)
                GF.DrawString("ｄ", FontMS1, Brush, XP + 21, YP + 101)
                GF.DrawString("Ｈ", FontMS1, Brush, XP + 29, YP + 57)

                GF.DrawString("1:n1", FontMS1, Brush, XP + 168, YP + 52)
                GF.DrawString("1:n2", FontMS1, Brush, XP + 68, YP + 52)

                ' Case 3 differs from case 2 only in this label naming the embankment permeable.
                GF.DrawString("透水性堤体", FontMS1, Brush, XP + 108, YP + 52)
                GF.DrawString("透水層", FontMS1, Brush, XP + 116, YP + 110)

                GF.DrawString("(施工基面)", FontMS1, Brush, XP + 205, YP + 86)

                '堤体・基礎地盤共に透水層の場合　ここまで
        End Select

        ' The Graphics is disposed once drawing ends; the bitmap stays alive as the PictureBox's
        ' Image.
        GF.Dispose()

        '表示
        PictureBox401.Image = BMP
        ' StretchImage fits the bitmap to the box, so a resized box distorts rather than crops the
        ' diagram.
        PictureBox401.SizeMode = PictureBoxSizeMode.StretchImage

    End Sub

    ''' <summary>
    ''' Empties all eleven input boxes; used on load and by the re-entry choice in Button402_Click.
    ''' </summary>
    Private Sub TextBoxCls()
        TextBox401.Text = ""
        TextBox402.Text = ""
        TextBox403.Text = ""
        TextBox404.Text = ""
        TextBox405.Text = ""
        TextBox406.Text = ""
        TextBox407.Text = ""
        TextBox408.Text = ""
        TextBox409.Text = ""
        TextBox410.Text = ""
        TextBox21.Text = ""
    End Sub
    ''' <summary>
    ''' Clears only the bottom width, Ko and height boxes.
    ''' </summary>
    Private Sub TextBoxCls1()
        TextBox402.Text = ""
        TextBox408.Text = ""
        TextBox403.Text = ""
    End Sub
    ''' <summary>
    ''' Refresh invalidates and immediately repaints the box, showing whatever Image it currently
    ''' holds.
    ''' </summary>
    Private Sub PictureBoxCls()
        PictureBox401.Refresh()
    End Sub

    Private Sub PictureBox401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Loads the image file named by GRAPPATH and draws it at PLANX, PLANY on the given surface,
    ''' disposing the bitmap right after so the file is released.
    ''' </summary>
    Private Sub VIEW1(ByVal g As System.Drawing.Graphics)
        Dim bmp As New Bitmap(GRAPPATH)

        g.DrawImage(bmp, PLANX, PLANY)

        'メモリの開放
        bmp.Dispose()
    End Sub
    ''' <summary>
    ''' Splits the current directory into its first character, stored in Drive, and the full path,
    ''' stored in Folder.
    ''' </summary>
    Private Sub CurDrv()
        Drive = CurDir()(0)
        Folder = CurDir()
    End Sub

    ''' <summary>
    ''' Called by Windows for CBT events on this thread while the hook is installed. It acts only on
    ''' an activation, which the first time is the confirmation MsgBox, and returns 0 so the
    ''' activation proceeds. On Error Resume Next skips any runtime error inside rather than raising
    ''' it back through the native caller.
    ''' </summary>
    Private Function CBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
        On Error Resume Next
        If nCode = HCBT_ACTIVATE Then
            ' Positions the box from the primary screen's centre: with DISPW = 1920 and DISPH =
            ' 1080, X = 960 − 600 = 360 and Y = 540, so its top-left corner goes to (360, 540).
            Dim X As Integer = DISPW / 2 - 600 'フォームの原点方向設定X軸
            Dim Y As Integer = DISPH / 2  'フォームの原点方向設定Y軸
            SetWindowPos(wParam, IntPtr.Zero, X, Y, 0, 0, SWP_NOSIZE Or SWP_NOZORDER Or SWP_NOACTIVATE)
            ' Unhooking after the first activation keeps later windows on this thread from being
            ' moved.
            UnhookWindowsHookEx(intHookProcHandle)
        End If
        CBTProc = 0
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Shared across all Form5 instances; holds at most one Form4 at a time.
    ''' </summary>
    Private Shared _instance As Form4
    ''' <summary>
    ''' Returns the existing Form4 while it is alive, and creates a new one when none was made yet
    ''' or the last one has been disposed.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As Form4
        Get
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                _instance = New Form4
            End If
            Return _instance
        End Get
    End Property
End Class
