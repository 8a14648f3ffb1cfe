Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Answers the program's modal windows (message boxes, file and folder dialogs) from a Forms
''' timer, in the order they open, and records what each one said. An answer is the text of the
''' button to click ("Yes", "No", "OK", "Open", "Save", "Cancel"), optionally followed by "|" and
''' a file name to type first. A window met after the answers ran out gets its first button.
''' </summary>
Friend Class Answers
    Implements IDisposable

    Private WithEvents Poll As New Timer With {.Interval = 50}
    Private ReadOnly pending As Queue(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Public ReadOnly Seen As New List(Of String)

    Public Sub New(ParamArray answers As String())
        pending = New Queue(Of String)(answers)
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(sender As Object, e As EventArgs) Handles Poll.Tick
        For Each window In Application.OpenForms.Cast(Of Form).Where(Function(w) w.Modal AndAlso w.Visible AndAlso Not answered.Contains(w)).ToList()
            answered.Add(window)
            Dim message = window.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            Seen.Add(If(message Is Nothing, window.Text, CStr(message.GetValue(window))))
            Dim buttons = AllControls(window).OfType(Of Button).Where(Function(b) b.Visible).ToList()
            If pending.Count = 0 Then buttons.First().PerformClick() : Continue For
            Dim answer = pending.Dequeue().Split("|"c)
            If answer.Length > 1 Then
                AllControls(window).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer(1)
            End If
            buttons.First(Function(b) b.Text.Replace("&", "") = answer(0)).PerformClick()
        Next
    End Sub

    Private Shared Function AllControls(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Poll.Dispose()
    End Sub
End Class
