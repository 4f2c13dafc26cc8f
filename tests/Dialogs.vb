''' <summary>
''' Answers the message boxes that a job opens, in the order given, as a user would, and keeps
''' their texts. A box with no answer left gets OK.
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly answers As Queue(Of DialogResult)
    Private WithEvents Ticker As New Timer With {.Interval = 50}

    Public Sub New(ParamArray replies As DialogResult())
        answers = New Queue(Of DialogResult)(replies)
        Ticker.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs) Handles Ticker.Tick
        For Each box As Form In Application.OpenForms
            If box.GetType().Name = "MessageBoxForm" AndAlso box.DialogResult = DialogResult.None Then
                Texts.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)))
                box.DialogResult = If(answers.Count > 0, answers.Dequeue(), DialogResult.OK)
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ticker.Dispose()
    End Sub
End Class
