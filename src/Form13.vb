''' <summary>
''' Loads values for a pump-sizing step from a random-access record file, shows the required
''' drainage amount for the current analysis type, and lets the user pick or enter a pump and a pump
''' count, then writes the choice back to the same file. The Load handler reads the records and
''' closes the file, so Button1303 reopens it through the shared filenum and savefile variables. OBI
''' chooses both the group title and which stored value counts as the required amount: U(22) for 1,
''' C(19) for 0, 2 and 3. The final confirmation box is moved by a thread-local CBT hook, which
''' CBTProc removes on the first window activation.
''' </summary>
Public Class Form13
    Public Const GWL_HINSTANCE = (-6)
    Private Const WH_CBT = 5
    Private Const HCBT_ACTIVATE = 5
    Private Const SWP_NOSIZE = 1
    Private Const SWP_NOZORDER = 4
    Private Const SWP_NOACTIVATE = 16
    ''' <summary>
    ''' Handle returned by SetWindowsHookEx; zero means no hook was installed, and CBTProc passes
    ''' this value to UnhookWindowsHookEx.
    ''' </summary>
    Private intHookProcHandle As Integer
    ' Kept in a field so that the delegate lives as long as the native hook that calls it.
    Private HookProc As tagCBTProc = AddressOf CBTProc

    ''' <summary>
    ''' With GWL_HINSTANCE this returns the instance handle of the form's module, which is used as
    ''' the hMod argument of the hook.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As IntPtr
    Public Declare Function GetCurrentThreadId Lib "kernel32" () As Integer

    ''' <summary>
    ''' Because it is given the id from GetCurrentThreadId, the hook sees only windows created on
    ''' this UI thread.
    ''' </summary>
    Public Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As tagCBTProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
    Public Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As Integer) As Integer
    Public Delegate Function tagCBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Records are fixed numbered slots. The loop maps records 3 to 13 onto D(0) to D(10): I=0
    ''' gives J=3 and I=10 gives J=13. The screen size is kept for CBTProc.
    ''' </summary>
    Private Sub Form13_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        FileGet(filenum, TITLE, 1)
        FileGet(filenum, PONP, 2)
        DISPH = Screen.PrimaryScreen.Bounds.Height
        DISPW = Screen.PrimaryScreen.Bounds.Width
        For I = 0 To 10
            J = I + 3
            FileGet(filenum, D(I), J)
        Next
        FileGet(filenum, DAISUU, 82)
        FileGet(filenum, HAISUI, 83)
        FileGet(filenum, C(19), 125)
        FileGet(filenum, C(20), 126)
        FileGet(filenum, C(22), 128)
        FileGet(filenum, U(22), 256)
        FileGet(filenum, U(23), 257)
        FileGet(filenum, U(24), 258)

        ' C(0) is read before the title choice because the OBI=3 title depends on it. A C(0) other
        ' than 1 or 2, or an OBI outside 0 to 3, leaves the group title unchanged.
        FileGet(filenum, C(0), 38) '締切り状態
        FileGet(filenum, OBI, 86)
        If OBI = 0 Then
            GroupBox1301.Text = "軸対称浸透排水"
        ElseIf OBI = 1 Then
            GroupBox1301.Text = "断面２次元浸透排水"
        ElseIf OBI = 2 Then
            GroupBox1301.Text = "土提締切り浸透排水"
        ElseIf OBI = 3 Then
            If C(0) = 1 Then
                GroupBox1301.Text = "１重矢板締切り浸透排水"
            ElseIf C(0) = 2 Then
                GroupBox1301.Text = "２重矢板締切り浸透排水"
            End If
        End If
        ' An OBI outside 0 to 3 leaves the box empty. The same U(22)/C(19) choice is used for the
        ' shortfall check in Button1303.
        If OBI = 0 Then
            TextBox1301.Text = Format(C(19), "###,##0.000")
        ElseIf OBI = 1 Then
            TextBox1301.Text = Format(U(22), "###,##0.000000")
        ElseIf OBI = 2 Then
            TextBox1301.Text = Format(C(19), "###,##0.000000")
        ElseIf OBI = 3 Then
            TextBox1301.Text = Format(C(19), "###,##0.000000")
        End If

        ' The file is closed here, so any later write must reopen it.
        FileClose(filenum)
    End Sub

    Private Sub Button1301_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1301.Click
        Dim H As New Form8
        H.Show()
    End Sub

    ''' <summary>
    ''' Choosing No opens a fresh modal Form13 over this one and clears this form's boxes only after
    ''' that dialog closes.
    ''' </summary>
    Private Sub Button1302_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1302.Click
        Msg = MsgBox("入出力選択画面に戻りますか", MsgBoxStyle.YesNo, "選択画面に戻る")
        If Msg = vbYes Then
            FileClose(filenum)
            Me.Close()
        Else
            Dim H As New Form13
            H.ShowDialog()
            H.Dispose()
            TextBoxCls()
        End If
    End Sub
    Private Sub TextBoxCls()
        TextBox1301.Text = ""
        TextBox1303.Text = ""
        TextBox1304.Text = ""
        TextBox1.Text = ""
    End Sub

    Private Sub ComboBox1301_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1301.GotFocus
    End Sub
    Private Sub Button1303_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1303.Click
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)
        ' The combo text becomes PONP. The value "入力" selects manual entry of a name and rate. Any
        ' other text is matched against the preset list below.
        ComboBox1301.DroppedDown = True
        PONP = ComboBox1301.Text
        Msg = vbNo
        ' Msg starts at vbNo so the body runs. Every path through the body either leaves Msg
        ' other than vbNo or exits the Sub, so it runs once.
        Do While Msg = vbNo
            If PONP = "入力" Then
                ' The loop exits only when a non-empty name is confirmed with OK. An empty name,
                ' or Cancel on the confirmation, asks again.
                Do
                    PONP = InputBox("排水ポンプ名称を入力してください", "使用ポンプ名称の入力")
                    If PONP = "" Then
                        Msg = MsgBox("名称を入力してください", MsgBoxStyle.OkOnly, "入力の確認")
                        If Msg <> vbOK Then Exit Do
                    Else
                        Msg = MsgBox("名称は" & PONP & "です", MsgBoxStyle.OkCancel, "入力の確認")
                        If Msg <> vbCancel Then Exit Do
                    End If
                Loop

                TextBox1303.Text = PONP
                Do
                    Try
                        ' Assigning to D(17) converts the text. Non-numeric text throws and is
                        ' re-asked in the Catch. Zero, a negative value, or Cancel on the
                        ' confirmation also re-asks. An OkOnly box returns vbOK, so those Continue
                        ' Do branches always run.
                        DAT1 = InputBox("排水ポンプ可能排水量を入力してください m3/min", "可能排水量の入力")
                        D(17) = DAT1

                        If D(17) <= 0 Or DAT1 = "" Then
                            Msg = MsgBox("可能排水量を入力してください", MsgBoxStyle.OkOnly, "入力の確認")
                            If Msg = vbOK Then Continue Do
                        Else
                            DAT1 = D(17)
                            Msg = MsgBox("可能排水量は " & DAT1 & " m3/minです", MsgBoxStyle.OkCancel, "入力の確認")
                            If Msg = vbCancel Then Continue Do
                        End If
                        TextBox2.Text = Format(D(17), "##0.000 m3/min")
                    Catch
                        Msg = MsgBox("可能排水量を入力してください", MsgBoxStyle.OkOnly, "入力の確認")
                        If Msg = vbOK Then Continue Do
                    End Try
                    Exit Do
                Loop
            End If
            ' Each preset string sets its own rate. Text that matches none of them leaves D(17) at
            ' whatever value it already held.
            If PONP = "入力" Then
            ElseIf PONP = "口径   50㎜　 0.20m3/min" Then
                D(17) = 0.2
            ElseIf PONP = "口径   80㎜　 0.50m3/min" Then
                D(17) = 0.5
            ElseIf PONP = "口径  100㎜ 　1.00m3/min" Then
                D(17) = 1.0
            ElseIf PONP = "口径  150㎜　 2.00m3/min" Then
                D(17) = 2.0
            ElseIf PONP = "口径  200㎜　 4.00m3/min" Then
                D(17) = 4.0
            End If

            Do
                Try
                    DAT1 = "1"
                    DAT1 = InputBox("排水ポンプ台数を入力してください m3/min", "ポンプ台数の入力")
                    DAISUU = DAT1

                    ' The pump count follows the same rules as the rate: bad text, zero or less,
                    ' or Cancel prompts again.
                    If DAISUU <= 0 Or DAT1 = "" Then
                        Msg = MsgBox("排水ポンプ台数を入力してください", MsgBoxStyle.OkOnly, "入力の確認")
                        If Msg = vbOK Then Continue Do
                    Else
                        DAT1 = DAISUU
                        Msg = MsgBox("排水ポンプ台数は " & DAT1 & " 台です", MsgBoxStyle.OkCancel, "入力の確認")
                        If Msg = vbCancel Then Continue Do
                    End If
                    TextBox1.Text = Format(DAISUU, "##0 台")
                Catch
                    Msg = MsgBox("排水ポンプ台数を入力してください", MsgBoxStyle.OkOnly, "入力の確認")
                    If Msg = vbOK Then Continue Do
                End Try
                Exit Do
            Loop


            ' Example: the 1.00 m3/min preset with 3 pumps gives HAISUI = 3.000. With OBI 0 and
            ' C(19) = 3.5, the warning appears, but the flow continues.
            HAISUI = D(17) * DAISUU
            TextBox1303.Text = PONP
            TextBox2.Text = Format(D(17), "##0.000 m3/min")
            TextBox1.Text = Format(DAISUU, "##0 台")
            TextBox1304.Text = Format(HAISUI, "###,##0.000 m3/min")
            If OBI = 0 Then
                If HAISUI < C(19) Then
                    Msg = MsgBox("必要排水量の確保が出来ていません", MsgBoxStyle.Critical)
                End If
            ElseIf OBI = 1 Then
                If HAISUI < U(22) Then
                    Msg = MsgBox("必要排水量の確保が出来ていません", MsgBoxStyle.Critical)
                End If
            ElseIf OBI = 2 Then
                If HAISUI < C(19) Then
                    Msg = MsgBox("必要排水量の確保が出来ていません", MsgBoxStyle.Critical)
                End If
            ElseIf OBI = 3 Then
                If HAISUI < C(19) Then
                    Msg = MsgBox("必要排水量の確保が出来ていません", MsgBoxStyle.Critical)
                End If
            End If

            Dim hInst As IntPtr
            Dim threadID As Integer

            ' The hook is set just before the confirmation box so that CBTProc moves that box.
            hInst = GetWindowLong(Me.Handle, GWL_HINSTANCE)

            threadID = GetCurrentThreadId()

            intHookProcHandle = SetWindowsHookEx(WH_CBT, HookProc, hInst, threadID)
            ' If the hook fails, no confirmation is shown. Msg then keeps the earlier answer,
            ' which is never vbNo at this point, so the loop ends and the selection is saved.
            If Not intHookProcHandle = 0 Then
                Msg = MsgBox("ポンプの選定ＯＫ", MsgBoxStyle.YesNo)
            End If
            ' No discards everything: nothing is written, and the whole input is restarted in a
            ' new modal Form13.
            If Msg = vbNo Then
                Dim H As Form13
                FileClose(filenum)
                Call TextBoxCls()
                Me.Close()
                H = New Form13
                H.ShowDialog()
                H.Dispose()
                Exit Sub
            End If
        Loop

        ' Writes happen only after the loop ends. Records 2, 82 and 83 are the same slots the Load
        ' handler reads. D(17) goes to record 706.
        FilePut(filenum, PONP, 2)
        FilePut(filenum, D(17), 706)
        FilePut(filenum, DAISUU, 82)
        FilePut(filenum, HAISUI, 83)
        FileClose(filenum)

    End Sub
    Private Sub ComboBox1301_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1301.Enter
    End Sub
    ''' <summary>
    ''' On HCBT_ACTIVATE, wParam is the handle of the window being activated. That window is moved
    ''' to x = DISPW/2 - 460, y = DISPH/2, keeping its size and z-order; a 1920x1080 screen gives
    ''' (500, 540). The callback then removes itself, so only the first activated window moves.
    ''' Returning 0 lets the activation proceed.
    ''' </summary>
    Private Function CBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer
        On Error Resume Next
        If nCode = HCBT_ACTIVATE Then
            Dim lngLeft As Integer
            Dim lngTop As Integer

            lngLeft = DISPW / 2 - 460
            lngTop = DISPH / 2

            SetWindowPos(wParam, IntPtr.Zero, lngLeft, lngTop, 0, 0, SWP_NOACTIVATE Or SWP_NOSIZE Or SWP_NOZORDER)

            UnhookWindowsHookEx(intHookProcHandle)
        End If

        CBTProc = 0
        On Error GoTo 0
    End Function

End Class
