''' <summary>
''' A value label: the name shown when a value meets "PrimoOperatore PrimoLimite" and
''' "SecondoOperatore SecondoLimite".
''' </summary>
<Serializable()> _
Public Class cCustomLabel
    Implements IMyCollObj(Of Integer)

    Public Property ID As Integer
    Public Property Nome As String = ""
    Public Property PrimoOperatore As Byte
    Public Property PrimoLimite As Single
    Public Property SecondoOperatore As Byte
    Public Property SecondoLimite As Single

    Public ReadOnly Property Key() As Integer Implements IMyCollObj(Of Integer).Key
        Get
            Return ID
        End Get
    End Property

    Public Function Clone() As Object Implements ICloneable.Clone
        Return MemberwiseClone()
    End Function
End Class

''' <summary>
''' The value labels of one owner. The derived list maps its table's columns and parameters.
''' </summary>
<Serializable()> _
Public Class cListaLabel
    Inherits cMyTableCollPlus(Of cCustomLabel, Integer)

    Protected Overrides Sub RiempiCampi(ByVal p As cCustomLabel, ByVal myRow As DataRow)
    End Sub

    Protected Overrides Sub CompilaParametri(ByVal p As cCustomLabel, ByVal Comm As SqlClient.SqlCommand)
    End Sub
End Class
