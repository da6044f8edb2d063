Option Strict Off
Option Explicit On
Partial Public Class Form11
    Inherits System.Windows.Forms.Form

#Region "API"

    '*************************************************************************
    'API constant and function declarations needed for centering forms
    '*************************************************************************

    ' Constants
    Public Const GWL_HINSTANCE As Integer = -6 ' Get the application instance
    Const WH_CBT As Integer = 5 ' Computer-based training hook.
    Const HCBT_ACTIVATE As Integer = 5 ' A window is about to be activated.
    Const SWP_NOSIZE As Integer = &H1 ' Retains the current size (ignores the cx and cy parameters).
    Const SWP_NOZORDER As Integer = &H4 ' Retains the current Z order (ignores the hWndInsertAfter parameter).
    Const SWP_NOACTIVATE As Integer = &H10 ' Does not activate the window. If this flag is not set, the window is activated and moved to the top of either the topmost or non-topmost group (depending on the setting of the hWndInsertAfter member).

    ' Declarations
    Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As IntPtr
    Declare Function GetCurrentThreadId Lib "kernel32" () As Integer
    Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal idHook As Integer, ByVal lpfn As tagCBTProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
    Declare Function SetWindowPos Lib "user32" (ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Integer
    Declare Function UnhookWindowsHookEx Lib "user32" (ByVal hhk As Integer) As Integer

    ' Variables
    Private intHookProcHandle As Integer
    ' Kept in a field so that the delegate lives as long as the native hook that calls it.
    Private HookProc As tagCBTProc = AddressOf CBTProc
    ''' <summary>
    ''' This must match the CBT hook procedure signature that SetWindowsHookEx calls.
    ''' </summary>
    Delegate Function tagCBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer

#End Region

#Region "Instancing Code"

    Private Shared _instance As Form4 = Nothing

    ' *****************************************************************************
    '     Function: Instance() Form4
    '  Description: To create the form's "instance"
    ' Return Value: The new Form4
    ' *****************************************************************************
    Public Shared ReadOnly Property Instance() As Form4
        Get
            ' A closed form is disposed, so a new one is created on the next access.
            If _instance Is Nothing OrElse _instance.IsDisposed Then
                _instance = New Form4
            End If

            Instance = _instance
        End Get
    End Property

#End Region

    Private Sub Form11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '************　パソコンの解像度をチェック　***************************************
        DISPH = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height
        DISPW = System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width
        '********************************************************************************

        If NEWF = 999 Then Exit Sub

        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        FileGet(filenum, TITLE, 1)
        FileGet(filenum, PONP, 2)

        '#####　定数　の入力　#################################################################

        'ｈ２，ｇ，延長Ｌ
        I = 0
        J = 3
        For I = 0 To 3
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I
        'ｋ１～ｋ１１
        For I = 0 To 10
            J = I + 3
            FileGet(filenum, D(I), J)
        Next I

        FileGet(filenum, C(0), 38) '締切り状態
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

        ' When NEWF is 999999, the record values are loaded but the controls are not filled.
        If NEWF = 999999 Then Exit Sub

        TextBox201.Text = TITLE


        D(0) = 2
        OBI = 2

        '########　図形設定 #########################################
        Dim RS As String
        RS = System.IO.Directory.GetCurrentDirectory        '現在のパス取得
        ' The bitmap is found through the current directory, not the program's folder.
        ' Image.FromFile throws if the file is missing.
        GRAPPATH12 = IO.Path.Combine(RS, "Fig-TYPE15.BMP")
        '###########################################################

        '################ 透水係数単位のチェック ##################
        If TOUSUI = 1 Then
            RadioButton10.Checked = True
        ElseIf TOUSUI = 2 Then
            RadioButton9.Checked = True
        ElseIf TOUSUI = 3 Then
            RadioButton8.Checked = True
        ElseIf TOUSUI = 4 Then
            RadioButton7.Checked = True
        End If

        '################ 図形単位のチェック ########################
        If C(0) = 1 Then
            PictureBox401.Image = Image.FromFile(GRAPPATH12)
            Radio401.Checked = True
            Radio402.Checked = False

            '############################################################
            SANTEI = 0

            SANTEIF4 = SANTEI
            TEKIYOU = 15
            EIKYO = 0

            '##########################################################

            C(0) = 1
            '##########################################################

        ElseIf C(0) = 2 Then
            PictureBox401.Image = Image.FromFile(GRAPPATH12)
            Radio401.Checked = False
            Radio402.Checked = True


            '############################################################
            SANTEI = 1
            SANTEIF4 = SANTEI
            TEKIYOU = 16
            EIKYO = 0

            '##########################################################

            C(0) = 2
            '##########################################################
        End If

    End Sub


    Private Sub Button401_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button401.Click
        Dim hInst As IntPtr
        Dim dwThisId As Integer

        D(0) = 3
        OBI = 3

        If Radio401.Checked = True Then
            C(0) = 1
            TEKIYOU = 15
            ''----- SANTEI 浸透量算定方法　----------
            '          １：中村らの式
            '          ０：堀井の方法　　　

            SANTEI = 0
        ElseIf Radio402.Checked = True Then
            C(0) = 2
            TEKIYOU = 16
            SANTEI = 1
        End If



	    '----------------------------
        '　　透水係数の単位の選定
        '　　　　　　Ｍ／ｍｉｎ１
        '　　　　　　Ｍ／ｓｅｃ２
        '　　　　　　ｃｍ／ｍｉｎ３
        '　　　　　　ｃｍ／ｓｅｃ４
        '   ＫＥＩＳＵＵ:は単位を[m/min]に換算
	    '----------------------------------------------

        If RadioButton10.Checked = True Then
            TOUSUI = 1
            KEISUU = 1
        ElseIf RadioButton9.Checked = True Then
            TOUSUI = 2
            KEISUU = 60
        ElseIf RadioButton8.Checked = True Then
            TOUSUI = 3
            KEISUU = 1 / 100
        ElseIf RadioButton7.Checked = True Then
            TOUSUI = 4
            KEISUU = 36 / 60
        End If

        hInst = GetWindowLong(Me.Handle, GWL_HINSTANCE)
        dwThisId = GetCurrentThreadId()
        ' A thread-local CBT hook catches the next window this thread activates, which is the
        ' message box below, so CBTProc can move it. If the hook cannot be set (handle 0), no
        ' confirmation is shown and the data is still saved. No leaves the form open, unsaved.
        intHookProcHandle = SetWindowsHookEx(WH_CBT, HookProc, hInst, dwThisId)
        If intHookProcHandle <> 0 Then
            Msg = MsgBox("入力終了ＯＫ", MsgBoxStyle.YesNo)
            If Msg = MsgBoxResult.No Then Exit Sub
        End If

        TITLE = TextBox201.Text

        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        ' These record numbers must match the ones Load reads: 1 title, 2 PONP, 3 D(0), 80 SANTEI,
        ' 86 OBI, 90 TOUSUI, 91 KEISUU.
        FilePut(filenum, TITLE, 1)
        FilePut(filenum, PONP, 2)

        FilePut(filenum, C(0), 38)
        FilePut(filenum, D(0), 3)

        FilePut(filenum, SANTEI, 80)
        FilePut(filenum, KEISUU, 91)

        FilePut(filenum, OBI, 86)
        FilePut(filenum, TOUSUI, 90)
        FilePut(filenum, KEISUU, 91)

        FileClose(filenum)
        NEW4 = 9999

        ' Disposing the image releases the file that Image.FromFile keeps open.
        If PictureBox401.Image Is Nothing = False Then
            PictureBox401.Image.Dispose()
            PictureBox401.Image = Nothing
        End If

        Me.Close()
    End Sub

    '=================================================================================
    '   ＣＢＴＰｒｏｃ　ー　ウィンドウを中央表示する
    '
    '   nCode   - CBTフックフラグ 
    '=================================================================================
    Private Function CBTProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As Integer

        ' Errors are ignored so none escapes into the native hook callback. Returning 0 lets the
        ' activation go ahead.
        On Error Resume Next

        Dim X As Integer
        Dim Y As Integer
        ' Only the first activation is handled. The hook removes itself there, so no later window
        ' is moved.
        If nCode = HCBT_ACTIVATE Then
            ' For a 1920x1080 screen, X = 960 - 600 = 360 and Y = 540. Size and Z order are kept
            ' and the window is not activated.
            X = DISPW / 2 - 600
            Y = DISPH / 2
            SetWindowPos(wParam, IntPtr.Zero, X, Y, 0, 0, SWP_NOSIZE Or SWP_NOZORDER Or SWP_NOACTIVATE)
            UnhookWindowsHookEx(intHookProcHandle)
        End If
        CBTProc = 0

        On Error GoTo 0
    End Function


    Private Sub Button402_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button402.Click

        ' Yes only sets NEW4 to 999 and leaves this dialog open. No closes it.
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")

        If Msg = MsgBoxResult.No Then
            'ＮＯボタンがクリックされた時の処理
            FileClose(filenum)
            Me.Close()

        Else
            'ＹＥＳボタンがクリックされた時の処理

            NEW4 = 999
        End If

    End Sub
End Class
