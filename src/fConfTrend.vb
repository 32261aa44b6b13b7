' A form that passes almost all of its work to one fConfTrendClass instance: property reads, the
' connection string, data loading, closing, and the Nuovo, Modifica, Copia, Elimina and Salva
' commands. Each command override runs the base fCollPlus version first and then the same method
' on the helper. On Load the helper is given the dgwConfTrend grid and the status label, so it has
' no grid to work on before that event.
Imports ClassiBase
Public Class fConfTrend
    Inherits fCollPlus
    ''' <summary>
    ''' Created with the form and never replaced, so every wrapper below reads the same state.
    ''' </summary>
    Dim Contenuto As New fConfTrendClass


    Public Property Utente() As GestioneUtenti.cUtente
        Get
            Return Contenuto.Utente
        End Get
        Set(ByVal value As GestioneUtenti.cUtente)
            Contenuto.Utente = value
        End Set
    End Property
    Public Property MaxIngressi() As Int32
        Get
            Return Contenuto.MaxIngressi
        End Get
        Set(ByVal value As Int32)
            Contenuto.MaxIngressi = value
        End Set
    End Property

    Protected Overrides Sub CustomConnectionString(ByVal Str As String)
        Contenuto.ConnectionString = Str
    End Sub
    Public Overrides Property ExitSalva() As Boolean
        Get
            Return Contenuto.ExitSalva

        End Get
        Set(ByVal value As Boolean)
            ' Reads come from Contenuto, but writes go to the base class, so the getter does not
            ' return this value unless the helper changes too.
            MyBase.ExitSalva = value
        End Set
    End Property
    Public Overrides Property Applica() As Boolean
        Get

            Return Contenuto.Applica
        End Get
        Protected Set(ByVal value As Boolean)
            ' Same split as ExitSalva: the value is read from the helper but written to the base.
            MyBase.Applica = value
        End Set
    End Property
    Public Overrides ReadOnly Property Modificato() As Boolean
        Get
            Return Contenuto.Modificato
        End Get
    End Property
    Private Sub fConfTrend_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Contenuto.BaseFormClosing(e)
    End Sub

    Private Sub fConfTrend_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Contenuto.Dgw = dgwConfTrend

        Contenuto.StatusLabel = Me.StatusLabel
    End Sub

    Protected Overrides Sub Nuovo(ByVal e As System.EventArgs)
        MyBase.Nuovo(e)
        Contenuto.Nuovo(e)
    End Sub

    Protected Overrides Sub Modifica(ByVal e As System.EventArgs)
        MyBase.Modifica(e)
        Contenuto.Modifica(e)
    End Sub

    Protected Overrides Sub Copia(ByVal e As System.EventArgs)
        MyBase.Copia(e)
        Contenuto.Copia(e)
    End Sub

    Protected Overrides Sub Elimina(ByVal e As System.EventArgs)
        MyBase.Elimina(e)
        Contenuto.Elimina(e)
    End Sub

    Protected Overrides Sub Salva(ByVal e As System.EventArgs)
        MyBase.Salva(e)
        Contenuto.Salva(e)
    End Sub


    Public Overrides Function CaricaDati() As Boolean
        Return Contenuto.CaricaDati

    End Function

    Public Overrides Sub UpdateLanguage(ByVal Lang As cLanguage)
        If Lang.SetSection("fConfTrend") Then
            Me.Text = Lang.CercaVoce("Title", Me.Text)
            BaseMenuItem.Text = Lang.CercaVoce("Menu", BaseMenuItem.Text)
            ' Covers columns 0 to 26, so the grid needs at least 27 columns. Column 0 uses key
            ' dgwConfTrendCol1 and keeps its current header when no entry is found.
            For I As Int32 = 0 To 26
                dgwConfTrend.Columns(I).HeaderText = Lang.CercaVoce("dgwConfTrendCol" & I + 1, dgwConfTrend.Columns(I).HeaderText)
            Next

        End If

        ' Runs even when the section is missing, so base and helper texts are always refreshed.
        MyBase.UpdateLanguage(Lang)
        Contenuto.UpdateLanguage(Lang)
    End Sub


End Class
