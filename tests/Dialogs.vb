''' <summary>Answers the modal dialogs and message boxes that a job opens while it is in use: each one is kept in
''' Shown with its texts in Texts, then the first of its buttons whose text is one of the given answers is pressed,
''' or else it is closed.</summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Shown As New List(Of Form)
    Public ReadOnly Texts As New List(Of String)
    Private ReadOnly mAnswers As String()
    Private ReadOnly mTimer As New Timer With {.Interval = 200}

    Public Sub New(ParamArray answers As String())
        mAnswers = answers
        AddHandler mTimer.Tick, AddressOf Answer
        mTimer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal AndAlso f.Visible AndAlso Not Shown.Contains(f)).ToList()
            Shown.Add(dialog)
            Texts.Add(dialog.Text & "|" & String.Join("|", AllControls(dialog).Select(Function(c) c.Text)))
            Dim button = AllControls(dialog).OfType(Of Button).FirstOrDefault(Function(b) mAnswers.Contains(b.Text))
            If button IsNot Nothing Then button.PerformClick() Else dialog.Close()
        Next
    End Sub

    Private Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class
