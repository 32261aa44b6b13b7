' Edits the configuration of input channels in a form built on the generic
' GestioneUtenti.cFormClassGroup, which holds the input collection MyTableColl, the grid Dgw and
' the load and save cycle, while this class supplies the device, serial, output and criticality
' lists that the edit dialog needs. Loading reads those side lists first, then the inputs, then a
' snapshot mUltimaListaIngressi. Saving reloads a second snapshot, mNowListaIngressi, from the
' database and compares maintenance and calibration flags to find changes stored since loading. ID
' renames and deletions made while editing are queued as cAZDB actions in mMyGest. After the
' inputs are saved, the user confirms each queued action, and flag changes are logged per input
' for mUtente.
Imports ClassiBase
Imports GestioneUtenti

''' <summary>
''' The type arguments set cIngresso as the item type, fNuovoInput as the edit dialog and String as
''' the key that AddToGrid and the Custom hooks receive.
''' </summary>
Public Class fConfCanaliClass
    Inherits GestioneUtenti.cFormClassGroup(Of cIngresso, cConfCanali, fNuovoInput, String)

#Region " Costruttore "
    Public Sub New()
        MyBase.New()

        ' These are only default texts; UpdateLanguage assigns them again after translating, so
        ' the base class always shows the current language.
        ErrCarica = mErrCar
        ErrSalva = mErrSalva
        StringElimina = mElIngr
    End Sub
#End Region

#Region " Property "
    ''' <summary>
    ''' Shadows hides the base members with the same name; the setter also copies the value into
    ''' MyTableColl, while the getter returns only the local copy.
    ''' </summary>
    Private Shadows mMaxIngressi As Integer = 0
    Public Shadows Property MaxIngressi() As Integer
        Get
            Return mMaxIngressi
        End Get
        Set(ByVal Value As Integer)
            mMaxIngressi = Value
            MyTableColl.MaxIngressi = Value
        End Set
    End Property

    Private Shadows mBloccoIndirizzi As Boolean = False
    Public Shadows Property BloccoIndirizzi() As Boolean
        Get
            Return mBloccoIndirizzi
        End Get
        Set(ByVal Value As Boolean)
            mBloccoIndirizzi = Value
            MyTableColl.BloccoIndirizzi = Value
        End Set
    End Property

    Private Shadows mBloccoDispositivi As Boolean = False
    Public Shadows Property BloccoDispositivi() As Boolean
        Get
            Return mBloccoDispositivi
        End Get
        Set(ByVal Value As Boolean)
            mBloccoDispositivi = Value
            ' The device lock goes to both the device list and the input collection, so both apply
            ' the same restriction.
            ListaDisp.BloccoDispositivi = Value
            MyTableColl.BloccoDispositivi = Value
        End Set
    End Property

    Private Shadows mUnicoDispositivo As String = ""
    Public Shadows Property UnicoDispositivo() As String
        Get
            Return mUnicoDispositivo
        End Get
        Set(ByVal Value As String)
            mUnicoDispositivo = Value
            ' The single device name is passed on in the same way as the lock above it, to both
            ' ListaDisp and MyTableColl.
            ListaDisp.UnicoDispositivo = Value
            MyTableColl.UnicoDispositivo = Value
        End Set
    End Property

    Private mPath As String
    Public Property Path() As String
        Get
            Return mPath
        End Get
        Set(ByVal Value As String)
            mPath = Value
            ' Only the device list uses the path; the path must be set before CaricaDati, which
            ' reads that list from XML.
            ListaDisp.Path = mPath
        End Set
    End Property

    Private ConnStrAct As String
    Public Property ConnectionStringAct() As String
        Get
            Return ConnStrAct
        End Get
        Set(ByVal Value As String)
            ConnStrAct = Value
            ' Only mMyGest receives this second connection string; every list receives the
            ' ordinary one in CustomConnectionString.
            mMyGest.ConnectionStringAct = Value
        End Set
    End Property

    Private mSaveDirectory As String
    Public Property SaveDirectory() As String
        Get
            Return mSaveDirectory
        End Get
        Set(ByVal Value As String)
            mSaveDirectory = Value
        End Set
    End Property

    ''' <summary>
    ''' The grid must be assigned before CaricaDati, because RefreshGridCrit clears it and fills it
    ''' without a null check.
    ''' </summary>
    Private mGridCrit As DataGridView
    Public Property GridCrit() As DataGridView
        Get
            Return mGridCrit
        End Get
        Set(ByVal Value As DataGridView)
            mGridCrit = Value
        End Set
    End Property

    Private mAbilitaManutenzione As Boolean
    Public Property AbilitaManutenzione() As Boolean
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal Value As Boolean)
            mAbilitaManutenzione = Value
        End Set
    End Property
