''' <summary>
''' Applies a queue of pending actions on inputs and outputs, read from the GestioneDB table, to two
''' SQL Server databases while a progress window is shown. CaricaDati loads the queue into mTipi
''' through RiempiCampi. SalvaDati writes it back through a stored procedure whose parameters
''' CompilaParametri fills. AggiornaStorici makes three passes. First, on ConnectionStringAct, it
''' deletes or renames each input's measurement blocks. Second, on the base connection, it deletes,
''' blanks or renames the ID across alarm, display, channel and maintenance tables and removes the
''' queue row, then shrinks that database; the third pass shrinks the data database. Each action
''' runs in its own transaction per pass, and UpdateLanguage must run before a run for its progress
''' texts to be translated.
''' </summary>
Public Class cGestisciDB
    Inherits ClassiBase.cMyTableCollPlus(Of cAZDB, String)
    Implements ClassiBase.ILanguage


    ''' <summary>
    ''' Progress window created by each AggiornaStorici run and closed when the run ends or a
    ''' connection or shrink step fails; AggiornaForm dereferences it, so it can only be used while
    ''' a run has created it.
    ''' </summary>
    Private mMyForm As fAzioniDB
    ''' <summary>
    ''' Connection string of the database holding Blocchi and Misure; AggiornaStorici opens it for
    ''' its first and last passes, while alarm and configuration tables go through the base class's
    ''' mConnStr.
    ''' </summary>
    Private mConnectionStringAct As String

    ''' <summary>
    ''' Progress labels are built by concatenation, e.g. mStrIngresso &amp; "T1" &amp; mCancMis
    ''' gives "Ingresso T1: cancella misure.", so translations set by UpdateLanguage must keep the
    ''' spacing and punctuation this joining relies on.
    ''' </summary>
    Private mStrIngresso As String = "Ingresso "
    Private mCancMis As String = ": cancella misure."
    Private mModMis As String = ": modifica misure."
    Private mCancAll As String = ": cancella allarmi."
    Private mModAll As String = ": modifica allarmi."
    ''' <summary>
    ''' Prefix used instead of mStrIngresso when the queued item is an output action.
    ''' </summary>
    Private mStrUscita As String = "Uscita "
    ''' <summary>
    ''' Labels of the two final shrink steps; mTitolo below becomes the progress window caption.
    ''' </summary>
    Private mOttConf As String = "Ottimizza Database Configurazione"
    Private mOttDati As String = "Ottimizza Database Dati"
    Private mTitolo As String = "Gestione Database"

    ''' <summary>
    ''' Read each time AggiornaStorici opens a measurement-database connection, so it must be set
    ''' before a run starts.
    ''' </summary>
    Public Property ConnectionStringAct() As String
        Get
            Return mConnectionStringAct
        End Get
        Set(ByVal value As String)
            mConnectionStringAct = value
        End Set
    End Property


    ''' <summary>
    ''' Loads every queued row, read in GD_ID order, through the base loader, which fills each item
    ''' through RiempiCampi.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        SelectQuery = "SELECT * FROM GestioneDB order by GD_ID"
        Return MyBase.CaricaDati()
    End Function

    ''' <summary>
    ''' Saves the queue through the base class using the INSERT_GESTIONEDB stored procedure, whose
    ''' parameters come from CompilaParametri; both base settings are assigned on each call before
    ''' delegating.
    ''' </summary>
    Public Overrides Function SalvaDati() As Boolean
        DeleteQuery = ""
        StoredProcedure = "INSERT_GESTIONEDB"
        Return MyBase.SalvaDati()
    End Function

    ''' <summary>
    ''' Advances the caller's step counter by one (ByRef) and shows it; e.g. Fatto 2 with MyMax 8
    ''' becomes 3, so Value 3 and "37.5%" because / is floating division. Value must stay within the
    ''' bar's Maximum, which is MyMax, or the ProgressBar throws.
    ''' </summary>
    Private Sub AggiornaForm(ByRef Fatto As Integer, ByVal MyMax As Integer, ByVal MyDescr As String)

        Fatto = Fatto + 1
        mMyForm.pbDB.Value = Fatto
        mMyForm.lPercent.Text = (Fatto * 100 / MyMax) & "%"
        mMyForm.lDescrizione.Text = MyDescr
        ' Repaints at once: the work runs on the UI thread, so no message loop would draw the new
        ' values between steps.
        mMyForm.Refresh()

    End Sub

    ''' <summary>
    ''' Runs the queued actions in mTipi against both databases, then shrinks both. Returns True
    ''' only if no step failed, else False with the latest error text in mExMessage, since later
    ''' failures overwrite earlier ones. With an empty mTipi it returns True without opening any
    ''' connection or window.
    ''' </summary>
    Function AggiornaStorici() As Boolean

        ' Step counter shared by all three passes; it moves only through AggiornaForm, plus one
        ' direct increment for renamed inputs.
        Dim Fatto As Integer = 0
        Dim MyMax As Integer
        Dim MySQL As String
        Dim MyComm As SqlClient.SqlCommand
        Dim MyTrans As SqlClient.SqlTransaction
        Dim MyStrFatto As String = ""
        ' Actions whose step on the data database failed: they stay queued, untouched here too.
        Dim Falliti As New List(Of cAZDB)

        ' A failed action sets this False but the loop goes on with the next action; only
        ' connection-open and shrink failures end the run early.
        Dim MyRet As Boolean = True

        If mTipi.Count > 0 Then
            mMyForm = New fAzioniDB
            mMyForm.Text = mTitolo
            mMyForm.pbDB.Minimum = 0
            ' Each action advances the bar exactly six steps and the two shrinks add one each. A
            ' deleted input takes 2 in pass one plus 3 and the common queue step in pass two. A
            ' renamed input takes 1, then 1 direct increment, 3 calls and the queue step. Output
            ' actions take 5 plus the queue step in pass two. So 3 actions give MyMax 20, and
            ' adding or removing an AggiornaForm call breaks this count.
            MyMax = mTipi.Count * 6 + 2
            mMyForm.pbDB.Maximum = MyMax
            mMyForm.pbDB.Value = Fatto
            ' Integer division, so with Fatto at 0 this shows "0%".
            mMyForm.lPercent.Text = (Fatto \ MyMax * 100) & "%"
            mMyForm.Show()
            ' Pass one, on the measurement database: one transaction per action, so a failure
            ' undoes only that action's measurement changes.
            Using MyConn As New SqlClient.SqlConnection(mConnectionStringAct)
                Try
                    Cursor.Current = Cursors.WaitCursor
                    MyConn.Open()
                Catch ex As Exception
                    mExMessage = ex.Message
                    MyRet = False
                    Cursor.Current = Cursors.Default
                    mMyForm.Close()
                    ' Exit Function returns the function's implicit result, never assigned here,
                    ' so the caller gets False; leaving the Using block still disposes the
                    ' connection.
                    Exit Function
                End Try

                ' Output actions and any other Azione value match no Case here, so for them this
                ' pass only opens and commits an empty transaction.
                For Each p As cAZDB In mTipi.Values
                    MyTrans = MyConn.BeginTransaction
                    Try
                        Select Case p.Azione
                            Case cAZDB.AZIONE_DB.AD_CANCELLA
                                MyStrFatto = mStrIngresso & p.IDIngresso & mCancMis
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                ' Blocks the UI thread for 50 ms after AggiornaForm has already
                                ' drawn the new label.
                                System.Threading.Thread.Sleep(50)

                                ' Misure must go before Blocchi because measurements are found
                                ' only through their join to Blocchi on NumBlocco; deleting the
                                ' blocks first would leave them unmatched. Single quotes in the ID
                                ' are doubled so it stays one SQL literal, e.g. O'1 becomes
                                ' 'O''1'.
                                MySQL = "delete Misure from Misure, Blocchi where Blocchi.NumBlocco=Misure.NumBlocco and Blocchi.IDCanale='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                ' SqlClient rejects a command on a connection with a pending local
                                ' transaction unless its Transaction is set, so every command in
                                ' both passes is given the current transaction.
                                MyComm.Transaction = MyTrans
                                ' One hour, instead of SqlCommand's 30-second default.
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "delete from Blocchi where IDCanale='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()
                            Case cAZDB.AZIONE_DB.AD_MODIFICA
                                MyStrFatto = mStrIngresso & p.IDIngresso & mModMis
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                ' Only Blocchi is renamed; measurements follow because Misure
                                ' refers to blocks by NumBlocco, not by channel ID.
                                MySQL = "update Blocchi set IDCanale='" & p.IDIngressoCambia.Replace("'", "''") & "' where IDCanale='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600

                                MyComm.ExecuteNonQuery()
                        End Select
                        ' Commits this action's pass-one work although its queue row is removed
                        ' only in pass two. If pass two then fails for it, this pass runs again on
                        ' a later run and only touches rows still carrying the old ID.
                        MyTrans.Commit()
                    Catch ex As Exception
                        mExMessage = ex.Message
                        MyRet = False
                        Cursor.Current = Cursors.Default
                        MyTrans.Rollback()
                        ' Pass two skips this action, so its GestioneDB row stays and the action
                        ' remains queued.
                        Falliti.Add(p)
                    End Try
                Next
            End Using
            ' Pass two uses the base connection mConnStr. If it cannot be opened the run stops,
            ' pass-one changes stay committed and every queue row remains.
            Using MyConn As New SqlClient.SqlConnection(mConnStr)
                Try
                    Cursor.Current = Cursors.WaitCursor
                    MyConn.Open()
                Catch ex As Exception
                    mExMessage = ex.Message
                    MyRet = False
                    Cursor.Current = Cursors.Default
                    mMyForm.Close()
                    Exit Function
                End Try

                For Each p As cAZDB In mTipi.Values
                    ' Falliti holds the same instances pass one took from mTipi.Values, so the
                    ' lookup finds them.
                    If Falliti.Contains(p) Then Continue For
                    MyTrans = MyConn.BeginTransaction
                    Try

                        ' Input actions touch maintenance rows with TipoSonda=0 and output actions
                        ' those with TipoSonda=1, so an input and an output sharing an ID keep
                        ' separate maintenance data.
                        Select Case p.Azione
                            Case cAZDB.AZIONE_DB.AD_CANCELLA
                                MyStrFatto = mStrIngresso & p.IDIngresso & mCancAll
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                ' Only the first two statements of this case set the one-hour
                                ' timeout.
                                MySQL = "delete from StoricoAllarmi where SA_IDIngresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "delete from AllarmiAttivi where AA_IDIngresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()

                                ' No CommandTimeout here, so SqlCommand's 30-second default
                                ' applies.
                                MySQL = "delete from TempAllarmi where TA_IDIng='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from RipetizioneAllarmi where RA_Ingresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from RiepilogoIngressi where RI_ID='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' Third progress step of a deleted input in this pass; together
                                ' with the common step after the Select it brings the input to its
                                ' six steps.
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                ' References in the seven ConfVisualizza slots are replaced by
                                ' gNessuno rather than deleted, so the display rows remain.
                                ' gNessuno is inserted without quote doubling, so it must not
                                ' contain a single quote.
                                MySQL = "update ConfVisualizza set CV_Ingresso1='" & gNessuno & "' where CV_Ingresso1='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Ingresso2='" & gNessuno & "' where CV_Ingresso2='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Ingresso3='" & gNessuno & "' where CV_Ingresso3='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme1Ing='" & gNessuno & "' where CV_Allarme1Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme2Ing='" & gNessuno & "' where CV_Allarme2Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme3Ing='" & gNessuno & "' where CV_Allarme3Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme4Ing='" & gNessuno & "' where CV_Allarme4Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()


                                ' Only the input's maintenance rows (TipoSonda=0) are removed.
                                MySQL = "delete from InterventiManutenzione where IM_ID='" & p.IDIngresso.Replace("'", "''") & "' and IM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from NotificaManutenzione where NM_ID='" & p.IDIngresso.Replace("'", "''") & "' and NM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from ScadenzeManutenzione where SM_ID='" & p.IDIngresso.Replace("'", "''") & "' and SM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from StatoManutenzione where SN_ID='" & p.IDIngresso.Replace("'", "''") & "' and SN_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()


                            Case cAZDB.AZIONE_DB.AD_MODIFICA
                                ' Keeps a renamed input at six steps: pass one made one
                                ' AggiornaForm call for it against two for a deleted input, so the
                                ' bar moves two here.
                                Fatto += 1
                                MyStrFatto = mStrIngresso & p.IDIngresso & mModAll
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)


                                ' Each statement rewrites every row holding the old ID to
                                ' IDIngressoCambia, with both IDs quote-doubled.
                                MySQL = "update StoricoAllarmi set SA_IDIngresso='" & p.IDIngressoCambia.Replace("'", "''") & "' where SA_IDIngresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update AllarmiAttivi set AA_IDIngresso='" & p.IDIngressoCambia.Replace("'", "''") & "' where AA_IDIngresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.CommandTimeout = 3600
                                MyComm.ExecuteNonQuery()

                                MySQL = "update TempAllarmi set TA_IDIng='" & p.IDIngressoCambia.Replace("'", "''") & "' where TA_IDIng='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update RipetizioneAllarmi set RA_Ingresso='" & p.IDIngressoCambia.Replace("'", "''") & "' where RA_Ingresso='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update RiepilogoIngressi set RI_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where RI_ID='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' Channels whose source is the renamed input are pointed at the
                                ' new ID.
                                MySQL = "update ConfCanali set CC_Sorgente='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Sorgente='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' Only whole IDs in the formulas are renamed: T1 becomes T2 in "T1*2", not
                                ' in "T10".
                                MySQL = "select CC_ID, CC_Formula from ConfCanali"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                ' Formulas are read and rewritten inside the same transaction,
                                ' which is why the adapter's command was given MyTrans.
                                Dim Formule As New DataTable
                                Dim MyAdapter As New SqlClient.SqlDataAdapter(MyComm)
                                MyAdapter.Fill(Formule)
                                For Each r As DataRow In Formule.Rows
                                    ' The lookarounds reject a match next to a letter, digit or
                                    ' underscore, and Escape makes characters such as '.' in the
                                    ' ID literal. The lambda returns the new ID as plain text, so
                                    ' a '$' in it is not read as a substitution. IgnoreCase also
                                    ' renames "t1" when the ID is "T1".
                                    Dim Formula As String = System.Text.RegularExpressions.Regex.Replace(r("CC_Formula").ToString, "(?<!\w)" & System.Text.RegularExpressions.Regex.Escape(p.IDIngresso) & "(?!\w)", Function(m) p.IDIngressoCambia, System.Text.RegularExpressions.RegexOptions.IgnoreCase)
                                    ' Only changed formulas are written, with parameters, so
                                    ' formula text needs no quote escaping.
                                    If Formula <> r("CC_Formula").ToString Then
                                        MyComm = New SqlClient.SqlCommand("update ConfCanali set CC_Formula=@Formula where CC_ID=@ID", MyConn)
                                        MyComm.Transaction = MyTrans
                                        MyComm.Parameters.AddWithValue("@Formula", Formula)
                                        MyComm.Parameters.AddWithValue("@ID", r("CC_ID"))
                                        MyComm.ExecuteNonQuery()
                                    End If
                                Next

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                ' Same seven ConfVisualizza slots as deletion, here set to the new
                                ' ID instead of gNessuno.
                                MySQL = "update ConfVisualizza set CV_Ingresso1='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Ingresso1='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Ingresso2='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Ingresso2='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Ingresso3='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Ingresso3='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme1Ing='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Allarme1Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme2Ing='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Allarme2Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme3Ing='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Allarme3Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfVisualizza set CV_Allarme4Ing='" & p.IDIngressoCambia.Replace("'", "''") & "' where CV_Allarme4Ing='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' Renaming an input also rewrites the ten CC_UscitaXY slots, the
                                ' same columns the output rename updates.
                                MySQL = "update ConfCanali set CC_Uscita11='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita11='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita12='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita12='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita21='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita21='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita22='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita22='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita31='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita31='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita32='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita32='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita41='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita41='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita42='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita42='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita51='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita51='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ConfCanali set CC_Uscita52='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita52='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' TipoSonda=0 limits the rename to the input's maintenance rows.
                                MySQL = "update InterventiManutenzione set IM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where IM_ID='" & p.IDIngresso.Replace("'", "''") & "' and IM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update NotificaManutenzione set NM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where NM_ID='" & p.IDIngresso.Replace("'", "''") & "' and NM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ScadenzeManutenzione set SM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where SM_ID='" & p.IDIngresso.Replace("'", "''") & "' and SM_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update StatoManutenzione set SN_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where SN_ID='" & p.IDIngresso.Replace("'", "''") & "' and SN_TipoSonda=0"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                            ' Deleting an output removes no channel: it blanks each CC_UscitaXY
                            ' slot holding the ID, then deletes the output's maintenance rows
                            ' (TipoSonda=1). The label reuses mModAll, as the output rename does.
                            Case cAZDB.AZIONE_DB.AD_CANCELLA_USCITA
                                MyStrFatto = mStrUscita & p.IDIngresso & mModAll
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita11='' where CC_Uscita11='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita12='' where CC_Uscita12='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita21='' where CC_Uscita21='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita22='' where CC_Uscita22='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita31='' where CC_Uscita31='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita32='' where CC_Uscita32='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita41='' where CC_Uscita41='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita42='' where CC_Uscita42='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)
                                AggiornaForm(Fatto, MyMax, MyStrFatto)

                                MySQL = "update ConfCanali set CC_Uscita51='' where CC_Uscita51='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita52='' where CC_Uscita52='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                ' TipoSonda=1 limits the delete to the output's maintenance rows.
                                MySQL = "delete from InterventiManutenzione where IM_ID='" & p.IDIngresso.Replace("'", "''") & "' and IM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from NotificaManutenzione where NM_ID='" & p.IDIngresso.Replace("'", "''") & "' and NM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from ScadenzeManutenzione where SM_ID='" & p.IDIngresso.Replace("'", "''") & "' and SM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "delete from StatoManutenzione where SN_ID='" & p.IDIngresso.Replace("'", "''") & "' and SN_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                            ' Same ten slots and four maintenance tables as output deletion, but
                            ' rewritten to IDIngressoCambia instead of blanked.
                            Case cAZDB.AZIONE_DB.AD_MODIFICA_USCITA
                                MyStrFatto = mStrUscita & p.IDIngresso & mModAll
                                AggiornaForm(Fatto, MyMax, MyStrFatto)
                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita11='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita11='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita12='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita12='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita21='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita21='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita22='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita22='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita31='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita31='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita32='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita32='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                AggiornaForm(Fatto, MyMax, MyStrFatto)

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita41='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita41='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita42='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita42='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)
                                AggiornaForm(Fatto, MyMax, MyStrFatto)

                                MySQL = "update ConfCanali set CC_Uscita51='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita51='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                System.Threading.Thread.Sleep(50)

                                MySQL = "update ConfCanali set CC_Uscita52='" & p.IDIngressoCambia.Replace("'", "''") & "' where CC_Uscita52='" & p.IDIngresso.Replace("'", "''") & "'"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update InterventiManutenzione set IM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where IM_ID='" & p.IDIngresso.Replace("'", "''") & "' and IM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update NotificaManutenzione set NM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where NM_ID='" & p.IDIngresso.Replace("'", "''") & "' and NM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update ScadenzeManutenzione set SM_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where SM_ID='" & p.IDIngresso.Replace("'", "''") & "' and SM_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()

                                MySQL = "update StatoManutenzione set SN_ID='" & p.IDIngressoCambia.Replace("'", "''") & "' where SN_ID='" & p.IDIngresso.Replace("'", "''") & "' and SN_TipoSonda=1"
                                MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                                MyComm.Transaction = MyTrans
                                MyComm.ExecuteNonQuery()


                        End Select

                        ' Runs for every action not skipped, including an Azione matching no Case:
                        ' the common sixth step and removal of the queue row.
                        AggiornaForm(Fatto, MyMax, MyStrFatto)
                        System.Threading.Thread.Sleep(50)

                        ' The queue row is deleted in the same transaction as the action's
                        ' changes, so it disappears only if all of them commit. p.ID is the text
                        ' RiempiCampi made from GD_ID, and CInt turns it back into a number, e.g.
                        ' "42" gives GD_ID=42.
                        MySQL = "delete from GestioneDB where GD_ID=" & CInt(p.ID)
                        MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                        MyComm.Transaction = MyTrans
                        MyComm.ExecuteNonQuery()

                        ' A failure anywhere above, the queue delete included, skips this commit
                        ' and goes to the rollback.
                        MyTrans.Commit()

                    Catch ex As Exception
                        mExMessage = ex.Message
                        MyRet = False
                        Cursor.Current = Cursors.Default
                        ' Undoes only this pass's changes for the action; its pass-one changes
                        ' were already committed on the other connection.
                        MyTrans.Rollback()
                    End Try

                Next
                ' The shrink runs after the loop, outside any transaction and with the 30-second
                ' default timeout. Its failure ends the run before the data database is shrunk.
                MyStrFatto = mOttConf
                AggiornaForm(Fatto, MyMax, MyStrFatto)
                System.Threading.Thread.Sleep(50)
                Try

                    ' The database name is fixed in the statement, not taken from mConnStr.
                    MySQL = "DBCC SHRINKDATABASE(CEAMTF_CONFIG)"
                    MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                    MyComm.ExecuteNonQuery()

                Catch ex As Exception
                    mExMessage = ex.Message
                    MyRet = False
                    Cursor.Current = Cursors.Default
                    mMyForm.Close()
                    Exit Function
                End Try
            End Using
            ' The third pass reopens the measurement database only to shrink it. If opening fails,
            ' the run returns False even though all action changes are already committed.
            Using MyConn As New SqlClient.SqlConnection(mConnectionStringAct)
                Try
                    Cursor.Current = Cursors.WaitCursor
                    MyConn.Open()
                Catch ex As Exception
                    mExMessage = ex.Message
                    MyRet = False
                    Cursor.Current = Cursors.Default
                    mMyForm.Close()
                    Exit Function
                End Try
                MyStrFatto = mOttDati
                AggiornaForm(Fatto, MyMax, MyStrFatto)
                System.Threading.Thread.Sleep(50)
                Try
                    MySQL = "DBCC SHRINKDATABASE(CEAMTF)"
                    MyComm = New SqlClient.SqlCommand(MySQL, MyConn)
                    MyComm.ExecuteNonQuery()

                Catch ex As Exception
                    mExMessage = ex.Message
                    MyRet = False
                    Cursor.Current = Cursors.Default
                    mMyForm.Close()
                    Exit Function
                End Try
            End Using
            ' Normal end: restores the cursor and closes the window; MyRet stays False if any
            ' action or step failed along the way.
            Cursor.Current = Cursors.Default
            mMyForm.Close()
        End If
        Return MyRet


    End Function

    ''' <summary>
    ''' Fills the three parameters for one queued item when the base save runs the stored procedure.
    ''' Azione goes as its enum number in a TinyInt, so it must lie in 0 to 255; the IDs are
    ''' declared VarChar(20).
    ''' </summary>
    Protected Overrides Sub CompilaParametri(ByVal p As cAZDB, ByVal Comm As System.Data.SqlClient.SqlCommand)
        Dim MyPar As SqlClient.SqlParameter
        MyPar = Comm.Parameters.Add("@IDIngresso", SqlDbType.VarChar, 20)
        MyPar.Value = p.IDIngresso
        MyPar = Comm.Parameters.Add("@IDIngressoCambia", SqlDbType.VarChar, 20)
        MyPar.Value = p.IDIngressoCambia
        MyPar = Comm.Parameters.Add("@Azione", SqlDbType.TinyInt)
        MyPar.Value = p.Azione

    End Sub

    ''' <summary>
    ''' Maps one GestioneDB row onto an item. ID is kept as the text of the integer GD_ID, matching
    ''' the collection's String key, and AggiornaStorici converts it back with CInt. CType to String
    ''' throws InvalidCastException when a column is NULL.
    ''' </summary>
    Protected Overrides Sub RiempiCampi(ByVal p As cAZDB, ByVal myRow As System.Data.DataRow)
        With p
            .ID = CType(myRow("GD_ID"), Integer).ToString
            ' Trimming matters because the IDs feed the formula regex, where a trailing space
            ' would prevent a whole-ID match.
            .IDIngresso = CType(myRow("GD_IDIngresso"), String).Trim
            .IDIngressoCambia = CType(myRow("GD_IDIngressoCambia"), String).Trim
            ' A GD_Azione value outside the enum's members is kept as is; AggiornaStorici then
            ' matches no Case for it and only deletes its queue row.
            .Azione = CType(myRow("GD_Azione"), cAZDB.AZIONE_DB)
        End With
    End Sub

    ''' <summary>
    ''' Replaces all nine texts from the "cGestisciDB" section, passing each current text as the
    ''' lookup's second argument. If SetSection returns False nothing changes. Labels are read when
    ''' AggiornaStorici builds them, so call this before a run for it to take effect.
    ''' </summary>
    Public Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        If Lang.SetSection("cGestisciDB") Then
            mStrIngresso = Lang.CercaVoce("StrIngresso", mStrIngresso)
            mCancMis = Lang.CercaVoce("CancMis", mCancMis)
            mModMis = Lang.CercaVoce("ModMis", mModMis)
            mCancAll = Lang.CercaVoce("CancAll", mCancAll)
            mModAll = Lang.CercaVoce("ModAll", mModAll)
            mStrUscita = Lang.CercaVoce("StrUscita", mStrUscita)
            mOttConf = Lang.CercaVoce("OttConf", mOttConf)
            mOttDati = Lang.CercaVoce("OttDati", mOttDati)
            mTitolo = Lang.CercaVoce("Titolo", mTitolo)
        End If
    End Sub

End Class
