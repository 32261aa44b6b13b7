''' <summary>
''' Loads and saves the trend display pages held in the ConfVisualizza table through the base
''' collection class. CaricaDati and SalvaDati set the select query, the delete query and the stored
''' procedure name, then defer to the base. RiempiCampi maps one row to a cPaginaTrend, and
''' CompilaParametri maps a cPaginaTrend to the INSERT_CONFVIS parameters. Both follow the same
''' naming scheme of three inputs with colours and four alarms, so a change to one must be mirrored
''' in the other.
''' </summary>
Public Class cConfTrend
    Inherits ClassiBase.cMyTableCollPlus(Of cPaginaTrend, String)

    Public Overrides Function CaricaDati() As Boolean
        ' Pages come back sorted by CV_Descrizione.
        Me.SelectQuery = "SELECT * FROM ConfVisualizza order by CV_Descrizione"

        Return MyBase.CaricaDati()

    End Function

    Public Overrides Function SalvaDati() As Boolean
        ' The statement has no WHERE clause, so when it runs it removes every row of
        ' ConfVisualizza.
        Me.DeleteQuery = "delete from ConfVisualizza"
        Me.StoredProcedure = "INSERT_CONFVIS"
        Return MyBase.SalvaDati()
    End Function

    Protected Overrides Sub CompilaParametri(ByVal p As cPaginaTrend, ByVal Comm As System.Data.SqlClient.SqlCommand)

        Dim dbParam As System.Data.SqlClient.SqlParameter

        dbParam = Comm.Parameters.Add("@Descrizione", Data.SqlDbType.VarChar, 50)
        dbParam.Value = p.Descrizione

        dbParam = Comm.Parameters.Add("@LimiteAlto", Data.SqlDbType.Real)
        dbParam.Value = p.LimiteAlto

        dbParam = Comm.Parameters.Add("@LimiteBasso", Data.SqlDbType.Real)
        dbParam.Value = p.LimiteBasso

        Dim ii As Integer
        For ii = 0 To 2
            ' Because + binds tighter than &, ii + 1 is computed before the concatenation: ii = 0
            ' gives @Ingresso1 and @Colore1, and ii = 2 gives @Ingresso3 and @Colore3.
            dbParam = Comm.Parameters.Add("@Ingresso" & ii + 1, Data.SqlDbType.VarChar, 20)
            dbParam.Value = p.IDIngresso(ii)
            dbParam = Comm.Parameters.Add("@Colore" & ii + 1, Data.SqlDbType.Int)
            dbParam.Value = p.Colore(ii)
        Next

        ' io ho solo 4 allarmi... ma 5 parametri già prevsiti 

        For ii = 0 To 3
            ' Indexes 0 to 3 yield names from @Allarme1Ing, @Allarme1Index, @Allarme1Colore and
            ' @VisRT1 up to the fourth alarm. These match the CV_ columns that RiempiCampi reads.
            dbParam = Comm.Parameters.Add("@Allarme" & ii + 1 & "Ing", Data.SqlDbType.VarChar, 20)
            dbParam.Value = p.AllarmeIng(ii)

            dbParam = Comm.Parameters.Add("@Allarme" & ii + 1 & "Index", Data.SqlDbType.TinyInt)
            dbParam.Value = p.AllarmeIndex(ii)

            dbParam = Comm.Parameters.Add("@Allarme" & ii + 1 & "Colore", Data.SqlDbType.Int)
            dbParam.Value = p.AllarmeColore(ii)

            dbParam = Comm.Parameters.Add("@VisRT" & ii + 1, Data.SqlDbType.Bit)
            dbParam.Value = p.VisRealTime(ii)

        Next

        dbParam = Comm.Parameters.Add("@Aggiornamento", Data.SqlDbType.Int)
        dbParam.Value = p.Aggiornamento

        dbParam = Comm.Parameters.Add("@Zoom", Data.SqlDbType.Int)
        dbParam.Value = p.Zoom

    End Sub

    Protected Overrides Sub RiempiCampi(ByVal p As cPaginaTrend, ByVal myRow As System.Data.DataRow)
        With p
            .Descrizione = myRow("CV_Descrizione").ToString.Trim
            .LimiteAlto = myRow("CV_LimiteAlto")
            .LimiteBasso = myRow("CV_LimiteBasso")
            Dim ii As Integer
            For ii = 0 To 2
                .IDIngresso(ii) = myRow("CV_Ingresso" & ii + 1).ToString.Trim
                .Colore(ii) = myRow("CV_Colore" & ii + 1)
            Next

            For ii = 0 To 3
                .AllarmeIng(ii) = myRow("CV_Allarme" & ii + 1 & "Ing").ToString.Trim
                .AllarmeIndex(ii) = myRow("CV_Allarme" & ii + 1 & "Index")
                .AllarmeColore(ii) = myRow("CV_Allarme" & ii + 1 & "Colore")
                ' A blank alarm input becomes VariabiliGlobali.gNessuno, and CompilaParametri
                ' writes that value back unchanged on save.
                If .AllarmeIng(ii) = "" Then
                    .AllarmeIng(ii) = VariabiliGlobali.gNessuno
                End If
                .VisRealTime(ii) = myRow("CV_VisRT" & ii + 1)
            Next

            .Aggiornamento = myRow("CV_Aggiornamento")
            .Zoom = myRow("CV_Zoom")

        End With
    End Sub

End Class
