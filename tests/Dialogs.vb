Imports System.Reflection

''' <summary>
''' Answers the dialogs that a job opens on the test's thread, as a person would: a timer clicks,
''' in each modal window, the button named next in the answers ("OK" once they run out), after
''' the tick has returned, so that the dialogs the click opens are answered too. What each message
''' box said is kept in Said.
''' </summary>
Friend Class Dialogs
    Implements IDisposable
    Public ReadOnly Said As New List(Of String)
    Private ReadOnly answers As Queue(Of String)
    Private ReadOnly clicking As New Dictionary(Of Form, Button)
    Private ReadOnly timer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray answers() As String)
        Me.answers = New Queue(Of String)(answers)
        AddHandler timer.Tick, AddressOf Answer
        timer.Start()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each shut In clicking.Keys.Where(Function(f) Not f.Visible).ToArray()
            clicking.Remove(shut)
        Next
        For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible).ToArray()
            Dim button As Button = Nothing
            If Not clicking.TryGetValue(box, button) Then
                Dim wanted = If(answers.Count > 0, answers.Peek(), "OK")
                button = box.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = wanted AndAlso b.CanSelect)
                ' A box still being laid out is answered on a later tick.
                If button Is Nothing Then Continue For
                If answers.Count > 0 Then answers.Dequeue()
                ' Mono's message box keeps its text in this field.
                Dim text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                Said.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
                clicking(box) = button
            End If
            ' Clicked again on each tick until the box closes, in case a click came before its
            ' modal loop began.
            box.BeginInvoke(New Action(AddressOf button.PerformClick))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
