''' <summary>
''' Answers the modal windows that a step opens, as a person would: each window that opens during
''' the step gets the next answer in turn. Message boxes are answered by their button text.
''' </summary>
Public Module Automa
    Public Visti As New List(Of String)

    Public Sub Esegui(ByVal passo As Action, ByVal ParamArray risposte() As Action(Of Form))
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim gestite As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Visible AndAlso gestite.Add(f) Then
                                       Visti.Add(f.GetType.Name & ": " & f.Text & " | " & String.Join(" ", f.Controls.Cast(Of Control).Select(Function(c) c.Text)))
                                       If coda.Count > 0 Then coda.Dequeue()(f) Else f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            passo()
        Finally
            t.Stop()
        End Try
    End Sub
End Module
