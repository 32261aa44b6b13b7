' Holds three serializable configuration records for the channel setup: a main input with
' maintenance, webcam and label settings, a trend page that links up to three inputs to a chart,
' and an output with its connection parameters. The input and output keep their data behind plain
' properties with no validation, implement IManutenzione for the shared maintenance state, and use
' their ID as the collection Key, while the trend page is keyed by its description. Each class
' copies itself through GlobalFunctions.CloneObject. The trend page's Appartiene and
' AppartieneAltro overloads look its input IDs up in a channel collection and count how many the
' user's groups do or do not cover. Option Strict On is why collection lookups below need explicit
' CType casts.
Option Strict On

Imports ClassiBase
Imports ConfigurazioneCanali.VariabiliGlobali
Imports WindowsControlLibrary1

''' <summary>
''' A main input record whose identity is mID, which is both the IManutenzione ID and the collection
''' Key and is pushed into the label list whenever it is set. The Gruppi that cPaginaTrend passes to
''' AppartieneForza is not declared here, so it comes from the cMyCollObjGroup base.
''' </summary>
<Serializable()> _
Public Class cMainIngresso
    Inherits cMyCollObjGroup(Of String)
    Implements IManutenzione

    Private mID As String
    Private mAbilitato As Boolean
    Private mUM As String
    Private mDecimali As Byte
    ''' <summary>
    ''' Reuses the TIPO_INGRESSO enum of cIngresso, so both input classes share one set of input
    ''' kinds.
    ''' </summary>
    Private mTipoIngresso As cIngresso.TIPO_INGRESSO
    Private mAnalogValue As Single
    Private mDigitalValue As Byte
    Private mTempoCampionamento As Integer
    Private mDataLogger As Boolean = False
    Private mTempoDownload As Integer
    Private mValido As Boolean = False
    Private mUltimoScarico As Date
    Private mComResult As Integer

    ' Dichiarate da IManutenzione
    Private mFullAddress As String = ""
    Private mDescrizione As String
    Private mImmagine As String
    Private mProcedura As String
    Private mVarie As String
    Private mFormula As String
    Private mSorgente As String

    ' Manutenzione
    Private mAbilitaManutenzione As Boolean
    Private mAbilitaCalibrazione As Boolean

    Private mInviaMailManutenzione As Boolean
    Private mInviaSmsManutenzione As Boolean

    ' Frequenza Segnalazioni
    Private mPrimaNotificaManutenzione As Short
    Private mOgniNotificaManutenzione As Short

    ' MTBM
    Private mMTBM As Integer

    ' Stato
    Private mInManutenzione As Boolean
    Private mInCalibrazione As Boolean

    ''' <summary>
    ''' Each webcam array is declared with upper bound 1, giving exactly two slots, index 0 and 1.
    ''' The indexed properties below pass the index straight through, so any other index raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private mWebCamStato(1) As TIPO_WEBCAM
    Private mWebCamDevice(1) As String
    Private mWebCamImageUri(1) As String
    Private mWebCamRate(1) As Integer
    Private mWebCamAbilitaCredenziali(1) As Boolean
    Private mWebCamUserName(1) As String
    Private mWebCamPassword(1) As String
    Private mWebCamDomain(1) As String

    ''' <summary>
    ''' Created with the object, so ListaEtichette is not Nothing unless the setter is given
    ''' Nothing.
    ''' </summary>
    Private mListaEtichette As New cListaEtichette

    ''' <summary>
    ''' Also feeds Key, so changing the ID changes the input's collection key.
    ''' </summary>
    Public Property ID() As String Implements IManutenzione.ID
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
            ' Keeps the label list tagged with this input's ID, so renaming the input relabels its
            ' list with no separate update; without this line the list would keep the old ID.
            mListaEtichette.IDIngresso = Value
        End Set
    End Property

    Public Property Abilitato() As Boolean Implements IManutenzione.Abilitato
        Get
            Return mAbilitato
        End Get
        Set(ByVal Value As Boolean)
            mAbilitato = Value
        End Set
    End Property

    Public Property UM() As String
        Get
            Return mUM
        End Get
        Set(ByVal Value As String)
            mUM = Value
        End Set
    End Property

    Public Property Decimali() As Byte
        Get
            Return mDecimali
        End Get
        Set(ByVal Value As Byte)
            mDecimali = Value
        End Set
    End Property

    Public Property TipoIngresso() As cIngresso.TIPO_INGRESSO
        Get
            Return mTipoIngresso
        End Get
        Set(ByVal Value As cIngresso.TIPO_INGRESSO)
            mTipoIngresso = Value
        End Set
    End Property

    Public Property AnalogValue() As Single
        Get
            Return mAnalogValue
        End Get
        Set(ByVal Value As Single)
            mAnalogValue = Value
        End Set
    End Property

    Public Property DigitalValue() As Byte
        Get
            Return mDigitalValue
        End Get
        Set(ByVal Value As Byte)
            mDigitalValue = Value
        End Set
    End Property

    Public Property TempoCampionamento() As Integer
        Get
            Return mTempoCampionamento
        End Get
        Set(ByVal Value As Integer)
            mTempoCampionamento = Value
        End Set
    End Property

    Public Property DataLogger() As Boolean
        Get
            Return mDataLogger
        End Get
        Set(ByVal Value As Boolean)
            mDataLogger = Value
        End Set
    End Property

    Public Property TempoDownload() As Integer
        Get
            Return mTempoDownload
        End Get
        Set(ByVal Value As Integer)
            mTempoDownload = Value
        End Set
    End Property

    Public Property Valido() As Boolean
        Get
            Return mValido
        End Get
        Set(ByVal Value As Boolean)
            mValido = Value
        End Set
    End Property

    Public Property UltimoScarico() As Date
        Get
            Return mUltimoScarico
        End Get
        Set(ByVal Value As Date)
            mUltimoScarico = Value
        End Set
    End Property

    Public Property ComResult() As Integer Implements IManutenzione.ComResult
        Get
            Return mComResult
        End Get
        Set(ByVal Value As Integer)
            mComResult = Value
        End Set
    End Property

    Public Property FullAddress() As String Implements IManutenzione.FullAddress
        Get
            Return mFullAddress
        End Get
        Set(ByVal Value As String)
            mFullAddress = Value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return mDescrizione
        End Get
        Set(ByVal Value As String)
            mDescrizione = Value
        End Set
    End Property

    Public Property Immagine() As String
        Get
            Return mImmagine
        End Get
        Set(ByVal Value As String)
            mImmagine = Value
        End Set
    End Property

    Public Property Procedura() As String
        Get
            Return mProcedura
        End Get
        Set(ByVal Value As String)
            mProcedura = Value
        End Set
    End Property

    Public Property Varie() As String
        Get
            Return mVarie
        End Get
        Set(ByVal Value As String)
            mVarie = Value
        End Set
    End Property

    Public Property Formula() As String
        Get
            Return mFormula
        End Get
        Set(ByVal Value As String)
            mFormula = Value
        End Set
    End Property

    Public Property Sorgente() As String
        Get
            Return mSorgente
        End Get
        Set(ByVal Value As String)
            mSorgente = Value
        End Set
    End Property

    Public Property AbilitaManutenzione() As Boolean Implements IManutenzione.AbilitaManutenzione
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaManutenzione = Value
        End Set
    End Property

    Public Property AbilitaCalibrazione() As Boolean Implements IManutenzione.AbilitaCalibrazione
        Get
            Return mAbilitaCalibrazione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaCalibrazione = Value
        End Set
    End Property

    Public Property InviaMailManutenzione() As Boolean Implements IManutenzione.InviaMailManutenzione
        Get
            Return mInviaMailManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInviaMailManutenzione = Value
        End Set
    End Property

    Public Property InviaSmsManutenzione() As Boolean Implements IManutenzione.InviaSmsManutenzione
        Get
            Return mInviaSmsManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInviaSmsManutenzione = Value
        End Set
    End Property

    Public Property PrimaNotificaManutenzione() As Short Implements IManutenzione.PrimaNotificaManutenzione
        Get
            Return mPrimaNotificaManutenzione
        End Get
        Set(ByVal Value As Short)
            mPrimaNotificaManutenzione = Value
        End Set
    End Property

    Public Property OgniNotificaManutenzione() As Short Implements IManutenzione.OgniNotificaManutenzione
        Get
            Return mOgniNotificaManutenzione
        End Get
        Set(ByVal Value As Short)
            mOgniNotificaManutenzione = Value
        End Set
    End Property

    Public Property MTBM() As Integer Implements IManutenzione.MTBM
        Get
            Return mMTBM
        End Get
        Set(ByVal Value As Integer)
            mMTBM = Value
        End Set
    End Property

    Public Property InManutenzione() As Boolean Implements IManutenzione.InManutenzione
        Get
            Return mInManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInManutenzione = Value
        End Set
    End Property

    Public Property InCalibrazione() As Boolean Implements IManutenzione.InCalibrazione
        Get
            Return mInCalibrazione
        End Get
        Set(ByVal Value As Boolean)
            mInCalibrazione = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property: for an input x, x(0) reads the first webcam's state, the same as
    ''' x.WebCamStato(0).
    ''' </summary>
    Default Public Property WebCamStato(ByVal index As Integer) As TIPO_WEBCAM
        Get
            Return mWebCamStato(index)
        End Get
        Set(ByVal Value As TIPO_WEBCAM)
            mWebCamStato(index) = Value
        End Set
    End Property

    Public Property WebCamDevice(ByVal index As Integer) As String
        Get
            Return mWebCamDevice(index)
        End Get
        Set(ByVal Value As String)
            mWebCamDevice(index) = Value
        End Set
    End Property

    Public Property WebCamImageUri(ByVal index As Integer) As String
        Get
            Return mWebCamImageUri(index)
        End Get
        Set(ByVal Value As String)
            mWebCamImageUri(index) = Value
        End Set
    End Property

    Public Property WebCamRate(ByVal index As Integer) As Integer
        Get
            Return mWebCamRate(index)
        End Get
        Set(ByVal Value As Integer)
            mWebCamRate(index) = Value
        End Set
    End Property

    Public Property WebCamAbilitaCredenziali(ByVal index As Integer) As Boolean
        Get
            Return mWebCamAbilitaCredenziali(index)
        End Get
        Set(ByVal Value As Boolean)
            mWebCamAbilitaCredenziali(index) = Value
        End Set
    End Property

    Public Property WebCamUserName(ByVal index As Integer) As String
        Get
            Return mWebCamUserName(index)
        End Get
        Set(ByVal Value As String)
            mWebCamUserName(index) = Value
        End Set
    End Property

    Public Property WebCamPassword(ByVal index As Integer) As String
        Get
            Return mWebCamPassword(index)
        End Get
        Set(ByVal Value As String)
            mWebCamPassword(index) = Value
        End Set
    End Property

    Public Property WebCamDomain(ByVal index As Integer) As String
        Get
            Return mWebCamDomain(index)
        End Get
        Set(ByVal Value As String)
            mWebCamDomain(index) = Value
        End Set
    End Property

    Public Property ListaEtichette() As cListaEtichette
        Get
            Return mListaEtichette
        End Get
        Set(ByVal value As cListaEtichette)
            ' Stores the given list as is; its IDIngresso is not touched here and only changes
            ' when ID is next assigned.
            mListaEtichette = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the raw mID field, so an input whose ID was never set has a Nothing key.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property [Key]() As String
        Get
            Return mID
        End Get
    End Property

    Public Function Clone() As cMainIngresso
        ' Returns a new cMainIngresso produced by GlobalFunctions.CloneObject; CloneMe also routes
        ' through here.
        Return GlobalFunctions.CloneObject(Of cMainIngresso)(Me)
    End Function

    ''' <summary>
    ''' Base-class override typed as Object so generic collection code can copy items; it only
    ''' forwards to the typed Clone.
    ''' </summary>
    Public Overloads Overrides Function CloneMe() As Object
        Return Clone()
    End Function
End Class

''' <summary>
''' A trend page: a description, input IDs with their pen colours, shared high and low limits, alarm
''' slots, and refresh and zoom settings. It is keyed by Descrizione, so two pages with the same
''' description share a key.
''' </summary>
<Serializable()> _
Public Class cPaginaTrend
    Implements IMyCollObj(Of String)

    Private mDescr As String

    ''' <summary>
    ''' Upper bound 3 gives four slots, but the Appartiene and AppartieneAltro loops read only
    ''' indices 0 to 2; a slot equal to gNessuno is skipped by them.
    ''' </summary>
    Private mIDIngresso(3) As String
    Private mLimiteAlto As Single
    Private mLimiteBasso As Single

    ''' <summary>
    ''' Pen colours as ARGB integers; the constructor fills slots 0 to 2, and IntToPen turns a
    ''' stored value back into a Pen.
    ''' </summary>
    Private mColore(3) As Integer

    ''' <summary>
    ''' Each alarm array has upper bound 4, so five slots, and its property passes the index
    ''' straight through without range checks.
    ''' </summary>
    Private mAllarmeIng(4) As String
    Private mAllarmeIndex(4) As Byte
    Private mAllarmeColore(4) As Integer
    Private mVisRealTime(4) As Boolean

    ''' <summary>
    ''' Zero in either field means automatic, as AggToString and ZoomToString show.
    ''' </summary>
    Private mAggiornamento As Integer = 0
    Private mZoom As Integer = 0

    ''' <summary>
    ''' Values start at 1, so code subtracts 1 before using one as an array index, as the
    ''' constructor does with mColore.
    ''' </summary>
    Public Enum TIPO_COLORE
        TC_ROSSO = 1
        TC_VERDE = 2
        TC_GIALLO = 3
        TC_CELESTE = 4
        TC_VIOLA = 5
        TC_ARANCIONE = 6
    End Enum

    Public Property Zoom() As Integer
        Get
            Return mZoom
        End Get
        Set(ByVal Value As Integer)
            mZoom = Value
        End Set
    End Property

    Public Property Aggiornamento() As Integer
        Get
            Return mAggiornamento
        End Get
        Set(ByVal Value As Integer)
            mAggiornamento = Value
        End Set
    End Property

    ''' <summary>
    ''' Default property: page(i) is shorthand for page.VisRealTime(i).
    ''' </summary>
    Default Public Property VisRealTime(ByVal index As Integer) As Boolean
        Get
            Return mVisRealTime(index)
        End Get
        Set(ByVal Value As Boolean)
            mVisRealTime(index) = Value
        End Set
    End Property

    Public Property AllarmeColore(ByVal index As Integer) As Integer
        Get
            Return mAllarmeColore(index)
        End Get
        Set(ByVal Value As Integer)
            mAllarmeColore(index) = Value
        End Set
    End Property

    Public Property AllarmeIndex(ByVal Index As Integer) As Byte
        Get
            Return mAllarmeIndex(Index)
        End Get
        Set(ByVal Value As Byte)
            mAllarmeIndex(Index) = Value
        End Set
    End Property

    Public Property AllarmeIng(ByVal index As Integer) As String
        Get
            Return mAllarmeIng(index)
        End Get
        Set(ByVal Value As String)

            mAllarmeIng(index) = Value
        End Set
    End Property

    Public Property Descrizione() As String
        Get
            Return mDescr
        End Get
        Set(ByVal Value As String)
            mDescr = Value
        End Set
    End Property

    Public Property IDIngresso(ByVal index As Integer) As String
        Get
            Return mIDIngresso(index)
        End Get
        Set(ByVal Value As String)
            mIDIngresso(index) = Value
        End Set
    End Property

    Public Property LimiteAlto() As Single
        Get
            Return mLimiteAlto
        End Get
        Set(ByVal Value As Single)
            mLimiteAlto = Value
        End Set
    End Property

    Public Property LimiteBasso() As Single
        Get
            Return mLimiteBasso
        End Get
        Set(ByVal Value As Single)
            mLimiteBasso = Value
        End Set
    End Property

    Public Property Colore(ByVal index As Integer) As Integer
        Get
            Return mColore(index)
        End Get
        Set(ByVal Value As Integer)
            mColore(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts how many of the first three inputs the user may see, looking each ID up in
    ''' iConfCanali.Tipi and asking AppartieneForza about that input's Gruppi. IDs equal to gNessuno
    ''' or absent from Tipi are skipped, and if none was found the result is forced to 1. Example:
    ''' IDs A, B, gNessuno with the user only in A's groups gives 1; with A and B both missing from
    ''' Tipi it also gives 1; a user in neither group gives 0.
    ''' </summary>
    Public Function Appartiene(ByVal iConfCanali As cConfCanali, ByVal iUtente As GestioneUtenti.cUtente) As Integer
        Dim Risultato As Integer = 0

        ' Stays True until some ID is found in Tipi, marking a page with no resolvable inputs.
        Dim Primo As Boolean = True

        ' Only slots 0 to 2 are checked, so slot 3 of mIDIngresso never affects the count.
        For i = 0 To 2
            ' The empty Then branch just skips a gNessuno slot.
            If mIDIngresso(i) = gNessuno Then
            Else
                If iConfCanali.Tipi.Contains(mIDIngresso(i)) Then
                    Primo = False
                    ' Option Strict On requires the explicit CType; an item in Tipi that is not a
                    ' cIngresso throws InvalidCastException here.
                    Dim MyIng As cIngresso = CType(iConfCanali.Tipi(mIDIngresso(i)), cIngresso)
                    If iUtente.AppartieneForza(MyIng.Gruppi) Then
                        Risultato += 1
                    End If
                End If
            End If
        Next i

        ' Fallback when nothing resolved: the page counts as 1 rather than 0.
        If Primo Then
            Risultato = 1
        End If

        Return Risultato
    End Function

    ''' <summary>
    ''' Same count against a cListaIngressi whose Tipi hold cMainIngresso items; the gNessuno skip
    ''' and the fallback to 1 behave identically, so a change to one overload belongs in the other
    ''' as well.
    ''' </summary>
    Public Function Appartiene(ByVal iConfCanali As cListaIngressi, ByVal iUtente As GestioneUtenti.cUtente) As Integer
        Dim Risultato As Integer = 0

        Dim Primo As Boolean = True

        For i = 0 To 2
            If mIDIngresso(i) = gNessuno Then
            Else
                If iConfCanali.Tipi.Contains(mIDIngresso(i)) Then
                    Primo = False
                    ' Items here must be cMainIngresso, otherwise CType throws
                    ' InvalidCastException.
                    Dim MyIng As cMainIngresso = CType(iConfCanali.Tipi(mIDIngresso(i)), cMainIngresso)
                    If iUtente.AppartieneForza(MyIng.Gruppi) Then
                        Risultato += 1
                    End If
                End If
            End If
        Next i

        If Primo Then
            Risultato = 1
        End If

        Return Risultato
    End Function

    ''' <summary>
    ''' Counterpart of Appartiene: counts found inputs whose Gruppi the user is not in, with no
    ''' fallback, so a page with no resolvable inputs gives 0. When at least one input is found, the
    ''' two results add up to the number found; e.g. A covered and B not gives 1 from each.
    ''' </summary>
    Public Function AppartieneAltro(ByVal iConfCanali As cConfCanali, ByVal iUtente As GestioneUtenti.cUtente) As Integer
        Dim Risultato As Integer = 0

        For i = 0 To 2
            If mIDIngresso(i) = gNessuno Then
            Else
                If iConfCanali.Tipi.Contains(mIDIngresso(i)) Then
                    Dim MyIng As cIngresso = CType(iConfCanali.Tipi(mIDIngresso(i)), cIngresso)
                    If Not iUtente.AppartieneForza(MyIng.Gruppi) Then
                        Risultato += 1
                    End If
                End If
            End If
        Next i

        Return Risultato
    End Function

    ''' <summary>
    ''' cListaIngressi version of AppartieneAltro, casting found items to cMainIngresso; same skip
    ''' rules and no fallback.
    ''' </summary>
    Public Function AppartieneAltro(ByVal iConfCanali As cListaIngressi, ByVal iUtente As GestioneUtenti.cUtente) As Integer
        Dim Risultato As Integer = 0

        For i = 0 To 2
            If mIDIngresso(i) = gNessuno Then
            Else
                If iConfCanali.Tipi.Contains(mIDIngresso(i)) Then
                    Dim MyIng As cMainIngresso = CType(iConfCanali.Tipi(mIDIngresso(i)), cMainIngresso)
                    If Not iUtente.AppartieneForza(MyIng.Gruppi) Then
                        Risultato += 1
                    End If
                End If
            End If
        Next i

        Return Risultato
    End Function

    ''' <summary>
    ''' Returns the description, so renaming a page changes its key and a page without a description
    ''' has a Nothing key.
    ''' </summary>
    Public Overloads ReadOnly Property [Key]() As String Implements IMyCollObj(Of String).Key
        Get
            Return mDescr
        End Get
    End Property

    ''' <summary>
    ''' Builds a Pen from an ARGB integer such as an mColore entry; each call returns a new Pen,
    ''' which is IDisposable, so the caller owns and disposes it.
    ''' </summary>
    Function IntToPen(ByVal MyInt As Integer) As Pen
        IntToPen = New Pen(Color.FromArgb(MyInt))
    End Function

    ''' <summary>
    ''' Explicit ICloneable.Clone, which the class must provide because IMyCollObj(Of String)
    ''' carries ICloneable; being private it is reached only through the interface and forwards to
    ''' the typed Clone.
    ''' </summary>
    Private Function iClone() As Object Implements System.ICloneable.Clone
        Return Clone()
    End Function

    Public Function Clone() As cPaginaTrend
        ' Copies through GlobalFunctions.CloneObject, like the other two classes.
        Return GlobalFunctions.CloneObject(Of cPaginaTrend)(Me)
    End Function

    ''' <summary>
    ''' Presets three pen colours and four alarm colours as ARGB integers; mColore(3) and
    ''' mAllarmeColore(4) stay 0.
    ''' </summary>
    Public Sub New()
        ' TC_ROSSO - 1 = 0, TC_VERDE - 1 = 1, TC_GIALLO - 1 = 2, so the enum maps onto slots 0 to
        ' 2.
        mColore(TIPO_COLORE.TC_ROSSO - 1) = Color.Red.ToArgb
        mColore(TIPO_COLORE.TC_VERDE - 1) = Color.Lime.ToArgb
        mColore(TIPO_COLORE.TC_GIALLO - 1) = Color.Yellow.ToArgb

        mAllarmeColore(0) = Color.Cyan.ToArgb
        mAllarmeColore(1) = Color.Orange.ToArgb
        mAllarmeColore(2) = Color.Violet.ToArgb
        mAllarmeColore(3) = Color.Brown.ToArgb
    End Sub

    ''' <summary>
    ''' 0 gives "Auto"; any other value is printed as its number with no unit, e.g. 30 gives "30".
    ''' </summary>
    Public Function AggToString() As String
        If mAggiornamento = 0 Then
            Return "Auto"
        Else
            Return mAggiornamento.ToString
        End If
    End Function

    ''' <summary>
    ''' 0 gives "Auto"; otherwise Zoom is a one-based index into cGraphClass.mRappSecPix.
    ''' </summary>
    Public Function ZoomToString() As String
        If mZoom = 0 Then
            Return "Auto"
        Else
            ' Zoom 3 reads mRappSecPix(2) and appends " sec/pixel"; a negative Zoom or one larger
            ' than that array's length throws IndexOutOfRangeException.
            Return cGraphClass.mRappSecPix(mZoom - 1).ToString & " sec/pixel"
        End If
    End Function

End Class

''' <summary>
''' An output: device and connection settings plus the same IManutenzione maintenance fields as
''' cMainIngresso, keyed by ID and reusing cIngresso.TIPO_COM for its communication type.
''' </summary>
<Serializable()> _
Public Class cUscita
    Inherits cMyCollObjGroup(Of String)
    Implements IManutenzione

    Private mID As String ' indice della collezione
    Private mAbilitato As Boolean
    Private mNomeUscita As String
    Private mDispositivo As String
    Private mTipoCom As cIngresso.TIPO_COM
    Private mNodoIP As String
    Private mPorta As Integer
    Private mIndirizzo As Integer
    Private mNodoSeriale As Integer
    ''' <summary>
    ''' Initial values for a new output, kept until the matching properties are set: TempoTentativi
    ''' 60, Timeout 1000, Retry 1, and both fall notifications off.
    ''' </summary>
    Private mTempoTentativi As Integer = 60
    Private mMailFall As Boolean = False
    Private mSmsFall As Boolean = False
    Private mTimeout As Integer = 1000
    Private mRetry As Byte = 1
    Private mComResult As Integer

    ' Dichiarate da IManutenzione
    Private mFullAddress As String = ""

    ' Manutenzione
    Private mAbilitaManutenzione As Boolean
    Private mAbilitaCalibrazione As Boolean

    Private mInviaMailManutenzione As Boolean
    Private mInviaSmsManutenzione As Boolean

    ' Frequenza Segnalazioni
    Private mPrimaNotificaManutenzione As Short
    Private mOgniNotificaManutenzione As Short

    ' MTBM
    Private mMTBM As Integer

    ' Stato
    Private mInManutenzione As Boolean
    Private mInCalibrazione As Boolean

    Public Property ID() As String Implements IManutenzione.ID
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
        End Set
    End Property

    Public Property Abilitato() As Boolean Implements IManutenzione.Abilitato
        Get
            Return mAbilitato
        End Get
        Set(ByVal Value As Boolean)
            mAbilitato = Value
        End Set
    End Property

    Public Property NomeUscita() As String
        Get
            Return mNomeUscita
        End Get
        Set(ByVal Value As String)
            mNomeUscita = Value
        End Set
    End Property

    Public Property Dispositivo() As String
        Get
            Return mDispositivo
        End Get
        Set(ByVal Value As String)
            mDispositivo = Value
        End Set
    End Property

    Public Property TipoCom() As cIngresso.TIPO_COM
        Get
            Return mTipoCom
        End Get
        Set(ByVal Value As cIngresso.TIPO_COM)
            mTipoCom = Value
        End Set
    End Property

    Public Property NodoIP() As String
        Get
            Return mNodoIP
        End Get
        Set(ByVal Value As String)
            mNodoIP = Value
        End Set
    End Property

    Public Property Porta() As Integer
        Get
            Return mPorta
        End Get
        Set(ByVal Value As Integer)
            mPorta = Value
        End Set
    End Property

    Public Property Indirizzo() As Integer
        Get
            Return mIndirizzo
        End Get
        Set(ByVal Value As Integer)
            mIndirizzo = Value
        End Set
    End Property

    Public Property NodoSeriale() As Integer
        Get
            Return mNodoSeriale
        End Get
        Set(ByVal Value As Integer)
            mNodoSeriale = Value
        End Set
    End Property

    Public Property TempoTentativi() As Integer
        Get
            Return mTempoTentativi
        End Get
        Set(ByVal Value As Integer)
            mTempoTentativi = Value
        End Set
    End Property

    Public Property MailFall() As Boolean
        Get
            Return mMailFall
        End Get
        Set(ByVal Value As Boolean)
            mMailFall = Value
        End Set
    End Property

    Public Property SmsFall() As Boolean
        Get
            Return mSmsFall
        End Get
        Set(ByVal Value As Boolean)
            mSmsFall = Value
        End Set
    End Property

    Public Property Timeout() As Integer
        Get
            Return mTimeout
        End Get
        Set(ByVal Value As Integer)
            mTimeout = Value
        End Set
    End Property

    Public Property Retry() As Byte
        Get
            Return mRetry
        End Get
        Set(ByVal Value As Byte)
            mRetry = Value
        End Set
    End Property

    Public Property ComResult() As Integer Implements IManutenzione.ComResult
        Get
            Return mComResult
        End Get
        Set(ByVal Value As Integer)
            mComResult = Value
        End Set
    End Property

    Public Property FullAddress() As String Implements IManutenzione.FullAddress
        Get
            Return mFullAddress
        End Get
        Set(ByVal Value As String)
            mFullAddress = Value
        End Set
    End Property

    Public Property AbilitaManutenzione() As Boolean Implements IManutenzione.AbilitaManutenzione
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaManutenzione = Value
        End Set
    End Property

    Public Property AbilitaCalibrazione() As Boolean Implements IManutenzione.AbilitaCalibrazione
        Get
            Return mAbilitaCalibrazione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaCalibrazione = Value
        End Set
    End Property

    Public Property InviaMailManutenzione() As Boolean Implements IManutenzione.InviaMailManutenzione
        Get
            Return mInviaMailManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInviaMailManutenzione = Value
        End Set
    End Property

    Public Property InviaSmsManutenzione() As Boolean Implements IManutenzione.InviaSmsManutenzione
        Get
            Return mInviaSmsManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInviaSmsManutenzione = Value
        End Set
    End Property

    Public Property PrimaNotificaManutenzione() As Short Implements IManutenzione.PrimaNotificaManutenzione
        Get
            Return mPrimaNotificaManutenzione
        End Get
        Set(ByVal Value As Short)
            mPrimaNotificaManutenzione = Value
        End Set
    End Property

    Public Property OgniNotificaManutenzione() As Short Implements IManutenzione.OgniNotificaManutenzione
        Get
            Return mOgniNotificaManutenzione
        End Get
        Set(ByVal Value As Short)
            mOgniNotificaManutenzione = Value
        End Set
    End Property

    Public Property MTBM() As Integer Implements IManutenzione.MTBM
        Get
            Return mMTBM
        End Get
        Set(ByVal Value As Integer)
            mMTBM = Value
        End Set
    End Property

    Public Property InManutenzione() As Boolean Implements IManutenzione.InManutenzione
        Get
            Return mInManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mInManutenzione = Value
        End Set
    End Property

    Public Property InCalibrazione() As Boolean Implements IManutenzione.InCalibrazione
        Get
            Return mInCalibrazione
        End Get
        Set(ByVal Value As Boolean)
            mInCalibrazione = Value
        End Set
    End Property

    ''' <summary>
    ''' Override typed as Object for the base collection class; forwards to the typed Clone below.
    ''' </summary>
    Public Overrides Function CloneMe() As Object
        Return Clone()
    End Function

    ''' <summary>
    ''' Reads through the ID property rather than the field, so it always matches what ID returns.
    ''' </summary>
    Public Overloads Overrides ReadOnly Property [Key]() As String
        Get
            Return ID
        End Get
    End Property

    ''' <summary>
    ''' Returns a new cUscita made by GlobalFunctions.CloneObject.
    ''' </summary>
    Public Function Clone() As cUscita
        Return GlobalFunctions.CloneObject(Of cUscita)(Me)
    End Function
End Class
