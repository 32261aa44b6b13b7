Imports ClassiBase

''' <summary>
''' cFormClassPlus for objects with groups: it loads the group list with the collection and hands
''' the list and the user to the edit dialog.
''' </summary>
Public MustInherit Class cFormClassGroup(Of T As {cMyCollObjGroup(Of K), New}, C As {cMyTableCollGroup(Of T, K), New}, F As {Form, IMyDlgFormGroup(Of T, cListaGruppi, cUtente), New}, K)
    Inherits cFormClassPlus(Of T, C, F, K)

    ''' <summary>
    ''' One cUtente and one cListaGruppi per window are handed by reference to every New, Edit and
    ''' Copy dialog, so each dialog sees the groups that CaricaDati loaded.
    ''' </summary>
    Protected mUtente As New cUtente
    Protected mListaGruppi As New cListaGruppi
    ''' <summary>
    ''' The trailing space separates this text from the exception message that CaricaDati appends to
    ''' it.
    ''' </summary>
    Private mErrGruppi As String = "Errore nel caricamento della lista dei gruppi. "

    Public Property Utente() As cUtente
        Get
            Return mUtente
        End Get
        Set(ByVal value As cUtente)
            mUtente = value
        End Set
    End Property

    Protected Overrides Sub CustomConnectionString(ByVal iStr As String)
        ' Sends the window's connection string to the group list, so it is in place when
        ' CaricaDati queries the groups.
        mListaGruppi.ConnectionString = iStr
    End Sub

    Public Overrides Function CaricaDati() As Boolean
        ' Groups load first; if they fail, the message is shown and the base collection is never
        ' loaded.
        If Not mListaGruppi.CaricaDati() Then
            MsgBox(mErrGruppi & mListaGruppi.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Return False
        End If
        Return MyBase.CaricaDati()
    End Function

    Protected Overrides Sub CustomNuovo(ByVal MyCollObj As T, ByVal fNI As F)
        fNI.ListaGruppi = mListaGruppi
        fNI.Utente = mUtente
    End Sub

    Protected Overrides Function CustomModifica(ByVal MyCollObj As T, ByVal fNI As F) As Boolean
        fNI.ListaGruppi = mListaGruppi
        fNI.Utente = mUtente
        ' Always True, so this layer never refuses an edit.
        Return True
    End Function

    Protected Overrides Sub CustomCopia(ByVal MyCollObj As T, ByVal fNI As F)
        fNI.ListaGruppi = mListaGruppi
        fNI.Utente = mUtente
    End Sub

    Public Overrides Sub UpdateLanguage(ByVal Lang As cLanguage)
        ' The base texts are translated first, then this class's section supplies the group error
        ' text under the key "ErrGruppi".
        MyBase.UpdateLanguage(Lang)
        If Lang.SetSection("cFormClassGroup") Then mErrGruppi = Lang.CercaVoce("ErrGruppi", mErrGruppi)
    End Sub
End Class
