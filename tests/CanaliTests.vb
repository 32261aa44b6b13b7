Imports ConfigurazioneCanali
Imports Tests.Automa
Imports Xunit

''' <summary>
''' Each test builds its own Banca through the field below, because xUnit makes a new instance of
''' the class for every test and calls Dispose after it, so no server, database or folder carries
''' over from one test to the next.
''' </summary>
Public Class CanaliTests
    Implements IDisposable

    ''' <summary>
    ''' The field is set up before the test body runs, so Avvio's settings already point at the new
    ''' databases when Finestra is called.
    ''' </summary>
    Private ReadOnly Db As New Banca

    ''' <summary>
    ''' This also removes any language file a test wrote into the Banca folder.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' Shared and Friend so DialoghiIngressoTests opens the inputs window the same way.
    ''' </summary>
    Friend Shared Function Finestra() As fConfCanali
        Return CType(Avvio.Avvio.CreaFinestra("canali"), fConfCanali)
    End Function

    <Fact>
    Public Sub SenzaLivelliMostraITreLivelliPredefiniti()
        Dim f As fConfCanali = Finestra()
        ' With empty tables the criticality grid still shows three levels, while the inputs grid
        ' has no rows.
        Assert.Equal(3, Trova(Of DataGridView)(f, "dgwCrit").Rows.Count)
        Assert.Equal(0, Trova(Of DataGridView)(f, "dgwConfCanali").Rows.Count)
        ' Closing runs through Esegui so that any window the close opens is closed by Automa and
        ' cannot block the test.
        Esegui(AddressOf f.Close)
    End Sub
    ''' <summary>
    ''' Fills the input dialog for an input ID of the kind tipo on device PLC Uno over Ethernet.
    ''' </summary>
    Friend Shared Sub Compila(ByVal d As Control, ByVal id As String, ByVal tipo As Integer, ByVal ip As String)
        Trova(Of TextBox)(d, "tbId").Text = id
        Trova(Of ComboBox)(d, "cbTipoIngresso").SelectedIndex = tipo
        ' The device is chosen by the name from plc.xml, but the save stores its ID, PLC1, as the
        ' next test checks.
        Trova(Of ComboBox)(d, "cbSonda").SelectedItem = "PLC Uno"
        ' The combo index is what ends up in CC_TipoCom: 2 matches the Ethernet row seeded by
        ' FinestraConT1, and 0 is the serial choice used in ImpostazioniAvanzateSalvate.
        Trova(Of ComboBox)(d, "cbCom").SelectedIndex = 2
        Trova(Of TextBox)(d, "tbNodoIp").Text = ip
    End Sub

    <Fact>
    Public Sub NuovoIngressoRifiutaIDVuotoEIPErratoSiCopiaESiSalva()
        Dim f As fConfCanali = Finestra()
        ' The one dialog answer clicks OK three times; the first two clicks are refused and leave
        ' the dialog open, and each message box they raise takes the next Premi(OK) in queue
        ' order.
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   Compila(d, "", 0, "10.0.0.5")
                   Clic(d, "OK_Button")
                   ' 999 is above 255, so the address is refused with the second message.
                   Compila(d, "T1", 0, "10.0.0.999")
                   Clic(d, "OK_Button")
                   Compila(d, "T1", 0, "10.0.0.5")
                   ' This enables alarm 1 with setpoint 40 and its first activity; the test later
                   ' reads them back from the database.
                   Trova(Of ComboBox)(d, "cbAll1").SelectedIndex = 1
                   Trova(Of NumericUpDown)(d, "nudSp1").Value = 40
                   Trova(Of ComboBox)(d, "cbAz11").SelectedIndex = 1
                   Clic(d, "OK_Button")
               End Sub, Premi(DialogResult.OK), Premi(DialogResult.OK))
        ' Only the two refusals show a message, and the third OK closes the dialog without one.
        Assert.Equal({"Il campo ID non può essere nullo", "Indirizzo IP non valido"}, Messaggi)
        ' Cell 6 of the grid shows the device name, not its ID.
        Assert.Equal("PLC Uno", Trova(Of DataGridView)(f, "dgwConfCanali").Rows(0).Cells(6).Value)
        ' The copy opens with the ID cleared and everything else kept.
        Esegui(Sub() Comando(f, "Copia"), Sub(d)
                                              ' The copy keeps every field except the ID, and a
                                              ' new ID is needed so the copy does not clash with
                                              ' T1.
                                              Assert.Equal("", Trova(Of TextBox)(d, "tbId").Text)
                                              Trova(Of TextBox)(d, "tbId").Text = "T2"
                                              Clic(d, "OK_Button")
                                          End Sub)
        ' Saving adds the two input rows to the database; Esegui with no answers closes any prompt
        ' that appears.
        Esegui(Sub() Comando(f, "Salva"))
        Dim righe As DataTable = Db.Tabella("SELECT * FROM ConfCanali order by CC_ID")
        ' Ordering by CC_ID puts T1 first and T2 second; the copy kept the setpoint 40 of its
        ' source.
        Assert.Equal("T2", righe.Rows(1)("CC_ID"))
        Assert.Equal(40.0F, righe.Rows(1)("CC_Sp1"))
        Dim riga As DataRow = righe.Rows(0)
        Assert.Equal("T1", riga("CC_ID"))
        Assert.Equal("PLC1", riga("CC_Dispositivo"))
        Assert.Equal("10.0.0.5", riga("CC_NodoIp"))
        Assert.Equal(40.0F, riga("CC_Sp1"))
        Assert.Equal(1, CInt(riga("CC_Allarme1")))
        Assert.Equal(1, CInt(riga("CC_Attivita11")))
        ' The save also writes the three default criticality levels that the window showed.
        Assert.Equal(3, Db.Tabella("SELECT * FROM CriticitaAllarmi").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' Seeds input T1 (Ethernet, device PLC1) and opens the inputs window with the grid on T1.
    ''' </summary>
    Private Function FinestraConT1() As fConfCanali
        ' Inserisci gives every column not listed here 0, an empty string or NULL.
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Dispositivo", "PLC1", "CC_TipoCom", 2, "CC_NodoIp", "10.0.0.5",
                     "CC_Porta", 502, "CC_TempoCampionamento", 30, "CC_TempoDownload", 30)
        Dim f As fConfCanali = Finestra()
        ' Setting the current cell selects T1, so the Modifica, Copia and Elimina commands act on
        ' it.
        Trova(Of DataGridView)(f, "dgwConfCanali").CurrentCell = Trova(Of DataGridView)(f, "dgwConfCanali").Rows(0).Cells(0)
        Return f
    End Function

    ''' <summary>
    ''' A rename to a free ID queues the history rename (kept and asked again when its save fails);
    ''' one onto another input's ID is refused with a message and changes nothing.
    ''' </summary>
    <Fact>
    Public Sub RinominareUnIngressoAccodaLaModificaDegliStorici()
        ' T9 exists so that renaming onto it later can be refused.
        Db.Inserisci("ConfCanali", "CC_ID", "T9", "CC_Dispositivo", "PLC1", "CC_TempoCampionamento", 30, "CC_TempoDownload", 30)
        Dim f As fConfCanali = FinestraConT1()
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 Trova(Of TextBox)(d, "tbId").Text = "T2"
                                                 Clic(d, "OK_Button")
                                             End Sub)
        ' The trigger makes every insert into GestioneDB fail, so the first save cannot queue the
        ' history rename.
        Db.Tabella("CREATE TRIGGER Blocca BEFORE INSERT ON GestioneDB BEGIN SELECT RAISE(ABORT, 'bloccato'); END")
        ' Yes answers the rename question and OK dismisses the error from the failed queue.
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes), Premi(DialogResult.OK))
        Db.Tabella("DROP TRIGGER Blocca")
        ' Because the first attempt failed, the rename is still pending and the question is asked
        ' again.
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes))
        ' Esegui clears Messaggi, so this holds only the question from the second save.
        Assert.Equal({"Modificare gli storici dell'ingresso T1 in quelli dell'ingresso T2?"}, Messaggi)
        Dim az As DataRow = Db.Tabella("SELECT * FROM GestioneDB").Rows(0)
        ' GD_Azione 0 marks a rename; the deletion test below expects 1.
        Assert.Equal({"T1", "T2", "0"}, {az("GD_IDIngresso"), az("GD_IDIngressoCambia"), az("GD_Azione").ToString})
        Assert.Equal("T2", Db.Tabella("SELECT CC_ID FROM ConfCanali ORDER BY CC_ID").Rows(0)(0))
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 Trova(Of TextBox)(d, "tbId").Text = "T9"
                                                 Clic(d, "OK_Button")
                                             End Sub)
        ' Renaming onto T9 is refused with this message.
        Assert.Equal({"Esiste già un altro elemento con questo ID."}, Messaggi)
        ' After the refusal the grid still shows T2 and T9.
        Assert.Equal({"T2", "T9"}, Trova(Of DataGridView)(f, "dgwConfCanali").Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        ' Closing after a save asks whether to apply, and No leaves things as they are.
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
        Assert.Equal({"Applicare la configurazione salvata?"}, Messaggi)
        ' The failed save and the refused rename queued nothing, so GestioneDB holds one row.
        Assert.Equal(1, Db.Tabella("SELECT * FROM GestioneDB").Rows.Count)
    End Sub

    <Fact>
    Public Sub EliminareUnIngressoAccodaLaCancellazioneSoloSeConfermata()
        Dim f As fConfCanali = FinestraConT1()
        ' Yes confirms the deletion; the grid empties at once, but the database keeps the row
        ' until Salva.
        Esegui(Sub() Comando(f, "Elimina"), Premi(DialogResult.Yes))
        Assert.Equal(0, Trova(Of DataGridView)(f, "dgwConfCanali").Rows.Count)
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes))
        Dim az As DataRow = Db.Tabella("SELECT * FROM GestioneDB").Rows(0)
        ' Action 1 queues the deletion of T1's history.
        Assert.Equal({"T1", "1"}, {az("GD_IDIngresso"), az("GD_Azione").ToString})
        Assert.Equal(0, Db.Tabella("SELECT * FROM ConfCanali").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' Another user changes the calibration flag after loading: the save shows fModificheDlg and,
    ''' on overwrite, saves everything and logs both flag changes against the state read at save.
    ''' </summary>
    <Fact>
    Public Sub SalvareDopoUnaModificaAltruiChiedeESalvaTuttoConIlRegistro()
        ' This turns on the maintenance flags and their StatoManutenzione log.
        Avvio.Avvio.Impostazioni("AbilitaManutenzione") = "True"
        ' The group and label rows let the test check that overwriting keeps the related tables.
        Db.Inserisci("Gruppi", "GR_ID", 1, "GR_Nome", "Forni", "GR_Attivo", True)
        Db.Inserisci("CanaliGruppi", "CG_Canale", "T1", "CG_Gruppo", 1)
        Db.Inserisci("Etichette", "ET_Ingresso", "T1", "ET_Nome", "Caldo", "ET_PrimoOperatore", 1, "ET_PrimoValore", 80)
        Dim f As fConfCanali = FinestraConT1()
        ' The change is made after the window has loaded, which acts as another user's edit.
        Db.Tabella("update ConfCanali set CC_InCalibrazione=1")
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 Trova(Of CheckBox)(d, "cbInManut").Checked = True
                                                 Clic(d, "OK_Button")
                                             End Sub)
        ' The save finds the database changed and opens fModificheDlg, where Salva_Button
        ' overwrites.
        Esegui(Sub() Comando(f, "Salva"), Sub(d) Clic(d, "Salva_Button"))
        Dim riga As DataRow = Db.Tabella("SELECT * FROM ConfCanali").Rows(0)
        ' Maintenance is on from the edit; calibration goes back to the window's False over the
        ' other user's 1.
        Assert.Equal({True, False}, {riga("CC_InManutenzione"), riga("CC_InCalibrazione")})
        Dim log As DataTable = Db.Tabella("SELECT SN_ID, SN_Campo, SN_Valore, SN_Utente FROM StatoManutenzione order by SN_Campo")
        ' SN_Campo 0 is the maintenance flag and 1 the calibration flag, both logged for user 1
        ' from IDUtente; calibration is logged as a change because the state read at save was 1.
        Assert.Equal({"T1", "0", "True", "1"}, log.Rows(0).ItemArray.Select(Function(v) v.ToString))
        Assert.Equal({"T1", "1", "False", "1"}, log.Rows(1).ItemArray.Select(Function(v) v.ToString))
        Assert.Equal(1, Db.Tabella("SELECT * FROM CanaliGruppi where CG_Canale='T1' and CG_Gruppo=1").Rows.Count)
        Assert.Equal("Caldo", Db.Tabella("SELECT ET_Nome FROM Etichette where ET_Ingresso='T1'").Rows(0)(0))
        Assert.Equal(3, Db.Tabella("SELECT * FROM CriticitaAllarmi").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' While the inputs cannot be saved, neither the Save command nor closing (with or without
    ''' another user's change) logs the flag change or asks to apply, and the window stays open.
    ''' </summary>
    <Fact>
    Public Sub UnSalvataggioFallitoNonRegistraNullaELaFinestraResta()
        Avvio.Avvio.Impostazioni("AbilitaManutenzione") = "True"
        Dim f As fConfCanali = FinestraConT1()
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 Trova(Of CheckBox)(d, "cbInManut").Checked = True
                                                 Clic(d, "OK_Button")
                                             End Sub)
        ' Every insert into ConfCanali now fails, so no save can succeed.
        Db.Tabella("CREATE TRIGGER Blocca BEFORE INSERT ON ConfCanali BEGIN SELECT RAISE(ABORT, 'bloccato'); END")
        ' OK dismisses the save error.
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.OK))
        ' Each close shows the question and the error, and no apply prompt.
        Esegui(AddressOf f.Close, Premi(DialogResult.Yes), Premi(DialogResult.OK))
        ' The save question plus the error make two messages; no apply prompt follows.
        Assert.Equal(2, Messaggi.Count)
        ' The database now differs from the window, so the next close also opens fModificheDlg.
        Db.Tabella("update ConfCanali set CC_InCalibrazione=1")
        Esegui(AddressOf f.Close, Premi(DialogResult.Yes), Sub(d) Clic(d, "Salva_Button"), Premi(DialogResult.OK))
        ' Still two: fModificheDlg adds no text to Messaggi, and no apply prompt appears.
        Assert.Equal(2, Messaggi.Count)
        Assert.True(f.Visible)
        Assert.Empty(Db.Tabella("SELECT * FROM StatoManutenzione").Rows)
        ' No discards the changes so the window can close and the test can end.
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Avvio's canali verb: closing with an unsaved deletion asks to save, confirms the queued
    ''' history deletion, asks to apply, and Avvio prints the answer.
    ''' </summary>
    <Fact>
    Public Sub ChiudereConModificheChiedeDiSalvareEDiApplicare()
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Dispositivo", "PLC1", "CC_TempoCampionamento", 30, "CC_TempoDownload", 30)
        Dim uscita As New IO.StringWriter
        Dim precedente As IO.TextWriter = Console.Out
        ' Console output is captured so the result that Main prints can be checked.
        Console.SetOut(uscita)
        Try
            ' Main stays in the window's loop until the window closes, so the window is the first
            ' form Automa answers; the four Yes answers go, in order, to the delete, save, history
            ' and apply questions.
            Esegui(Sub() Avvio.Avvio.Main({"canali"}),
                   Sub(w)
                       Trova(Of DataGridView)(w, "dgwConfCanali").CurrentCell = Trova(Of DataGridView)(w, "dgwConfCanali").Rows(0).Cells(0)
                       Comando(w, "Elimina")
                       w.Close()
                   End Sub, Premi(DialogResult.Yes), Premi(DialogResult.Yes), Premi(DialogResult.Yes), Premi(DialogResult.Yes))
        Finally
            ' This is restored in Finally so a failure does not leave other tests writing into the
            ' capture.
            Console.SetOut(precedente)
        End Try
        Assert.Equal({"Elimina l'ingresso?", "Salvare le modifiche?", "Cancellare gli storici dell'ingresso T1?", "Applicare la configurazione salvata?"}, Messaggi)
        Assert.Equal(0, Db.Tabella("SELECT * FROM ConfCanali").Rows.Count)
        Assert.Contains("Applica: True", uscita.ToString)
    End Sub

    ''' <summary>
    ''' With a language file the window, its grid headers, the base menu and the dialog's messages
    ''' change; a key the file lacks keeps its text.
    ''' </summary>
    <Fact>
    Public Sub IlFileDiLinguaTraduceFinestraMenuEMessaggi()
        ' The file goes in the Banca folder, so Dispose deletes it.
        Dim lingua As String = IO.Path.Combine(Db.Cartella, "en.txt")
        ' Each section is named after a form, and its keys replace that form's texts.
        IO.File.WriteAllLines(lingua, {"[fConfCanali]", "Title=Inputs", "dgwConfCanaliCol1=Identifier",
                                       "[fCollPlus]", "Nuovo=New", "[fNuovoInput]", "IDNullo=The ID is empty"})
        Avvio.Avvio.Impostazioni("FileLingua") = lingua
        Dim f As fConfCanali = Finestra()
        Dim colonne As DataGridViewColumnCollection = Trova(Of DataGridView)(f, "dgwConfCanali").Columns
        ' The second header keeps "Nome" because the file has no key for it.
        Assert.Equal({"Inputs", "Identifier", "Nome"}, {f.Text, colonne(0).HeaderText, colonne(1).HeaderText})
        ' The menu command is now found by its translated text.
        Esegui(Sub() Comando(f, "New"), Sub(d)
                                            ' OK with an empty ID shows the translated message,
                                            ' which Premi(OK) answers, and Cancel then closes the
                                            ' dialog.
                                            Clic(d, "OK_Button")
                                            Clic(d, "Cancel_Button")
                                        End Sub, Premi(DialogResult.OK))
        Assert.Equal({"The ID is empty"}, Messaggi)
        Esegui(AddressOf f.Close)
    End Sub
End Class