#End Region

#Region " Variabili private "
    ''' <summary>
    ''' ListaDisp.Tipi must contain every device key that an input refers to, because AddToGrid
    ''' reads the device name without a check.
    ''' </summary>
    Private ListaDisp As New cListaDispositivi
    Private ListaSeriali As New cListaSeriali
    ''' <summary>
    ''' Queue of rename and delete actions waiting for the next save; CustomElementiSalvati empties
    ''' it only after a successful write.
    ''' </summary>
    Private mMyGest As New cGestisciDB
    Private ListaCriticita As New cListaCriticita
    Private mListaUscite As New cConfUscite
    ''' <summary>
    ''' Grows with every queued action and is never reset, so action keys "p0", "p1", … stay unique
    ''' for the life of the form.
    ''' </summary>
    Private mContatoreAzioni As Integer = 0
    Private mAddr As String = ""
    ''' <summary>
    ''' Holds a rename action between CustomHeaderIdCambiato and CustomFooterIdCambiato, so the old
    ''' ID and the new ID end up in one entry.
    ''' </summary>
    Private mMyAz As New cAZDB
    ''' <summary>
    ''' Two snapshots of the inputs in the database: mUltimaListaIngressi is taken at load time and
    ''' mNowListaIngressi just before each save.
    ''' </summary>
    Private mNowListaIngressi As New cConfCanali
    Private mUltimaListaIngressi As New cConfCanali

#End Region

#Region " Set del Db "
    ''' <summary>
    ''' Every list, both snapshots included, gets the same connection string; a list added to this
    ''' class must be added here too, or it cannot load.
    ''' </summary>
    Protected Overrides Sub CustomConnectionString(ByVal iStr As String)
        MyBase.CustomConnectionString(iStr)
        ListaDisp.ConnectionString = iStr
        ListaSeriali.ConnectionString = iStr
        mMyGest.ConnectionString = iStr
        ListaCriticita.ConnectionString = iStr
        mListaUscite.ConnectionString = iStr
        mUltimaListaIngressi.ConnectionString = iStr
        mNowListaIngressi.ConnectionString = iStr
    End Sub
#End Region

