' Manages the trend-page configuration grid. It loads the input list and the group list before the
' base class loads the pages, then shows each page as one grid row. It also gives the input list,
' the user and the group switch to the page editor for new, edit and copy. When groups are
' enabled, the user's group membership decides which rows are greyed out and whether a page may be
' edited or deleted. Message texts live in fields so UpdateLanguage can replace them and push them
' back to the base class.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports ClassiBase

Imports GestioneUtenti

Public Class fConfTrendClass
    Inherits ClassiBase.cFormClassPlus(Of cPaginaTrend, cConfTrend, fNuovaPagina, String)
    ''' <summary>
    ''' Input list. Its Tipi collection is looked up by input ID when alarm text is built, and it is
    ''' passed to the page membership checks and to the page editor.
    ''' </summary>
    Dim ListaCan As New cConfCanali
    Dim mListaGruppi As New cListaGruppi
    Dim mUtente As New cUtente
    Dim mMaxIngressi As Integer = 0
    Dim mErrIngr As String = "Errore nel caricamento della lista degli ingressi. "
    Dim mErrGr As String = "Errore nel caricamento della lista dei gruppi. "
    Dim mErrCar As String = "Errore nel caricamento della configurazione dei Trend. "
    Dim mErrSalva As String = "Errore nel salvataggio della configurazione dei Trend. "
    Dim mElPag As String = "Elimina la pagina?"
    Dim mNo As String = "NO"
    Dim mNessuno As String = "Nessuno"
    Dim mNoMod As String = "Gli ingressi della pagina appartengono a gruppi di cui l'utente non fa parte. Impossibile modificarla"
    Dim mNoEl As String = "Alcuni ingressi della pagina appartengono a gruppi di cui l'utente non fa parte. Impossibile eliminarla"
    Public Property MaxIngressi() As Integer
        Get
            MaxIngressi = mMaxIngressi
        End Get
        Set(ByVal Value As Integer)
            mMaxIngressi = Value
            ' Kept in step with the input list so both hold the same limit.
            ListaCan.MaxIngressi = Value
        End Set
    End Property
    Public Property Utente() As cUtente
        Get
            Utente = mUtente
        End Get
        Set(ByVal Value As cUtente)
            mUtente = Value
        End Set
    End Property

    ''' <summary>
    ''' Both lists receive the same connection string the form is given, which CaricaDati then uses
    ''' to load them.
    ''' </summary>
    Protected Overrides Sub CustomConnectionString(ByVal iStr As String)
        ListaCan.ConnectionString = iStr
        mListaGruppi.ConnectionString = iStr
    End Sub
    ''' <summary>
    ''' Loads in a fixed order (inputs, then groups, then pages) and stops at the first failure with
    ''' a message. On the early exit after an input failure, the result stays at its default False.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        Dim Ok As Boolean = ListaCan.CaricaDati()
        If Not Ok Then
            MsgBox(mErrIngr & ListaCan.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Exit Function
        Else
            Ok = mListaGruppi.CaricaDati()
            If Not Ok Then
                MsgBox(mErrGr & mListaGruppi.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Else
                Ok = MyBase.CaricaDati()
            End If
        End If
        CaricaDati = Ok
    End Function
    ''' <summary>
    ''' Hands the default texts to the base class; UpdateLanguage repeats this after translating
    ''' them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ErrCarica = mErrCar
        ErrSalva = mErrSalva
        StringElimina = mElPag
    End Sub

    Public Overrides Sub Salva(ByVal e As System.EventArgs)
        MyBase.Salva(e)
    End Sub

    Public Overrides Sub BaseFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        MyBase.BaseFormClosing(e)
    End Sub

    ''' <summary>
    ''' Adds one row per page: description, limits, three inputs with their colours, then four alarm
    ''' inputs each with alarm text, alarm colour and real-time flag, then the aggregation and zoom
    ''' text. The value order must match the grid columns. Returns 0 when the page description
    ''' equals str, otherwise 1.
    ''' </summary>
    Protected Overrides Function AddToGrid(ByVal myObj As ConfigurazioneCanali.cPaginaTrend, ByVal str As String) As Integer
        With myObj
            Dgw.Rows.Add(.Descrizione, .LimiteAlto, .LimiteBasso, _
                 .IDIngresso(0), _
                StringaTipoColore(.Colore(0)), _
                 .IDIngresso(1), _
                 StringaTipoColore(.Colore(1)), _
                 .IDIngresso(2), _
                StringaTipoColore(.Colore(2)), _
                .AllarmeIng(0), StringaAllarme(.AllarmeIng(0), .AllarmeIndex(0)), StringaTipoColore(.AllarmeColore(0)), _
                .VisRealTime(0), _
                .AllarmeIng(1), StringaAllarme(.AllarmeIng(1), .AllarmeIndex(1)), StringaTipoColore(.AllarmeColore(1)), _
                .VisRealTime(1), _
                .AllarmeIng(2), StringaAllarme(.AllarmeIng(2), .AllarmeIndex(2)), StringaTipoColore(.AllarmeColore(2)), _
                .VisRealTime(2), _
                .AllarmeIng(3), StringaAllarme(.AllarmeIng(3), .AllarmeIndex(3)), StringaTipoColore(.AllarmeColore(3)), _
                .VisRealTime(3), _
                .AggToString(), .ZoomToString())
            If myObj.Descrizione = str Then
                AddToGrid = 0
            Else
                AddToGrid = 1
            End If
        End With
        ' With groups enabled, a page for which Appartiene returns 0 has its just-added last row
        ' greyed across every column.
        If mListaGruppi.AbilitaGruppi Then
            If myObj.Appartiene(ListaCan, mUtente) = 0 Then
                Dim i As Integer
                For i = 0 To mDgw.ColumnCount - 1
                    mDgw.Rows(mDgw.RowCount - 1).Cells(i).Style.BackColor = Color.LightGray
                Next
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the "No" text when no input or alarm is chosen or the input is not in ListaCan.
    ''' index is the alarm number, 1-based (0 = none).
    ''' </summary>
    Private Function StringaAllarme(ByVal ing As String, ByVal index As Integer) As String
        Dim res As String = mNo
        If ing <> mNessuno Then
            If ListaCan.Tipi.Contains(ing) Then
                Dim myIng As cIngresso = CType(ListaCan.Tipi.Item(ing), cIngresso)
                ' Example: index 2 reads myIng.Allarme(1), while index 0 keeps the "No" text even
                ' for a known input.
                If index > 0 Then res = StringaTipoAllarme(myIng.Allarme(index - 1))
            End If
        End If
        StringaAllarme = res
    End Function
    ''' <summary>
    ''' New, edit and copy all give the editor the same input list, user and group switch.
    ''' </summary>
    Protected Overrides Sub CustomNuovo(ByVal MyCollObj As ConfigurazioneCanali.cPaginaTrend, ByVal fNI As ConfigurazioneCanali.fNuovaPagina)
        fNI.ListaIngressi = ListaCan
        fNI.Utente = mUtente
        fNI.AbilitaGruppi = mListaGruppi.AbilitaGruppi
    End Sub
    ''' <summary>
    ''' Returns False, shows a message and skips preparing the editor when groups are enabled and
    ''' Appartiene returns 0.
    ''' </summary>
    Protected Overrides Function CustomModifica(ByVal MyCollObj As ConfigurazioneCanali.cPaginaTrend, ByVal fNI As ConfigurazioneCanali.fNuovaPagina) As Boolean
        CustomModifica = True
        If mListaGruppi.AbilitaGruppi Then
            If MyCollObj.Appartiene(ListaCan, mUtente) = 0 Then
                MsgBox(mNoMod, MsgBoxStyle.Information, mMsgBoxTitle)
                CustomModifica = False
                Exit Function
            End If
        End If
        fNI.ListaIngressi = ListaCan
        fNI.Utente = mUtente
        fNI.AbilitaGruppi = mListaGruppi.AbilitaGruppi
    End Function
    Protected Overrides Sub CustomCopia(ByVal MyCollObj As ConfigurazioneCanali.cPaginaTrend, ByVal fNI As ConfigurazioneCanali.fNuovaPagina)
        fNI.ListaIngressi = ListaCan
        fNI.Utente = mUtente
        fNI.AbilitaGruppi = mListaGruppi.AbilitaGruppi
    End Sub
    ''' <summary>
    ''' Deletion uses a different test than editing: it is refused when groups are enabled and
    ''' AppartieneAltro returns more than 0.
    ''' </summary>
    Protected Overrides Function CustomElimina(ByVal MyCollObj As ConfigurazioneCanali.cPaginaTrend) As Boolean
        CustomElimina = True
        If mListaGruppi.AbilitaGruppi Then
            If MyCollObj.AppartieneAltro(ListaCan, mUtente) > 0 Then
                MsgBox(mNoEl, MsgBoxStyle.Information, mMsgBoxTitle)
                CustomElimina = False
            End If
        End If
    End Function

    Public Overrides Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage)
        MyBase.UpdateLanguage(Lang)
        If Lang.SetSection("fConfTrendClass") Then
            mErrIngr = Lang.CercaVoce("ErrIngr", mErrIngr)
            mErrGr = Lang.CercaVoce("ErrGr", mErrGr)
            mErrCar = Lang.CercaVoce("ErrCar", mErrCar)
            mErrSalva = Lang.CercaVoce("ErrSalva", mErrSalva)
            mElPag = Lang.CercaVoce("ElPag", mElPag)
            mNoMod = Lang.CercaVoce("NoMod", mNoMod)
            mNoEl = Lang.CercaVoce("NoEl", mNoEl)
        End If
        ' The Nessuno text from the shared section is what StringaAllarme compares input IDs
        ' against, so translating it changes which inputs count as none.
        If Lang.SetSection("Generali") Then
            mNo = Lang.CercaVoce("No", mNo)
            mNessuno = Lang.CercaVoce("Nessuno", mNessuno)

        End If
        ' The base class holds its own copies of these texts, so they are assigned again after
        ' translation or it would keep the old ones.
        ErrCarica = mErrCar
        ErrSalva = mErrSalva
        StringElimina = mElPag
    End Sub
End Class
