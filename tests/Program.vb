''' <summary>
''' Starts the program as a user does: Form4 on a new data file made with 新規作成.
''' </summary>
Friend Module Program

    ''' <summary>
    ''' The test data files' folder. The file dialogs open here: in a folder of pictures, such as the
    ''' program's with its figures, Mono's dialog makes thumbnails on a thread that can deadlock
    ''' with a dialog closed at once.
    ''' </summary>
    Friend ReadOnly Folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "cybevo-tests")).FullName

    ''' <summary>
    ''' Starts the program anew (the shared globals as at program start) and returns Form4 with a
    ''' new data file chosen with 新規作成.
    ''' </summary>
    Function Start() As CYBEVO.Form4
        Dim menu = Launch()
        NewFile(menu, Path.Combine(Folder, Guid.NewGuid().ToString("N") & ".dat"))
        Return menu
    End Function

    ''' <summary>Starts the program anew and opens the current data file with 開く.</summary>
    Function Reopen() As CYBEVO.Form4
        Dim file = CYBEVO.savefile
        Dim menu = Launch()
        OpenFile(menu, file)
        Return menu
    End Function

    ''' <summary>新規作成 in Form4, the file name typed into its dialog.</summary>
    Sub NewFile(ByVal menu As CYBEVO.Form4, ByVal file As String)
        menu.SaveFileDialog1.InitialDirectory = Folder
        menu.SaveFileDialog1.FileName = file
        Using New Dialogs("")
            menu.Button401.PerformClick()
        End Using
    End Sub

    ''' <summary>開く in Form4, the file chosen in its dialog.</summary>
    Sub OpenFile(ByVal menu As CYBEVO.Form4, ByVal file As String)
        menu.OpenFileDialog1.InitialDirectory = Folder
        menu.OpenFileDialog1.FileName = file
        Using New Dialogs("")
            menu.Button402.PerformClick()
        End Using
    End Sub

    Private Function Launch() As CYBEVO.Form4
        For Each field In GetType(CYBEVO.Form4).Assembly.GetType("CYBEVO.Module1").GetFields()
            If field.FieldType.IsArray Then
                Dim values = CType(field.GetValue(Nothing), Array)
                Array.Clear(values, 0, values.Length)
            Else
                field.SetValue(Nothing, Nothing)
            End If
        Next
        Dim menu As New CYBEVO.Form4
        menu.Show()
        Return menu
    End Function

    ''' <summary>Reads one numeric record of the data file.</summary>
    Function Record(ByVal number As Integer) As Double
        Dim value As Double
        Dim n = FreeFile()
        FileOpen(n, CYBEVO.savefile, OpenMode.Random)
        FileGet(n, value, number)
        FileClose(n)
        Return value
    End Function

    ''' <summary>Writes one numeric record of the data file.</summary>
    Sub Store(ByVal number As Integer, ByVal value As Double)
        Dim n = FreeFile()
        FileOpen(n, CYBEVO.savefile, OpenMode.Random)
        FilePut(n, value, number)
        FileClose(n)
    End Sub

    ''' <summary>Reads one text record of the data file.</summary>
    Function RecordText(ByVal number As Integer) As String
        Dim value As String = ""
        Dim n = FreeFile()
        FileOpen(n, CYBEVO.savefile, OpenMode.Random)
        FileGet(n, value, number)
        FileClose(n)
        Return value
    End Function

    ''' <summary>A key typed into a box, as the box raises it to the form; True when the form swallows it.</summary>
    Function Pressed(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim typed As New KeyPressEventArgs(key)
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {typed})
        Return typed.Handled
    End Function

    ''' <summary>Shows a form as Form4 does, so that its Load runs.</summary>
    Function Opened(Of T As {Form, New})() As T
        Dim f As New T
        f.Show()
        Return f
    End Function
End Module
