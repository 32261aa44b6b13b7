' Form for configuring outputs that keeps its data logic in a fConfUsciteClass instance. Its
' properties read and write that instance, and each action runs the base form's handler first and
' then the same action on the instance. New and copy are refused with a message once the output
' count reaches a positive MaxUscite. On load the form hands its grid and status label to the
' instance, and language updates translate the form's own texts before forwarding to the instance.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Public Class fConfUscite
    Const Section As String = "fConfUscite"

    ''' <summary>
    ''' Holds the configuration data, grid handling and saving; the properties below pass straight
    ''' through to it.
    ''' </summary>
    Dim Contenuto As fConfUsciteClass = New fConfUsciteClass
    Public Property Path() As String
        Get
            Path = Contenuto.Path
        End Get
        Set(ByVal Value As String)
            Contenuto.Path = Value
        End Set
    End Property
    Public Property Utente() As GestioneUtenti.cUtente
        Get
            Utente = Contenuto.Utente
        End Get
        Set(ByVal Value As GestioneUtenti.cUtente)
            Contenuto.Utente = Value
        End Set
    End Property
    Public Property MaxUscite() As Integer
        Get
            MaxUscite = Contenuto.MaxUscite
        End Get
        Set(ByVal Value As Integer)
            Contenuto.MaxUscite = Value
        End Set
    End Property
    Public Property BloccoIndirizzi() As Boolean
        Get
            BloccoIndirizzi = Contenuto.BloccoIndirizzi
        End Get
        Set(ByVal Value As Boolean)
            Contenuto.BloccoIndirizzi = Value
        End Set
    End Property
    Public Property BloccoDispositivi() As Boolean
        Get
            BloccoDispositivi = Contenuto.BloccoDispositivi
        End Get
        Set(ByVal Value As Boolean)
            Contenuto.BloccoDispositivi = Value
        End Set
    End Property

    Public Property UnicoDispositivo() As String
        Get
            UnicoDispositivo = Contenuto.UnicoDispositivo
        End Get
        Set(ByVal Value As String)
            Contenuto.UnicoDispositivo = Value
        End Set
    End Property
    Public Property AbilitaManutenzione() As Boolean
        Get
            AbilitaManutenzione = Contenuto.AbilitaManutenzione
        End Get
        Set(ByVal Value As Boolean)
            Contenuto.AbilitaManutenzione = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading reports the content object's state, while assignment goes to the base form.
    ''' </summary>
    Public Overrides Property ExitSalva() As Boolean
        Get
            ExitSalva = Contenuto.ExitSalva
        End Get
        Set(ByVal Value As Boolean)
            MyBase.ExitSalva = Value
        End Set
    End Property

    Public Overrides Property Applica() As Boolean
        Get
            Applica = Contenuto.Applica
        End Get
        Protected Set(ByVal Value As Boolean)
            MyBase.Applica = Value
        End Set
    End Property

    ''' <summary>
    ''' Changes are tracked by the content object, so the form asks it.
    ''' </summary>
    Public Overrides ReadOnly Property Modificato() As Boolean
        Get
            Modificato = Contenuto.Modificato
        End Get
    End Property

    Protected Overrides Sub CustomConnectionString(ByVal Str As String)
        Contenuto.ConnectionString = Str
    End Sub
    ''' <summary>
    ''' Texts placed around the limit in the refusal message: with a limit of 8 the message reads
    ''' first text, 8, second text.
    ''' </summary>
    Dim mStrMaxUscite As String = "Il numero massimo di uscite è "
    Dim mNoUscite As String = ". Impossibile configurare una nuova uscita. "
    Protected Overrides Sub Nuovo(ByVal e As System.EventArgs)
        Dim salva As Boolean = True
        ' A MaxUscite of 0 or less means no limit. With MaxUscite 8 and 8 outputs in Tipi, 8 >= 8
        ' blocks the new output.
        If Contenuto.MaxUscite > 0 AndAlso Contenuto.MyTableCollection.Tipi.Count >= Contenuto.MaxUscite Then
            salva = False
        End If
        If salva Then
            MyBase.Nuovo(e)
            Contenuto.Nuovo(e)
        Else
            MsgBox(mStrMaxUscite & Contenuto.MaxUscite & mNoUscite, MsgBoxStyle.Exclamation, MyBase.Text)
        End If
    End Sub
    Protected Overrides Sub Modifica(ByVal e As System.EventArgs)
        MyBase.Modifica(e)
        Contenuto.Modifica(e)
    End Sub
    Protected Overrides Sub Copia(ByVal e As System.EventArgs)
        Dim salva As Boolean = True
        ' Same limit as Nuovo, since a copy also adds an output.
        If Contenuto.MaxUscite > 0 AndAlso Contenuto.MyTableCollection.Tipi.Count >= Contenuto.MaxUscite Then
            salva = False
        End If
        If salva Then
            MyBase.Copia(e)
            Contenuto.Copia(e)
        Else
            MsgBox(mStrMaxUscite & Contenuto.MaxUscite & mNoUscite, MsgBoxStyle.Exclamation, MyBase.Text)
        End If
    End Sub
    Protected Overrides Sub Elimina(ByVal e As System.EventArgs)
        MyBase.Elimina(e)
        Contenuto.Elimina(e)
    End Sub
    Protected Overrides Sub Salva(ByVal e As System.EventArgs)
        MyBase.Salva(e)
        Contenuto.Salva(e)
    End Sub
    Public Overrides Function CaricaDati() As Boolean
        CaricaDati = Contenuto.CaricaDati()
    End Function

    ''' <summary>
    ''' Passes the closing event to the content object so its closing handling sees the same
    ''' arguments.
    ''' </summary>
    Private Sub fConfUscite_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Contenuto.BaseFormClosing(e)
    End Sub

    ''' <summary>
    ''' The content object works on this form's grid and status label, which are assigned only here
    ''' on Load.
    ''' </summary>
    Private Sub fConfUscite_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Contenuto.Dgw = dgwConfCanali
        Contenuto.StatusLabel = StatusLabel()
    End Sub
    Public Overrides Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage)
        MyBase.UpdateLanguage(Lang)
        If Lang.SetSection(Section) Then
            mStrMaxUscite = Lang.CercaVoce("StrMaxUscite", mStrMaxUscite)
            mNoUscite = Lang.CercaVoce("NoUscite", mNoUscite)
            Text = Lang.CercaVoce("Title", Text)
            BaseMenuItem.Text = Lang.CercaVoce("Menu", BaseMenuItem.Text)
            Dim i As Integer
            ' Columns 0 to 13 use keys dgwConfCanaliCol1 to dgwConfCanaliCol14, so the grid needs
            ' at least 14 columns.
            For i = 0 To 13
                dgwConfCanali.Columns(i).HeaderText = Lang.CercaVoce("dgwConfCanaliCol" & (i + 1), dgwConfCanali.Columns(i).HeaderText)
            Next
        End If
        ' The content object translates its own texts after the form's.
        Contenuto.UpdateLanguage(Lang)
    End Sub
End Class
