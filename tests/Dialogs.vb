<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers, in order, the modal boxes that the code under test opens (MsgBox, InputBox, file
''' dialogs), as a user would, and keeps the text of each box it answered. An answer is a
''' DialogResult, or text chosen in the box's list or typed into its text field before its
''' default button is pressed ("" presses it as it is). A box with no answer left is cancelled and noted as unexpected.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Private WithEvents Clock As New Timer With {.Interval = 50}
    Private ReadOnly Answers As Queue(Of Object)
    Private ReadOnly Answered As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New(ParamArray answers() As Object)
        Me.Answers = New Queue(Of Object)(answers)
        Clock.Start()
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        Dim box = Application.OpenForms.Cast(Of Form)().LastOrDefault(
            Function(f) f.Modal AndAlso Not Answered.Contains(f) AndAlso
                f.GetType().Assembly IsNot GetType(CYBEVO.Form4).Assembly)
        If box Is Nothing Then Exit Sub
        Answered.Add(box)
        Dim message = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Messages.Add(If(message Is Nothing, box.Text, CStr(message.GetValue(box))))
        If Answers.Count = 0 Then
            Messages.Add("unexpected box")
            box.DialogResult = DialogResult.Cancel
        ElseIf TypeOf Answers.Peek() Is DialogResult Then
            box.DialogResult = CType(Answers.Dequeue(), DialogResult)
        Else
            Dim typed = CStr(Answers.Dequeue())
            Dim list = box.Controls.OfType(Of ListBox)().FirstOrDefault(Function(l) l.Items.Contains(typed))
            If list IsNot Nothing Then
                list.SelectedItem = typed
            ElseIf typed <> "" Then
                box.Controls.OfType(Of TextBox)().First().Text = typed
            End If
            CType(box.AcceptButton, Button).PerformClick()
        End If
    End Sub

    Public ReadOnly Property Unanswered As Integer
        Get
            Return Answers.Count
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Clock.Dispose()
    End Sub
End Class
