Imports Xunit
Imports System.Reflection

''' <summary>
''' Answers the modal windows that a step opens, as a person would: each window that opens during
''' the step gets the next answer in turn (a window with no answer left is closed). Messages keeps
''' the text of each message box.
''' </summary>
Public Module Automa
    Public Messaggi As New List(Of String)

    Public Sub Esegui(ByVal passo As Action, ByVal ParamArray risposte() As Action(Of Form))
        Dim coda As New Queue(Of Action(Of Form))(risposte)
        Dim gestite As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim t As New Timer With {.Interval = 30}
        Messaggi.Clear()
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                   If f.Visible AndAlso gestite.Add(f) Then
                                       Dim campo As FieldInfo = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       If campo IsNot Nothing Then Messaggi.Add(CStr(campo.GetValue(f)))
                                       Dim r As Action(Of Form) = If(coda.Count > 0, coda.Dequeue(), Sub(x) x.Close())
                                       f.BeginInvoke(Sub() r(f))
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            passo()
        Finally
            t.Stop()
        End Try
        Assert.Empty(coda)
    End Sub

    ''' <summary>
    ''' The answer to a message box.
    ''' </summary>
    Public Function Premi(ByVal risultato As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = risultato
    End Function

    Public Function Trova(Of T As Control)(ByVal f As Control, ByVal nome As String) As T
        Return CType(f.Controls.Find(nome, True)(0), T)
    End Function

    Public Sub Clic(ByVal f As Control, ByVal nome As String)
        Trova(Of Button)(f, nome).PerformClick()
    End Sub

    ''' <summary>
    ''' Clicks the command of an fCollPlus window's menu, found by its text.
    ''' </summary>
    Public Sub Comando(ByVal f As Form, ByVal testo As String)
        CType(f.MainMenuStrip.Items(0), ToolStripMenuItem).DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = testo).PerformClick()
    End Sub
End Module
