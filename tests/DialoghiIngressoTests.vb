Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports ConfigurazioneCanali
Imports Tests.Automa
Imports Xunit

''' <summary>
''' The dialogs that fNuovoInput and the criticality tab open: attachments with fImmagine,
''' FormulaDlg, fImpostazioniAvanzate and fModificaCrit, each driven from the inputs window.
''' </summary>
Public Class DialoghiIngressoTests
    Implements IDisposable

    Private ReadOnly Db As New Banca

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' The answer to the (mono) open-file dialog: types the path as the file name and opens it.
    ''' </summary>
    Private Shared Function ScegliFile(ByVal percorso As String) As Action(Of Form)
        Return Sub(x)
                   x.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = percorso
                   x.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Clicks an attachment button of fNuovoInput. Mono's file dialog keeps one form, which Automa
    ''' answers only the first time it opens, so each click gets a fresh dialog component.
    ''' </summary>
    Private Shared Sub Allega(ByVal d As Form, ByVal bottone As String)
        d.GetType.GetProperty("ofdCanali", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(d, New OpenFileDialog)
        Clic(d, bottone)
    End Sub

    ''' <summary>
    ''' An image, a procedure and a misc document are copied into SaveDirectory\Immagini
    ''' (created on first use), the image is previewed in fImmagine, choosing the same file again
    ''' asks before overwriting, and removing the misc document deletes its file; Salva stores the
    ''' names.
    ''' </summary>
    <Fact>
    Public Sub AllegatiCopiatiVistiERimossi()
        Dim foto As String = Path.Combine(Db.Cartella, "foto.png")
        Using b As New Bitmap(4, 3)
            b.Save(foto, Imaging.ImageFormat.Png)
        End Using
        File.WriteAllText(Path.Combine(Db.Cartella, "proc.txt"), "procedura")
        File.WriteAllText(Path.Combine(Db.Cartella, "varie.txt"), "varie")
        Dim anteprima As Size
        Dim f As fConfCanali = CanaliTests.Finestra()
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   CanaliTests.Compila(d, "T1", 0, "10.0.0.5")
                   Allega(d, "bImmagine")
                   Allega(d, "bProc")
                   Allega(d, "bVarie")
                   Allega(d, "bImmagine")
                   Clic(d, "bAnteprima")
                   For Each im As fImmagine In Application.OpenForms.OfType(Of fImmagine).ToList
                       Dim pb As PictureBox = Trova(Of PictureBox)(im, "PictureBox1")
                       If pb.Image IsNot Nothing Then anteprima = pb.Image.Size
                       im.Close()
                   Next
                   Clic(d, "bCancVarie")
                   Clic(d, "OK_Button")
               End Sub, ScegliFile(foto), ScegliFile(Path.Combine(Db.Cartella, "proc.txt")),
               ScegliFile(Path.Combine(Db.Cartella, "varie.txt")), ScegliFile(foto), Premi(DialogResult.No))
        Dim visti As String() = Messaggi.ToArray
        Esegui(Sub() Comando(f, "Salva"))
        Esegui(AddressOf f.Close)
        Dim riga As DataRow = Db.Tabella("SELECT * FROM ConfCanali").Rows(0)
        Assert.Equal({"foto.png", "proc.txt", ""}, {riga("CC_Immagine"), riga("CC_Procedura"), riga("CC_Varie")})
        Assert.Equal({"foto.png", "proc.txt"}, Directory.GetFiles(Path.Combine(Db.Cartella, "Immagini")).Select(Function(p) Path.GetFileName(p)).OrderBy(Function(n) n))
        Assert.Equal({"Il file foto.png esiste già. Sovrascriverlo?"}, visti)
        Assert.Equal(New Size(4, 3), anteprima)
    End Sub

    ''' <summary>
    ''' A click in the formula box of a math input opens FormulaDlg; its operator list, input
    ''' list and keypad (with Back) build the text at the caret, OK copies it back, Salva stores it.
    ''' </summary>
    <Fact>
    Public Sub FormulaCostruitaConFormulaDlg()
        Dim f As fConfCanali = CanaliTests.Finestra()
        Esegui(Sub() Comando(f, "Nuovo"), Sub(d)
                                              CanaliTests.Compila(d, "T1", 0, "10.0.0.5")
                                              Clic(d, "OK_Button")
                                          End Sub)
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   CanaliTests.Compila(d, "F1", 2, "10.0.0.5")
                   GetType(Control).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                       Trova(Of TextBox)(d, "tbFormula"), {New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0)})
                   Clic(d, "OK_Button")
               End Sub,
               Sub(x)
                   Trova(Of ComboBox)(x, "cbOperatori").SelectedItem = "sqrt"
                   For Each b As String In {"ButtonInsOp", "ButtonApPar", "ButtonInsIngr", "ButtonPer", "Button2", "Button3", "ButtonBack", "ButtonChPar", "OK_Button"}
                       Clic(x, b)
                   Next
               End Sub)
        Esegui(Sub() Comando(f, "Salva"))
        Esegui(AddressOf f.Close)
        Assert.Equal("sqrt(T1*2)", Db.Tabella("SELECT CC_Formula FROM ConfCanali where CC_ID='F1'").Rows(0)(0))
    End Sub

    ''' <summary>
    ''' On a serial input with groups on: OK is refused until a group is ticked; the advanced
    ''' dialog refuses OK without a group too, keeps the tick of a group the user is not in unchanged,
    ''' and sets the port's serial settings, maintenance and both webcams (one with credentials). Salva stores
    ''' them all, the password encrypted, and loading gives it back.
    ''' </summary>
    <Fact>
    Public Sub ImpostazioniAvanzateSalvate()
        Avvio.Avvio.Impostazioni("AbilitaManutenzione") = "True"
        Db.Tabella("insert into Gruppi values (1, 'Forni', 1), (2, 'Presse', 1)")
        Dim f As fConfCanali = CanaliTests.Finestra()
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   CanaliTests.Compila(d, "S1", 0, "10.0.0.5")
                   Trova(Of ComboBox)(d, "cbCom").SelectedIndex = 0
                   ' The OS fills the port list (/dev/ttyS0 here, which the dialog cannot read as a
                   ' port number); a Windows port name stands in.
                   Dim porte As ComboBox = Trova(Of ComboBox)(d, "cbPorta")
                   porte.SelectedIndex = porte.Items.Add("COM3")
                   Clic(d, "OK_Button")
                   Clic(d, "bAvanzate")
                   Clic(d, "OK_Button")
               End Sub, Premi(DialogResult.OK),
               Sub(a)
                   Clic(a, "bOK")
                   Dim gruppi As CheckedListBox = Trova(Of CheckedListBox)(a, "clbGruppi")
                   gruppi.SetItemChecked(0, True)
                   gruppi.SetItemChecked(1, True)
                   Trova(Of ComboBox)(a, "cbBaudRate").SelectedItem = 19200
                   Trova(Of ComboBox)(a, "cbParita").SelectedItem = Parity.Even
                   Trova(Of CheckBox)(a, "cbAbilitaManut").Checked = True
                   Trova(Of NumericUpDown)(a, "nudMTBM").Value = 30
                   Trova(Of ComboBox)(a, "cbStato").SelectedIndex = 2
                   Trova(Of TextBox)(a, "tbUri").Text = "http://cam/1.jpg"
                   Trova(Of CheckBox)(a, "cbCredenziali").Checked = True
                   Trova(Of TextBox)(a, "tbUtente").Text = "op"
                   Trova(Of TextBox)(a, "tbPassword").Text = "segreto"
                   Trova(Of ComboBox)(a, "cbWebCam").SelectedIndex = 1
                   Trova(Of ComboBox)(a, "cbStato").SelectedIndex = 1
                   Trova(Of TextBox)(a, "tbDevice").Text = "video0"
                   Clic(a, "bOK")
               End Sub, Premi(DialogResult.OK))
        Dim visti As String() = Messaggi.ToArray
        Esegui(Sub() Comando(f, "Salva"))
        Esegui(AddressOf f.Close)
        Assert.Equal({"L'ingresso deve avere almeno un gruppo di appartenenza", "Selezionare almeno un gruppo a cui l'utente appartiene."}, visti)
        Assert.Equal({"S1", "1"}, Db.Tabella("SELECT * FROM CanaliGruppi").Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray.Select(Function(v) v.ToString)))
        Assert.Equal({"3", "19200", "8", CInt(Parity.Even).ToString, "1"}, Db.Tabella("SELECT * FROM ConfSeriali").Rows(0).ItemArray.Select(Function(v) v.ToString))
        Dim riga As DataRow = Db.Tabella("SELECT * FROM ConfCanali").Rows(0)
        Assert.Equal({"0", "3", "True", "30", "2", "http://cam/1.jpg", "True", "op", "1", "video0"},
                     {"CC_TipoCom", "CC_Porta", "CC_AbilitaManutenzione", "CC_MTBM", "CC_WebCam1_State", "CC_WebCam1_ImageUri",
                      "CC_WebCam1_AbCred", "CC_WebCam1_UserName", "CC_WebCam2_State", "CC_WebCam2_Device"}.Select(Function(c) riga(c).ToString))
        Assert.NotEqual("segreto", riga("CC_WebCam1_Password").ToString.Trim)
        Dim letti As New cConfCanali With {.ConnectionString = Db.Conf}
        Assert.True(letti.CaricaDati())
        Assert.Equal("segreto", letti.Tipi("S1").WebCamPassword(0))
    End Sub

    ''' <summary>
    ''' On the criticality tab, Modifica opens fModificaCrit on the selected level; an empty
    ''' name is refused, the new name and acceptance reach the grid, and Salva stores them.
    ''' </summary>
    <Fact>
    Public Sub LivelloDiCriticitaModificato()
        Dim f As fConfCanali = CanaliTests.Finestra()
        Trova(Of TabControl)(f, "TabControl1").SelectedIndex = 1
        Dim griglia As DataGridView = Trova(Of DataGridView)(f, "dgwCrit")
        griglia.CurrentCell = griglia.Rows(1).Cells(0)
        Esegui(Sub() Comando(f, "Modifica"),
               Sub(d)
                   Trova(Of TextBox)(d, "tbNome").Text = " "
                   Clic(d, "bOK")
                   Trova(Of TextBox)(d, "tbNome").Text = "Urgente"
                   Trova(Of ComboBox)(d, "cbAccetta").SelectedIndex = 2
                   Clic(d, "bOK")
               End Sub, Premi(DialogResult.OK))
        Dim visti As String() = Messaggi.ToArray
        Dim mostrati As Object() = griglia.Rows(1).Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value).ToArray
        Esegui(Sub() Comando(f, "Salva"))
        Esegui(AddressOf f.Close)
        Assert.Equal({"Il nome del livello non può essere vuoto."}, visti)
        Assert.Equal({"Urgente", cListaCriticita.STRINGA_ACCETTADA(2)}, {mostrati(1), mostrati(5)})
        Dim riga As DataRow = Db.Tabella("SELECT * FROM CriticitaAllarmi where CA_ID=@p0", mostrati(0)).Rows(0)
        Assert.Equal({"Urgente", "2"}, {riga("CA_Nome").ToString, riga("CA_Accetta").ToString})
    End Sub
End Class
