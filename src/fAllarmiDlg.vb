''' <summary>
''' Dialog that lists the alarm settings of one cIngresso in the dgwAllarmi grid. Ingresso and
''' ConnectionString must both be set before the form loads, because Load reads them without
''' checking. On load, the criticality list is filled using that connection string. Then one grid
''' row is added for each alarm index 0 to 3, plus a "Com" row for index 4. Each row turns its codes
''' into text through VariabiliGlobali helpers and criticality names. UpdateLanguage replaces the
''' title and column headers with entries from the "fAllarmiDlg" language section.
''' </summary>
Public Class fAllarmiDlg
    Implements ClassiBase.ILanguage

    Private mIngresso As cIngresso
    ''' <summary>
    ''' Its Tipi collection maps each criticality code to a Criticita, whose Nome fills the
    ''' criticality column.
    ''' </summary>
    Private mListaCriticita As New ConfigurazioneCanali.cListaCriticita
    Private mConnStr As String
    ' il costruttore
    Sub New()

        ' la chiamata è richiesta dalla finestra di progettazione
        InitializeComponent()

    End Sub
    Public Property Ingresso() As cIngresso
        Get
            Return mIngresso
        End Get
        Set(ByVal value As cIngresso)
            mIngresso = value
        End Set
    End Property
    Public Property ConnectionString() As String
        Get
            Return mConnStr
        End Get
        Set(ByVal value As String)
            mConnStr = value
        End Set
    End Property
    ' il caricamento della form
    Private Sub fAllarmiDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer

        Me.Text = mIngresso.ID & " - " & Me.Text

        dgwAllarmi.Rows.Clear()

        ' The connection string must be assigned before CaricaDati, which fills the list that the
        ' Tipi lookups below depend on.
        mListaCriticita.ConnectionString = mConnStr
        mListaCriticita.CaricaDati()

        ' Indexes 0 to 3 are shown as rows 1 to 4, while index 4 becomes the Com row after the
        ' loop, with no alarm type or set point.
        For i = 0 To 3
            dgwAllarmi.Rows.Add(i + 1, _
                                VariabiliGlobali.StringaTipoAllarme(mIngresso.Allarme(i)), _
                                mIngresso.SetPoint(i), _
                                mIngresso.Ritardo(i), _
                                CType(mListaCriticita.Tipi.Item(mIngresso.Criticita(i)), ConfigurazioneCanali.Criticita).Nome, _
                                VariabiliGlobali.StringaTipoAttività(mIngresso.Attivita1(i)), _
                                mIngresso.Uscita1(i), _
                                VariabiliGlobali.StringaTipoAttività(mIngresso.Attivita2(i)), _
                                mIngresso.Uscita2(i))
        Next

        ' questa è la riga COM
        dgwAllarmi.Rows.Add("Com", "", "", mIngresso.Ritardo(4), CType(mListaCriticita.Tipi.Item(mIngresso.Criticita(4)), ConfigurazioneCanali.Criticita).Nome, _
                                VariabiliGlobali.StringaTipoAttività(mIngresso.Attivita1(4)), _
                                mIngresso.Uscita1(4), _
                                VariabiliGlobali.StringaTipoAttività(mIngresso.Attivita2(4)), _
                                mIngresso.Uscita2(4))

        ' togliamo la selezione di default
        dgwAllarmi.ClearSelection()

    End Sub
    Public Sub UpdateLanguage(ByVal Lang As ClassiBase.cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        Dim i As Integer

        If Lang.SetSection("fAllarmiDlg") Then
            Me.Text = Lang.CercaVoce("Title", Me.Text)
            For i = 0 To dgwAllarmi.Columns.Count - 1
                ' Keys are one-based: column 0 looks up "dgwAllarmi1", with the current header
                ' passed as fallback.
                dgwAllarmi.Columns(i).HeaderText = Lang.CercaVoce("dgwAllarmi" & i + 1, dgwAllarmi.Columns(i).HeaderText)
            Next
        End If
    End Sub
End Class
