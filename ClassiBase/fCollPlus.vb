''' <summary>
''' The base window of a collection: a menu and a toolbar with New, Edit, Copy, Delete and Save,
''' and a status bar. Each command calls its Overridable action, which the derived window
''' overrides. The host sets the connection strings and folders, calls CaricaDati, shows the
''' window and, after it closes, reads Applica.
''' </summary>
Public Class fCollPlus
    Inherits System.Windows.Forms.Form
    Implements ILanguage

    ''' <summary>
    ''' Each menu item, button and label is Protected Friend WithEvents, so a derived window can
    ''' reach or retext it, and the Handles clauses below stay attached whenever a field is
    ''' assigned.
    ''' </summary>
    Protected Friend WithEvents MenuStrip1 As MenuStrip
    Protected Friend WithEvents BaseMenuItem As ToolStripMenuItem
    Protected Friend WithEvents NuovoToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents ModificaToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents CopiaToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents EliminaToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents SalvaToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents EsciToolStripMenuItem As ToolStripMenuItem
    Protected Friend WithEvents ToolStrip1 As ToolStrip
    Protected Friend WithEvents NuovoToolStripButton As ToolStripButton
    Protected Friend WithEvents ModificaToolStripButton As ToolStripButton
    Protected Friend WithEvents CopiaToolStripButton As ToolStripButton
    ''' <summary>
    ''' ToolStripButton2 is the toolbar's Delete command and shares Elimina_Click with the Delete
    ''' menu item.
    ''' </summary>
    Protected Friend WithEvents ToolStripButton2 As ToolStripButton
    Protected Friend WithEvents SalvaToolStripButton As ToolStripButton
    Protected Friend WithEvents StatusStrip1 As StatusStrip
    Protected Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel

    ''' <summary>
    ''' The string settings start empty rather than Nothing, so their getters return "" until the
    ''' host sets them.
    ''' </summary>
    Private mConnStr As String = ""
    Private mConnStrConf As String = ""
    Private mPath As String = ""
    Private mSaveDirectory As String = ""
    ''' <summary>
    ''' mApplica starts False, so a host reading Applica after a window that never set it gets
    ''' False.
    ''' </summary>
    Private mExitSalva As Boolean = True
    Private mApplica As Boolean = False

    Public Sub New()
        MenuStrip1 = New MenuStrip
        BaseMenuItem = New ToolStripMenuItem("Archivio")
        NuovoToolStripMenuItem = New ToolStripMenuItem("Nuovo")
        ModificaToolStripMenuItem = New ToolStripMenuItem("Modifica")
        CopiaToolStripMenuItem = New ToolStripMenuItem("Copia")
        EliminaToolStripMenuItem = New ToolStripMenuItem("Elimina")
        SalvaToolStripMenuItem = New ToolStripMenuItem("Salva")
        EsciToolStripMenuItem = New ToolStripMenuItem("Esci")
        ' The separators set Salva and Esci apart from the four edit commands; Esci exists only in
        ' the menu, with no toolbar button.
        BaseMenuItem.DropDownItems.AddRange(New ToolStripItem() {NuovoToolStripMenuItem, ModificaToolStripMenuItem, CopiaToolStripMenuItem, EliminaToolStripMenuItem, New ToolStripSeparator, SalvaToolStripMenuItem, New ToolStripSeparator, EsciToolStripMenuItem})
        MenuStrip1.Items.Add(BaseMenuItem)
        ToolStrip1 = New ToolStrip
        NuovoToolStripButton = New ToolStripButton("Nuovo")
        ModificaToolStripButton = New ToolStripButton("Modifica")
        CopiaToolStripButton = New ToolStripButton("Copia")
        ToolStripButton2 = New ToolStripButton("Elimina")
        SalvaToolStripButton = New ToolStripButton("Salva")
        ToolStrip1.Items.AddRange(New ToolStripItem() {NuovoToolStripButton, ModificaToolStripButton, CopiaToolStripButton, ToolStripButton2, New ToolStripSeparator, SalvaToolStripButton})
        StatusStrip1 = New StatusStrip
        ToolStripStatusLabel1 = New ToolStripStatusLabel("Pronto")
        StatusStrip1.Items.Add(ToolStripStatusLabel1)
        ' Docking works from the last added control, so adding the toolbar before the menu puts
        ' the menu at the top with the toolbar under it; the status strip docks to the bottom.
        Controls.Add(ToolStrip1)
        Controls.Add(MenuStrip1)
        Controls.Add(StatusStrip1)
        ' This makes MenuStrip1 the form's main menu, which the form uses for keyboard menu access
        ' and MDI merging.
        MainMenuStrip = MenuStrip1
        ' The Italian text is the key of each command in the language file.
        For Each voce As ToolStripItem In Comandi()
            ' The Tag is set once, before any translation, so later UpdateLanguage calls still
            ' look up "Nuovo" even after the Text has become another language's word.
            voce.Tag = voce.Text
        Next
    End Sub

    ''' <summary>
    ''' The one list of translatable items, shared by the constructor and UpdateLanguage: the eleven
    ''' menu items and buttons plus the status label, but not BaseMenuItem, so a MenuText set by the
    ''' host survives a language change.
    ''' </summary>
    Private Function Comandi() As ToolStripItem()
        Return New ToolStripItem() {NuovoToolStripMenuItem, ModificaToolStripMenuItem, CopiaToolStripMenuItem, EliminaToolStripMenuItem, SalvaToolStripMenuItem, EsciToolStripMenuItem, NuovoToolStripButton, ModificaToolStripButton, CopiaToolStripButton, ToolStripButton2, SalvaToolStripButton, ToolStripStatusLabel1}
    End Function

