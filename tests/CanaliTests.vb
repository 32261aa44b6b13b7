Imports ConfigurazioneCanali
Imports Tests.Automa
Imports Xunit

Public Class CanaliTests
    Implements IDisposable

    Private ReadOnly Db As New Banca

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    Private Function Finestra() As fConfCanali
        Return CType(Avvio.Avvio.CreaFinestra("canali"), fConfCanali)
    End Function

    Private Shared Function Griglia(ByVal f As Form, ByVal nome As String) As DataGridView
        Return CType(f.Controls.Find(nome, True)(0), DataGridView)
    End Function

    <Fact>
    Public Sub SenzaLivelliMostraITreLivelliPredefiniti()
        Dim f As fConfCanali = Finestra()
        Assert.Equal(3, Griglia(f, "dgwCrit").Rows.Count)
        Assert.Equal(0, Griglia(f, "dgwConfCanali").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub
    ''' <summary>
    ''' Fills the input dialog for an input ID of the kind tipo on device PLC Uno over Ethernet.
    ''' </summary>
    Private Shared Sub Compila(ByVal d As Control, ByVal id As String, ByVal tipo As Integer, ByVal ip As String)
        Trova(Of TextBox)(d, "tbId").Text = id
        Trova(Of ComboBox)(d, "cbTipoIngresso").SelectedIndex = tipo
        Trova(Of ComboBox)(d, "cbSonda").SelectedItem = "PLC Uno"
        Trova(Of ComboBox)(d, "cbCom").SelectedIndex = 2
        Trova(Of TextBox)(d, "tbNodoIp").Text = ip
    End Sub

    <Fact>
    Public Sub NuovoIngressoRifiutaIDVuotoEIPErratoPoiSiSalva()
        Dim f As fConfCanali = Finestra()
        Esegui(Sub() Comando(f, "Nuovo"),
               Sub(d)
                   Compila(d, "", 0, "10.0.0.5")
                   Clic(d, "OK_Button")
                   Compila(d, "T1", 0, "10.0.0.999")
                   Clic(d, "OK_Button")
                   Compila(d, "T1", 0, "10.0.0.5")
                   Trova(Of ComboBox)(d, "cbAll1").SelectedIndex = 1
                   Trova(Of NumericUpDown)(d, "nudSp1").Value = 40
                   Trova(Of ComboBox)(d, "cbAz11").SelectedIndex = 1
                   Clic(d, "OK_Button")
               End Sub, Premi(DialogResult.OK), Premi(DialogResult.OK))
        Assert.Equal({"Il campo ID non può essere nullo", "Indirizzo IP non valido"}, Messaggi)
        Assert.Equal("PLC Uno", Griglia(f, "dgwConfCanali").Rows(0).Cells(6).Value)
        Esegui(Sub() Comando(f, "Salva"))
        Dim riga As DataRow = Db.Tabella("SELECT * FROM ConfCanali").Rows(0)
        Assert.Equal("T1", riga("CC_ID"))
        Assert.Equal("PLC1", riga("CC_Dispositivo"))
        Assert.Equal("10.0.0.5", riga("CC_NodoIp"))
        Assert.Equal(40.0F, riga("CC_Sp1"))
        Assert.Equal(1, CInt(riga("CC_Allarme1")))
        Assert.Equal(1, CInt(riga("CC_Attivita11")))
        Assert.Equal(3, Db.Tabella("SELECT * FROM CriticitaAllarmi").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub

    ''' <summary>
    ''' Seeds input T1 (Ethernet, device PLC1) and opens the inputs window with the grid on T1.
    ''' </summary>
    Private Function FinestraConT1() As fConfCanali
        Db.Inserisci("ConfCanali", "CC_ID", "T1", "CC_Dispositivo", "PLC1", "CC_TipoCom", 2, "CC_NodoIp", "10.0.0.5",
                     "CC_Porta", 502, "CC_TempoCampionamento", 30, "CC_TempoDownload", 30)
        Dim f As fConfCanali = Finestra()
        Griglia(f, "dgwConfCanali").CurrentCell = Griglia(f, "dgwConfCanali").Rows(0).Cells(0)
        Return f
    End Function

    <Fact>
    Public Sub RinominareUnIngressoAccodaLaModificaDegliStorici()
        Dim f As fConfCanali = FinestraConT1()
        Esegui(Sub() Comando(f, "Modifica"), Sub(d)
                                                 Trova(Of TextBox)(d, "tbId").Text = "T2"
                                                 Clic(d, "OK_Button")
                                             End Sub)
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes))
        Assert.Equal({"Modificare gli storici dell'ingresso T1 in quelli dell'ingresso T2?"}, Messaggi)
        Dim az As DataRow = Db.Tabella("SELECT * FROM GestioneDB").Rows(0)
        Assert.Equal({"T1", "T2", "0"}, {az("GD_IDIngresso"), az("GD_IDIngressoCambia"), az("GD_Azione").ToString})
        Assert.Equal("T2", Db.Tabella("SELECT CC_ID FROM ConfCanali").Rows(0)(0))
        Esegui(AddressOf f.Close)
    End Sub

    <Fact>
    Public Sub EliminareUnIngressoAccodaLaCancellazioneSoloSeConfermata()
        Dim f As fConfCanali = FinestraConT1()
        Esegui(Sub() Comando(f, "Elimina"), Premi(DialogResult.Yes))
        Assert.Equal(0, Griglia(f, "dgwConfCanali").Rows.Count)
        Esegui(Sub() Comando(f, "Salva"), Premi(DialogResult.Yes))
        Dim az As DataRow = Db.Tabella("SELECT * FROM GestioneDB").Rows(0)
        Assert.Equal({"T1", "1"}, {az("GD_IDIngresso"), az("GD_Azione").ToString})
        Assert.Equal(0, Db.Tabella("SELECT * FROM ConfCanali").Rows.Count)
        Esegui(AddressOf f.Close)
    End Sub
End Class
