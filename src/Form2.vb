''' <summary>
''' Lets the user pick the calculation options for a project, holds them in shared variables
''' declared outside this class, and stores them as fixed-numbered records in the random-access file
''' named by savefile. On load, the records are read back into those variables and shown on the
''' radio buttons. The OK button works the other way round: it turns the checked buttons into
''' numeric codes, writes them to the same record numbers and closes the form. NEW2 links the two
''' flows: the re-entry path sets it to 999 so the next load skips the file, and saving sets it to
''' 9999. Record numbers must match between Form2_Load and Button201_Click.
''' </summary>
Public Class Form2
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A NEW2 of 999 means re-entry was requested, so the whole handler returns here, skipping
        ' the file, the D(3) assignment and the control setup below.
        If NEW2 = 999 Then
            Exit Sub
        Else

            ' FreeFile picks an unused file number, and the file is closed again before the
            ' controls are set, so no handle stays open while the form is shown.
            filenum = FreeFile()
            FileOpen(filenum, savefile, OpenMode.Random)

            '工事名入力
            FileGet(filenum, TITLE, 1)
            '井戸名入力
            FileGet(filenum, PONP, 2)

            'DATE入力
            I = 0
            J = 3
            ' D(0) through D(3) occupy records 3 to 6; for example I = 2 gives J = 5, so D(2)
            ' comes from record 5.
            For I = 0 To 3
                J = I + 3
                FileGet(filenum, D(I), J)
            Next

            'SANTEI入力
            FileGet(filenum, SANTEI, 80)
            '必要排水量・必用井戸本数 影響半径の算定方法
            FileGet(filenum, EIKYO, 81)
            '井戸の構造
            FileGet(filenum, YAITA, 85)
            '排水量　the discharge of drainage
            FileGet(filenum, OBI, 86)
            '貫入状態
            FileGet(filenum, KANNYU, 87)
            'the units of permeability coefficient at
            FileGet(filenum, TOUSUI, 90)

            FileClose(filenum)
        End If

        ' D(3) is forced to 1 whatever record 6 held, which matches the value Button201_Click
        ' always saves.
        D(3) = 1

        ' A NEWF of 999999 keeps the loaded values in the shared variables but leaves every
        ' control at its designer default.
        If NEWF = 999999 Then
            Exit Sub
        Else
            '工事名入力
            TextBox201.Text = TITLE

            '経過時間
            Radio201.Checked = True

            '仮想井戸半径の決定方法 D[1]
            If D(1) = 1 Then
                ' A code outside 1 to 4 checks none of these buttons, so the group keeps whatever
                ' the designer set.
                Radio204.Checked = True
            ElseIf D(1) = 2 Then
                Radio205.Checked = True
            ElseIf D(1) = 3 Then
                Radio206.Checked = True
            ElseIf D(1) = 4 Then
                Radio207.Checked = True
            End If

            '影響範囲の決定方法
            If D(2) = 1 Then
                Radio208.Checked = True
            ElseIf D(2) = 2 Then
                Radio209.Checked = True
            ElseIf D(2) = 3 Then
                RadioButton11.Checked = True
            End If

            '排水の方法
            If YAITA = 1 Then
                Radio210.Checked = True
            ElseIf YAITA = 2 Then
                Radio211.Checked = True
            End If

            '貫入状態
            If KANNYU = 0 Then
                RadioButton1.Checked = True
            ElseIf KANNYU = 1 Then
                RadioButton6.Checked = True
            End If

            '全体の平均透水係数の算定方法
            If SANTEI = 0 Then
                RadioButton3.Checked = True
            ElseIf SANTEI = 1 Then
                RadioButton4.Checked = True
            End If

            '排水量の算定方法
            If OBI = 0 Then
                RadioButton5.Checked = True
            ElseIf OBI = 1 Then
                RadioButton2.Checked = True
            End If

            '透水係数の入力単位の選定
            If TOUSUI = 1 Then
                RadioButton10.Checked = True
            ElseIf TOUSUI = 2 Then
                RadioButton9.Checked = True
            ElseIf TOUSUI = 3 Then
                RadioButton8.Checked = True
            ElseIf TOUSUI = 4 Then
                RadioButton7.Checked = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' D is cleared first, so D(1) or D(2) becomes 0 when its group has no checked button, while
    ''' YAITA, KANNYU, SANTEI, OBI and TOUSUI keep their earlier values in that case.
    ''' </summary>
    Private Sub Button201_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button201.Click

        '経過時間   Reset
        For I = 0 To 3
            D(I) = 0.0#
        Next

        '工事名入力
        TITLE = TextBox201.Text

        '井戸名入力
        PONP = "口径200㎜　４m3/min"

        '経過時間 経過時間入力
        D(0) = 1

        '仮想井戸半径の決定方法 'D[1] 選定入力
        If Radio204.Checked = True Then
            D(1) = 1
        ElseIf Radio205.Checked = True Then
            D(1) = 2
        ElseIf Radio206.Checked = True Then
            D(1) = 3
        ElseIf Radio207.Checked = True Then
            D(1) = 4
        End If

        '影響範囲の決定方法    'D[2] 選定入力
        If Radio208.Checked = True Then
            D(2) = 1
        ElseIf Radio209.Checked = True Then
            D(2) = 2
        ElseIf RadioButton11.Checked = True Then
            D(2) = 3
        End If

        '排水の方法   'YAITA[0] 選定入力
        If Radio210.Checked = True Then
            YAITA = 1
        ElseIf Radio211.Checked = True Then
            YAITA = 2
        End If

        'D[3] 必要入力
        D(3) = 1

        '必要排水量・必用井戸本数 影響半径の算定方法
        EIKYO = 0

        '貫入状態
        If RadioButton1.Checked = True Then
            KANNYU = 0
        ElseIf RadioButton6.Checked = True Then
            KANNYU = 1
        End If

        '全体の平均透水係数の算定方法
        If RadioButton3.Checked = True Then
            SANTEI = 0
        ElseIf RadioButton4.Checked = True Then
            SANTEI = 1
        End If

        '非定常の場合
        If D(0) = 2 Then

            '透水係数平均算定
            If SANTEI = 1 Then
                '透水係数平均算定の入力エラー
                Msg = MsgBox("非定常の場合は帯水層全体の平均を選んでください", MsgBoxStyle.OkOnly, "全体の平均透水係数の算定方法の入力ミス")
            End If

            '影響半径の算定方法
            If EIKYO = 1 Then
                '影響半径の算定方法の入力エラー
                Msg = MsgBox("非定常の場合は加重平均値の影響半径を選んでください", MsgBoxStyle.OkOnly, "必要排水量計算の影響半径の算定方法の入力ミス")
            End If
            ' When one of the warning boxes above was acknowledged, the handler returns before
            ' anything is written and the form stays open.
            If Msg = vbOK Then
                Msg = 10
                Exit Sub
            End If
        End If

        '排水量の算定方法
        If RadioButton5.Checked = True Then
            OBI = 0
        ElseIf RadioButton2.Checked = True Then
            OBI = 1
        End If

        '透水係数の入力単位の選定
        If RadioButton10.Checked = True Then
            ' Each unit choice sets a code in TOUSUI and a matching factor in KEISUU; for example,
            ' RadioButton9 gives code 2 and factor 60.
            TOUSUI = 1
            KEISUU = 1
        ElseIf RadioButton9.Checked = True Then
            TOUSUI = 2
            KEISUU = 60
        ElseIf RadioButton8.Checked = True Then
            TOUSUI = 3
            KEISUU = 0.01
        ElseIf RadioButton7.Checked = True Then
            TOUSUI = 4
            KEISUU = 0.6
        End If

        ' The records are written at the same numbers Form2_Load reads from, so a later load
        ' restores these choices.
        filenum = FreeFile()
        FileOpen(filenum, savefile, OpenMode.Random)

        '工事名入力
        FilePut(filenum, TITLE, 1)
        '井戸名入力
        FilePut(filenum, PONP, 2)

        'DATE入力
        I = 0
        J = 3
        For I = 0 To 3
            J = I + 3
            FilePut(filenum, D(I), J)
        Next
        'SANTEI入力
        FilePut(filenum, SANTEI, 80)
        '必要排水量・必用井戸本数 影響半径の算定方法
        FilePut(filenum, EIKYO, 81)
        '井戸の構造
        FilePut(filenum, YAITA, 85)
        '排水量　the discharge of drainage
        FilePut(filenum, OBI, 86)
        '貫入状態
        FilePut(filenum, KANNYU, 87)
        'the units of permeability coefficient at
        FilePut(filenum, TOUSUI, 90)
        ' Form2_Load does not read record 91, and KEISUU is worked out again from the unit choice
        ' on every save.
        FilePut(filenum, KEISUU, 91)

        FileClose(filenum)

        ' 9999 is not 999, so the next Form2_Load reads the file again.
        NEW2 = 9999

        Me.Close()


    End Sub

    Private Sub Button202_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button202.Click
        ' Answering No closes the form without saving; answering Yes clears the choices and marks
        ' the data for re-entry.
        Msg = MsgBox("データ再入力", MsgBoxStyle.YesNo, "データ入力")
        If Msg = vbNo Then
            Me.Close()
        Else
            If (TextBox201.CanUndo = True) Then
                ' Undo reverts only the most recent edit of the title box, which is not
                ' necessarily the title that was loaded.
                TextBox201.Undo()
            End If
            Radio204.Checked = False
            Radio205.Checked = False
            Radio206.Checked = False
            Radio207.Checked = False
            Radio208.Checked = False
            Radio209.Checked = False
            Radio210.Checked = False
            Radio211.Checked = False
            RadioButton1.Checked = False
            RadioButton2.Checked = False
            RadioButton3.Checked = False
            RadioButton4.Checked = False
            RadioButton5.Checked = False
            RadioButton6.Checked = False
            RadioButton7.Checked = False
            RadioButton8.Checked = False
            RadioButton9.Checked = False
            RadioButton10.Checked = False
            RadioButton11.Checked = False
            ' With NEW2 at 999, the next Form2_Load leaves both the file and the controls
            ' untouched.
            NEW2 = 999
        End If
    End Sub

    Private Sub GroupBox204_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox204.Enter

    End Sub

    Private Sub Label204_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label204.Click

    End Sub

    ''' <summary>
    ''' The handler has no body, so checking RadioButton6 changes nothing until Button201_Click
    ''' reads it into KANNYU.
    ''' </summary>
    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

    End Sub
End Class
