Imports System.Collections.Specialized
Imports System.Configuration
Imports ClassiBase
Imports ConfigurazioneCanali
Imports GestioneUtenti

''' <summary>
''' La parte dell'host: crea le finestre e le classi del progetto, le imposta da App.config e le
''' avvia. Il primo argomento sceglie che cosa.
''' </summary>
Public Module Avvio
    ''' <summary>
    ''' Le impostazioni (copia scrivibile di appSettings: un test può cambiarle).
    ''' </summary>
    Public Impostazioni As New NameValueCollection(ConfigurationManager.AppSettings)

    Function Imp(chiave As String) As String
        Return If(Impostazioni(chiave), "")
    End Function

    Function Vero(chiave As String) As Boolean
        Boolean.TryParse(Imp(chiave), Vero)
    End Function

    ''' <summary>
    ''' Un percorso relativo è relativo alla cartella dell'exe.
    ''' </summary>
    Function Cartella(chiave As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Imp(chiave))
    End Function

    ''' <summary>
    ''' L'utente del login del sistema completo, qui dalle impostazioni.
    ''' </summary>
    Function Utente() As cUtente
        Dim u As New cUtente With {.ID = CShort(Val(Imp("IDUtente")))}
        u.Gruppi.AddRange(From g In Imp("GruppiUtente").Split(","c) Where g.Trim <> "" Select CShort(g))
        Return u
    End Function

    ''' <summary>
    ''' Il file di lingua, già passato alle classi che le finestre non aggiornano; Nothing se non c'è.
    ''' </summary>
    Function Lingua() As cLanguage
        If Imp("FileLingua") = "" Then Return Nothing
        Lingua = New cLanguage(Cartella("FileLingua"))
        VariabiliGlobali.UpdateLanguage(Lingua)
        cListaCriticita.UpdateLanguage(Lingua)
    End Function

    ''' <summary>
    ''' canali, uscite o trend: la finestra impostata, tradotta, mostrata (al Load passa le griglie
    ''' al contenuto) e caricata. Nothing per un altro verbo.
    ''' </summary>
    Function CreaFinestra(verbo As String) As fCollPlus
        Dim f As fCollPlus
        Select Case verbo
            Case "canali"
                f = New fConfCanali With {.ConnectionStringConf = Imp("ConnectionStringConf"), .ConnectionString = Imp("ConnectionStringAct"),
                    .Path = Cartella("Path"), .SaveDirectory = Cartella("SaveDirectory"), .Utente = Utente(), .AbilitaManutenzione = Vero("AbilitaManutenzione"),
                    .MaxIngressi = Val(Imp("MaxIngressi")), .BloccoIndirizzi = Vero("BloccoIndirizzi"), .BloccoDispositivi = Vero("BloccoDispositivi"), .UnicoDispositivo = Imp("UnicoDispositivo")}
            Case "uscite"
                f = New fConfUscite With {.ConnectionString = Imp("ConnectionStringConf"), .Path = Cartella("Path"), .Utente = Utente(), .AbilitaManutenzione = Vero("AbilitaManutenzione"),
                    .MaxUscite = Val(Imp("MaxUscite")), .BloccoIndirizzi = Vero("BloccoIndirizzi"), .BloccoDispositivi = Vero("BloccoDispositivi"), .UnicoDispositivo = Imp("UnicoDispositivo")}
            Case "trend"
                f = New fConfTrend With {.ConnectionString = Imp("ConnectionStringConf"), .Utente = Utente(), .MaxIngressi = Val(Imp("MaxIngressi"))}
            Case Else
                Return Nothing
        End Select
        Dim l = Lingua()
        If l IsNot Nothing Then f.UpdateLanguage(l)
        f.Show()
        f.CaricaDati()
        Return f
    End Function

    ''' <summary>
    ''' Applica la coda degli storici ai due database e li ottimizza (avanzamento in fAzioniDB).
    ''' </summary>
    Function Storici(out As IO.TextWriter) As Boolean
        Dim g As New cGestisciDB With {.ConnectionString = Imp("ConnectionStringConf"), .ConnectionStringAct = Imp("ConnectionStringAct")}
        Dim l = Lingua()
        If l IsNot Nothing Then g.UpdateLanguage(l)
        Storici = g.CaricaDati() AndAlso g.AggiornaStorici()
        out.WriteLine(If(Storici, "Azioni applicate: " & g.Tipi.Count, "Errore: " & g.ExMessage))
    End Function

    ''' <summary>
    ''' Scrive ogni ingresso con il valore attuale (- se non valido).
    ''' </summary>
    Function Valori(out As IO.TextWriter) As Boolean
        Dim li As New cListaIngressi With {.ConnectionString = Imp("ConnectionStringConf"), .MaxIngressi = Val(Imp("MaxIngressi"))}
        If Not (li.CaricaDati() AndAlso li.CaricaActValues()) Then
            out.WriteLine("Errore: " & li.ExMessage)
            Return False
        End If
        For Each i As cMainIngresso In li.Tipi.Values
            out.WriteLine(i.ID & vbTab & i.Descrizione & vbTab & If(i.Valido, i.AnalogValue & " " & i.UM, "-"))
        Next
        Return True
    End Function

    ''' <summary>
    ''' La tabella allarmi dell'ingresso id, da mostrare; Nothing (e il motivo su out) se non c'è.
    ''' </summary>
    Function CreaAllarmi(id As String, out As IO.TextWriter) As Form
        Dim c As New cConfCanali With {.ConnectionString = Imp("ConnectionStringConf"), .MaxIngressi = Val(Imp("MaxIngressi")),
            .BloccoDispositivi = Vero("BloccoDispositivi"), .UnicoDispositivo = Imp("UnicoDispositivo")}
        Dim l = Lingua()
        If Not c.CaricaDati() OrElse Not c.Tipi.Contains(id) Then
            out.WriteLine(If(c.ExMessage <> "", "Errore: " & c.ExMessage, "Ingresso non trovato: " & id))
            Return Nothing
        End If
        Dim f As New fAllarmiDlg With {.Ingresso = c.Tipi(id), .ConnectionString = Imp("ConnectionStringConf")}
        If l IsNot Nothing Then f.UpdateLanguage(l)
        Return f
    End Function

    <STAThread>
    Function Main(args As String()) As Integer
        Dim verbo = If(args.Length > 0, args(0), "")
        Select Case verbo
            Case "canali", "uscite", "trend"
                Dim f = CreaFinestra(verbo)
                Application.Run(f)
                Console.WriteLine("Applica: " & f.Applica)
            Case "storici"
                Return If(Storici(Console.Out), 0, 1)
            Case "valori"
                Return If(Valori(Console.Out), 0, 1)
            Case "allarmi"
                Dim f = CreaAllarmi(If(args.Length > 1, args(1), ""), Console.Out)
                If f Is Nothing Then Return 1
                f.ShowDialog()
            Case Else
                Console.WriteLine("Uso: Avvio canali | uscite | trend | storici | valori | allarmi <ID>")
                Return 1
        End Select
        Return 0
    End Function
End Module
