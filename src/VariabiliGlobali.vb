''' <summary>
''' Holds the display labels for channel settings, with Italian defaults, and turns colours, yes/no
''' flags, webcam kinds and input, communication, alarm and action enum values into readable text.
''' The private label fields are the state shared between the formatting functions and
''' UpdateLanguage: every function reads them at call time. UpdateLanguage overwrites them from a
''' language object, so text built before it runs keeps the old wording. Values with no matching
''' label come back as an empty string, except colours, which always get a label.
''' </summary>
Public Module VariabiliGlobali

  ''' <summary>
  ''' The numeric values 0, 1 and 2 match the positions of the three entries in StringaTipoWebCam.
  ''' </summary>
  Public Enum TIPO_WEBCAM
    TW_NO = 0
    TW_LOCAL = 1
    TW_NETWORK = 2
  End Enum

  ''' <summary>
  ''' These fields start with the Italian wording. UpdateLanguage passes each current value to
  ''' CercaVoce as the default for its key.
  ''' </summary>
  Private mRosso As String = "Rosso"
  Private mVerde As String = "Verde"
  Private mGiallo As String = "Giallo"
  Private mCeleste As String = "Celeste"
  Private mArancione As String = "Arancione"
  Private mViola As String = "Viola"
  Private mMarrone As String = "Marrone"
  Private mPers As String = "Pers: "
  Private mSi As String = "SI"
  Private mNo As String = "NO"
  Private mAnalogico As String = "Analogico"
  Private mDigitale As String = "Digitale"
  Private mEthernet As String = "Ethernet"
  Private mSeriale As String = "Seriale"
  Private mEthSer As String = "Ethernet/Seriale"
  Private mSerCell As String = "Seriale/Cellulare"
  Private mChiudiRele As String = "Chiudi Relé"
  Private mApriRele As String = "Apri Relé"
  Private mChRelMS As String = "Ch. Relé MS"
  Private mMail As String = "Invio E-Mail"
  Private mNoAz As String = "Nessuna Az."
  Private mSms As String = "Invio Sms"
  Private mResTot As String = "Azzera Tot."
  Private mSonoro As String = "All. sonoro"
  ''' <summary>
  ''' Public, unlike the other labels, and translated from the "Generali" section, not
  ''' "ConfCanaliGlob".
  ''' </summary>
  Public gNessuno As String = "Nessuno"
  Private mFunzioneMath As String = "Funzione Matematica"
  Private mTotalizzatore As String = "Totalizzatore"

  ''' <summary>
  ''' Changed in place by UpdateLanguage, so every reader of this array sees the translated text
  ''' once that has run.
  ''' </summary>
  Public StringaTipoWebCam() As String = {"Disabilitata", "WebCam Locale", "WebCam Di Rete"}

  ''' <summary>
  ''' Compares the ARGB integer with seven named colours. Green is matched through Lime, not
  ''' Color.Green. Any other value, such as &amp;HFF0000FF for blue, falls to Case Else and becomes
  ''' the "Pers: " label plus the colour's hex name, giving "Pers: ff0000ff".
  ''' </summary>
  Public Function StringaTipoColore(ByVal myTipo As Integer) As String
    StringaTipoColore = ""
    Select Case myTipo
      Case Drawing.Color.Red.ToArgb : StringaTipoColore = mRosso
      Case Drawing.Color.Lime.ToArgb : StringaTipoColore = mVerde
      Case Drawing.Color.Yellow.ToArgb : StringaTipoColore = mGiallo
      Case Drawing.Color.Cyan.ToArgb : StringaTipoColore = mCeleste
      Case Drawing.Color.Orange.ToArgb : StringaTipoColore = mArancione
      Case Drawing.Color.Violet.ToArgb : StringaTipoColore = mViola
      Case Drawing.Color.Brown.ToArgb : StringaTipoColore = mMarrone
      Case Else : StringaTipoColore = mPers & Drawing.Color.FromArgb(myTipo).Name
    End Select
  End Function

  Public Function StringaTipoAbilita(ByVal mBool As Boolean) As String
    If mBool Then
      StringaTipoAbilita = mSi
    Else
      StringaTipoAbilita = mNo
    End If
  End Function

  Public Function StringaTipoIngresso(ByVal myTipo As cIngresso.TIPO_INGRESSO) As String
    ' An enum value not listed below returns the empty string.
    StringaTipoIngresso = ""
    Select Case myTipo
      Case cIngresso.TIPO_INGRESSO.TI_ANALOGICO : StringaTipoIngresso = mAnalogico
      Case cIngresso.TIPO_INGRESSO.TI_DIGITALE : StringaTipoIngresso = mDigitale
      Case cIngresso.TIPO_INGRESSO.TI_FUNZIONEMATH : StringaTipoIngresso = mFunzioneMath
      Case cIngresso.TIPO_INGRESSO.TI_TOTALIZZATORE : StringaTipoIngresso = mTotalizzatore
    End Select
  End Function

  Public Function StringaTipoCom(ByVal myTipo As cIngresso.TIPO_COM) As String
    ' Unlisted communication types return "", so a caller gets an empty label, not an error.
    StringaTipoCom = ""
    Select Case myTipo
      Case cIngresso.TIPO_COM.TC_ETHERNET : StringaTipoCom = mEthernet
      Case cIngresso.TIPO_COM.TC_SERIALE : StringaTipoCom = mSeriale
      Case cIngresso.TIPO_COM.TC_ETHERNETSERIALE : StringaTipoCom = mEthSer
      Case cIngresso.TIPO_COM.TC_SERIALECELLULARE : StringaTipoCom = mSerCell
    End Select
  End Function

  Public Function StringaTipoAllarme(ByVal myTipo As cIngresso.TIPO_ALLARME) As String
    ' The alarm codes are fixed and are not looked up in the language object.
    StringaTipoAllarme = ""
    Select Case myTipo
      Case cIngresso.TIPO_ALLARME.TALL_H : StringaTipoAllarme = "H"
      Case cIngresso.TIPO_ALLARME.TALL_HH : StringaTipoAllarme = "HH"
      Case cIngresso.TIPO_ALLARME.TALL_L : StringaTipoAllarme = "L"
      Case cIngresso.TIPO_ALLARME.TALL_LL : StringaTipoAllarme = "LL"
      Case cIngresso.TIPO_ALLARME.TALL_C : StringaTipoAllarme = "C"
      Case cIngresso.TIPO_ALLARME.TALL_NO : StringaTipoAllarme = "No"
    End Select
  End Function

  Public Function StringaTipoAttività(ByVal myTipo As cIngresso.TIPO_ATTIVITA) As String
    ' A value outside these eight actions returns "".
    StringaTipoAttività = ""
    Select Case myTipo
      Case cIngresso.TIPO_ATTIVITA.TATT_CHIUDIUSCITA : StringaTipoAttività = mChiudiRele
      Case cIngresso.TIPO_ATTIVITA.TATT_APRIUSCITA : StringaTipoAttività = mApriRele
      Case cIngresso.TIPO_ATTIVITA.TATT_CHIUDIUSCITAMONOSTABILE : StringaTipoAttività = mChRelMS
      Case cIngresso.TIPO_ATTIVITA.TATT_MAIL : StringaTipoAttività = mMail
      Case cIngresso.TIPO_ATTIVITA.TATT_NO : StringaTipoAttività = mNoAz
      Case cIngresso.TIPO_ATTIVITA.TATT_SMS : StringaTipoAttività = mSms
      Case cIngresso.TIPO_ATTIVITA.TATT_SONORO : StringaTipoAttività = mSonoro
      Case cIngresso.TIPO_ATTIVITA.TATT_RESET_TOT : StringaTipoAttività = mResTot
    End Select
  End Function


  ''' <summary>
  ''' Each section is applied only if SetSection succeeds; a missing section leaves its labels
  ''' unchanged. Keys are looked up in the section selected just before them, so the order of
  ''' SetSection and CercaVoce calls matters.
  ''' </summary>
  Public Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage)
    If Lang.SetSection("ConfCanaliGlob") Then
      mRosso = Lang.CercaVoce("Rosso", mRosso)
      mVerde = Lang.CercaVoce("Verde", mVerde)
      mGiallo = Lang.CercaVoce("Giallo", mGiallo)
      mCeleste = Lang.CercaVoce("Celeste", mCeleste)
      mArancione = Lang.CercaVoce("Arancione", mArancione)
      mViola = Lang.CercaVoce("Viola", mViola)
      mMarrone = Lang.CercaVoce("Marrone", mMarrone)
      mPers = Lang.CercaVoce("Pers", mPers)
      mAnalogico = Lang.CercaVoce("Analogico", mAnalogico)
      mDigitale = Lang.CercaVoce("Digitale", mDigitale)
      mEthernet = Lang.CercaVoce("Ethernet", mEthernet)
      mSeriale = Lang.CercaVoce("Seriale", mSeriale)
      mEthSer = Lang.CercaVoce("EthSer", mEthSer)
      mSerCell = Lang.CercaVoce("SerCell", mSerCell)
      mChiudiRele = Lang.CercaVoce("ChiudiRele", mChiudiRele)
      mApriRele = Lang.CercaVoce("ApriRele", mApriRele)
      mChRelMS = Lang.CercaVoce("ChRelMS", mChRelMS)
      mMail = Lang.CercaVoce("Mail", mMail)
      mNoAz = Lang.CercaVoce("NoAz", mNoAz)
      mSms = Lang.CercaVoce("Sms", mSms)
      mSonoro = Lang.CercaVoce("Sonoro", mSonoro)
      mResTot = Lang.CercaVoce("ResTot", mResTot)
      mFunzioneMath = Lang.CercaVoce("FunzioneMath", mFunzioneMath)
      mTotalizzatore = Lang.CercaVoce("Totalizzatore", mTotalizzatore)

      ' Keys are numbered from 1, so index 0 is read from "StringaTipoWebCam1" and index 2 from
      ' "StringaTipoWebCam3".
      For i As Integer = 0 To StringaTipoWebCam.Length - 1
        StringaTipoWebCam(i) = Lang.CercaVoce("StringaTipoWebCam" & CStr(i + 1), StringaTipoWebCam(i))
      Next
    End If

    ' The shared yes/no words and gNessuno come from a separate general section, read after the
    ' channel section.
    If Lang.SetSection("Generali") Then
      mSi = Lang.CercaVoce("Si", mSi)
      mNo = Lang.CercaVoce("No", mNo)
      gNessuno = Lang.CercaVoce("Nessuno", gNessuno)
    End If

  End Sub

End Module
