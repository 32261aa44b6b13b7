' Defines a designer-generated Windows Forms dialog that works on one cIngresso, exposed through
' the IMyDlgFormGroup contract together with a cListaGruppi and a cUtente. It declares the
' dialog's controls, and then per-instance state: control arrays, configuration lists, flags and
' default Italian message texts. The constructor calls InitializeComponent, which creates the
' declared controls. Logic that fills the arrays and lists is kept outside this part of the class.
Imports ClassiBase
Imports System.IO
Imports GestioneUtenti


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class fNuovoInput
    Inherits System.Windows.Forms.Form
    Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente)

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing check keeps the finalizer path from touching managed objects, and the
        ' Nothing check covers a form whose designer created no container components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' This runs on both paths so the base Form still releases its window handle and child
        ' controls.
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events with Handles clauses; each field
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents cbVariabile As System.Windows.Forms.ComboBox
    Friend WithEvents bAvanzate As System.Windows.Forms.Button
    Friend WithEvents cbPorta As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents nudRit1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRit2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRit3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRit4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRit5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lImmagine As System.Windows.Forms.Label
    Friend WithEvents bImmagine As System.Windows.Forms.Button
    Friend WithEvents ofdCanali As System.Windows.Forms.OpenFileDialog
    Friend WithEvents bCanc As System.Windows.Forms.Button
    Friend WithEvents bAnteprima As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents cbCrit1 As System.Windows.Forms.ComboBox
    Friend WithEvents cbCrit2 As System.Windows.Forms.ComboBox
    Friend WithEvents cbCrit3 As System.Windows.Forms.ComboBox
    Friend WithEvents cbCrit4 As System.Windows.Forms.ComboBox
    Friend WithEvents cbCrit5 As System.Windows.Forms.ComboBox
    Friend WithEvents gbDataLogger As System.Windows.Forms.GroupBox
    Friend WithEvents cbAbilitato As System.Windows.Forms.CheckBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cbDataLogger As System.Windows.Forms.CheckBox
    Friend WithEvents nudDownload As System.Windows.Forms.NumericUpDown
    Friend WithEvents cbUscita11 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita21 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita31 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita41 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita51 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita12 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita22 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita32 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita42 As System.Windows.Forms.ComboBox
    Friend WithEvents cbUscita52 As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents bAnteProc As System.Windows.Forms.Button
    Friend WithEvents bCancProc As System.Windows.Forms.Button
    Friend WithEvents bProc As System.Windows.Forms.Button
    Friend WithEvents lProcedura As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents bAnteVarie As System.Windows.Forms.Button
    Friend WithEvents bCancVarie As System.Windows.Forms.Button
    Friend WithEvents bVarie As System.Windows.Forms.Button
    Friend WithEvents lVarie As System.Windows.Forms.Label
    Friend WithEvents tbFormula As System.Windows.Forms.TextBox
    Friend WithEvents cbSorgente As System.Windows.Forms.ComboBox
    Friend WithEvents cbInCalibr As System.Windows.Forms.CheckBox
    Friend WithEvents cbInManut As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Field initializers run before the constructor body, so this input object exists even before
    ''' InitializeComponent runs and is never Nothing at first.
    ''' </summary>
    Dim MyIngr As New cIngresso
    ''' <summary>
    ''' VB array bounds are upper indexes, not counts: (4) gives five slots, 0 to 4.
    ''' </summary>
    Dim MyCBAll(4) As ComboBox
    ''' <summary>
    ''' An upper bound of 5 gives six slots, 0 to 5, for the five cbCrit controls. Every slot starts
    ''' as Nothing and must be assigned before it is read.
    ''' </summary>
    Dim MyCBCrit(5) As ComboBox
    Dim MyNUDSp(4) As NumericUpDown
    Dim MyNUDRit(5) As NumericUpDown
    ''' <summary>
    ''' Two-dimensional bounds (5, 2) give 6 × 3 = 18 slots, while the form declares ten cbUscita
    ''' controls named with two digits, 11 through 52.
    ''' </summary>
    Dim MyCBAz(5, 2) As ComboBox
    Dim MyCBUscita(5, 2) As ComboBox
    ''' <summary>
    ''' These list fields have no New, so they stay Nothing until assigned, unlike MySer and mUtente
    ''' below.
    ''' </summary>
    Dim ListaDisp As cListaDispositivi
    Dim ListaSer As cListaSeriali
    Dim mListaUscite As cConfUscite
    Dim mListaGruppi As cListaGruppi
    Dim mListaCriticita As cListaCriticita
    Dim MySer As New cImpSeriale
    Dim mAbilitaManutenzione As Boolean

    Dim mListaIngressi As cConfCanali

    Dim mUtente As New cUtente
    Dim mSaveDirectory As String
    ''' <summary>
    ''' Starts False, so nothing blocks the address until code sets this flag.
    ''' </summary>
    Dim mBloccoIndirizzo As Boolean = False

    ''' <summary>
    ''' Handlers attach through AddHandler or a WithEvents reference; raising the event with no
    ''' handlers attached does nothing.
    ''' </summary>
    Public Event UserActive As UserActiveEventHandler
    'variabile globale che gestisce lo stato dello schermo (nuovo/modifica)
    Private mNuovo As Boolean = True
    'variabile per la gestione della lingua
    Dim mLang As cLanguage

    ''' <summary>
    ''' The texts are Dim fields, not constants, so each instance holds its own copy and can replace
    ''' it, for example with text from mLang.
    ''' </summary>
    Dim IMM_MESS As String = "Nessuna immagine associata"
    Dim FILE_MESS As String = "Nessun file associato"
    Dim mIDNullo As String = "Il campo ID non può essere nullo"
    Dim mIPInvalido As String = "Indirizzo IP non valido"
    Dim mIngrGr As String = "L'ingresso deve avere almeno un gruppo di appartenenza"
    Dim mScegliSeriale As String = "Scegliere una porta seriale valida"
    Dim mEthernet As String = "Ethernet"
    Dim mSeriale As String = "Seriale"
    Dim mEthSer As String = "Ethernet/Seriale"
    Dim mSerCell As String = "Seriale/Cellulare"
    Dim mAnalogico As String = "Analogico"
    Dim mDigitale As String = "Digitale"
    Dim mPortaIP As String = "Porta/Ip Nodo:"
    Dim mPortaCell As String = "Porta/N. Cell:"
    Dim mNo As String = "NO"
    Dim mNuovoIngr As String = "Nuovo Ingresso"
    Dim mModIngr As String = "Modifica Ingresso"
    ''' <summary>
    ''' mPortaSeriale ends without a space and mNoDisp starts with one, so they are sentence
    ''' fragments, not complete messages.
    ''' </summary>
    Dim mPortaSeriale As String = "La porta seriale COM"
    Dim mNoDisp As String = " non è disponibile"
    Dim mNoPorta As String = "Nessuna porta seriale presente."
    Dim mAltro As String = "Altro"
    Dim mErr As String = "Errore: "
    Dim mMsgBoxCap As String = "Attenzione"
    Dim mImmagine As String = "Immagine"
    Dim mFile As String = "File"
    ''' <summary>
    ''' mFileStr ends with a space and mSovra begins with one, so these also read as halves of a
    ''' single question.
    ''' </summary>
    Dim mFileStr As String = "Il file "
    Dim mSovra As String = " esiste già. Sovrascriverlo?"
    Dim mFunzioneMath As String = "Funzione Matematica"
    Dim mTotalizzatore As String = "Totalizzatore"
    Dim mDispositivo As String = "Dispositivo:"
    Dim mFormula As String = "Formula:"
    Dim mSorgente As String = "Sorgente:"

    ''' <summary>
    ''' InitializeComponent must run before any code touches the WithEvents controls, or those
    ''' references are still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
