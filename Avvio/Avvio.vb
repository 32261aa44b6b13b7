Imports System.Collections.Specialized
Imports System.Configuration
Imports ClassiBase
Imports ConfigurazioneCanali
Imports GestioneUtenti

''' <summary>
''' The host's part: creates the project's windows and classes, sets them up from App.config and
''' sets them going. The first argument chooses which.
''' </summary>
Public Module Avvio
    ''' <summary>
    ''' The settings (a writable copy of appSettings, so a test can change them).
    ''' </summary>
    Public Impostazioni As New NameValueCollection(ConfigurationManager.AppSettings)

    Function Imp(chiave As String) As String
        Return If(Impostazioni(chiave), "")
    End Function

    Function Vero(chiave As String) As Boolean
        Boolean.TryParse(Imp(chiave), Vero)
    End Function

    ''' <summary>
    ''' A relative path is relative to the exe's folder.
    ''' </summary>
    Function Cartella(chiave As String) As String
        Return IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Imp(chiave))
    End Function

    ''' <summary>
    ''' The user that the full system's login would give, here made from the settings.
    ''' </summary>
    Function Utente() As cUtente
        Dim u As New cUtente With {.ID = CShort(Val(Imp("IDUtente")))}
        u.Gruppi.AddRange(From g In Imp("GruppiUtente").Split(","c) Where g.Trim <> "" Select CShort(g))
        Return u
    End Function

    ''' <summary>
    ''' The language file, already handed to the classes that the windows do not update; Nothing
    ''' when none is set.
    ''' </summary>
    Function Lingua() As cLanguage
        If Imp("FileLingua") = "" Then Return Nothing
        Lingua = New cLanguage(Cartella("FileLingua"))
        VariabiliGlobali.UpdateLanguage(Lingua)
        cListaCriticita.UpdateLanguage(Lingua)
    End Function

    ''' <summary>
    ''' canali, uscite or trend: the window set up, translated, shown (its Load hands the grids to
    ''' its content class) and loaded. Nothing for another verb.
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
    ''' Applies the queued history actions to both databases and shrinks them (progress in fAzioniDB).
    ''' </summary>
    Function Storici(out As IO.TextWriter) As Boolean
        Dim g As New cGestisciDB With {.ConnectionString = Imp("ConnectionStringConf"), .ConnectionStringAct = Imp("ConnectionStringAct")}
        Dim l = Lingua()
        If l IsNot Nothing Then g.UpdateLanguage(l)
        Storici = g.CaricaDati() AndAlso g.AggiornaStorici()
        out.WriteLine(If(Storici, "Azioni applicate: " & g.Tipi.Count, "Errore: " & g.ExMessage))
    End Function

    ''' <summary>
    ''' Writes each input with its current value (- when not valid) and the names of its labels.
    ''' </summary>
    Function Valori(out As IO.TextWriter) As Boolean
        Dim li As New cListaIngressi With {.ConnectionString = Imp("ConnectionStringConf"), .MaxIngressi = Val(Imp("MaxIngressi"))}
        If Not (li.CaricaDati() AndAlso li.CaricaActValues()) Then
            out.WriteLine("Errore: " & li.ExMessage)
            Return False
        End If
        For Each i As cMainIngresso In li.Tipi.Values
            Dim etichette = String.Join(", ", i.ListaEtichette.Tipi.Values.Cast(Of cCustomLabel).Select(Function(e) e.Nome))
            out.WriteLine(i.ID & vbTab & i.Descrizione & vbTab & If(i.Valido, i.AnalogValue & " " & i.UM, "-") & If(etichette = "", "", vbTab & etichette))
        Next
        Return True
    End Function

    ''' <summary>
    ''' The alarm table of input id, to be shown; Nothing (and the reason on out) when there is none.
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