#Region " Overrides Caricamento e Salvataggio "
    Private mErrDisp As String = "Errore nel caricamento della lista dei dispositivi. "
    Private mErrSer As String = "Errore nel caricamento della configurazione delle seriali. "
    Private mErrUsc As String = "Errore nel caricamento della configurazione delle uscite. "
    Private mErrCrit As String = "Errore nel caricamento delle criticità allarmi. "
    Private mErrCar As String = "Errore nel caricamento della configurazione degli ingressi. "
    Private mErrSalva As String = "Errore nel salvataggio della configurazione degli ingressi. "
    Private mElIngr As String = "Elimina l'ingresso?"

    ''' <summary>
    ''' The side lists load in a fixed order, and the first failure shows a message and leaves with
    ''' False. The base load then never runs, so the inputs are not reloaded.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        Dim res As Boolean
        res = ListaDisp.CaricaDatiXML()
        If Not res Then
            MsgBox(mErrDisp & ListaDisp.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Exit Function
        End If
        res = ListaSeriali.CaricaDati()
        If Not res Then
            MsgBox(mErrSer & ListaSeriali.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Exit Function
        End If
        res = mListaUscite.CaricaDati()
        If Not res Then
            MsgBox(mErrUsc & mListaUscite.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Exit Function
        End If
        res = ListaCriticita.CaricaDati()
        If Not res Then
            MsgBox(mErrCrit & ListaCriticita.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Exit Function
        End If

        ' The criticality grid is filled before the input grid, so a failure in the base load
        ' still leaves the levels on view.
        RefreshGridCrit()

        res = MyBase.CaricaDati()


        ' The load-time snapshot is taken after the base load; its result is ignored, so a failed
        ' reload leaves the previous snapshot in place.
        mUltimaListaIngressi.CaricaDati()

        Return res
    End Function

    Private mErrSalvaCrit As String = "Errore nel salvataggio delle criticità allarmi. "
    Private mCancSt As String = "Cancellare gli storici dell'ingresso "
    Private mModSt As String = "Modificare gli storici dell'ingresso "
    Private mIngDue As String = " in quelli dell'ingresso "
    Private mErrSalvaMod As String = "Errore nel salvataggio delle modifiche: "
    Private mErrSalvaSer As String = "Errore nel salvataggio della configurazione delle seriali: "

    ''' <summary>
    ''' The database snapshot is reloaded first because CercaModifiche compares it with the
    ''' load-time snapshot to find flag changes stored since loading.
    ''' </summary>
    Public Overrides Sub Salva(ByVal e As System.EventArgs)

        mNowListaIngressi.CaricaDati()

        If (CercaModifiche()) Then

            Dim fMod As New fModificheDlg()

            If Not mLang Is Nothing Then
                fMod.UpdateLanguage(mLang)
            End If

            Select Case fMod.ShowDialog()
                Case DialogResult.OK
                    ' salva modifiche e poi reimposta
                    Call MyBase.Salva(e)
                    ' The base save clears mMod only when it succeeded.
                    If Not mMod Then SalvaStatoConModifiche()
                ' Choosing No reloads everything from the database, so the user's unsaved edits
                ' are discarded.
                Case DialogResult.No
                    ' non salvare modifiche e poi reimposta
                    Call CaricaDati()
                Case DialogResult.Cancel
            End Select
        Else
            ' With no outside change, the load-time snapshot remains the baseline for logging flag
            ' changes.
            MyBase.Salva(e)
            If Not mMod Then SalvaStatoSenzaModifiche()
        End If

    End Sub

    ''' <summary>
    ''' Runs only when mExitSalva is set. It repeats the check done in Salva but calls
    ''' MyTableColl.SalvaDati directly, so that a failed save can set e.Cancel and keep the form
    ''' open.
    ''' </summary>
    Public Overrides Sub BaseFormClosing(ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If Not mExitSalva Then Exit Sub


        If mMod Then
            Select Case MsgBox(mSalvare, MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question, mMsgBoxTitle)
                Case MsgBoxResult.Yes

                    mNowListaIngressi.CaricaDati()

                    If (CercaModifiche()) Then

                        Dim fMod As New fModificheDlg()

                        If Not mLang Is Nothing Then
                            fMod.UpdateLanguage(mLang)
                        End If

                        Select Case fMod.ShowDialog()
                            Case DialogResult.OK
                                ' salva modifiche e poi reimposta
                                If MyTableColl.SalvaDati Then
                                    ' Qui e solo qui, salvo i dati delle uscite etc
                                    CustomElementiSalvati()
                                    ' mModificato records that something was saved, which triggers
                                    ' the apply question at the end of this method.
                                    mModificato = True
                                    SalvaStatoConModifiche()
                                Else
                                    e.Cancel = True
                                    MsgBox(mErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
                                End If
                            Case DialogResult.No
                                ' non salvare modifiche e poi reimposta
                                e.Cancel = True
                                ' The close is cancelled, so the form stays open showing the data
                                ' just reloaded.
                                CaricaDati()
                            Case DialogResult.Cancel
                                e.Cancel = True
                        End Select
                    Else
                        If MyTableColl.SalvaDati Then
                            ' Qui e solo qui, salvo i dati delle uscite etc
                            CustomElementiSalvati()
                            mModificato = True
                            SalvaStatoSenzaModifiche()
                        Else
                            e.Cancel = True
                            MsgBox(mErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
                        End If
                    End If

                Case MsgBoxResult.No
                    ' non salvare
                Case MsgBoxResult.Cancel

                    e.Cancel = True
            End Select

        End If


        ' This check also runs after No or Cancel, so an earlier successful save in the session
        ' still leads to the apply question.
        If mModificato Then
            If MsgBox(mApplicare, MsgBoxStyle.YesNo + MsgBoxStyle.Question, mMsgBoxTitle) = MsgBoxResult.Yes Then
                mApplica = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' The loop runs over a clone of the queue because declined actions are removed from
    ''' mMyGest.Tipi inside it. For example, if input "A" was deleted and the user answers No, that
    ''' action is dropped and the history of "A" is left alone.
    ''' </summary>
    Protected Overrides Sub CustomElementiSalvati()
        Dim ans As MsgBoxResult
        ' Criterio: se non è in tipi elencato allora è cambio
        ' se è presente come cancellato e c'è cambio allora cancello
        For Each Az As cAZDB In CType(mMyGest.Tipi.Clone, SortedList).Values
            Select Case Az.Azione
                Case cAZDB.AZIONE_DB.AD_CANCELLA
                    ans = MsgBox(mCancSt & Az.IDIngresso & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, mMsgBoxTitle)
                Case cAZDB.AZIONE_DB.AD_MODIFICA
                    ans = MsgBox(mModSt & Az.IDIngresso & mIngDue & Az.IDIngressoCambia & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, mMsgBoxTitle)
            End Select
            Select Case ans
                Case MsgBoxResult.No
                    mMyGest.Tipi.Remove(Az.Key)
                Case MsgBoxResult.Yes

            End Select
        Next
        ' Only the actions the user accepted are still in the queue at this point, so only those
        ' are written.
        Dim AzioniSalvate As Boolean = mMyGest.SalvaDati
        If Not AzioniSalvate Then
            MsgBox(mErrSalvaMod & mMyGest.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
        End If
        ' The serial cleanup happens only when the criticality levels saved, and the clearing of
        ' the action queue only when the actions saved too; otherwise the queue is kept.
        If Not ListaCriticita.SalvaDati Then
            MsgBox(mErrSalvaCrit & ListaCriticita.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
        Else
            ControllaSeriali()
            If Not ListaSeriali.SalvaDati Then
                MsgBox(mErrSalvaSer & ListaSeriali.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            End If
            If AzioniSalvate Then mMyGest.Tipi.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Removes every serial setting whose ID matches no input's Porta. For example, with serials 1
    ''' and 2 and all inputs on port 1, the key of serial 2 is removed.
    ''' </summary>
    Private Sub ControllaSeriali()
        Dim MyDelSer() As String
        Dim InTipi As Boolean
        Dim counter As Integer = 0
        ' ReDim to -1 makes an empty array, so the later loop over counter works even when nothing
        ' needs deleting.
        ReDim MyDelSer(-1)
        For Each MyS As cImpSeriale In ListaSeriali.Tipi.Values
            InTipi = False
            For Each MyI As cIngresso In MyTableColl.Tipi.Values
                If MyS.ID = MyI.Porta Then
                    InTipi = True
                    Exit For
                End If
            Next
            If Not InTipi Then
                ReDim Preserve MyDelSer(counter)
                MyDelSer(counter) = MyS.Key
                counter += 1
            End If
        Next
        ' Keys are gathered first and removed afterwards, because removing entries from Tipi while
        ' looping over its Values would break the loop.
        If counter > 0 Then
            For i As Integer = 0 To counter - 1
                ListaSeriali.Tipi.Remove(MyDelSer(i))
            Next
        End If
    End Sub
#End Region

#Region " Overrides Procedure sulla Griglia Ingressi "
    Protected Overrides Function AddToGrid(ByVal myObj As cIngresso, ByVal str As String) As Integer

        Dim myDisp As cDispositivo
        With myObj
            ' The input's Dispositivo must be a key in ListaDisp.Tipi; myDisp.Nome is read without
            ' a check.
            myDisp = CType(ListaDisp.Tipi(.Dispositivo), cDispositivo)

            ' The order of values must match the grid's columns. Alarm slots 0 to 3 each give
            ' type, set point, delay, criticality and two activity/output pairs; slot 4 gives no
            ' type or set point.
            Dgw.Rows.Add(New Object() { _
            .ID, .NomeIngresso, StringaTipoIngresso(.TipoIngresso), StringaTipoAbilita(.Abilitato), StringaTipoAbilita(.InManutenzione), StringaTipoAbilita(.InCalibrazione), _
            myDisp.Nome, .TempoCampionamento, StringaTipoCom(.TipoCom), StringaTipoAbilita(.DataLogger), .TempoDownload, _
            .Porta, .NodoIP, .NodoSeriale, .Indirizzo, .UnitaMisura, .ScalaA, .ScalaB, .Decimali, _
            StringaTipoAllarme(.Allarme(0)), .SetPoint(0), .Ritardo(0), _
            ListaCriticita.GetLevelByID(.Criticita(0)), _
            StringaTipoAttività(.Attivita1(0)), .Uscita1(0), _
            StringaTipoAttività(.Attivita2(0)), .Uscita2(0), _
            StringaTipoAllarme(.Allarme(1)), .SetPoint(1), .Ritardo(1), _
            ListaCriticita.GetLevelByID( _
            .Criticita(1)), StringaTipoAttività(.Attivita1(1)), .Uscita1(1), _
            StringaTipoAttività(.Attivita2(1)), .Uscita2(1), _
            StringaTipoAllarme(.Allarme(2)), .SetPoint(2), .Ritardo(2), _
            ListaCriticita.GetLevelByID( _
            .Criticita(2)), StringaTipoAttività(.Attivita1(2)), .Uscita1(2), _
            StringaTipoAttività(.Attivita2(2)), .Uscita2(2), _
            StringaTipoAllarme(.Allarme(3)), .SetPoint(3), .Ritardo(3), _
            ListaCriticita.GetLevelByID( _
            .Criticita(3)), StringaTipoAttività(.Attivita1(3)), .Uscita1(3), _
            StringaTipoAttività(.Attivita2(3)), .Uscita2(3), _
            .Ritardo(4), ListaCriticita.GetLevelByID(.Criticita(4)), _
            StringaTipoAttività(.Attivita1(4)), .Uscita1(4), _
            StringaTipoAttività(.Attivita2(4)), .Uscita2(4), _
            .Immagine, .Procedura, .Varie, .Formula, .Sorgente})

        End With
        ' Gives 0 only for the item whose ID equals str.
        If myObj.ID = str Then
            Return 0
        Else
            Return 1
        End If
    End Function

    ''' <summary>
    ''' When addresses are locked, the first input in the collection supplies NodoIP and Porta to
    ''' the new input and the dialog locks the address; an empty collection leaves it free, so the
    ''' first input sets the shared address.
    ''' </summary>
    Protected Overrides Sub CustomNuovo(ByVal MyCollObj As cIngresso, ByVal fNI As fNuovoInput)
        MyBase.CustomNuovo(MyCollObj, fNI)
        fNI.ListaDispositivi = ListaDisp
        fNI.ListaSeriali = ListaSeriali
        fNI.ListaCriticita = ListaCriticita
        fNI.SaveDirectory = mSaveDirectory
        fNI.ListaUscite = mListaUscite
        fNI.ListaIngressi = MyTableColl
        fNI.AbilitaManutenzione = mAbilitaManutenzione
        If mBloccoIndirizzi Then
            If MyTableColl.Tipi.Count = 0 Then
                fNI.BloccoIndirizzo = False
            Else
                fNI.BloccoIndirizzo = True
                For Each MyC As cIngresso In MyTableColl.Tipi.Values
                    MyCollObj.NodoIP = MyC.NodoIP
                    MyCollObj.Porta = MyC.Porta
                    Exit For
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' If the base refuses the edit, the method leaves with False and the dialog is not given the
    ''' lists.
    ''' </summary>
    Protected Overrides Function CustomModifica(ByVal MyCollObj As cIngresso, ByVal fNI As fNuovoInput) As Boolean
        Dim res As Boolean
        res = MyBase.CustomModifica(MyCollObj, fNI)
        If Not res Then Exit Function
        fNI.ListaDispositivi = ListaDisp
        fNI.ListaSeriali = ListaSeriali
        fNI.ListaCriticita = ListaCriticita
        fNI.SaveDirectory = mSaveDirectory
        fNI.ListaUscite = mListaUscite
        fNI.ListaIngressi = MyTableColl
        fNI.AbilitaManutenzione = mAbilitaManutenzione
        ' Only the first input found is checked, because of the Exit For: editing that input
        ' unlocks the address, and editing any other input locks it.
        If mBloccoIndirizzi Then

            For Each MyC As cIngresso In MyTableColl.Tipi.Values
                If MyCollObj.ID = MyC.ID Then
                    fNI.BloccoIndirizzo = False
                Else
                    fNI.BloccoIndirizzo = True
                End If
                Exit For
            Next
        End If
        Return res
    End Function

    Protected Overrides Sub CustomCopia(ByVal MyCollObj As cIngresso, ByVal fNI As fNuovoInput)
        MyBase.CustomCopia(MyCollObj, fNI)
        fNI.ListaDispositivi = ListaDisp
        fNI.ListaSeriali = ListaSeriali
        fNI.ListaCriticita = ListaCriticita
        fNI.SaveDirectory = mSaveDirectory
        fNI.ListaUscite = mListaUscite
        ' A copy follows the address lock directly, with no exception for an empty collection.
        fNI.BloccoIndirizzo = mBloccoIndirizzi
        fNI.ListaIngressi = MyTableColl
        fNI.AbilitaManutenzione = mAbilitaManutenzione
    End Sub

    ''' <summary>
    ''' The header hook runs before the ID changes, so a new action records the old ID. Renaming
    ''' "T1" to "T2" gives IDIngresso "T1" here.
    ''' </summary>
    Protected Overrides Sub CustomHeaderIdCambiato(ByVal MyCollObj As cIngresso)
        mMyAz = New cAZDB
        mMyAz.IDIngresso = MyCollObj.ID
    End Sub

    Protected Overrides Sub CustomFooterIdCambiato(ByVal MyCollObj As cIngresso)
        mMyAz.IDIngressoCambia = MyCollObj.ID
        mMyAz.Azione = cAZDB.AZIONE_DB.AD_MODIFICA
        ' The footer hook runs after the change. Continuing the example, the action gets
        ' IDIngressoCambia "T2" and key "p0" when it is the first action queued.
        mMyAz.ID = "p" & mContatoreAzioni
        mMyGest.Inserisci(mMyAz)
        mContatoreAzioni += 1
    End Sub

    ''' <summary>
    ''' A deletion queues its own action, which CustomElementiSalvati later asks about as a request
    ''' to delete the stored history of that input.
    ''' </summary>
    Protected Overrides Sub CustomFooterEliminato(ByVal MyCollObj As cIngresso)
        Dim MyDl As New cAZDB
        MyDl.IDIngresso = MyCollObj.ID
        MyDl.Azione = cAZDB.AZIONE_DB.AD_CANCELLA
        MyDl.ID = "p" & mContatoreAzioni
        mMyGest.Inserisci(MyDl)
        mContatoreAzioni += 1
    End Sub

    Protected Overrides Sub RefreshGrid()

        If mBloccoIndirizzi Then
            Dim mFirst As Boolean = True

            For Each Ing As cIngresso In MyTableColl.Tipi.Values
                If mFirst Then
                    mAddr = Ing.NodoIP
                    mFirst = False
                Else
                    Ing.NodoIP = mAddr
                End If
            Next

        End If

        MyBase.RefreshGrid()
    End Sub

    Private Sub RefreshGridCrit()
        Dim myIndice As Integer = -1
        Dim counter As Integer = 0
        ' The selected ID is read before the grid is cleared, so the same level can be selected
        ' again afterwards. With nothing selected the ID is 0, so a level with ID 0 becomes
        ' selected.
        Dim myIdRiga As Short = IdRigaCrit()

        mGridCrit.Rows.Clear()

        For Each c As Criticita In ListaCriticita.Tipi.Values
            With c
                mGridCrit.Rows.Add(New Object() {.ID, .Nome, cListaCriticita.STRINGA_INVIOAGGIUNTIVO(.Invio), cListaCriticita.STRINGA_RIPETIINVIO(.TipoRipeti), .MinRipeti, cListaCriticita.STRINGA_ACCETTADA(.Accetta), StringaTipoAbilita(.RichiediNotaAcc)})
                If .ID = myIdRiga Then
                    myIndice = counter
                End If
                counter += 1
            End With
        Next
        If myIndice >= 0 Then
            mGridCrit.Rows(myIndice).Selected = True
        End If

    End Sub

    ''' <summary>
    ''' The dialog works on a clone, so Cancel leaves the stored level unchanged; OK stores a clone
    ''' of the result and sets mMod, so closing asks whether to save.
    ''' </summary>
    Public Sub ModificaCrit()
        Dim fMC As New fModificaCrit
        If mGridCrit.SelectedRows.Count > 0 Then
            Dim c As Criticita
            c = CType(ListaCriticita.Tipi(IdRigaCrit()), Criticita)

            fMC.Crit = CType(c.Clone, Criticita)
            If Not mLang Is Nothing Then
                fMC.UpdateLanguage(mLang)
            End If
            If fMC.ShowDialog() = DialogResult.OK Then
                ListaCriticita.Tipi(IdRigaCrit) = CType(fMC.Crit.Clone, Criticita)
                RefreshGridCrit()

                mMod = True
                StatusLabel.Text = mPronto
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first selected cell is taken as the ID, which relies on RefreshGridCrit putting the ID
    ''' in the first column.
    ''' </summary>
    Private Function IdRigaCrit() As Short
        If mGridCrit.SelectedRows.Count > 0 Then
            Return CType(mGridCrit.SelectedCells(0).Value, Short)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Only the maintenance and calibration flags are compared, and inputs found in just one
    ''' snapshot are ignored. Callers must reload mNowListaIngressi first.
    ''' </summary>
    Private Function CercaModifiche() As Boolean
        Dim Trovata As Boolean = False
        For Each ItemOld As cIngresso In mUltimaListaIngressi.Tipi.Values
            If mNowListaIngressi.Tipi.Contains(ItemOld.ID) Then
                Dim ItemNow As cIngresso = CType(mNowListaIngressi.Tipi.Item(ItemOld.ID), cIngresso)
                If Not ItemOld.InManutenzione = ItemNow.InManutenzione Or Not ItemOld.InCalibrazione = ItemNow.InCalibrazione Then
                    Trovata = True
                    Exit For
                End If
            End If
        Next
        Return Trovata
    End Function

    ''' <summary>
    ''' The load-time snapshot is the baseline. An input loaded with InManutenzione False and saved
    ''' as True gets one InsertManutenzione entry; the result is always True.
    ''' </summary>
    Private Function SalvaStatoSenzaModifiche() As Boolean
        Dim res As Boolean = True
        Dim ItemNow As cIngresso

        For Each ItemOld As cIngresso In mUltimaListaIngressi.Tipi.Values
            If MyTableColl.Tipi.Contains(ItemOld.ID) Then
                ItemNow = CType(MyTableColl.Tipi.Item(ItemOld.ID), cIngresso)
                If Not ItemOld.InManutenzione = ItemNow.InManutenzione Then
                    MyTableColl.InsertManutenzione(ItemNow, mUtente)
                End If
                If Not ItemOld.InCalibrazione = ItemNow.InCalibrazione Then
                    MyTableColl.InsertCalibrazione(ItemNow, mUtente)
                End If
            End If

        Next

        Return res
    End Function

    ''' <summary>
    ''' The snapshot reloaded just before saving is the baseline, so changes already stored by
    ''' others are not logged again; only the user's own changes against that state are logged.
    ''' </summary>
    Private Function SalvaStatoConModifiche() As Boolean
        Dim res As Boolean = True
        Dim ItemNow As cIngresso

        For Each ItemOld As cIngresso In mNowListaIngressi.Tipi.Values
            If MyTableColl.Tipi.Contains(ItemOld.ID) Then
                ItemNow = CType(MyTableColl.Tipi.Item(ItemOld.ID), cIngresso)
                If Not ItemOld.InManutenzione = ItemNow.InManutenzione Then
                    MyTableColl.InsertManutenzione(ItemNow, mUtente)
                End If
                If Not ItemOld.InCalibrazione = ItemNow.InCalibrazione Then
                    MyTableColl.InsertCalibrazione(ItemNow, mUtente)
                End If
            End If
        Next

        Return res
    End Function


#End Region


    Public Overrides Sub UpdateLanguage(ByVal Lang As cLanguage)
        MyBase.UpdateLanguage(Lang)
        ' Each entry is looked up in this class's section, with the current text as the default;
        ' the base properties are set again below even when the section is missing.
        If Lang.SetSection("fConfCanaliClass") Then
            mErrDisp = Lang.CercaVoce("ErrDisp", mErrDisp)
            mErrSer = Lang.CercaVoce("ErrSer", mErrSer)
            mErrUsc = Lang.CercaVoce("ErrUsc", mErrUsc)
            mErrCrit = Lang.CercaVoce("ErrCrit", mErrCrit)
            mErrCar = Lang.CercaVoce("ErrCar", mErrCar)
            mErrSalva = Lang.CercaVoce("ErrSalva", mErrSalva)
            mElIngr = Lang.CercaVoce("ElIngr", mElIngr)
            mErrSalvaCrit = Lang.CercaVoce("ErrSalvaCrit", mErrSalvaCrit)
            mCancSt = Lang.CercaVoce("CancSt", mCancSt)
            mModSt = Lang.CercaVoce("ModSt", mModSt)
            mIngDue = Lang.CercaVoce("IngDue", mIngDue)
            mErrSalvaMod = Lang.CercaVoce("ErrSalvaMod", mErrSalvaMod)
            mErrSalvaSer = Lang.CercaVoce("ErrSalvaSer", mErrSalvaSer)
        End If
        ErrCarica = mErrCar
        ErrSalva = mErrSalva
        StringElimina = mElIngr

    End Sub
End Class
