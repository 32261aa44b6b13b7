' Configures outputs in a grid editor whose generic base manages the list, the new/edit dialog and
' saving, while this class supplies the device and serial-port lists and queues follow-up actions
' for the input configuration. Loading reads devices, then serial ports, then the outputs, and
' finally a snapshot of the stored outputs. Saving re-reads the stored outputs and compares their
' maintenance and calibration flags with that snapshot, asking the user how to proceed if they
' differ. After a successful save, queued rename and delete actions are confirmed one by one and
' stored, serial entries no output uses are dropped, and each changed maintenance or calibration
' flag is logged for the current user. With address locking, the first output in the collection
' supplies the node address for every other output.
Imports GestioneUtenti.FunzioneUtenti
Imports ClassiBase.VariabiliGlobali
Imports Conf_Client
Imports ConfigurazioneCanali.PluginConfEstesa
Imports FunzioniStringa.FunzioniStringhe
Imports FunzioniStringa
Public Class fConfUsciteClass
    Inherits GestioneUtenti.cFormClassGroup(Of cUscita, cConfUscite, fNuovaUscita, String)

    ''' <summary>
    ''' Device list, read from XML; AddToGrid looks up each output's device here by its Dispositivo
    ''' key.
    ''' </summary>
    Private ListaDisp As New cListaDispositivi
    ''' <summary>
    ''' Serial-port entries, pruned by ControllaSeriali to those still referenced by some output's
    ''' Porta before they are saved.
    ''' </summary>
    Private ListaSeriali As New cListaSeriali
    ''' <summary>
    ''' Queue of pending actions on the input configuration, filled by the rename and delete
    ''' callbacks and confirmed and stored in CustomElementiSalvati.
    ''' </summary>
    Private mMyGest As New cGestisciDB
    ''' <summary>
    ''' Rename action under construction: CustomHeaderIdCambiato creates it with the old ID and
    ''' CustomFooterIdCambiato completes and queues it, so the header call must come first.
    ''' </summary>
    Private mMyAz As New cAZDB
    ''' <summary>
    ''' Suffix for the next action key, increased after every queued action.
    ''' </summary>
    Private mContatoreAzioni As Int32 = 0
    Private mPath As String
    Private mMaxUscite As Int32 = 0

    Private mBloccoIndirizzi As Boolean = False
    Private mBloccoDispositivi As Boolean = False
    Private mUnicoDispositivo As String = ""
    Private mAddr As String = "" 'indirizzo fissato se blocco indirizzi
    Private mAbilitaManutenzione As Boolean

    ''' <summary>
    ''' Outputs as currently stored, re-read at the start of each save so that CercaModifiche can
    ''' compare them with mUltimaListaUscite.
    ''' </summary>
    Private mNowListaUscite As New cConfUscite
    ''' <summary>
    ''' Snapshot of the stored outputs taken in CaricaDati. It is the baseline for detecting store
    ''' changes and for logging flag changes when none are found.
    ''' </summary>
    Private mUltimaListaUscite As New cConfUscite

    ''' <summary>
    ''' The setter mirrors the value into MyTableColl, but the getter reads only the local copy, so
    ''' a value set directly on the collection is not seen here.
    ''' </summary>
    Public Property MaxUscite() As Int32
        Get
            Return mMaxUscite
        End Get
        Set(ByVal Value As Int32)
            mMaxUscite = Value
            MyTableColl.MaxUscite = Value
        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base member, so a caller using a base-typed reference reaches the base
    ''' property and the collection is not updated.
    ''' </summary>
    Public Shadows Property BloccoIndirizzi() As Boolean
        Get
            Return mBloccoIndirizzi
        End Get
        Set(ByVal Value As Boolean)
            mBloccoIndirizzi = Value
            MyTableColl.BloccoIndirizzi = Value
        End Set
    End Property
    Public Shadows Property BloccoDispositivi() As Boolean
        Get
            Return mBloccoDispositivi
        End Get
        Set(ByVal Value As Boolean)
            mBloccoDispositivi = Value
            ListaDisp.BloccoDispositivi = Value
            MyTableColl.BloccoDispositivi = Value
        End Set
    End Property

    ''' <summary>
    ''' Passed to both the device list and the collection so that both apply the same single-device
    ''' restriction.
    ''' </summary>
    Public Shadows Property UnicoDispositivo() As String
        Get
            Return mUnicoDispositivo
        End Get
        Set(ByVal Value As String)
            mUnicoDispositivo = Value
            ListaDisp.UnicoDispositivo = Value
            MyTableColl.UnicoDispositivo = Value
        End Set
    End Property

    ''' <summary>
    ''' The setter forwards the path only to the device list, which CaricaDati reads with
    ''' CaricaDatiXML.
    ''' </summary>
    Public Property Path() As String
        Get
            Return mPath
        End Get
        Set(ByVal Value As String)
            mPath = Value
            ListaDisp.Path = mPath
        End Set
    End Property

    Public Property AbilitaManutenzione() As Boolean
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaManutenzione = Value
        End Set
    End Property

    ''' <summary>
    ''' Every data holder of this form gets the same connection string, including both output
    ''' snapshots and the action queue.
    ''' </summary>
    Protected Overrides Sub CustomConnectionString(ByVal iStr As String)
        MyBase.CustomConnectionString(iStr)
        ListaDisp.ConnectionString = iStr
        ListaSeriali.ConnectionString = iStr
        mMyGest.ConnectionString = iStr
        mUltimaListaUscite.ConnectionString = iStr
        mNowListaUscite.ConnectionString = iStr
    End Sub



    ''' <summary>
    ''' Loads in a fixed chain and stops at the first failure with a message: devices, then serials,
    ''' then the base data. The result of the snapshot load is not checked, and ris reflects only
    ''' the earlier steps.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        Dim ris As Boolean

        ris = ListaDisp.CaricaDatiXML
        If Not (ris) Then
            MsgBox(mErrDisp & ListaDisp.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)

        Else
            ris = ListaSeriali.CaricaDati

            If Not ris Then
                MsgBox(mErrSer & ListaSeriali.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Else
                ris = MyBase.CaricaDati
                ' Taken after the base load, so the snapshot matches the outputs the user starts
                ' editing.
                mUltimaListaUscite.CaricaDati()
            End If

        End If

        Return ris

    End Function

    Private mErrDisp As String = "Errore nel caricamento della lista dei dispositivi. "
    Private mErrSer As String = "Errore nel caricamento della configurazione delle seriali. "
    Private mErrUsc As String = "Errore nel caricamento della configurazione delle uscite. "

    Private mErrSalva As String = "Errore nel salvataggio della configurazione delle uscite. "

    Private mElUsc As String = "Elimina l'uscita?"
    Private mCancSt As String = "Eliminare nella configurazione degli ingressi l'uscita "
    Private mModSt As String = "Modificare nella configurazione degli ingressi l'uscita "
    Private mIngDue As String = " nell'uscita "
    Private mErrSalvaMod As String = "Errore nel salvataggio delle modifiche: "
    Private mErrSalvaSer As String = "Errore nel salvataggio della configurazione delle seriali: "

    ''' <summary>
    ''' Pushes the default messages to the base class; UpdateLanguage pushes them again after
    ''' translating them.
    ''' </summary>
    Public Sub New()
        MyBase.ErrCarica = mErrUsc
        MyBase.ErrSalva = mErrSalva
        MyBase.StringElimina = mElUsc
    End Sub

    Public Overrides Sub Salva(ByVal e As System.EventArgs)
        Dim lDlg As fModificheDlg

        ' Must be reloaded before CercaModifiche, which compares this fresh read with the
        ' load-time snapshot.
        mNowListaUscite.CaricaDati()
        If CercaModifiche() Then
            lDlg = New fModificheDlg
            If Not mLang Is Nothing Then
                lDlg.UpdateLanguage(mLang)
            End If
            ' OK saves anyway, No discards the edits by reloading (which also retakes the
            ' snapshot), and Cancel leaves the edits unsaved in the form.
            Select Case lDlg.ShowDialog
                Case DialogResult.OK
                    Call MyBase.Salva(e)
                    ' Runs after a successful base save (which clears mMod). It compares against
                    ' the reloaded state, so only flags that differ from what is now stored are
                    ' recorded.
                    If Not mMod Then Call SalvaStatoConModifiche()
                Case DialogResult.No
                    Call CaricaDati()
                Case DialogResult.Cancel
            End Select
        Else
            Call MyBase.Salva(e)
            ' Here the baseline is the load snapshot, because no store changes were found since
            ' then.
            If Not mMod Then Call SalvaStatoSenzaModifiche()
        End If
    End Sub

    ''' <summary>
    ''' Runs only when mExitSalva is set. It offers to save unsaved edits, runs the same
    ''' store-change check as Salva, and keeps the form open (e.Cancel) on a failed save, on Cancel,
    ''' or on No in the changes dialog.
    ''' </summary>
    Public Overrides Sub BaseFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Dim lDlg As fModificheDlg

        If Not mExitSalva Then Exit Sub

        If mMod Then
            Select Case MsgBox(mSalvare, MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, mMsgBoxTitle)
                Case MsgBoxResult.Yes

                    ' Same check as in Salva, because the store may have changed while the form
                    ' was open.
                    mNowListaUscite.CaricaDati()
                    If CercaModifiche() Then

                        lDlg = New fModificheDlg
                        If Not mLang Is Nothing Then
                            lDlg.UpdateLanguage(mLang)
                        End If
                        Select Case lDlg.ShowDialog
                            Case DialogResult.OK
                                ' Calls the collection's save directly instead of MyBase.Salva, so
                                ' it runs the post-save steps and sets mModificato itself.
                                If MyTableColl.SalvaDati() Then
                                    Call CustomElementiSalvati()
                                    mModificato = True
                                    Call SalvaStatoConModifiche()
                                Else
                                    e.Cancel = True
                                    MsgBox(mErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
                                End If
                            Case DialogResult.Cancel
                                e.Cancel = True
                            Case DialogResult.No
                                e.Cancel = True
                                Call CaricaDati()
                        End Select
                    Else

                        If MyTableColl.SalvaDati() Then
                            Call CustomElementiSalvati()
                            mModificato = True
                            Call SalvaStatoSenzaModifiche()
                        Else
                            e.Cancel = True
                            MsgBox(mErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
                        End If

                    End If

                Case MsgBoxResult.Cancel
                    e.Cancel = True

            End Select
        End If

        ' Asks whether to apply the changes when anything was saved during this session, including
        ' saves made before closing.
        If mModificato = True Then
            If MsgBox(mApplicare, MsgBoxStyle.YesNo + MsgBoxStyle.Question, mMsgBoxTitle) = MsgBoxResult.Yes Then
                mApplica = True
            End If
        End If


    End Sub
    Protected Overrides Sub CustomElementiSalvati()
        Dim ris As MsgBoxResult

        ' Enumerates a clone because answering No removes entries from mMyGest.Tipi during the
        ' loop.
        For Each myAz As cAZDB In CType(mMyGest.Tipi.Clone, SortedList).Values
            Select Case myAz.Azione
                Case cAZDB.AZIONE_DB.AD_CANCELLA_USCITA
                    ris = MsgBox(mCancSt & myAz.IDIngresso & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                        mMsgBoxTitle)

                Case cAZDB.AZIONE_DB.AD_MODIFICA_USCITA
                    ris = MsgBox(mModSt & myAz.IDIngresso & mIngDue & _
                        myAz.IDIngressoCambia & "?", _
                                    MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                    mMsgBoxTitle)
            End Select
            ' Yes keeps the action for saving; No drops it, so the matching input configuration is
            ' left unchanged.
            Select Case ris
                Case MsgBoxResult.Yes

                Case MsgBoxResult.No
                    mMyGest.Tipi.Remove(myAz.Key)
            End Select
        Next

        ' Kept in a variable so the queue is cleared only after the actions are stored; on failure
        ' they stay queued for the next save.
        Dim AzioniSalvate As Boolean = mMyGest.SalvaDati
        If Not AzioniSalvate Then
            MsgBox(mErrSalvaMod & mMyGest.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
        End If

        Call ControllaSeriali()
        If Not ListaSeriali.SalvaDati() Then
            MsgBox(mErrSalvaSer & ListaSeriali.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
        End If

        ' Cleared once saved, so queued actions are not offered or applied again on the next save.
        If AzioniSalvate Then mMyGest.Tipi.Clear()
    End Sub

    ''' <summary>
    ''' Removes serial entries that no output refers to by Porta. Example: serials with IDs 1 and 2
    ''' and outputs all on Porta 1 leave only serial 1. Keys are collected first and removed after
    ''' the loop, because a collection cannot be changed while For Each enumerates it.
    ''' </summary>
    Private Sub ControllaSeriali()
        Dim InTipi As Boolean = False
        Dim counter As Int32 = 0
        Dim MyDelSer() As String = New String() {}
        For Each mySer As cImpSeriale In ListaSeriali.Tipi.Values
            InTipi = False
            For Each myUsc As cUscita In MyTableColl.Tipi.Values
                If mySer.ID = myUsc.Porta Then
                    InTipi = True
                    Exit For
                End If
            Next
            If Not InTipi Then
                ' Grows the key array by one for each unused serial; counter holds how many
                ' entries are filled.
                ReDim Preserve MyDelSer(counter)
                MyDelSer(counter) = mySer.Key
                counter += 1
            End If
        Next
        If counter > 0 Then
            For X As Int32 = 0 To counter - 1
                ListaSeriali.Tipi.Remove(MyDelSer(X))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Adds one grid row per output, showing flags as text, the device name instead of its key, and
    ''' the communication type as text. Returns 0 when the output's ID equals str and 1 otherwise.
    ''' </summary>
    Protected Overrides Function AddToGrid(ByVal myObj As cUscita, ByVal str As String) As Int32
        Dim RisInt As Int32
        Dim myDisp As cDispositivo
        With myObj
            ' The output's device key is expected to be in the device list; myDisp.Nome is read
            ' without a check.
            myDisp = ListaDisp.Tipi.Item(.Dispositivo)
            Dgw.Rows.Add(.ID, .NomeUscita, _
                           StringaTipoAbilita(.Abilitato), _
                           StringaTipoAbilita(.InManutenzione), _
                           StringaTipoAbilita(.InCalibrazione), _
                           myDisp.Nome, StringaTipoCom(.TipoCom), _
                           .Porta, .NodoIP, .NodoSeriale, .Indirizzo, _
                           .TempoTentativi, StringaTipoAbilita(.MailFall), _
                           StringaTipoAbilita(.SmsFall))
            If myObj.ID = str Then
                RisInt = 0
            Else
                RisInt = 1
            End If
        End With
        Return RisInt
    End Function

    Protected Overrides Sub CustomNuovo(ByVal MyCollObj As cUscita, ByVal fNU As fNuovaUscita)
        MyBase.CustomNuovo(MyCollObj, fNU)

        fNU.ListaDispositivi = ListaDisp
        fNU.ListaSeriali = ListaSeriali
        fNU.AbilitaManutenzione = mAbilitaManutenzione
        ' With address locking, the first new output may choose its address freely. Every later
        ' one copies NodoIP and Porta from the first output in the collection, and the dialog
        ' locks the address.
        If mBloccoIndirizzi Then
            If MyTableColl.Tipi.Count = 0 Then
                fNU.BloccoIndirizzo = False
            Else
                fNU.BloccoIndirizzo = True
                For Each mySer As cUscita In MyTableColl.Tipi.Values
                    MyCollObj.NodoIP = mySer.NodoIP
                    MyCollObj.Porta = mySer.Porta
                    Exit For
                Next
            End If
        End If

    End Sub

    Protected Overrides Function CustomModifica(ByVal MyCollObj As cUscita, ByVal fNU As fNuovaUscita) As Boolean
        Dim ris As Boolean
        ris = MyBase.CustomModifica(MyCollObj, fNU)
        ' A refusal by the base ends the method with the default False, so the dialog is not
        ' prepared.
        If Not ris Then Exit Function
        fNU.ListaDispositivi = ListaDisp
        fNU.ListaSeriali = ListaSeriali
        fNU.AbilitaManutenzione = mAbilitaManutenzione

        If mBloccoIndirizzi Then
            ' Only the first output in the collection is examined: editing that output unlocks the
            ' address, and editing any other output locks it.
            For Each mySer As cUscita In MyTableColl.Tipi.Values
                If MyCollObj.ID = mySer.ID Then
                    fNU.BloccoIndirizzo = False
                    Exit For
                Else
                    fNU.BloccoIndirizzo = True
                    Exit For
                End If
            Next
        End If

        Return ris
    End Function

    Protected Overrides Sub CustomCopia(ByVal MyCollObj As cUscita, ByVal fNU As fNuovaUscita)
        MyBase.CustomCopia(MyCollObj, fNU)
        fNU.ListaDispositivi = ListaDisp
        fNU.ListaSeriali = ListaSeriali
        fNU.AbilitaManutenzione = mAbilitaManutenzione
        ' A copy follows the lock setting directly.
        fNU.BloccoIndirizzo = mBloccoIndirizzi
    End Sub

    Protected Overrides Sub CustomHeaderIdCambiato(ByVal MyCollObj As cUscita)
        ' A fresh action object is needed for each rename so that a queued action is not changed
        ' afterwards.
        mMyAz = New cAZDB
        mMyAz.IDIngresso = MyCollObj.ID
    End Sub

    Protected Overrides Sub CustomFooterIdCambiato(ByVal MyCollObj As cUscita)
        mMyAz.IDIngressoCambia = MyCollObj.ID
        mMyAz.Azione = cAZDB.AZIONE_DB.AD_MODIFICA_USCITA
        ' The "p" plus counter key is unique within this window. mContatoreAzioni is never reset, so
        ' keys do not collide across saves.
        mMyAz.ID = "p" & mContatoreAzioni
        mMyGest.Inserisci(mMyAz)
        mContatoreAzioni += 1
    End Sub
    ''' <summary>
    ''' Queues a delete action for the removed output ID; the user confirms or drops it in
    ''' CustomElementiSalvati.
    ''' </summary>
    Protected Overrides Sub CustomFooterEliminato(ByVal MyCollObj As cUscita)
        Dim myAz As New cAZDB
        myAz.IDIngresso = MyCollObj.ID
        myAz.Azione = cAZDB.AZIONE_DB.AD_CANCELLA_USCITA
        myAz.ID = "p" & mContatoreAzioni
        mMyGest.Inserisci(myAz)
        mContatoreAzioni += 1

    End Sub

    Protected Overrides Sub RefreshGrid()
        Dim first As Boolean
        ' With address locking, the first output's NodoIP is stored in mAddr and copied onto every
        ' other output before the base redraws. Example: NodoIP values A, B, C become A, A, A.
        If mBloccoIndirizzi Then
            first = True
            For Each mySer As cUscita In MyTableColl.Tipi.Values
                If first Then
                    Me.mAddr = mySer.NodoIP
                    first = False
                Else
                    mySer.NodoIP = mAddr
                End If
            Next
        End If
        MyBase.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Returns True at the first output found in both lists whose maintenance or calibration flag
    ''' differs. Outputs present in only one list are ignored.
    ''' </summary>
    Private Function CercaModifiche() As Boolean
        Dim ris As Boolean = False
        Dim ItemOld As cUscita
        Dim ItemNow As cUscita
        For Each ItemOld In mUltimaListaUscite.Tipi.Values
            If mNowListaUscite.Tipi.Contains(ItemOld.ID) Then
                ItemNow = mNowListaUscite.Tipi.Item(ItemOld.ID)
                If (ItemOld.InManutenzione <> ItemNow.InManutenzione) Or _
                   (ItemOld.InCalibrazione <> ItemNow.InCalibrazione) Then
                    ris = True
                    Exit For
                End If
            End If
        Next
        Return ris
    End Function

    ''' <summary>
    ''' Logs, for the current user, each maintenance and calibration flag that differs between the
    ''' load snapshot and the saved collection; outputs added since loading are not logged. It
    ''' always returns True.
    ''' </summary>
    Private Function SalvaStatoSenzaModifiche() As Boolean
        Dim ris As Boolean = True
        Dim ItemOld As cUscita
        Dim ItemNow As cUscita
        For Each ItemOld In mUltimaListaUscite.Tipi.Values
            If MyTableColl.Tipi.Contains(ItemOld.ID) Then
                ItemNow = MyTableColl.Tipi.Item(ItemOld.ID)
                If (ItemOld.InManutenzione <> ItemNow.InManutenzione) Then _
                    MyTableColl.InsertManutenzione(ItemNow, mUtente)
                If (ItemOld.InCalibrazione <> ItemNow.InCalibrazione) Then _
                    MyTableColl.InsertCalibrazione(ItemNow, mUtente)
            End If
        Next

        Return ris
    End Function

    ''' <summary>
    ''' Same logging, but the baseline is the store state read at the start of the save, so changes
    ''' already present in the store are not logged again as the user's.
    ''' </summary>
    Private Function SalvaStatoConModifiche() As Boolean
        Dim ris As Boolean = True
        Dim ItemOld As cUscita
        Dim ItemNow As cUscita
        For Each ItemOld In mNowListaUscite.Tipi.Values
            If MyTableColl.Tipi.Contains(ItemOld.ID) Then
                ItemNow = MyTableColl.Tipi.Item(ItemOld.ID)
                If (ItemOld.InManutenzione <> ItemNow.InManutenzione) Then _
                    MyTableColl.InsertManutenzione(ItemNow, mUtente)
                If (ItemOld.InCalibrazione <> ItemNow.InCalibrazione) Then _
                    MyTableColl.InsertCalibrazione(ItemNow, mUtente)
            End If
        Next

        Return ris
    End Function
    ''' <summary>
    ''' Each message is looked up in the form's language section, with the current text as fallback.
    ''' </summary>
    Public Overrides Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage)
        MyBase.UpdateLanguage(Lang)
        If Lang.SetSection("fConfUsciteClass") Then
            mErrDisp = Lang.CercaVoce("ErrDisp", mErrDisp)
            mErrSer = Lang.CercaVoce("ErrSer", mErrSer)
            mErrUsc = Lang.CercaVoce("ErrUsc", mErrUsc)
            mErrSalva = Lang.CercaVoce("ErrSalva", mErrSalva)
            mElUsc = Lang.CercaVoce("ElUsc", mElUsc)
            mCancSt = Lang.CercaVoce("CancSt", mCancSt)
            mModSt = Lang.CercaVoce("ModSt", mModSt)
            mIngDue = Lang.CercaVoce("IngDue", mIngDue)
            mErrSalvaMod = Lang.CercaVoce("ErrSalvaMod", mErrSalvaMod)
            mErrSalvaSer = Lang.CercaVoce("ErrSalvaSer", mErrSalvaSer)
        End If

        ' Pushed even when the section is missing, so the base always shows the same texts as this
        ' class.
        MyBase.ErrCarica = mErrUsc
        MyBase.ErrSalva = mErrSalva
        MyBase.StringElimina = mElUsc
    End Sub

End Class
