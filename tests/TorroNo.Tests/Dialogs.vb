''' <summary>
''' Answers the program's message boxes and input boxes so the tests run unattended: a timer on the
''' test's thread ticks inside the dialog's own loop, keeps the dialog's text and closes it with the
''' next queued answer (OK where none is queued; the text typed for an input box); any other
''' dialog is cancelled.
''' </summary>
Public Module Dialogs
    Public ReadOnly Told As New List(Of String)
    Private ReadOnly answers As New Queue(Of Object)
    Private WithEvents ticker As Timer

    ''' <summary>Queues answers (DialogResult for a message box, String for an input box).</summary>
    Public Sub Answer(ByVal ParamArray replies As Object())
        If ticker Is Nothing Then
            ticker = New Timer With {.Interval = 50}
            ticker.Start()
        End If
        For Each r As Object In replies
            answers.Enqueue(r)
        Next
    End Sub

    Public Sub Reset()
        Answer()
        Told.Clear()
        answers.Clear()
    End Sub

    Public Function LastTold() As String
        Return If(Told.Count = 0, "", Told(Told.Count - 1))
    End Function

    Private Sub ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ticker.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim box As TextBox = Nothing
            For Each c As Control In f.Controls
                If TypeOf c Is TextBox Then box = c
            Next
            Dim textField = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If textField IsNot Nothing Then
                Told.Add(CStr(textField.GetValue(f)))
                f.DialogResult = If(answers.Count > 0, CType(answers.Dequeue(), DialogResult), DialogResult.OK)
                Exit Sub
            ElseIf box IsNot Nothing AndAlso f.GetType() Is GetType(Form) Then
                For Each c As Control In f.Controls
                    If TypeOf c Is Label Then Told.Add(c.Text)
                Next
                If answers.Count > 0 Then box.Text = CStr(answers.Dequeue())
                f.DialogResult = DialogResult.OK
                Exit Sub
            Else
                ' Any other dialog of the program: its title is kept and it is cancelled.
                Told.Add(f.Text)
                f.DialogResult = DialogResult.Cancel
                Exit Sub
            End If
        Next
    End Sub
End Module
