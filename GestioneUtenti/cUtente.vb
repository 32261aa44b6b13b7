''' <summary>
''' The user signed in, with the IDs of the groups the user belongs to.
''' </summary>
Public Class cUtente
    Public Property ID As Short
    Public Property Gruppi As New List(Of Short)

    ''' <summary>
    ''' True when the user belongs to at least one of iGruppi, whether groups are switched on or not.
    ''' </summary>
    Public Function AppartieneForza(ByVal iGruppi As List(Of Short)) As Boolean
        Return iGruppi.Any(Function(g) Gruppi.Contains(g))
    End Function
End Class
