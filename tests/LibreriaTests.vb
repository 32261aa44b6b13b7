Imports System.IO
Imports System.IO.Ports
Imports ClassiBase
Imports ConfigurazioneCanali
Imports GestioneUtenti
Imports Tests.Automa
Imports Xunit

''' <summary>
''' The library classes other programs call, reached as Avvio (the host) reaches them: history
''' actions, maintenance log, device catalogue, current values, alarm table, licence caps, and
''' the lists they rest on.
''' </summary>
Public Class LibreriaTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for each Fact, so every test starts on its own
    ''' Banca and never sees rows left by another test.
    ''' </summary>
    Private ReadOnly Db As New Banca

    ''' <summary>
    ''' xUnit calls Dispose after each Fact because the class implements IDisposable, so each test's
    ''' Banca is released before the next one starts.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' Each row as its values joined by "|".
    ''' </summary>
    Private Shared Function Righe(ByVal t As DataTable) As String()
        ' String.Join renders each item with ToString, so a DBNull field becomes an empty piece; a
        ' row (1, "T2") gives "1|T2".
        Return t.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray)).ToArray
    End Function

    Private Shared Function Righe(ByVal g As DataGridView, ByVal ParamArray colonne() As Integer) As String()
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", colonne.Select(Function(c) r.Cells(c).Value))).ToArray
    End Function

    ''' <summary>
    ''' Runs passo and tells whether a window of type T was open meanwhile; watched from another
    ''' thread, since passo pumps no messages.
    ''' </summary>
    Private Shared Function Aperta(Of T As Form)(ByVal passo As Action) As Boolean
        ' The watcher thread sets vista, and the calling thread sets fine once passo returns, so
        ' the polling loop stops as soon as either is True.
        Dim vista As Boolean = False, fine As Boolean = False
        Dim w As New Threading.Thread(Sub()
                                          Do Until fine OrElse vista
                                              Try
                                                  ' Enumerating OpenForms can throw if a form opens or
                                                  ' closes meanwhile; that poll is ignored and tried
                                                  ' again on the next pass.
                                                  vista = Application.OpenForms.OfType(Of T).Any
                                              Catch
                                              End Try
                                              ' The window is polled every 5 ms, so a window that
                                              ' opens and closes faster than that may go unseen.
                                              Threading.Thread.Sleep(5)
                                          Loop
                                      End Sub)
        w.Start()
        ' passo runs on the calling thread; Join then waits for the watcher to exit, so vista
        ' holds its final value when it is returned.
        passo()
        fine = True
        w.Join()
        Return vista
    End Function

    <Fact>
    Public Sub StoriciRinominaECancellaNeiDueDatabase()
        ' The queue holds a rename of T1 to T2 (action 0) and a deletion of T3 (action 1); the
        ' rows below place both IDs, plus an untouched T4, in every table the actions reach.
        Db.Tabella("INSERT INTO GestioneDB (GD_IDIngresso, GD_IDIngressoCambia, GD_Azione) VALUES ('T1', 'T2', 0)")
        Db.Tabella("INSERT INTO GestioneDB (GD_IDIngresso, GD_Azione) VALUES ('T3', 1)")
        Db.TabellaSu(Db.Act, "INSERT INTO Blocchi (NumBlocco, IDCanale) VALUES (1, 'T1'), (2, 'T3'), (3, 'T4')")
        ' Block 2 belongs to T3 and has two measures (values 2 and 3); blocks 1 and 3 have one
        ' each.
        Db.TabellaSu(Db.Act, "INSERT INTO Misure (NumBlocco, Valore) VALUES (1, 1), (2, 2), (2, 3), (3, 4)")
        Db.Tabella("INSERT INTO ConfCanali (CC_ID, CC_Sorgente, CC_Formula, CC_Uscita11) VALUES ('X', 'T1', 'T1*2+T10', 'T1')")
        Db.Tabella("INSERT INTO RiepilogoIngressi (RI_ID) VALUES ('T1'), ('T3'), ('T4')")
        Db.Tabella("INSERT INTO StoricoAllarmi VALUES ('T1'), ('T3')")
        Db.Tabella("INSERT INTO ConfVisualizza (CV_Descrizione, CV_Ingresso1, CV_Ingresso2) VALUES ('P', 'T3', 'T1')")
        Db.Tabella("INSERT INTO StatoManutenzione (SN_ID, SN_TipoSonda) VALUES ('T1', 0), ('T1', 1), ('T3', 0), ('T3', 1)")
        Dim out As New StringWriter, ok As Boolean
        ' Storici must show an fAzioniDB window while it applies the queue, and its result is
        ' caught in ok.
        Assert.True(Aperta(Of fAzioniDB)(Sub() ok = Avvio.Avvio.Storici(out)))
        Assert.True(ok, out.ToString)
        Assert.Equal("Azioni applicate: 2", out.ToString.Trim)
        ' Block 2 (T3) is deleted, block 1 is renamed from T1 to T2 and block 3 (T4) is untouched.
        Assert.Equal({"1|T2", "3|T4"}, Righe(Db.TabellaSu(Db.Act, "SELECT NumBlocco, IDCanale FROM Blocchi ORDER BY NumBlocco")))
        Assert.Equal({"1", "3"}, Righe(Db.TabellaSu(Db.Act, "SELECT NumBlocco FROM Misure ORDER BY NumBlocco")))
        ' The rename replaces T1 as a whole ID only: "T1*2+T10" becomes "T2*2+T10", leaving T10 as
        ' it was.
        Assert.Equal({"T2|T2*2+T10|T2"}, Righe(Db.Tabella("SELECT CC_Sorgente, CC_Formula, CC_Uscita11 FROM ConfCanali")))
        Assert.Equal({"T2", "T4"}, Righe(Db.Tabella("SELECT RI_ID FROM RiepilogoIngressi ORDER BY RI_ID")))
        Assert.Equal({"T2"}, Righe(Db.Tabella("SELECT SA_IDIngresso FROM StoricoAllarmi")))
        ' The deleted T3 in slot 1 becomes gNessuno, and the renamed T1 in slot 2 becomes T2.
        Assert.Equal({gNessuno & "|T2"}, Righe(Db.Tabella("SELECT CV_Ingresso1, CV_Ingresso2 FROM ConfVisualizza")))
        ' Outputs' maintenance rows (TipoSonda 1) keep their IDs.
        Assert.Equal({"T1|1", "T2|0", "T3|1"}, Righe(Db.Tabella("SELECT SN_ID, SN_TipoSonda FROM StatoManutenzione ORDER BY SN_ID, SN_TipoSonda")))
        ' After success both applied actions are removed from the queue.
        Assert.Empty(Db.Tabella("SELECT * FROM GestioneDB").Rows)
    End Sub

    ''' <summary>
    ''' A rename onto an ID already in RiepilogoIngressi breaks its key: the configuration step is
    ''' rolled back, the action stays queued and Storici prints the error.
    ''' </summary>
    <Fact>
    Public Sub StoriciConChiaveDuplicataAnnullaEStampaLErrore()
        ' T2 is already in RiepilogoIngressi, so renaming T1 to T2 there hits the table's key.
        Db.Tabella("INSERT INTO GestioneDB (GD_IDIngresso, GD_IDIngressoCambia, GD_Azione) VALUES ('T1', 'T2', 0)")
        Db.Tabella("INSERT INTO RiepilogoIngressi (RI_ID) VALUES ('T1'), ('T2')")
        Db.Tabella("INSERT INTO StoricoAllarmi VALUES ('T1')")
        Dim out As New StringWriter
        ' Storici returns False on the error, and the message goes to out.
        Assert.False(Avvio.Avvio.Storici(out))
        Assert.Matches("^Errore: .+", out.ToString.Trim)
        ' StoricoAllarmi still holds T1, so the rename already done there was undone with the rest
        ' of the configuration step.
        Assert.Equal({"T1"}, Righe(Db.Tabella("SELECT SA_IDIngresso FROM StoricoAllarmi")))
        Assert.Single(Db.Tabella("SELECT * FROM GestioneDB").Rows)
    End Sub

    ''' <summary>
    ''' An action whose step on the data database fails is not applied to the configuration
    ''' either and stays queued.
    ''' </summary>
    <Fact>
    Public Sub StoriciFallitiNeiDatiRestanoInCoda()
        Db.Tabella("INSERT INTO GestioneDB (GD_IDIngresso, GD_Azione) VALUES ('T3', 1)")
        Db.Tabella("INSERT INTO StoricoAllarmi VALUES ('T3')")
        ' Without Misure, deleting T3's blocks and measures in the data database fails.
        Db.TabellaSu(Db.Act, "DROP TABLE Misure")
        Assert.False(Avvio.Avvio.Storici(New StringWriter))
        ' T3's alarm history remains, so the configuration step was never run after the data step
        ' failed.
        Assert.Equal({"T3"}, Righe(Db.Tabella("SELECT SA_IDIngresso FROM StoricoAllarmi")))
        Assert.Single(Db.Tabella("SELECT * FROM GestioneDB").Rows)
    End Sub

    <Fact>
    Public Sub ManutenzioneECalibrazioneScrivonoLoStatoConLUtente()
        ' User ID 7 must appear as SN_Utente in every row written.
        Dim u As New cUtente With {.ID = 7}
        Dim i As New cIngresso With {.ID = "T1", .InManutenzione = True}
        Dim o As New cUscita With {.ID = "U1", .InCalibrazione = True}
        Dim c As New cConfCanali With {.ConnectionString = Db.Conf}
        Dim s As New cConfUscite With {.ConnectionString = Db.Conf}
        ' And, not AndAlso, makes all four inserts run even if one returns False.
        Assert.True(c.InsertManutenzione(i, u) And c.InsertCalibrazione(i, u) And s.InsertManutenzione(o, u) And s.InsertCalibrazione(o, u))
        ' Each row reads TipoSonda (0 input, 1 output), ID, Campo (0 maintenance, 1 calibration),
        ' flag value and user. For example, input T1 with InManutenzione True gives
        ' "0|T1|0|True|7".
        Assert.Equal({"0|T1|0|True|7", "0|T1|1|False|7", "1|U1|0|False|7", "1|U1|1|True|7"},
                     Righe(Db.Tabella("SELECT SN_TipoSonda, SN_ID, SN_Campo, SN_Valore, SN_Utente FROM StatoManutenzione ORDER BY SN_TipoSonda, SN_Campo")))
        For Each r As DataRow In Db.Tabella("SELECT SN_Tempo FROM StatoManutenzione").Rows
            ' SN_Tempo falls within the last minute by the local clock, so it is stamped at write
            ' time.
            Assert.InRange(CDate(r(0)), Now.AddMinutes(-1), Now)
        Next
    End Sub

    ''' <summary>
    ''' A device needs name and ID, a variable all its attributes (a faulty one is dropped alone),
    ''' a repeated device ID keeps the first; the device lock keeps only UnicoDispositivo.
    ''' </summary>
    <Fact>
    Public Sub CatalogoDaiFileXmlConBloccoDispositivo()
        ' The file holds a device without an ID (dropped), device PLC3 with one variable missing
        ' DataLoggerSupport (dropped) and one complete variable, and a second device that repeats
        ' ID PLC3 (ignored).
        File.WriteAllText(Path.Combine(Db.Dispositivi, "altro.xml"),
            "<Drivers><Device name=""Senza ID""/><Device name=""Terzo"" ID=""PLC3"">" &
            "<Var name=""Manca"" ID=""M"" type=""Analog"" address=""1"" read=""True"" write=""False""/>" &
            "<Var name=""Uscita"" ID=""U"" type=""Digital"" address=""7"" read=""False"" write=""True"" DataLoggerSupport=""False""/>" &
            "</Device><Device name=""Doppio"" ID=""PLC3""/></Drivers>")
        Dim l As New cListaDispositivi With {.Path = Db.Dispositivi}
        ' CaricaDatiXML reads every XML file in the folder; the other files Banca places there
        ' supply PLC1 and PLC2.
        Assert.True(l.CaricaDatiXML(), l.ExMessage)
        ' Each file is closed once read.
        File.Open(Path.Combine(Db.Dispositivi, "altro.xml"), FileMode.Open, FileAccess.ReadWrite, FileShare.None).Close()
        Assert.Equal({"PLC1", "PLC2", "PLC3"}, l.Tipi.Cast(Of cDispositivo).Select(Function(d) d.ID).OrderBy(Function(x) x))
        Dim t As cDispositivo = CType(l.Tipi("PLC3"), cDispositivo)
        ' The driver path is the XML file's path with a .dll extension: altro.xml gives altro.dll
        ' in the same folder.
        Assert.Equal("Terzo|" & Path.Combine(Db.Dispositivi, "altro.dll"), t.Nome & "|" & t.Driver)
        ' type="Digital" is loaded as VT_DIGITAL, and address, read, write and DataLoggerSupport
        ' fill Indirizzo, Readable, Writable and DataLogger.
        Assert.Equal({"U|Uscita|VT_DIGITAL|7|False|True|False"},
                     t.Variabili.Select(Function(v) String.Join("|", v.ID, v.Nome, v.Tipo, v.Indirizzo, v.Readable, v.Writable, v.DataLogger)))
        Dim b As New cListaDispositivi With {.Path = Db.Dispositivi, .BloccoDispositivi = True, .UnicoDispositivo = "PLC2"}
        Assert.True(b.CaricaDatiXML(), b.ExMessage)
        ' With BloccoDispositivi set, the devices other than UnicoDispositivo's are dropped at
        ' load.
        Assert.Equal({"PLC2"}, b.Tipi.Cast(Of cDispositivo).Select(Function(d) d.ID))
    End Sub

    <Fact>
    Public Sub CatalogoDallaTabella()
        ' D2 is inserted before D1 and its name has spaces around it.
        Db.Tabella("INSERT INTO ListaDispositivi VALUES ('D2', ' Due ', 'd2.dll'), ('D1', 'Uno', 'd1.dll')")
        Dim l As New cListaDispositivi With {.ConnectionString = Db.Conf}
        Assert.True(l.CaricaDati(), l.ExMessage)
        ' The devices come back in ID order, with the name trimmed from " Due " to "Due".
        Assert.Equal({"D1|Uno|d1.dll", "D2|Due|d2.dll"}, l.Tipi.Cast(Of cDispositivo).Select(Function(d) d.ID & "|" & d.Nome & "|" & d.Driver))
    End Sub

    ''' <summary>
    ''' valori prints each input with its current value, "-" when RiepilogoIngressi has none; the
    ''' list other programs load carries the input's labels and its active groups.
    ''' </summary>
    <Fact>
    Public Sub ValoriConEtichetteEGruppi()
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_NomeIngresso", "Forno", "CC_UnitaMisura", "°C")
        Db.Inserisci("ConfCanali", "CC_ID", "T2", "CC_NomeIngresso", "Porta")
        ' T9 has a value but no ConfCanali row, so it is not printed; T2 has a configuration row
        ' but no value.
        Db.Tabella("INSERT INTO RiepilogoIngressi VALUES ('T1', 21.5, 0, 0, NULL), ('T9', 1, 0, 0, NULL)")
        Db.Tabella("INSERT INTO Etichette VALUES ('T1', 'Freddo', 2, 5, 0, 0), ('T2', 'Aperta', 1, 1, 0, 0)")
        ' Group 2 has the active flag 0.
        Db.Tabella("INSERT INTO Gruppi VALUES (1, 'Uno', 1), (2, 'Spento', 0)")
        Db.Tabella("INSERT INTO CanaliGruppi VALUES ('T1', 1), ('T1', 2)")
        Dim out As New StringWriter
        Assert.True(Avvio.Avvio.Valori(out), out.ToString)
        ' The value is formatted from a Single followed by a space and the unit; the label shown
        ' is the input's label from Etichette; a missing value prints "-".
        Assert.Equal({"T1" & vbTab & "Forno" & vbTab & 21.5F & " °C" & vbTab & "Freddo", "T2" & vbTab & "Porta" & vbTab & "-" & vbTab & "Aperta"},
                     out.ToString.Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
        Dim li As New cListaIngressi With {.ConnectionString = Db.Conf}
        Assert.True(li.CaricaDati(), li.ExMessage)
        Dim t1 As cMainIngresso = CType(li.Tipi("T1"), cMainIngresso)
        Assert.Equal({"Freddo"}, t1.ListaEtichette.Tipi.Values.Cast(Of cCustomLabel).Select(Function(e) e.Nome))
        ' Only group 1 remains, because T1's group 2 is not active.
        Assert.Equal({1S}, t1.Gruppi)
    End Sub

    <Fact>
    Public Sub AllarmiMostraLeQuattroSoglieELaRigaCom()
        ' Level 0 'Nulla' is the level every slot without a criticality shows, because unset
        ' fields read as 0.
        Db.Tabella("INSERT INTO CriticitaAllarmi VALUES (0, 'Nulla', 0, 0, 0, 0, 0), (7, 'Grave', 0, 0, 0, 0, 0)")
        ' Alarm 1 is type 1 with setpoint 40, delay 5, level 7, activity 4 on output U1; alarm 4
        ' is type 4; slot 5, the Com row, has delay 30, level 7 and second activity 3.
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Allarme1", 1, "CC_Sp1", 40, "CC_Ritardo1", 5, "CC_Criticita1", 7, "CC_Attivita11", 4, "CC_Uscita11", "U1",
                 "CC_Allarme4", 4, "CC_Ritardo5", 30, "CC_Criticita5", 7, "CC_Attivita52", 3)
        Dim out As New StringWriter
        ' An unknown ID returns Nothing and prints the message instead of building a window.
        Assert.Null(Avvio.Avvio.CreaAllarmi("T9", out))
        Assert.Equal("Ingresso non trovato: T9", out.ToString.Trim)
        Dim f As Form = Avvio.Avvio.CreaAllarmi("T1", out)
        f.Show()
        Dim no As String = StringaTipoAttività(cIngresso.TIPO_ATTIVITA.TATT_NO)
        Dim g As DataGridView = Trova(Of DataGridView)(f, "dgwAllarmi")
        ' Type 1 shows as "H" and type 4 as "LL"; activity 4 is shown as the close-output action
        ' and activity 3 as the SMS action, while zeros show TATT_NO and empty cells.
        Assert.Equal({"1|H|40|5|Grave|" & StringaTipoAttività(cIngresso.TIPO_ATTIVITA.TATT_CHIUDIUSCITA) & "|U1|" & no & "|",
                      "2|No|0|0|Nulla|" & no & "||" & no & "|",
                      "3|No|0|0|Nulla|" & no & "||" & no & "|",
                      "4|LL|0|0|Nulla|" & no & "||" & no & "|",
                      "Com|||30|Grave|" & no & "||" & StringaTipoAttività(cIngresso.TIPO_ATTIVITA.TATT_SMS) & "|"},
                     Righe(g, 0, 1, 2, 3, 4, 5, 6, 7, 8))
        ' The window title starts with the input's ID.
        Assert.StartsWith("T1 - ", f.Text)
        f.Close()
    End Sub

    ''' <summary>
    ''' MaxIngressi trims the inputs loaded, and Nuovo at the cap shows the message and no dialog.
    ''' </summary>
    <Fact>
    Public Sub MaxIngressiTagliaIlCaricoERifiutaIlNuovo()
        ' Impostazioni caps the inputs at one before the window is created, so the cap applies to
        ' the load.
        Avvio.Avvio.Impostazioni("MaxIngressi") = "1"
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Dispositivo", "PLC1")
        Db.Inserisci("ConfCanali", "CC_ID", "T2", "CC_Dispositivo", "PLC1")
        Dim f As fConfCanali = CType(Avvio.Avvio.CreaFinestra("canali"), fConfCanali)
        ' The only answer is for the message box, so a new-input dialog opening would be left
        ' without one.
        Esegui(Sub() Comando(f, "Nuovo"), Premi(DialogResult.OK))
        Assert.Equal({"Il numero massimo di ingressi è 1. Impossibile configurare un nuovo ingresso. "}, Messaggi)
        ' Of the two inputs stored, only T1 is loaded under the cap.
        Assert.Equal({"T1"}, Righe(Trova(Of DataGridView)(f, "dgwConfCanali"), 0))
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' With both locks, every input takes the first one's IP and only UnicoDispositivo's inputs load.
    ''' </summary>
    <Fact>
    Public Sub BloccoIndirizziEDispositiviAlCaricamento()
        Avvio.Avvio.Impostazioni("BloccoIndirizzi") = "True"
        Avvio.Avvio.Impostazioni("BloccoDispositivi") = "True"
        Avvio.Avvio.Impostazioni("UnicoDispositivo") = "PLC1"
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Dispositivo", "PLC1", "CC_NodoIp", "10.0.0.1")
        Db.Inserisci("ConfCanali", "CC_ID", "T2", "CC_Dispositivo", "PLC2", "CC_NodoIp", "10.0.0.2")
        Db.Inserisci("ConfCanali", "CC_ID", "T3", "CC_Dispositivo", "PLC1", "CC_NodoIp", "10.0.0.3")
        Dim f As fConfCanali = CType(Avvio.Avvio.CreaFinestra("canali"), fConfCanali)
        ' Column 12 is the IP column: T2 (PLC2) is dropped, and T3 is shown with T1's address
        ' instead of its own.
        Assert.Equal({"T1|10.0.0.1", "T3|10.0.0.1"}, Righe(Trova(Of DataGridView)(f, "dgwConfCanali"), 0, 12))
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' Serial settings and criticality levels load back as saved; the three default levels are
    ''' not added once the table has rows.
    ''' </summary>
    <Fact>
    Public Sub SerialiECriticitaSalvanoERicaricano()
        Dim s As New cListaSeriali With {.ConnectionString = Db.Conf}
        ' The values chosen are not defaults, including a fractional stop-bit count and a 7-bit
        ' byte, so a save or load that drops a field shows up.
        s.Inserisci(New cImpSeriale With {.ID = 3, .BaudRate = 19200, .DataBit = 7, .MyParity = Parity.Even, .BitStop = 1.5F})
        Assert.True(s.SalvaDati(), s.ExMessage)
        s = New cListaSeriali With {.ConnectionString = Db.Conf}
        Assert.True(s.CaricaDati(), s.ExMessage)
        ' The serial list is keyed by the ID as a string.
        Dim p As cImpSeriale = CType(s.Tipi("3"), cImpSeriale)
        Assert.Equal(Tuple.Create(3, 19200, CByte(7), Parity.Even, 1.5F), Tuple.Create(p.ID, p.BaudRate, p.DataBit, p.MyParity, p.BitStop))
        Dim c As New cListaCriticita With {.ConnectionString = Db.Conf}
        c.Inserisci(New Criticita With {.ID = 5, .Nome = "Grave", .Invio = Criticita.INVIOAGGIUNTIVO.IA_FINE, .TipoRipeti = Criticita.RIPETIINVIO.IA_ACCETTAZIONE,
                                        .MinRipeti = 15, .Accetta = Criticita.ACCETTADA.AD_ADMIN, .RichiediNotaAcc = True})
        Assert.True(c.SalvaDati(), c.ExMessage)
        c = New cListaCriticita With {.ConnectionString = Db.Conf}
        Assert.True(c.CaricaDati(), c.ExMessage)
        ' Only level 5 is loaded: the three default levels are not added because the table already
        ' has a row.
        Assert.Equal({5S}, c.Tipi.Keys.Cast(Of Short))
        Dim k As Criticita = c.GetByID(5)
        Assert.Equal(Tuple.Create("Grave", Criticita.INVIOAGGIUNTIVO.IA_FINE, Criticita.RIPETIINVIO.IA_ACCETTAZIONE, 15S, Criticita.ACCETTADA.AD_ADMIN, True),
                     Tuple.Create(k.Nome, k.Invio, k.TipoRipeti, k.MinRipeti, k.Accetta, k.RichiediNotaAcc))
    End Sub

    ''' <summary>
    ''' Two levels with one ID in a save: the save fails with the message and the old rows stay.
    ''' </summary>
    <Fact>
    Public Sub SalvataggioFallitoAnnullaTutto()
        Dim c As New cListaCriticita With {.ConnectionString = Db.Conf}
        c.Inserisci(New Criticita With {.ID = 1, .Nome = "Vecchia"})
        Assert.True(c.SalvaDati(), c.ExMessage)
        Dim b As New Criticita With {.ID = 3, .Nome = "B"}
        ' The list is emptied, so the save that follows must replace the row with ID 1.
        c.Tipi.Clear()
        c.Inserisci(New Criticita With {.ID = 2, .Nome = "A"})
        c.Inserisci(b)
        ' b's ID changes after insertion, so the list holds two distinct entries that both carry
        ' ID 2 when saved.
        b.ID = 2
        Assert.False(c.SalvaDati())
        Assert.NotEmpty(c.ExMessage)
        ' The duplicate fails the save, and the earlier row is still there, so the replacement is
        ' all or nothing.
        Assert.Equal({"1|Vecchia"}, Righe(Db.Tabella("SELECT CA_ID, CA_Nome FROM CriticitaAllarmi")))
    End Sub

    ''' <summary>
    ''' Saving one input's labels replaces only its rows; loading (twice) numbers them 1..n again.
    ''' </summary>
    <Fact>
    Public Sub EtichetteDiUnIngressoSalvateERicaricate()
        ' T2's label is there to show that saving T1's labels leaves it alone.
        Db.Tabella("INSERT INTO Etichette VALUES ('T1', 'Vecchia', 0, 0, 0, 0), ('T2', 'Altra', 0, 0, 0, 0)")
        Dim l As New cListaEtichette With {.IDIngresso = "T1", .ConnectionString = Db.Conf}
        l.Inserisci(New cCustomLabel With {.ID = 1, .Nome = "Bassa", .PrimoOperatore = 2, .PrimoLimite = 10.5F})
        l.Inserisci(New cCustomLabel With {.ID = 2, .Nome = "Alta", .PrimoOperatore = 1, .PrimoLimite = 20, .SecondoOperatore = 2, .SecondoLimite = 30})
        Assert.True(l.SalvaDati(), l.ExMessage)
        Dim r As New cListaEtichette With {.IDIngresso = "T1", .ConnectionString = Db.Conf}
        ' CaricaDati is called twice on one list; the second load must give the same labels, not
        ' extra copies.
        Assert.True(r.CaricaDati() AndAlso r.CaricaDati(), r.ExMessage)
        Dim testo As Func(Of cListaEtichette, String()) =
            Function(x) x.Tipi.Values.Cast(Of cCustomLabel).Select(Function(e) String.Join("|", e.ID, e.Nome, e.PrimoOperatore, e.PrimoLimite, e.SecondoOperatore, e.SecondoLimite)).ToArray
        Assert.Equal(testo(l), testo(r))
        ' Only T1's rows were replaced; T2's row is unchanged.
        Assert.Equal({"T2|Altra"}, Righe(Db.Tabella("SELECT ET_Ingresso, ET_Nome FROM Etichette WHERE ET_Ingresso <> 'T1'")))
    End Sub

    <Fact>
    Public Sub VerboSconosciutoStampaLUso()
        Dim out As New StringWriter, prima As TextWriter = Console.Out
        ' Main writes to Console, so the output is caught by swapping Console.Out.
        Console.SetOut(out)
        Try
            ' An unknown verb makes Main return 1.
            Assert.Equal(1, Avvio.Avvio.Main({"boh"}))
        Finally
            ' The writer is restored in Finally even if Main throws, so later output does not land
            ' in out.
            Console.SetOut(prima)
        End Try
        Assert.StartsWith("Uso: ", out.ToString)
    End Sub
End Class
