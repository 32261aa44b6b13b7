' Shows an image file in PictureBox1 and resizes the window so the picture fits. Callers set
' NomeFile and IDIngresso, then call CaricaImmagine, which titles the window with the caption
' prefix plus the ID and loads the file. UpdateLanguage can replace the caption and error
' prefixes, so it must run before CaricaImmagine for the title to use it. Closing the form
' disposes the loaded image.
Option Strict Off
Option Explicit On
Imports ClassiBase

Public Class fImmagine
    Implements ClassiBase.ILanguage
#Region "P R O P R I E T À *** PRIVATE"

    Private mNomeFile As String
    Private mIDIngresso As String
    Private mErr As String = "Errore: "
    Private mImmagine As String = "Localizzazione "

#End Region

#Region "P R O P R I E T À *** PUBLIC"
    Public Property NomeFile() As String
        Get
            NomeFile = mNomeFile
        End Get
        Set(ByVal Value As String)
            mNomeFile = Value
        End Set
    End Property

    Public Property IDIngresso() As String
        Get
            IDIngresso = mIDIngresso
        End Get
        Set(ByVal Value As String)
            mIDIngresso = Value
        End Set
    End Property
#End Region

#Region "M E T O D I *** PRIVATE"

    Private Sub fImmagine_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Image.FromFile keeps the file locked until the image is disposed; if nothing was
            ' loaded, Image is Nothing and the exception is ignored.
            PictureBox1.Image.Dispose()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "M E T O D I *** PUBLIC"
    Public Sub CaricaImmagine()
        Try
            Text = mImmagine & mIDIngresso
            ' Form size minus picture size is the border and title space, e.g. 300x300 minus
            ' 280x260 gives 20x40, so a 640x480 image makes the form 660x520.
            Dim DeltaSize As Size = Size - PictureBox1.Size

            PictureBox1.Image = Image.FromFile(NomeFile)
            Size = PictureBox1.Image.Size + DeltaSize
        Catch ex As Exception
            ' A missing or unreadable file ends up here, after the title was already set.
            MsgBox(mErr & ex.Message, MsgBoxStyle.Exclamation, Text)
        End Try
    End Sub
#End Region

    Private Sub fImmagine_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

#Region " I M P L E M E N T A Z I O N E - Ilanguage - "
    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements ClassiBase.ILanguage.UpdateLanguage
        If Lang.SetSection("fImmagine") Then
            mImmagine = Lang.CercaVoce("Immagine", mImmagine)
        End If
        If Lang.SetSection("Generali") Then
            mErr = Lang.CercaVoce("Errore", mErr)
        End If
    End Sub

#End Region

End Class
