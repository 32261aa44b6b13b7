''' <summary>
''' The logic behind an fCollPlus window: it owns the collection MyTableColl (C of objects T keyed
''' by K), shows it in Dgw, opens the edit dialog F for New, Edit and Copy, and saves. The derived
''' class fills the grid row (AddToGrid) and hands the dialog what it needs (Custom… hooks).
''' </summary>
Public MustInherit Class cFormClassPlus(Of T As {IMyCollObj(Of K), New}, C As {cMyTableCollPlus(Of T, K), New}, F As {Form, IMyDlgForm(Of T), New}, K)

    Protected MyTableColl As New C
    Protected mDgw As DataGridView
    Protected mStatusLabel As ToolStripStatusLabel
    Protected mLang As cLanguage

    ''' <summary>
    ''' Ask to save on closing; unsaved edits; saved in this session; the user chose to apply.
    ''' </summary>
    Protected mExitSalva As Boolean = True
    Protected mMod As Boolean = False
    Protected mModificato As Boolean = False
    Protected mApplica As Boolean = False

    Protected ErrCarica As String = "Errore nel caricamento dei dati. "
    Protected ErrSalva As String = "Errore nel salvataggio dei dati."
    Protected StringElimina As String = "Eliminare l'elemento?"
    Protected mMsgBoxCap As String = "Errore"
    Protected mMsgBoxTitle As String = "Configurazione"
    Protected mSalvare As String = "Salvare le modifiche?"
    Protected mApplicare As String = "Applicare la configurazione salvata?"
    Protected mPronto As String = "Pronto"
    Protected mIdEsistente As String = "Esiste già un altro elemento con questo ID."

    Public Sub New()
    End Sub

#Region " Property "
    Public ReadOnly Property MyTableCollection() As C
        Get
            Return MyTableColl
        End Get
    End Property

    ''' <summary>
    ''' Goes to the collection, then to CustomConnectionString for the other lists.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return MyTableColl.ConnectionString
        End Get
        Set(ByVal value As String)
            MyTableColl.ConnectionString = value
            CustomConnectionString(value)
        End Set
    End Property

    Public Property Dgw() As DataGridView
        Get
            Return mDgw
        End Get
        Set(ByVal value As DataGridView)
            mDgw = value
        End Set
    End Property

    Public Property StatusLabel() As ToolStripStatusLabel
        Get
            Return mStatusLabel
        End Get
        Set(ByVal value As ToolStripStatusLabel)
            mStatusLabel = value
        End Set
    End Property

    Public ReadOnly Property ExitSalva() As Boolean
        Get
            Return mExitSalva
        End Get
    End Property

    Public ReadOnly Property Applica() As Boolean
        Get
            Return mApplica
        End Get
    End Property

    Public ReadOnly Property Modificato() As Boolean
        Get
            Return mModificato
        End Get
    End Property
#End Region

#Region " Caricamento e salvataggio "
    Protected Overridable Sub CustomConnectionString(ByVal iStr As String)
    End Sub

    Public Overridable Function CaricaDati() As Boolean
        If Not MyTableColl.CaricaDati() Then
            MsgBox(ErrCarica & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
            Return False
        End If
        mMod = False
        RefreshGrid()
        Return True
    End Function

    Public Overridable Sub Salva(ByVal e As EventArgs)
        If MyTableColl.SalvaDati() Then
            CustomElementiSalvati()
            mModificato = True
            mMod = False
        Else
            MsgBox(ErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
        End If
    End Sub

    ''' <summary>
    ''' Runs after the collection was saved, for the lists saved with it.
    ''' </summary>
    Protected Overridable Sub CustomElementiSalvati()
    End Sub

    ''' <summary>
    ''' On closing: asks to save unsaved edits (Cancel keeps the window open), then, if anything was
    ''' saved, whether to apply the configuration.
    ''' </summary>
    Public Overridable Sub BaseFormClosing(ByVal e As FormClosingEventArgs)
        If Not mExitSalva Then Exit Sub
        If mMod Then
            Select Case MsgBox(mSalvare, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, mMsgBoxTitle)
                Case MsgBoxResult.Yes
                    If MyTableColl.SalvaDati() Then
                        CustomElementiSalvati()
                        mModificato = True
                    Else
                        e.Cancel = True
                        MsgBox(ErrSalva & " " & MyTableColl.ExMessage, MsgBoxStyle.Exclamation, mMsgBoxCap)
                    End If
                Case MsgBoxResult.Cancel
                    e.Cancel = True
            End Select
        End If
        If mModificato AndAlso MsgBox(mApplicare, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, mMsgBoxTitle) = MsgBoxResult.Yes Then
            mApplica = True
        End If
    End Sub
#End Region

#Region " Griglia "
    Private mChiaveScelta As String

    ''' <summary>
    ''' Adds the row of myObj to Dgw: 0 when its key is str (the row to select), else 1.
    ''' </summary>
    Protected MustOverride Function AddToGrid(ByVal myObj As T, ByVal str As String) As Integer

    ''' <summary>
    ''' Fills Dgw again and selects the row of the object just edited, or the row selected before.
    ''' </summary>
    Protected Overridable Sub RefreshGrid()
        Dim chiave As String = mChiaveScelta
        Dim riga As Integer = -1
        If chiave Is Nothing AndAlso mDgw.CurrentRow IsNot Nothing Then chiave = CStr(mDgw.CurrentRow.Cells(0).Value)
        mChiaveScelta = Nothing
        mDgw.Rows.Clear()
        For Each myObj As T In MyTableColl.Tipi.Values
            If AddToGrid(myObj, chiave) = 0 Then riga = mDgw.Rows.Count - 1
        Next
        If riga >= 0 Then
            mDgw.CurrentCell = mDgw.Rows(riga).Cells(0)
            mDgw.Rows(riga).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' The object of the current row; its key is in the first column.
    ''' </summary>
    Private Function Selezionato() As T
        If mDgw Is Nothing OrElse mDgw.CurrentRow Is Nothing Then Return Nothing
        Return CType(MyTableColl.Tipi(mDgw.CurrentRow.Cells(0).Value), T)
    End Function
#End Region

#Region " Nuovo, Modifica, Copia, Elimina "
    Private Function ApriDialogo(ByVal fNI As F, ByVal iNuovo As Boolean) As Boolean
        If Not mLang Is Nothing Then fNI.UpdateLanguage(mLang)
        Return fNI.MyShowDialog(iNuovo) = DialogResult.OK
    End Function

    ''' <summary>
    ''' True, and the user told, when an item other than orig holds the key of MyCollObj.
    ''' </summary>
    Private Function ChiaveOccupata(ByVal MyCollObj As T, ByVal orig As T) As Boolean
        If Not MyTableColl.Tipi.Contains(MyCollObj.Key) Then Return False
        If orig IsNot Nothing AndAlso MyCollObj.Key.Equals(orig.Key) Then Return False
        MsgBox(mIdEsistente, MsgBoxStyle.Exclamation, mMsgBoxCap)
        Return True
    End Function

    Private Sub Aggiungi(ByVal MyCollObj As T)
        MyTableColl.Inserisci(MyCollObj)
        mChiaveScelta = MyCollObj.Key.ToString
        mMod = True
        RefreshGrid()
    End Sub

    Public Overridable Sub Nuovo(ByVal e As EventArgs)
        Dim fNI As New F
        fNI.CustomObj = New T
        CustomNuovo(fNI.CustomObj, fNI)
        If ApriDialogo(fNI, True) AndAlso Not ChiaveOccupata(fNI.CustomObj, Nothing) Then Aggiungi(fNI.CustomObj)
    End Sub

    ''' <summary>
    ''' The dialog edits a copy, which takes the place of the original on OK. A changed key runs
    ''' CustomHeaderIdCambiato with the original, then CustomFooterIdCambiato with the copy. A key
    ''' that another item holds changes nothing.
    ''' </summary>
    Public Overridable Sub Modifica(ByVal e As EventArgs)
        Dim orig As T = Selezionato()
        If orig Is Nothing Then Exit Sub
        Dim fNI As New F
        fNI.CustomObj = CType(orig.Clone, T)
        If Not CustomModifica(fNI.CustomObj, fNI) Then Exit Sub
        If ApriDialogo(fNI, False) AndAlso Not ChiaveOccupata(fNI.CustomObj, orig) Then
            MyTableColl.Tipi.Remove(orig.Key)
            If Not fNI.CustomObj.Key.Equals(orig.Key) Then
                CustomHeaderIdCambiato(orig)
                CustomFooterIdCambiato(fNI.CustomObj)
            End If
            Aggiungi(fNI.CustomObj)
        End If
    End Sub

    Public Overridable Sub Copia(ByVal e As EventArgs)
        Dim orig As T = Selezionato()
        If orig Is Nothing Then Exit Sub
        Dim fNI As New F
        fNI.CustomObj = CType(orig.Clone, T)
        CustomCopia(fNI.CustomObj, fNI)
        If ApriDialogo(fNI, True) AndAlso Not ChiaveOccupata(fNI.CustomObj, Nothing) Then Aggiungi(fNI.CustomObj)
    End Sub

    Public Overridable Sub Elimina(ByVal e As EventArgs)
        Dim orig As T = Selezionato()
        If orig Is Nothing Then Exit Sub
        If Not CustomElimina(orig) Then Exit Sub
        If MsgBox(StringElimina, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, mMsgBoxTitle) = MsgBoxResult.Yes Then
            MyTableColl.Tipi.Remove(orig.Key)
            CustomFooterEliminato(orig)
            mMod = True
            RefreshGrid()
        End If
    End Sub

    Protected Overridable Sub CustomNuovo(ByVal MyCollObj As T, ByVal fNI As F)
    End Sub

    ''' <summary>
    ''' False stops the edit before the dialog opens.
    ''' </summary>
    Protected Overridable Function CustomModifica(ByVal MyCollObj As T, ByVal fNI As F) As Boolean
        Return True
    End Function

    Protected Overridable Sub CustomCopia(ByVal MyCollObj As T, ByVal fNI As F)
    End Sub

    ''' <summary>
    ''' False refuses the deletion.
    ''' </summary>
    Protected Overridable Function CustomElimina(ByVal MyCollObj As T) As Boolean
        Return True
    End Function

    Protected Overridable Sub CustomHeaderIdCambiato(ByVal MyCollObj As T)
    End Sub

    Protected Overridable Sub CustomFooterIdCambiato(ByVal MyCollObj As T)
    End Sub

    Protected Overridable Sub CustomFooterEliminato(ByVal MyCollObj As T)
    End Sub
#End Region

    Public Overridable Sub UpdateLanguage(ByVal Lang As cLanguage)
        mLang = Lang
        If Lang.SetSection("cFormClassPlus") Then
            mMsgBoxCap = Lang.CercaVoce("MsgBoxCap", mMsgBoxCap)
            mMsgBoxTitle = Lang.CercaVoce("MsgBoxTitle", mMsgBoxTitle)
            mSalvare = Lang.CercaVoce("Salvare", mSalvare)
            mApplicare = Lang.CercaVoce("Applicare", mApplicare)
            mPronto = Lang.CercaVoce("Pronto", mPronto)
            mIdEsistente = Lang.CercaVoce("IdEsistente", mIdEsistente)
        End If
    End Sub
End Class
