Imports ConfigurazioneCanali
Imports ConfigurazioneCanali.VariabiliGlobali
Imports GestioneUtenti
Imports Tests.Automa
Imports Xunit

Public Class UsciteTrendTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a fresh instance and Banca for every Fact and disposes it afterwards.
    ''' </summary>
    Private ReadOnly Db As New Banca

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    ''' <summary>
    ''' Active groups 1 and 2; input T1 in group 1, T2 in group 2.
    ''' </summary>
    Private Sub DueGruppi()
        ' Both groups are stored as active, and input Tg is placed in group g, for g = 1 and 2.
        For g As Short = 1 To 2
            Db.Inserisci("Gruppi", "GR_ID", g, "GR_Attivo", True)
            Db.Inserisci("ConfCanali", "CC_ID", "T" & g)
            Db.Inserisci("CanaliGruppi", "CG_Canale", "T" & g, "CG_Gruppo", g)
        Next
    End Sub

    Private Shared Function Griglia(ByVal f As Form) As DataGridView
        ' The trend window's grid is dgwConfTrend; the outputs window is searched for a grid named
        ' dgwConfCanali.
        Return Trova(Of DataGridView)(f, If(TypeOf f Is fConfTrend, "dgwConfTrend", "dgwConfCanali"))
    End Function

    Private Shared Function Colonna(ByVal g As DataGridView, ByVal c As Integer) As Object()
        ' The column's raw cell values are returned in row order, without conversion to text.
        Return g.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(c).Value).ToArray
    End Function

    ''' <summary>
    ''' The answer that writes testo in the dialog's field campo and presses OK.
    ''' </summary>
    Private Shared Function Scrivi(ByVal campo As String, ByVal testo As String) As Action(Of Form)
        ' The answer is handed to Esegui, which calls it with the dialog that opens; it finds the
        ' field as a plain Control, so any control with Text works.
        Return Sub(d)
                   Trova(Of Control)(d, campo).Text = testo
                   Clic(d, "OK_Button")
               End Sub
    End Function

    ''' <summary>
    ''' An output added through fNuovaUscita, copied, renamed and deleted, then saved.
    ''' </summary>
    <Fact>
    Public Sub UscitaNuovaCopiataRinominataEliminataESalvata()
        ' The outputs window starts empty; the dialog picks device "PLC Uno", variable "Porta",
        ' the third COM entry and IP 10.0.0.7.
        Dim f = Avvio.Avvio.CreaFinestra("uscite")
        Dim g As DataGridView = Griglia(f)
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   Trova(Of TextBox)(d, "tbId").Text = "U1"
                   Trova(Of ComboBox)(d, "cbSonda").SelectedItem = "PLC Uno"
                   Trova(Of ComboBox)(d, "cbVariabile").SelectedItem = "Porta"
                   Trova(Of ComboBox)(d, "cbCom").SelectedIndex = 2
                   Trova(Of TextBox)(d, "tbNodoIp").Text = "10.0.0.7"
                   Clic(d, "OK_Button")
               End Sub)
        ' Cells 0, 5, 8 and 10 hold ID, device name, IP and address; "20" is an address the dialog
        ' filled in and no step typed.
        Assert.Equal({"U1", "PLC Uno", "10.0.0.7", "20"}, {0, 5, 8, 10}.Select(Function(c) g.Rows(0).Cells(c).Value.ToString))
        g.CurrentCell = g.Rows(0).Cells(0)
        ' The copy is given ID U2 in the dialog.
        Esegui(Sub() Comando(f, "Copia"), Scrivi("tbId", "U2"))
        ' Saving here stores U2, so renaming it afterwards is a change to a saved output.
        Esegui(Sub() Comando(f, "Salva"))
        ' Renaming U2 and deleting U1 queue two actions; the save asks for each: yes, then no.
        g.CurrentCell = g.Rows(1).Cells(0)
        Esegui(Sub() Comando(f, "Modifica"), Scrivi("tbId", "U3"))
        g.CurrentCell = g.Rows(0).Cells(0)
        Esegui(Sub() Comando(f, "Elimina"), Premi(DialogResult.Yes))
        ' The save asks once for each of the two changes: Yes for the rename, No for the deletion.
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes), Premi(DialogResult.No))
        Assert.Contains("U2 nell'uscita U3", Messaggi(0))
        Assert.Contains("U1", Messaggi(1))
        Dim riga As DataRow = Db.Tabella("SELECT * FROM ConfUscite").Rows.Cast(Of DataRow).Single
        ' Only U3 remains in ConfUscite, stored with the device ID PLC1 rather than the name shown
        ' in the grid.
        Assert.Equal({"U3", "PLC1", "10.0.0.7", "20"}, {"CU_ID", "CU_Dispositivo", "CU_NodoIp", "CU_Indirizzo"}.Select(Function(c) riga(c).ToString))
        Dim az As DataRow = Db.Tabella("SELECT * FROM GestioneDB").Rows.Cast(Of DataRow).Single
        ' Only the rename stays queued in GestioneDB, as U2 to U3 with AD_MODIFICA_USCITA; the
        ' deletion answered No adds no action.
        Assert.Equal({"U2", "U3", CStr(cAZDB.AZIONE_DB.AD_MODIFICA_USCITA)}, {"GD_IDIngresso", "GD_IDIngressoCambia", "GD_Azione"}.Select(Function(c) az(c).ToString))
        ' Closing asks a question, answered No.
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
    End Sub

    ''' <summary>
    ''' The address lock gives the loaded outputs the first one's address; the device lock keeps
    ''' only UnicoDispositivo's outputs.
    ''' </summary>
    <Fact>
    Public Sub BlocchiDiIndirizziEDispositiviAgisconoSulleUscite()
        Db.Inserisci("ConfUscite", "CU_ID", "A", "CU_Dispositivo", "PLC1", "CU_NodoIp", "10.0.0.1")
        Db.Inserisci("ConfUscite", "CU_ID", "B", "CU_Dispositivo", "PLC1", "CU_NodoIp", "10.0.0.2")
        Db.Inserisci("ConfUscite", "CU_ID", "C", "CU_Dispositivo", "PLC2", "CU_NodoIp", "10.0.0.3")
        Avvio.Avvio.Impostazioni("BloccoIndirizzi") = "True"
        Avvio.Avvio.Impostazioni("BloccoDispositivi") = "True"
        Avvio.Avvio.Impostazioni("UnicoDispositivo") = "PLC1"
        Dim f = Avvio.Avvio.CreaFinestra("uscite")
        ' Output C (PLC2) is dropped by the device lock.
        Assert.Equal({"A", "B"}, Colonna(Griglia(f), 0))
        Assert.Equal({"10.0.0.1", "10.0.0.1"}, Colonna(Griglia(f), 8))
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' MaxUscite trims the outputs loaded and refuses a new one or a copy past the cap.
    ''' </summary>
    <Fact>
    Public Sub MaxUsciteRifiutaUnaNuovaUscitaOltreIlLimite()
        For Each id As String In {"A", "B", "C"}
            Db.Inserisci("ConfUscite", "CU_ID", id, "CU_Dispositivo", "PLC1")
        Next
        ' The cap is set after the rows are stored but before the window loads.
        Avvio.Avvio.Impostazioni("MaxUscite") = "2"
        Dim f = Avvio.Avvio.CreaFinestra("uscite")
        Dim g As DataGridView = Griglia(f)
        ' Of the three outputs stored, only two are loaded.
        Assert.Equal(2, g.Rows.Count)
        g.CurrentCell = g.Rows(0).Cells(0)
        ' Nuovo and Copia are tried in one step; each shows the cap message, answered OK.
        Esegui(Sub()
                   Comando(f, "Nuovo")
                   Comando(f, "Copia")
               End Sub, Premi(DialogResult.OK), Premi(DialogResult.OK))
        Dim testo As String = "Il numero massimo di uscite è 2. Impossibile configurare una nuova uscita. "
        Assert.Equal({testo, testo}, Messaggi)
        ' Neither command added a row.
        Assert.Equal(2, g.Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' A page added through fNuovaPagina (trace, colour, alarm trace, zoom), copied, renamed, saved.
    ''' </summary>
    <Fact>
    Public Sub PaginaNuovaCopiataModificataESalvata()
        ' Alarm 2 of T1 is type L with setpoint 7, so a page trace can refer to it.
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Allarme2", cIngresso.TIPO_ALLARME.TALL_L, "CC_Sp2", 7)
        Dim f = Avvio.Avvio.CreaFinestra("trend")
        Dim g As DataGridView = Griglia(f)
        Dim etichetta As String = "", zoom As Object = Nothing
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   Trova(Of TextBox)(d, "tbDescr").Text = "P1"
                   Trova(Of ComboBox)(d, "cbIng1").SelectedItem = "T1"
                   ' Colour index 1 is stored as Lime's ARGB value.
                   Trova(Of ComboBox)(d, "cbColore1").SelectedIndex = 1
                   Trova(Of ComboBox)(d, "cbAllTrend1").SelectedItem = "T1"
                   ' Alarm index 2 chooses alarm 2 of the input, so the label reads the type and
                   ' setpoint, "L 7".
                   Trova(Of ComboBox)(d, "cbAll1").SelectedIndex = 2
                   Trova(Of CheckBox)(d, "chAll1").Checked = True
                   Trova(Of CheckBox)(d, "cbZoomAuto").Checked = False
                   ' Zoom index 3 is stored as 4 in CV_Zoom, since mRappSecPix(CV_Zoom - 1) must
                   ' equal the chosen item.
                   Trova(Of ComboBox)(d, "cbZoom").SelectedIndex = 3
                   etichetta = Trova(Of Label)(d, "lAll1").Text
                   zoom = Trova(Of ComboBox)(d, "cbZoom").SelectedItem
                   Clic(d, "OK_Button")
               End Sub)
        Dim tipo As String = StringaTipoAllarme(cIngresso.TIPO_ALLARME.TALL_L)
        Assert.Equal(tipo & " 7", etichetta)
        ' Cell 10 shows the type of the trace's alarm.
        Assert.Equal(tipo, g.Rows(0).Cells(10).Value)
        g.CurrentCell = g.Rows(0).Cells(0)
        ' The copy is named P2.
        Esegui(Sub() Comando(f, "Copia"), Scrivi("tbDescr", "P2"))
        g.CurrentCell = g.Rows(0).Cells(0)
        ' The first page P1 is renamed to P3, so the saved pages are P2 and P3.
        Esegui(Sub() Comando(f, "Modifica"), Scrivi("tbDescr", "P3"))
        Esegui(Sub() Comando(f, "Salva"))
        Dim righe = Db.Tabella("SELECT * FROM ConfVisualizza order by CV_Descrizione").Rows.Cast(Of DataRow).ToList
        Assert.Equal({"P2", "P3"}, righe.Select(Function(r) r("CV_Descrizione")))
        For Each r As DataRow In righe
            ' Both pages keep the trace, its alarm, its index 2 and its checked flag.
            Assert.Equal({"T1", "T1", "2", "True"}, {"CV_Ingresso1", "CV_Allarme1Ing", "CV_Allarme1Index", "CV_VisRT1"}.Select(Function(c) r(c).ToString))
            Assert.Equal(Color.Lime.ToArgb, CInt(r("CV_Colore1")))
            Assert.Equal(CSng(zoom), WindowsControlLibrary1.cGraphClass.mRappSecPix(CInt(r("CV_Zoom")) - 1))
        Next
        ' Closing asks a question, answered No.
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
    End Sub

    ''' <summary>
    ''' With groups on: a page with an input of another group is not deleted, one with only
    ''' another group's inputs is greyed and not edited, one of the user's own group is deleted.
    ''' </summary>
    <Fact>
    Public Sub PaginaConIngressiDiUnAltroGruppoNonSiElimina()
        ' The three pages are A with T1 and T2, B with only T2, and C with only T1.
        DueGruppi()
        Db.Inserisci("ConfVisualizza", "CV_Descrizione", "A", "CV_Ingresso1", "T1", "CV_Ingresso2", "T2")
        Db.Inserisci("ConfVisualizza", "CV_Descrizione", "B", "CV_Ingresso1", "T2")
        Db.Inserisci("ConfVisualizza", "CV_Descrizione", "C", "CV_Ingresso1", "T1")
        Dim f = Avvio.Avvio.CreaFinestra("trend")
        Dim g As DataGridView = Griglia(f)
        ' A has one input of group 1 and is not greyed; B has none and is greyed.
        Assert.NotEqual(Color.LightGray, g.Rows(0).Cells(0).Style.BackColor)
        Assert.Equal(Color.LightGray, g.Rows(1).Cells(0).Style.BackColor)
        ' The three commands run in one step; the two refusals are answered OK and C's
        ' confirmation Yes.
        Esegui(Sub()
                   g.CurrentCell = g.Rows(0).Cells(0)
                   Comando(f, "Elimina")
                   g.CurrentCell = g.Rows(1).Cells(0)
                   Comando(f, "Modifica")
                   g.CurrentCell = g.Rows(2).Cells(0)
                   Comando(f, "Elimina")
               End Sub, Premi(DialogResult.OK), Premi(DialogResult.OK), Premi(DialogResult.Yes))
        Assert.Equal({"Alcuni ingressi della pagina appartengono a gruppi di cui l'utente non fa parte. Impossibile eliminarla",
                      "Gli ingressi della pagina appartengono a gruppi di cui l'utente non fa parte. Impossibile modificarla",
                      "Elimina la pagina?"}, Messaggi)
        ' Only C was deleted; the refused A and B stay.
        Assert.Equal({"A", "B"}, Colonna(g, 0))
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Traces on another group's input T2 stay on T2, locked, though the user's T20 starts with it.
    ''' </summary>
    <Fact>
    Public Sub LeTracceDiUnAltroGruppoRestanoSulLoroIngresso()
        DueGruppi()
        Db.Inserisci("ConfCanali", "CC_ID", "T20")
        Db.Inserisci("CanaliGruppi", "CG_Canale", "T20", "CG_Gruppo", 1)
        ' The page's traces are T2, T20 and an alarm on T2; only T2 is outside group 1.
        Db.Inserisci("ConfVisualizza", "CV_Descrizione", "P", "CV_Ingresso1", "T2", "CV_Ingresso2", "T20", "CV_Allarme1Ing", "T2")
        Dim f = Avvio.Avvio.CreaFinestra("trend")
        Dim g As DataGridView = Griglia(f)
        g.CurrentCell = g.Rows(0).Cells(0)
        Dim modificabile As Boolean = True
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 ' The first trace is on another group's input, so
                                                 ' its combo is disabled.
                                                 modificabile = Trova(Of ComboBox)(d, "cbIng1").Enabled
                                                 Clic(d, "OK_Button")
                                             End Sub)
        Assert.False(modificabile)
        ' After OK, cells 3, 5 and 9 still hold T2, T20 and T2, so T2 was not taken for T20 or
        ' moved onto it.
        Assert.Equal({"T2", "T20", "T2"}, {3, 5, 9}.Select(Function(c) g.Rows(0).Cells(c).Value))
        Esegui(AddressOf f.Close, Premi(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Alarm slots 0-3 of the grid show the type of the alarm each slot names (1-based, 0 none).
    ''' </summary>
    <Fact>
    Public Sub LaGrigliaMostraIlTipoDellAllarmeDiOgniSlot()
        ' Alarm n of T1 has type n, so the type shown for a slot equals the index it stores.
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Allarme1", 1, "CC_Allarme2", 2, "CC_Allarme3", 3, "CC_Allarme4", 4)
        ' Index 0 is no alarm; indexes 2, 4 and 1 name alarms 2, 4 and 1.
        Dim indici() As Integer = {0, 2, 4, 1}
        Db.Inserisci("ConfVisualizza", "CV_Descrizione", "P",
             "CV_Allarme1Ing", "T1", "CV_Allarme1Index", indici(0), "CV_Allarme2Ing", "T1", "CV_Allarme2Index", indici(1),
             "CV_Allarme3Ing", "T1", "CV_Allarme3Index", indici(2), "CV_Allarme4Ing", "T1", "CV_Allarme4Index", indici(3))
        Dim f = Avvio.Avvio.CreaFinestra("trend")
        ' Columns 10, 14, 18 and 22 show the slots' types: 0 gives "NO", 2 gives the type-2
        ' string.
        Assert.Equal(indici.Select(Function(i) If(i = 0, "NO", StringaTipoAllarme(CType(i, cIngresso.TIPO_ALLARME)))),
                     {10, 14, 18, 22}.Select(Function(c) CStr(Griglia(f).Rows(0).Cells(c).Value)))
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' Appartiene counts the page's inputs in the user's groups (1 for a page with none known),
    ''' AppartieneAltro those outside; both on the inputs of cConfCanali and of cListaIngressi.
    ''' </summary>
    <Fact>
    Public Sub UnUtenteFuoriDaiGruppiDellaPaginaERifiutato()
        DueGruppi()
        Dim canali As New cConfCanali With {.ConnectionString = Db.Conf}
        Dim lista As New cListaIngressi With {.ConnectionString = Db.Conf}
        ' Both lists are loaded so each count is checked against both sources of inputs.
        Assert.True(canali.CaricaDati() AndAlso lista.CaricaDati())
        Dim u1 As New cUtente With {.Gruppi = New List(Of Short) From {1}}
        Dim u2 As New cUtente With {.Gruppi = New List(Of Short) From {2}}
        ' The pages hold only T2, T1 with T2, and no inputs at all.
        Dim estranea = Pagina("T2"), mista = Pagina("T1", "T2"), vuota = Pagina()
        ' u1 is only in group 1, so T2 counts for nothing in Appartiene.
        Assert.Equal(0, estranea.Appartiene(canali, u1))
        Assert.Equal(0, estranea.Appartiene(lista, u1))
        Assert.Equal(1, estranea.Appartiene(canali, u2))
        ' On the mixed page, T1 counts toward u1's groups and T2 counts as outside.
        Assert.Equal(1, mista.Appartiene(canali, u1))
        Assert.Equal(1, mista.AppartieneAltro(canali, u1))
        Assert.Equal(1, mista.AppartieneAltro(lista, u2))
        ' A page with no known input counts as 1 for Appartiene and 0 for AppartieneAltro.
        Assert.Equal(1, vuota.Appartiene(canali, u1))
        Assert.Equal(0, vuota.AppartieneAltro(canali, u1))
    End Sub

    Private Shared Function Pagina(ByVal ParamArray ingressi() As String) As cPaginaTrend
        ' The function's own name is the return variable, filled slot by slot.
        Pagina = New cPaginaTrend
        For i As Integer = 0 To 2
            ' Slots 0 to 2 take the given IDs in order, and any slot past the last given ID gets
            ' gNessuno.
            Pagina.IDIngresso(i) = If(i < ingressi.Length, ingressi(i), gNessuno)
        Next
    End Function
End Class