#Region " Impostazioni dell'host "
    ''' <summary>
    ''' The connection string of the window's data; the derived window passes it on in
    ''' CustomConnectionString.
    ''' </summary>
    Public Property ConnectionString() As String
        Get
            Return mConnStr
        End Get
        Set(ByVal value As String)
            ' The value is stored before CustomConnectionString runs, so an override that reads
            ' ConnectionString already sees the new string.
            mConnStr = value
            CustomConnectionString(value)
        End Set
    End Property

    ''' <summary>
    ''' Runs on every set of ConnectionString; the base does nothing, and overrides pass the string
    ''' on to their own data objects.
    ''' </summary>
    Protected Overridable Sub CustomConnectionString(ByVal Str As String)
    End Sub

    ''' <summary>
    ''' ConnectionStringConf, Path and SaveDirectory are only stored here; the base window does not
    ''' act on them.
    ''' </summary>
    Public Property ConnectionStringConf() As String
        Get
            Return mConnStrConf
        End Get
        Set(ByVal value As String)
            mConnStrConf = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return mPath
        End Get
        Set(ByVal value As String)
            mPath = value
        End Set
    End Property

    Public Property SaveDirectory() As String
        Get
            Return mSaveDirectory
        End Get
        Set(ByVal value As String)
            mSaveDirectory = value
        End Set
    End Property

    ''' <summary>
    ''' Whether closing the window asks to save unsaved changes.
    ''' </summary>
    Public Overridable Property ExitSalva() As Boolean
        Get
            Return mExitSalva
        End Get
        Set(ByVal value As Boolean)
            mExitSalva = value
        End Set
    End Property

    ''' <summary>
    ''' After closing: the user chose to apply the saved configuration.
    ''' </summary>
    Public Overridable Property Applica() As Boolean
        Get
            Return mApplica
        End Get
        Protected Set(ByVal value As Boolean)
            mApplica = value
        End Set
    End Property

    ''' <summary>
    ''' Something was saved while the window was open.
    ''' </summary>
    Public Overridable ReadOnly Property Modificato() As Boolean
        Get
            ' The base always reports no save, so a derived window must override this for the host
            ' to see True.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The base loads nothing and returns True; an override returns False when loading fails, as
    ''' cFormClassGroup does.
    ''' </summary>
    Public Overridable Function CaricaDati() As Boolean
        Return True
    End Function
#End Region

#Region " Aspetto "
    ''' <summary>
    ''' Lets derived windows write messages on the status bar; UpdateLanguage resets its text to the
    ''' entry for "Pronto" whenever the section is found.
    ''' </summary>
    Protected ReadOnly Property StatusLabel() As ToolStripStatusLabel
        Get
            Return ToolStripStatusLabel1
        End Get
    End Property

    Public Property CopiaVisible() As Boolean
        Get
            Return CopiaToolStripButton.Visible
        End Get
        Set(ByVal value As Boolean)
            ' The button and the menu item are set together, so this property never shows Copy in
            ' one place and hides it in the other.
            CopiaToolStripButton.Visible = value
            CopiaToolStripMenuItem.Visible = value
        End Set
    End Property

    Public Property MenuText() As String
        Get
            Return BaseMenuItem.Text
        End Get
        Set(ByVal value As String)
            BaseMenuItem.Text = value
        End Set
    End Property

    Public Overridable Sub UpdateLanguage(ByVal Lang As cLanguage) Implements ILanguage.UpdateLanguage
        ' Items are retexted only when the "fCollPlus" section exists; otherwise they keep their
        ' current text. Each lookup uses the fixed Tag key and passes the current text as the
        ' second argument.
        If Lang.SetSection("fCollPlus") Then
            For Each voce As ToolStripItem In Comandi()
                voce.Text = Lang.CercaVoce(CStr(voce.Tag), voce.Text)
            Next
        End If
    End Sub
#End Region

#Region " Azioni "
    ''' <summary>
    ''' The five actions are empty in the base, so a command does nothing until a derived window
    ''' overrides it; e is the click's EventArgs, passed on unchanged.
    ''' </summary>
    Protected Overridable Sub Nuovo(ByVal e As EventArgs)
    End Sub

    Protected Overridable Sub Modifica(ByVal e As EventArgs)
    End Sub

    Protected Overridable Sub Copia(ByVal e As EventArgs)
    End Sub

    Protected Overridable Sub Elimina(ByVal e As EventArgs)
    End Sub

    Protected Overridable Sub Salva(ByVal e As EventArgs)
    End Sub

    ''' <summary>
    ''' Each handler serves both the toolbar button and the menu item of one command, so both routes
    ''' reach the same Overridable action.
    ''' </summary>
    Private Sub Nuovo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NuovoToolStripButton.Click, NuovoToolStripMenuItem.Click
        Nuovo(e)
    End Sub

    Private Sub Modifica_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ModificaToolStripButton.Click, ModificaToolStripMenuItem.Click
        Modifica(e)
    End Sub

    Private Sub Copia_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CopiaToolStripButton.Click, CopiaToolStripMenuItem.Click
        Copia(e)
    End Sub

    Private Sub Elimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton2.Click, EliminaToolStripMenuItem.Click
        Elimina(e)
    End Sub

    Private Sub Salva_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SalvaToolStripButton.Click, SalvaToolStripMenuItem.Click
        Salva(e)
    End Sub

    Private Sub Esci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EsciToolStripMenuItem.Click
        ' Close runs the form's normal closing sequence, the same as the title-bar close button.
        Close()
    End Sub
#End Region
End Class
