' A configuration form for inputs and their criticalities. It holds no data of its own: every
' property and every toolbar action is passed to a fConfCanaliClass instance kept in Contenuto.
' Most actions call the base form's handler first and then the same operation on Contenuto. Load
' gives Contenuto the two grids and the status label, so Contenuto can only use them after that. A
' tab control switches between the inputs grid and the criticality grid, and the selected tab
' decides which commands are enabled and how Modifica is routed.
Imports ClassiBase
Imports GestioneUtenti

Public Class fConfCanali
    Inherits ClassiBase.fCollPlus

    ''' <summary>
    ''' Single owner of this form's state; each property below reads and writes through it.
    ''' </summary>
    Private Contenuto As New fConfCanaliClass

    ''' <summary>
    ''' Default message fragments and captions, replaced by UpdateLanguage when the language file
    ''' has the matching keys.
    ''' </summary>
    Private mStrMaxIngressi As String = "Il numero massimo di ingressi è "
    Private mNoIngressi As String = ". Impossibile configurare un nuovo ingresso. "
    Private mIngressi As String = "Ingressi"
    Private mCriticita As String = "Criticità"

    Public Overloads Property Path() As String
        Get
            Path = Contenuto.Path
        End Get
        Set(ByVal value As String)
            Contenuto.Path = value
        End Set
    End Property

    Public Shadows Property Utente() As cUtente
        Get
            Utente = Contenuto.Utente
        End Get
        Set(ByVal value As cUtente)
            Contenuto.Utente = value
        End Set
    End Property
    Public Shadows Property AbilitaManutenzione() As Boolean
        Get
            AbilitaManutenzione = Contenuto.AbilitaManutenzione
        End Get
        Set(ByVal value As Boolean)
            Contenuto.AbilitaManutenzione = value
        End Set
    End Property
    ''' <summary>
    ''' Maps to Contenuto.ConnectionString, while CustomConnectionString below sets the separate
    ''' ConnectionStringAct.
    ''' </summary>
    Public Overloads Property ConnectionStringConf() As String
        Get
            ConnectionStringConf = Contenuto.ConnectionString
        End Get
        Set(ByVal value As String)
            Contenuto.ConnectionString = value
        End Set
    End Property

    Public Overloads Property SaveDirectory() As String
        Get
            SaveDirectory = Contenuto.SaveDirectory
        End Get
        Set(ByVal value As String)
            Contenuto.SaveDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' Zero or negative means no limit, because Nuovo and Copia apply the cap only when this is
    ''' greater than zero.
    ''' </summary>
    Public Property MaxIngressi() As Integer
        Get
            MaxIngressi = Contenuto.MaxIngressi
        End Get
        Set(ByVal value As Integer)
            Contenuto.MaxIngressi = value
        End Set
    End Property

    Public Property BloccoIndirizzi() As Boolean
        Get
            BloccoIndirizzi = Contenuto.BloccoIndirizzi
        End Get
        Set(ByVal value As Boolean)
            Contenuto.BloccoIndirizzi = value
        End Set
    End Property

    Public Property BloccoDispositivi() As Boolean
        Get
            BloccoDispositivi = Contenuto.BloccoDispositivi
        End Get
        Set(ByVal value As Boolean)
            Contenuto.BloccoDispositivi = value
        End Set
    End Property

    Public Property UnicoDispositivo() As String
        Get
            UnicoDispositivo = Contenuto.UnicoDispositivo
        End Get
        Set(ByVal value As String)
            Contenuto.UnicoDispositivo = value
        End Set
    End Property

    Protected Overrides Sub CustomConnectionString(ByVal Str As String)
        Contenuto.ConnectionStringAct = Str
    End Sub

    ''' <summary>
    ''' The getter reads Contenuto's value, but the setter writes to the base form's ExitSalva.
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

    Public Overrides ReadOnly Property Modificato() As Boolean
        Get
            Modificato = Contenuto.Modificato
        End Get
    End Property

    ''' <summary>
    ''' Refuses to add an entry once the count of Tipi reaches the cap. For example, with
    ''' MaxIngressi 8 and 8 Tipi, the user sees "Il numero massimo di ingressi è 8. Impossibile
    ''' configurare un nuovo ingresso." With MaxIngressi 0 the entry is always added.
    ''' </summary>
    Protected Overrides Sub Nuovo(ByVal e As System.EventArgs)
        Dim bRes As Boolean = True

        If Contenuto.MaxIngressi > 0 _
            AndAlso Contenuto.MyTableCollection.Tipi.Count >= Contenuto.MaxIngressi Then
            bRes = False
        End If

        If bRes Then
            ' The base handler runs before Contenuto adds the row.
            MyBase.Nuovo(e)
            Contenuto.Nuovo(e)
        Else
            MsgBox(mStrMaxIngressi & Contenuto.MaxIngressi & mNoIngressi, _
                        MsgBoxStyle.Exclamation, Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' On the first tab this edits the selected input. On any other tab it edits the criticality
    ''' grid through ModificaCrit.
    ''' </summary>
    Protected Overrides Sub Modifica(ByVal e As System.EventArgs)
        MyBase.Modifica(e)

        If TabControl1.SelectedIndex = 0 Then
            Contenuto.Modifica(e)
        Else
            Contenuto.ModificaCrit()
        End If
    End Sub

    ''' <summary>
    ''' Applies the same cap as Nuovo, because a copy also adds an entry.
    ''' </summary>
    Protected Overrides Sub Copia(ByVal e As System.EventArgs)
        Dim bRes As Boolean = True

        If Contenuto.MaxIngressi > 0 _
            AndAlso Contenuto.MyTableCollection.Tipi.Count >= Contenuto.MaxIngressi Then
            bRes = False
        End If

        If bRes Then
            MyBase.Copia(e)
            Contenuto.Copia(e)
        Else
            MsgBox(mStrMaxIngressi & Contenuto.MaxIngressi & mNoIngressi, _
                        MsgBoxStyle.Exclamation, Me.Text)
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

    ''' <summary>
    ''' The result comes only from Contenuto; the base form's loading is not called.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean
        CaricaDati = Contenuto.CaricaDati()
    End Function

    ''' <summary>
    ''' The event args are passed on, so Contenuto can act on the closing, for example by cancelling
    ''' it.
    ''' </summary>
    Private Sub fConfCanali_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Contenuto.BaseFormClosing(e)
    End Sub

    ''' <summary>
    ''' These grid and label references must be set before Contenuto works with rows or reports
    ''' status.
    ''' </summary>
    Private Sub fConfCanali_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Contenuto.Dgw = dgwConfCanali
        Contenuto.StatusLabel = StatusLabel()
        Contenuto.GridCrit = dgwCrit
    End Sub

    ''' <summary>
    ''' On the criticality tab, new, copy, delete and ToolStripButton2 are disabled, and the base
    ''' menu caption follows the active tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 0 Then
            Me.NuovoToolStripButton.Enabled = True
            Me.NuovoToolStripMenuItem.Enabled = True
            Me.CopiaToolStripButton.Enabled = True
            Me.CopiaToolStripMenuItem.Enabled = True
            Me.EliminaToolStripMenuItem.Enabled = True
            Me.ToolStripButton2.Enabled = True
            Me.BaseMenuItem.Text = mIngressi
        Else
            Me.NuovoToolStripButton.Enabled = False
            Me.NuovoToolStripMenuItem.Enabled = False
            Me.CopiaToolStripButton.Enabled = False
            Me.CopiaToolStripMenuItem.Enabled = False
            Me.EliminaToolStripMenuItem.Enabled = False
            Me.ToolStripButton2.Enabled = False
            Me.BaseMenuItem.Text = mCriticita
        End If
    End Sub

    ''' <summary>
    ''' Each lookup passes the current text as the fallback, so missing keys keep the existing
    ''' wording. Column keys are numbered from 1, so column index 0 reads "dgwConfCanaliCol1". The
    ''' loops expect at least 62 and 7 grid columns.
    ''' </summary>
    Public Overrides Sub UpdateLanguage(ByVal Lang As cLanguage)
        Dim ind As Integer

        If Lang.SetSection("fConfCanali") Then
            mStrMaxIngressi = Lang.CercaVoce("StrMaxIngressi", mStrMaxIngressi)
            mNoIngressi = Lang.CercaVoce("NoIngressi", mNoIngressi)
            mIngressi = Lang.CercaVoce("Ingressi", mIngressi)
            mCriticita = Lang.CercaVoce("Criticita", mCriticita)

            TabPage2.Text = Lang.CercaVoce("CriticitaAll", TabPage2.Text)

            Me.Text = Lang.CercaVoce("Title", Me.Text)

            For ind = 0 To 61
                dgwConfCanali.Columns(ind).HeaderText = _
                        Lang.CercaVoce("dgwConfCanaliCol" & (ind + 1), _
                            dgwConfCanali.Columns(ind).HeaderText)
            Next

            For ind = 0 To 6
                dgwCrit.Columns(ind).HeaderText = _
                        Lang.CercaVoce("dgwCritCol" & (ind + 1), _
                            dgwCrit.Columns(ind).HeaderText)
            Next
        End If

        ' This is set outside the section check, so the first tab gets the default caption even
        ' when the section is missing.
        TabPage1.Text = mIngressi

        MyBase.UpdateLanguage(Lang)

        ' The tab-dependent toolbar state is applied again after the base call, so the buttons and
        ' menu caption match the selected tab whatever the base call set.
        If TabControl1.SelectedIndex = 0 Then
            Me.NuovoToolStripButton.Enabled = True
            Me.NuovoToolStripMenuItem.Enabled = True
            Me.CopiaToolStripButton.Enabled = True
            Me.CopiaToolStripMenuItem.Enabled = True
            Me.EliminaToolStripMenuItem.Enabled = True
            Me.ToolStripButton2.Enabled = True
            Me.BaseMenuItem.Text = mIngressi
        Else
            Me.NuovoToolStripButton.Enabled = False
            Me.NuovoToolStripMenuItem.Enabled = False
            Me.CopiaToolStripButton.Enabled = False
            Me.CopiaToolStripMenuItem.Enabled = False
            Me.EliminaToolStripMenuItem.Enabled = False
            Me.ToolStripButton2.Enabled = False
            Me.BaseMenuItem.Text = mCriticita
        End If

        ' Contenuto is translated last, after the form's own texts.
        Contenuto.UpdateLanguage(Lang)
    End Sub


End Class
