Imports ConfigurazioneCanali
Imports Xunit

Public Class CanaliTests
    Implements IDisposable

    Private ReadOnly Db As New Banca

    Public Sub Dispose() Implements IDisposable.Dispose
        Db.Dispose()
    End Sub

    Private Function Finestra() As fConfCanali
        Dim f As New fConfCanali
        f.ConnectionStringConf = Db.Conf
        f.ConnectionString = Db.Act
        f.Path = Db.Dispositivi
        f.SaveDirectory = Db.Cartella
        f.Show()
        Assert.True(f.CaricaDati())
        Return f
    End Function

    Private Shared Function Griglia(ByVal f As Form, ByVal nome As String) As DataGridView
        Return CType(f.Controls.Find(nome, True)(0), DataGridView)
    End Function

    <Fact>
    Public Sub SenzaLivelliMostraITreLivelliPredefiniti()
        Dim f As fConfCanali = Finestra()
        Assert.Equal(3, Griglia(f, "dgwCrit").Rows.Count)
        Assert.Equal(0, Griglia(f, "dgwConfCanali").Rows.Count)
        f.Close()
    End Sub
End Class
