Public Class Form7
    ''' <summary>
    ''' SetWindowPos moves a window; CBTProc passes the size and Z-order flags so that only the
    ''' position changes.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32" ( _
       ByVal hWnd As IntPtr, _
       ByVal hWndInsertAfter As IntPtr, _
       ByVal X As Integer, _
       ByVal Y As Integer, _
       ByVal cx As Integer, _
       ByVal cy As Integer, _
       ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' With WH_CBT and the current thread id, the hook procedure receives activation events for
    ''' windows of this thread, including the MsgBox in Button401_Click; the return is the hook
    ''' handle, zero on failure.
    ''' </summary>
    Public Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" ( _
    ByVal idHook As Integer, _
    ByVal lpfn As tagCBTProc, _
    ByVal hMod As IntPtr, _
    ByVal dwThreadId As Integer) As Integer

    Public Declare Function UnhookWindowsHookEx Lib "user32" ( _
    ByVal hhk As Integer) As Integer
    ''' <summary>
    ''' Callback signature for the CBT hook; for HCBT_ACTIVATE, wParam is the handle of the window
    ''' being activated.
    ''' </summary>
    Public Delegate Function tagCBTProc( _
    ByVal nCode As Integer, _
    ByVal wParam As IntPtr, _
    ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' GetWindowLong with GWL_HINSTANCE (-6) returns the module instance handle owning the form,
    ''' passed as hMod to SetWindowsHookEx.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As IntPtr
    Public Declare Function GetCurrentThreadId Lib "kernel32" () As Integer
    Public Const GWL_HINSTANCE As Integer = (-6)
    Private Const WH_CBT As Integer = 5
    Private Const HCBT_ACTIVATE As Integer = 5
    Private Const SWP_NOSIZE As Integer = &H1
    Private Const SWP_NOZORDER As Integer = &H4
    Private Const SWP_NOACTIVATE As Integer = &H10
    ''' <summary>
    ''' CBTProc reads this handle to remove the hook at the first activation, so the hook lives only
    ''' until the message box appears.
    ''' </summary>
    Private intHookProcHandle As Integer
    ' Kept in a field so that the delegate lives as long as the native hook that calls it.
    Private HookProc As tagCBTProc = AddressOf CBTProc
    ''' <summary>
    ''' Loads the random-access save file into shared variables, then maps the stored codes onto the
    ''' radio buttons. NEWF switches modes: 999 only records the screen size, 999999 loads the file
    ''' but leaves the controls untouched.
    ''' </summary>
    Private Sub Form7_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'フォーム表示時にスクリーンの幅を取得
        DISPH = Screen.PrimaryScreen.Bounds.Height
        DISPW = Screen.PrimaryScreen.Bounds.Width
        If NEWF = 999 Then
            Exit Sub
        End If
        '保存ファイル取り出し

        '保存ファイルオープン
        filenum = FreeFile()
        ' In Random mode each FileGet and FilePut addresses a fixed record number, so the numbers
        ' below are the file layout shared with Button401_Click.
        FileOpen(filenum, savefile, OpenMode.Random)


        FileGet(filenum, TITLE, 1)
        FileGet(filenum, PONP, 2)

        '基本データ67～76
        For I = 0 To 3
            ' Records 1 and 2 hold the title and pump, so D(I) sits in record I+3; for example
            ' D(0) is record 3 and D(10) is record 13.
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I
        '追加データ
        For I = 0 To 10
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I

        ' C(0) selects the material case 1, 2 or 3, which drives the radio buttons and the
        ' settings block below.
        FileGet(filenum, C(0), 38) '使用材料入力 B列
        FileGet(filenum, C(45), 151) '使用材料入力 B列

        FileGet(filenum, TEKIYOU, 77)

        FileGet(filenum, SANTEI, 80) '規準類の選択

        FileGet(filenum, EIKYO, 81) '透水性基礎地盤⇒透水性堤体

        FileGet(filenum, YAITA, 85) '堤体の不透水層の設定
        FileGet(filenum, OBI, 86)   '矢板打設深

        FileGet(filenum, KANNYU, 87)  '堤体中心線上の打設深
        FileGet(filenum, ENTYOU, 88)  '堤体法先延長

        FileGet(filenum, TOUSUI, 90)  '透水係数入力単位

        FileGet(filenum, KEISUU, 91)  '変換係数

        FileClose(filenum)
        If NEWF = 999999 Then
            Exit Sub
        End If

        TextBox201.Text = TITLE '工事名（タイトル）
        ' D(0) and OBI are forced to 2 whatever the file held; Button401_Click writes the same
        ' value back.
        D(0) = 2
        OBI = 2
        Dim path1 As String
        path1 = IO.Directory.GetCurrentDirectory '現在のディレクトリパス

        ' All three material cases use the same figure. Image.FromFile keeps the file open until
        ' the image is disposed, and Button401_Click disposes it before closing.
        GRAPPATH12 = IO.Path.Combine(path1, "Fig-TYPE11.BMP")

        '使用材料入力 B列
        If C(0) = 1 Then
            Radio401.Checked = True
        ElseIf C(0) = 2 Then
            Radio402.Checked = True
        ElseIf C(0) = 3 Then
            RadioButton1.Checked = True
        End If
        If C(45) = 0 Then
            RadioButton4.Checked = True
        ElseIf C(45) = 1 Then
            RadioButton3.Checked = True
        End If
        If TOUSUI = 1 Then
            RadioButton10.Checked = True
        ElseIf TOUSUI = 2 Then
            RadioButton9.Checked = True
        ElseIf TOUSUI = 3 Then
            RadioButton8.Checked = True
        ElseIf TOUSUI = 4 Then
            RadioButton7.Checked = True
        End If

        ' Each case sets SANTEI to 0, 1 or 2, copies it to SANTEIF4, and sets TEKIYOU to 12, 13 or
        ' 14. Case 1 also clears EIKYO, C(8) and C(9), and case 2 clears C(7).
        If C(0) = 1 Then
            PictureBox401.Image = Image.FromFile(GRAPPATH12)
            Radio401.Checked = True
            Radio402.Checked = False
            RadioButton1.Checked = False
            SANTEI = 0
            SANTEIF4 = SANTEI
            TEKIYOU = 12
            EIKYO = 0
            C(8) = 0
            C(9) = 0

        ElseIf C(0) = 2 Then
            PictureBox401.Image = Image.FromFile(GRAPPATH12)
            Radio401.Checked = False
            Radio402.Checked = True
            RadioButton1.Checked = False
            SANTEI = 1
            SANTEIF4 = SANTEI
            TEKIYOU = 13
            C(7) = 0

        ElseIf C(0) = 3 Then
            PictureBox401.Image = Image.FromFile(GRAPPATH12)
            Radio401.Checked = False
            Radio402.Checked = False
            RadioButton1.Checked = True
            SANTEI = 2
            SANTEIF4 = SANTEI
            TEKIYOU = 14

        End If

    End Sub
    ''' <summary>
    ''' Collects the selections into shared variables, asks for confirmation in a repositioned
    ''' message box, writes the records and closes the form.
    ''' </summary>
    Private Sub Button401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button401.Click

        TITLE = TextBox201.Text '工事名（タイトル）
        PONP = "口径200㎜　４m3/min"
        D(0) = 2
        OBI = 2

        '使用材料入力 B列
        If Radio401.Checked Then
            C(0) = 1
            C(8) = 0
            C(9) = 0
            TEKIYOU = 12
            SANTEI = 0
        ElseIf Radio402.Checked Then
            C(0) = 2
            C(7) = 0
            TEKIYOU = 13
            SANTEI = 1
        ElseIf RadioButton1.Checked Then
            C(0) = 3
            TEKIYOU = 14
            SANTEI = 2
        End If
        If RadioButton4.Checked Then
            C(45) = 0
        ElseIf RadioButton3.Checked Then
            C(45) = 1
        End If
        ' The permeability unit TOUSUI picks the factor KEISUU: unit 1 gives 1, 2 gives 60, 3
        ' gives 0.01 and 4 gives 0.6. If none is checked, both keep their loaded values.
        If RadioButton10.Checked Then
            TOUSUI = 1
            KEISUU = 1
        ElseIf RadioButton9.Checked Then
            TOUSUI = 2
            KEISUU = 60
        ElseIf RadioButton8.Checked Then
            TOUSUI = 3
            KEISUU = 0.01
        ElseIf RadioButton7.Checked Then
            TOUSUI = 4
            KEISUU = 0.6
        End If

        Dim hInst As IntPtr
        Dim lngThreadId As Integer

        ' The hook must be in place before MsgBox runs, so that CBTProc sees the box's activation
        ' on this thread.
        hInst = GetWindowLong(Me.Handle, GWL_HINSTANCE)
        lngThreadId = GetCurrentThreadId()
        intHookProcHandle = SetWindowsHookEx( _
         WH_CBT, _
         HookProc, _
         hInst, _
         lngThreadId)

        ' The confirmation box is shown only if the hook was installed. No leaves the form open,
        ' unsaved.
        If intHookProcHandle Then
            ' MsgBox blocks here; while it opens, CBTProc moves it and removes the hook.
            Msg = MsgBox("入力終了ＯＫ", vbYesNo)
            If Msg = vbNo Then Exit Sub
        End If
        '保存ファイル書き込み
        '保存ファイルオープン
        TITLE = TextBox201.Text '工事名（タイトル）

        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        FilePut(filenum, TITLE, 1)
        FilePut(filenum, PONP, 2)

        FilePut(filenum, C(0), 38) '使用材料入力 B列
        FilePut(filenum, C(45), 151) '使用材料入力 B列

        ' C(8) and C(9) (records 46 and 47) are written only for material 1, and C(7) (record 45)
        ' only for material 2, matching the values cleared above; other cases leave those records
        ' as stored.
        If C(0) = 1 Then

            FilePut(filenum, C(8), 46) '使用材料入力 B列
            FilePut(filenum, C(9), 47) '使用材料入力 B列

        End If

        If C(0) = 2 Then

            FilePut(filenum, C(7), 45) '使用材料入力 B列

        End If

        FilePut(filenum, D(0), 3)
        FilePut(filenum, SANTEI, 80) '規準類の選択
        FilePut(filenum, KEISUU, 91) '係数
        FilePut(filenum, OBI, 86) '矢板打設深

        FilePut(filenum, TOUSUI, 90) '透水係数入力単位
        FilePut(filenum, KEISUU, 91) '係数

        FileClose(filenum)
        ' NEW4 becomes 9999 after a completed save, against 999 from Button402_Click when re-entry
        ' is requested.
        NEW4 = 9999
        If Not PictureBox401.Image Is Nothing Then
            PictureBox401.Image.Dispose()
            PictureBox401.Image = Nothing
        End If
        Me.Close()  'フォーム終了
    End Sub
    ''' <summary>
    ''' Yes keeps the form open and sets NEW4 to 999; No closes the form without writing anything.
    ''' </summary>
    Private Sub Button402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button402.Click
        Msg = MsgBox("データ再入力", vbYesNo, "データ入力")
        If Msg = vbNo Then
            FileClose(filenum)
            Me.Close()    'フォーム終了
        Else
            'データの再入力を要求
            NEW4 = 999
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' On HCBT_ACTIVATE, the activated window's top-left corner is moved to 600 pixels left of the
    ''' screen centre at mid-height. On a 1920x1080 screen it lands at (360, 540). The hook is then
    ''' removed, so later windows are untouched. Returning 0 lets the activation proceed.
    ''' </summary>
    Private Function CBTProc( _
       ByVal nCode As Integer, _
       ByVal wParam As IntPtr, _
       ByVal lParam As Integer) As Integer

        ' Errors inside the callback are ignored, so it always reaches its return of 0.
        On Error Resume Next
        'メッセージボックス表示時の処理
        If (nCode = HCBT_ACTIVATE) Then
            'メッセージボックス表示位置を設定
            SetWindowPos(wParam, IntPtr.Zero, DISPW / 2 - 600, DISPH / 2, _
               0, 0, SWP_NOZORDER Or SWP_NOSIZE Or SWP_NOACTIVATE)
            'フックプロシージャ解除
            UnhookWindowsHookEx(intHookProcHandle)
        End If
        CBTProc = 0

        On Error GoTo 0

    End Function
    ''' <summary>
    ''' One Form4 is shared by all Form7 instances; Instance creates a new one only when none exists
    ''' or the last was disposed.
    ''' </summary>
    Shared _instance As Form4
    'Form4を呼び出す関数
    Public Shared ReadOnly Property Instance() As Form4
        Get
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                _instance = New Form4
            End If
            Return _instance
        End Get
    End Property
End Class
