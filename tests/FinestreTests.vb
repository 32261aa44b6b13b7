Imports ConfigurazioneCanali
Imports Xunit

Public Class FinestreTests
    <Fact>
    Public Sub LeFinestreSiAprono()
        For Each f As Form In New Form() {New fConfCanali, New fConfTrend, New fConfUscite, New fAzioniDB, New fModificheDlg}
            f.Show()
            Assert.NotNull(f.Icon)
            f.Close()
        Next
    End Sub
End Class
