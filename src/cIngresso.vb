' Holds the full configuration of one input channel: addressing over serial or Ethernet, sampling
' and logging times, scaling, five alarm slots with setpoints, six-entry arrays of delays,
' criticalities, activities and outputs, maintenance and calibration settings, two webcam slots
' and a label list. Most members are plain field-backed properties; the indexed ones wrap
' fixed-size arrays and throw on an index outside their bounds. Setting ID also writes the same
' value into the label list, so the list should be in place before ID is assigned. The class is
' serializable and is copied through CloneObject, with CloneMe routing the base class's clone call
' there.
Option Strict Off
Option Explicit On

Imports ClassiBase
Imports GestioneUtenti

''' <summary>
''' Serializable, so every field, the label list included, has to be serializable for an instance to
''' be serialized.
''' </summary>
<Serializable()> _
Public Class cIngresso
    Inherits cMyCollObjGroup(Of String)
    Implements IManutenzione

    ''' <summary>
    ''' Explicit codes 0 to 3, so stored values keep their meaning if members are reordered.
    ''' </summary>
    Public Enum TIPO_COM
        TC_SERIALE = 0
        TC_ETHERNETSERIALE = 1
        TC_ETHERNET = 2
        TC_SERIALECELLULARE = 3
    End Enum

    ' tipo di attivita associabile a un allarme di canali
    Enum TIPO_ATTIVITA
        TATT_SONORO = 1
        TATT_MAIL = 2
        TATT_SMS = 3
        TATT_CHIUDIUSCITA = 4
        TATT_APRIUSCITA = 5
        TATT_CHIUDIUSCITAMONOSTABILE = 6
        TATT_MAILSTATO = 7
        TATT_SMSSTATO = 8
        TATT_BLOGSTATO = 9
        TATT_MAIL_USCITA = 10
        TATT_SMS_USCITA = 11
        TATT_MAIL_MANUT = 12
        TATT_SMS_MANUT = 13
        TATT_RESET_TOT = 14

        ''' <summary>
        ''' TATT_NO is 0 even though it is listed last, so every Attivita1 and Attivita2 slot starts
        ''' as TATT_NO until assigned.
        ''' </summary>
        TATT_NO = 0
    End Enum

    ''' <summary>
    ''' TALL_NO is 0, so all five Allarme slots start with no alarm.
    ''' </summary>
    Public Enum TIPO_ALLARME
        TALL_NO = 0
        TALL_H = 1
        TALL_L = 2
        TALL_HH = 3
        TALL_LL = 4
        TALL_C = 5
    End Enum

    ''' <summary>
    ''' Explicit codes 0 to 3; an unset TipoIngresso reads as TI_ANALOGICO.
    ''' </summary>
    Public Enum TIPO_INGRESSO
        TI_ANALOGICO = 0
        TI_DIGITALE = 1
        TI_FUNZIONEMATH = 2
        TI_TOTALIZZATORE = 3
    End Enum

    Private mID As String
    ''' <summary>
    ''' Implements IManutenzione.ID, so code working through the interface reads and writes this
    ''' same field.
    ''' </summary>
    Public Property ID() As String Implements IManutenzione.ID
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
            ' Keeps the label list tagged with this input's ID; a list assigned later through
            ' ListaEtichette does not receive the ID until ID is set again.
            mListaEtichette.IDIngresso = Value
        End Set
    End Property

    Private mAbilitato As Boolean
    Public Property Abilitato() As Boolean Implements IManutenzione.Abilitato
        Get
            Return mAbilitato
        End Get
        Set(ByVal Value As Boolean)
            mAbilitato = Value
        End Set
    End Property

    Private mComResult As Integer
    Public Property ComResult() As Integer Implements IManutenzione.ComResult
        Get
            Return mComResult
        End Get
        Set(ByVal Value As Integer)
            mComResult = Value
        End Set
    End Property

    Private mFullAddress As String
    Public Property FullAddress() As String Implements IManutenzione.FullAddress
        Get
            Return mFullAddress
        End Get
        Set(ByVal Value As String)
            mFullAddress = Value
        End Set
    End Property

    Private mNomeIngresso As String
    Public Property NomeIngresso() As String
        Get
            Return mNomeIngresso
        End Get
        Set(ByVal Value As String)
            mNomeIngresso = Value
        End Set
    End Property

    Private mTipoIngresso As TIPO_INGRESSO
    Public Property TipoIngresso() As TIPO_INGRESSO
        Get
            Return mTipoIngresso
        End Get
        Set(ByVal Value As TIPO_INGRESSO)
            mTipoIngresso = Value
        End Set
    End Property


    Private mDispositivo As String
    Public Property Dispositivo() As String
        Get
            Return mDispositivo
        End Get
        Set(ByVal Value As String)
            mDispositivo = Value
        End Set
    End Property

    ''' <summary>
    ''' An unset TipoCom reads as TC_SERIALE, code 0.
    ''' </summary>
    Private mTipoCom As TIPO_COM
    Public Property TipoCom() As TIPO_COM
        Get
            Return mTipoCom
        End Get
        Set(ByVal Value As TIPO_COM)
            mTipoCom = Value
        End Set
    End Property

    Private mNodoIP As String
    Public Property NodoIP() As String
        Get
            Return mNodoIP
        End Get
        Set(ByVal Value As String)
            mNodoIP = Value
        End Set
    End Property

    Private mPorta As Integer
    Public Property Porta() As Integer
        Get
            Return mPorta
        End Get
        Set(ByVal Value As Integer)
            mPorta = Value
        End Set
    End Property

    Private mIndirizzo As Integer
    Public Property Indirizzo() As Integer
        Get
            Return mIndirizzo
        End Get
        Set(ByVal Value As Integer)
            mIndirizzo = Value
        End Set
    End Property

    Private mNodoSeriale As Integer
    Public Property NodoSeriale() As Integer
        Get
            Return mNodoSeriale
        End Get
        Set(ByVal Value As Integer)
            mNodoSeriale = Value
        End Set
    End Property

    Private mUnitaMisura As String
    Public Property UnitaMisura() As String
        Get
            Return mUnitaMisura
        End Get
        Set(ByVal Value As String)
            mUnitaMisura = Value
        End Set
    End Property

    Private mTempoCampionamento As Integer
    Public Property TempoCampionamento() As Integer
        Get
            Return mTempoCampionamento
        End Get
        Set(ByVal Value As Integer)
            mTempoCampionamento = Value
        End Set
    End Property

    ''' <summary>
    ''' Set False explicitly, the same as the Boolean default.
    ''' </summary>
    Private mDataLogger As Boolean = False
    Public Property DataLogger() As Boolean
        Get
            Return mDataLogger
        End Get
        Set(ByVal Value As Boolean)
            mDataLogger = Value
        End Set
    End Property

    Private mTempoDownload As Integer
    Public Property TempoDownload() As Integer
        Get
            Return mTempoDownload
        End Get
        Set(ByVal Value As Integer)
            mTempoDownload = Value
        End Set
    End Property

    ''' <summary>
    ''' Timeout starts at 1000 and Retry at 1 until configuration overwrites them.
    ''' </summary>
    Private mTimeout As Integer = 1000
    Public Property Timeout() As Integer
        Get
            Return mTimeout
        End Get
        Set(ByVal Value As Integer)
            mTimeout = Value
        End Set
    End Property

    ''' <summary>
    ''' Byte limits Retry to 0 through 255.
    ''' </summary>
    Private mRetry As Byte = 1
    Public Property Retry() As Byte
        Get
            Return mRetry
        End Get
        Set(ByVal Value As Byte)
            mRetry = Value
        End Set
    End Property

    Private mScalaA As Single
    Public Property ScalaA() As Single
        Get
            Return mScalaA
        End Get
        Set(ByVal Value As Single)
            mScalaA = Value
        End Set
    End Property

    Private mScalaB As Single
    Public Property ScalaB() As Single
        Get
            Return mScalaB
        End Get
        Set(ByVal Value As Single)
            mScalaB = Value
        End Set
    End Property

    ''' <summary>
    ''' Byte limits Decimali to 0 through 255.
    ''' </summary>
    Private mDecimali As Byte
    Public Property Decimali() As Byte
        Get
            Return mDecimali
        End Get
        Set(ByVal Value As Byte)
            mDecimali = Value
        End Set
    End Property


    ''' <summary>
    ''' Bound 4 gives five slots, indexes 0 to 4; the Default keyword lets callers write ingresso(i)
    ''' for Allarme(i).
    ''' </summary>
    Private mAllarme(4) As TIPO_ALLARME
    Default Property Allarme(ByVal index As Integer) As TIPO_ALLARME
        Get
            Return mAllarme(index)
        End Get
        Set(ByVal Value As TIPO_ALLARME)
            mAllarme(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Five setpoints, indexes 0 to 4, the same range as Allarme.
    ''' </summary>
    Private mSetpoint(4) As Single
    Property SetPoint(ByVal index As Integer) As Single
        Get
            Return mSetpoint(index)
        End Get
        Set(ByVal Value As Single)
            mSetpoint(index) = Value
        End Set
    End Property

    ''' <summary>
    ''' Bound 5 gives six entries, 0 to 5, one more than Allarme and SetPoint, so index 5 is valid
    ''' here but throws there.
    ''' </summary>
    Private mRitardo(5) As Integer
    Property Ritardo(ByVal index As Integer) As Integer
        Get
            Return mRitardo(index)
        End Get
        Set(ByVal Value As Integer)
            mRitardo(index) = Value
        End Set
    End Property
	''' <summary>
	''' Six entries, 0 to 5, holding Short values, the same type as Criticita.ID.
	''' </summary>
	Private mCriticita(5) As Short
	Property Criticita(ByVal index As Integer) As Short
		Get
			Return mCriticita(index)
		End Get
		Set(ByVal Value As Short)
			mCriticita(index) = Value
		End Set
	End Property

	''' <summary>
	''' Six entries, 0 to 5, the same range as Uscita1, Attivita2 and Uscita2; each element starts
	''' as TATT_NO.
	''' </summary>
	Private mAttivita1(5) As TIPO_ATTIVITA
	Property Attivita1(ByVal index As Integer) As TIPO_ATTIVITA
		Get
			Return mAttivita1(index)
		End Get
		Set(ByVal Value As TIPO_ATTIVITA)
			mAttivita1(index) = Value
		End Set
	End Property

	''' <summary>
	''' String elements start as Nothing, unlike the webcam string arrays, which start as empty
	''' strings.
	''' </summary>
	Private mUscita1(5) As String
	Property Uscita1(ByVal index As Integer) As String
		Get
			Return mUscita1(index)
		End Get
		Set(ByVal Value As String)
			mUscita1(index) = Value
		End Set
	End Property

	Private mAttivita2(5) As TIPO_ATTIVITA
	Property Attivita2(ByVal index As Integer) As TIPO_ATTIVITA
		Get
			Return mAttivita2(index)
		End Get
		Set(ByVal Value As TIPO_ATTIVITA)
			mAttivita2(index) = Value
		End Set
	End Property

	Private mUscita2(5) As String
	Property Uscita2(ByVal index As Integer) As String
		Get
			Return mUscita2(index)
		End Get
		Set(ByVal Value As String)
			mUscita2(index) = Value
		End Set
	End Property

	Private mImmagine As String
	Public Property Immagine() As String
		Get
			Return mImmagine
		End Get
		Set(ByVal Value As String)
			mImmagine = Value
		End Set
	End Property

	Private mProcedura As String
	Public Property Procedura() As String
		Get
			Return mProcedura
		End Get
		Set(ByVal Value As String)
			mProcedura = Value
		End Set
	End Property

	Private mVarie As String
	Public Property Varie() As String
		Get
			Return mVarie
		End Get
		Set(ByVal Value As String)
			mVarie = Value
		End Set
	End Property

	' formula se di tipo math
	Private mFormula As String
	Public Property Formula() As String
		Get
			Return mFormula
		End Get
		Set(ByVal Value As String)
			mFormula = Value
		End Set
	End Property

	Private mSorgente As String
	Public Property Sorgente() As String
		Get
			Return mSorgente
		End Get
		Set(ByVal Value As String)
			mSorgente = Value
		End Set
	End Property

	''' <summary>
	''' This field and the maintenance and calibration members after it implement IManutenzione, so
	''' code using the interface reads and writes these same fields.
	''' </summary>
	Private mAbilitaManutenzione As Boolean
	Public Property AbilitaManutenzione() As Boolean Implements IManutenzione.AbilitaManutenzione
		Get
			Return mAbilitaManutenzione
		End Get
		Set(ByVal Value As Boolean)
			mAbilitaManutenzione = Value
		End Set
	End Property

	Private mAbilitaCalibrazione As Boolean
	Public Property AbilitaCalibrazione() As Boolean Implements IManutenzione.AbilitaCalibrazione
		Get
			Return mAbilitaCalibrazione
		End Get
		Set(ByVal Value As Boolean)
			mAbilitaCalibrazione = Value
		End Set
	End Property


	Private mInviaMailManutenzione As Boolean
	Public Property InviaMailManutenzione() As Boolean Implements IManutenzione.InviaMailManutenzione
		Get
			Return mInviaMailManutenzione
		End Get
		Set(ByVal Value As Boolean)
			mInviaMailManutenzione = Value
		End Set
	End Property

	Private mInviaSmsManutenzione As Boolean
	Public Property InviaSmsManutenzione() As Boolean Implements IManutenzione.InviaSmsManutenzione
		Get
			Return mInviaSmsManutenzione
		End Get
		Set(ByVal Value As Boolean)
			mInviaSmsManutenzione = Value
		End Set
	End Property

	''' <summary>
	''' numero di giorni rimanenti prima della prossima manutenzione prima dell'invio della prima notifica
	''' 0 = mai
	''' </summary>
	Private mPrimaNotificaManutenzione As Short
	Public Property PrimaNotificaManutenzione() As Short Implements IManutenzione.PrimaNotificaManutenzione
		Get
			Return mPrimaNotificaManutenzione
		End Get
		Set(ByVal Value As Short)
			mPrimaNotificaManutenzione = Value
		End Set
	End Property

	''' <summary>
	''' Numero di giorni tra ogni notifica di manutenzione
	''' termina gioirni prima della manutenzione stessa.
	''' 0 = mai
	''' </summary>
	Private mOgniNotificaManutenzione As Short
	Public Property OgniNotificaManutenzione() As Short Implements IManutenzione.OgniNotificaManutenzione
		Get
			Return mOgniNotificaManutenzione
		End Get
		Set(ByVal Value As Short)
			mOgniNotificaManutenzione = Value
		End Set
	End Property

	Private mMTBM As Integer
	Public Property MTBM() As Integer Implements IManutenzione.MTBM
		Get
			Return mMTBM
		End Get
		Set(ByVal Value As Integer)
			mMTBM = Value
		End Set
	End Property

	Private mInManutenzione As Boolean
	Public Property InManutenzione() As Boolean Implements IManutenzione.InManutenzione
		Get
			Return mInManutenzione
		End Get
		Set(ByVal Value As Boolean)
			mInManutenzione = Value
		End Set
	End Property

	Private mInCalibrazione As Boolean
	Public Property InCalibrazione() As Boolean Implements IManutenzione.InCalibrazione
		Get
			Return mInCalibrazione
		End Get
		Set(ByVal Value As Boolean)
			mInCalibrazione = Value
		End Set
	End Property

	''' <summary>
	''' definene lo stato webcam della giusta stazione dopo l'incertizia dalla configurazione
	''' viene propagato in conf.ensHead.WebCamStato
	''' </summary>
	Private mWebCamStato(1) As VariabiliGlobali.TIPO_WEBCAM
	''' <summary>
	''' Bound 1 gives two webcam slots, indexes 0 and 1; every webcam array that follows has the
	''' same two-entry range.
	''' </summary>
	Property WebCamStato(ByVal index As Integer) As VariabiliGlobali.TIPO_WEBCAM
		Get
			Return mWebCamStato(index)
		End Get
		Set(ByVal Value As VariabiliGlobali.TIPO_WEBCAM)
			mWebCamStato(index) = Value
		End Set
	End Property
	''' <summary>
	''' comando per lo snap della WebCam
	''' </summary>
	Private mWebCamDevice() As String = {"", ""}
	Property WebCamDevice(ByVal index As Integer) As String
		Get
			Return mWebCamDevice(index)
		End Get
		Set(ByVal Value As String)
			mWebCamDevice(index) = Value
		End Set
	End Property
	''' <summary>
	''' uri dell'immagine della Webcam
	''' </summary>
	Private mWebCamImageUri() As String = {"", ""}
	Property WebCamImageUri(ByVal index As Integer) As String
		Get
			Return mWebCamImageUri(index)
		End Get
		Set(ByVal Value As String)
			mWebCamImageUri(index) = Value
		End Set
	End Property
	''' <summary>
	''' numero di millisecondi tra uno snap e l'altro
	''' </summary>
	Private mWebCamRate() As Integer = {1000, 1000}
	''' <summary>
	''' Both slots start at 1000 until configured.
	''' </summary>
	Property WebCamRate(ByVal index As Integer) As Integer
		Get
			Return mWebCamRate(index)
		End Get
		Set(ByVal Value As Integer)
			mWebCamRate(index) = Value
		End Set
	End Property
	''' <summary>
	''' leggi authenticazione della WebCam
	''' </summary>
	Private mWebCamAbilitaCredenziali(1) As Boolean
	''' <summary>
	''' The credentials flag starts False for both slots, while UserName, Password and Domain start
	''' as empty strings rather than Nothing.
	''' </summary>
	Property WebCamAbilitaCredenziali(ByVal index As Integer) As Boolean
		Get
			Return mWebCamAbilitaCredenziali(index)
		End Get
		Set(ByVal Value As Boolean)
			mWebCamAbilitaCredenziali(index) = Value
		End Set
	End Property
	''' <summary>
	''' UserName della WebCam
	''' </summary>
	Private mWebCamUserName() As String = {"", ""}
	Property WebCamUserName(ByVal index As Integer) As String
		Get
			Return mWebCamUserName(index)
		End Get
		Set(ByVal Value As String)
			mWebCamUserName(index) = Value
		End Set
	End Property
	''' <summary>
	''' Password della WebCam
	''' </summary>
	Private mWebCamPassword() As String = {"", ""}
	Property WebCamPassword(ByVal index As Integer) As String
		Get
			Return mWebCamPassword(index)
		End Get
		Set(ByVal Value As String)
			mWebCamPassword(index) = Value
		End Set
	End Property
	''' <summary>
	''' Domain della WebCam
	''' </summary>
	Private mWebCamDomain() As String = {"", ""}
	Property WebCamDomain(ByVal index As Integer) As String
		Get
			Return mWebCamDomain(index)
		End Get
    Set(ByVal Value As String)
      mWebCamDomain(index) = Value
    End Set
  End Property

  ''' <summary>
  ''' Lista delle etichette ass. all'ingresso
  ''' </summary>
  Private mListaEtichette As New cListaEtichette
  ''' <summary>
  ''' The setter replaces the list without copying the current ID into it; only the ID setter writes
  ''' IDIngresso.
  ''' </summary>
  Property ListaEtichette() As cListaEtichette
    Get
      Return Me.mListaEtichette
    End Get
    Set(ByVal Value As cListaEtichette)
      Me.mListaEtichette = Value
    End Set
  End Property

	''' <summary>
	''' Returns the string ID, so changing ID changes the key this input reports.
	''' </summary>
	Public Overrides ReadOnly Property Key() As String
		Get
			Return mID
		End Get
	End Property

	''' <summary>
	''' Delegates the copy to CloneObject; because of Shadows, this typed version is reached only
	''' through a cIngresso reference.
	''' </summary>
	Public Shadows Function Clone() As cIngresso
		Return CloneObject(Me)
	End Function

	''' <summary>
	''' Routes the overridable base clone entry to the typed Clone, so calls through a base-typed
	''' reference get the same copy.
	''' </summary>
	Public Overrides Function CloneMe() As Object
		Return Clone()
	End Function
End Class
