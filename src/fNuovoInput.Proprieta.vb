' Holds the dialog's configuration inputs as read/write properties and runs its modal lifecycle.
' Each property stores and returns the assigned reference or value with no checks or copying.
' MyShowDialog records the new-entry flag and then blocks in ShowDialog until a button handler
' closes the form. OK closes only after ValidaCampi succeeds, while Cancel always closes.
Option Explicit On 
Option Strict On

Imports ClassiBase
Imports GestioneUtenti

Partial Public Class fNuovoInput
    Inherits System.Windows.Forms.Form
    Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente)

#Region "PROPRIETA"

    ''' <summary>
    ''' Plain pass-through accessors follow, so a caller and the dialog share whatever list objects
    ''' are assigned here.
    ''' </summary>
    Public Property ListaIngressi() As cConfCanali
        Get
            Return mListaIngressi
        End Get
        Set(ByVal value As cConfCanali)
            mListaIngressi = value
        End Set
    End Property

    Public Property ListaDispositivi() As cListaDispositivi
        Get
            Return ListaDisp
        End Get
        Set(ByVal value As cListaDispositivi)
            ListaDisp = value
        End Set
    End Property

    Public Property ListaSeriali() As cListaSeriali
        Get
            Return ListaSer
        End Get
        Set(ByVal value As cListaSeriali)
            ListaSer = value
        End Set
    End Property

    Public Property ListaUscite() As cConfUscite
        Get
            Return mListaUscite
        End Get
        Set(ByVal value As cConfUscite)
            mListaUscite = value
        End Set
    End Property

    ''' <summary>
    ''' This property and Utente also implement IMyDlgFormGroup, so code typed against that
    ''' interface can set the groups and user without knowing this form.
    ''' </summary>
    Public Property ListaGruppi() As cListaGruppi Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente).ListaGruppi
        Get
            Return mListaGruppi
        End Get
        Set(ByVal value As cListaGruppi)
            mListaGruppi = value
        End Set
    End Property

    Public Property ListaCriticita() As cListaCriticita
        Get
            Return mListaCriticita
        End Get
        Set(ByVal value As cListaCriticita)
            mListaCriticita = value
        End Set
    End Property

    Public Property Utente() As cUtente Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente).Utente
        Get
            Return mUtente
        End Get
        Set(ByVal value As cUtente)
            mUtente = value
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

    Public Property BloccoIndirizzo() As Boolean
        Get
            Return mBloccoIndirizzo
        End Get
        Set(ByVal value As Boolean)
            mBloccoIndirizzo = value
        End Set
    End Property

    Public Property AbilitaManutenzione() As Boolean
        Get
            Return mAbilitaManutenzione
        End Get
        Set(ByVal value As Boolean)
            mAbilitaManutenzione = value
        End Set
    End Property

#End Region '"PROPRIETA"

#Region "FUNZIONI"

#Region "DEFAULT"

    ''' <summary>
    ''' ValidaCampi gates closing. If it returns False, DialogResult is left unset and the form
    ''' stays open so the user can correct the fields.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If ValidaCampi() Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Cancel skips validation, so ShowDialog returns Cancel even when the fields are invalid.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The result is the DialogResult set by the button handlers. Closing the window from its title
    ''' bar makes a modal form return Cancel.
    ''' </summary>
    Public Function MyShowDialog(ByVal iNuovo As Boolean) As System.Windows.Forms.DialogResult Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente).MyShowDialog
        ' The flag is stored before ShowDialog so that it is already set while the form loads and
        ' runs.
        mNuovo = iNuovo
        Return Me.ShowDialog()
    End Function

#End Region

#End Region

End Class
