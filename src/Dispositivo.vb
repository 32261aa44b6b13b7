' Holds the in-memory configuration of devices and their variables. A cDispositivo carries an ID,
' a name, a driver string and a list of cVariabile, and CopiaCampi copies another device's fields
' into this one. A cVariabile describes one variable: an integer address, an analog or digital
' type, and readable, writable and data-logger flags. It satisfies IMyCollObj(Of String) by
' exposing its name as Key and by providing Clone.
Imports ClassiBase

Public Class cDispositivo

    Private mID As String
    Private mNome As String
    Private mDriver As String
    ''' <summary>
    ''' The list is created empty with each instance, so Variabili is never Nothing unless the
    ''' setter is given Nothing.
    ''' </summary>
    Private mVariabili As New List(Of cVariabile)

    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value
        End Set
    End Property

    Public Property Nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal value As String)
            mNome = value
        End Set
    End Property

    Public Property Driver() As String
        Get
            Return mDriver
        End Get
        Set(ByVal value As String)
            mDriver = value
        End Set
    End Property
    ''' <summary>
    ''' elenco delle variabili associabili al singolo dispositivo
    ''' </summary>
    Public Property Variabili() As List(Of cVariabile)
        Get
            Return mVariabili
        End Get
        Set(ByVal value As List(Of cVariabile))
            mVariabili = value
        End Set
    End Property

    ''' <summary>
    ''' The scalar fields are copied by value, but the list is assigned by reference. After the call
    ''' both devices share one Variabili list, so a variable added or removed through either device
    ''' shows up in the other.
    ''' </summary>
    Public Sub CopiaCampi(iDisp As cDispositivo)
        mID = iDisp.ID
        mNome = iDisp.Nome
        mDriver = iDisp.Driver
        mVariabili = iDisp.Variabili

    End Sub

End Class

Public Class cVariabile
    Implements IMyCollObj(Of String)

    Public Enum VAR_TYPE
        VT_ANALOG = 0
        VT_DIGITAL = 1
    End Enum
    Private mID As String
    Private mIndirizzo As Integer
    Private mTipo As VAR_TYPE
    Private mNome As String
    Private mReadable As Boolean
    Private mWritable As Boolean
    Private mDataLogger As Boolean

    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal value As String)
            mID = value
        End Set
    End Property
    Public Property Indirizzo() As Integer
        Get
            Return mIndirizzo
        End Get
        Set(ByVal value As Integer)
            mIndirizzo = value
        End Set
    End Property
    Public Property Tipo() As VAR_TYPE
        Get
            Return mTipo
        End Get
        Set(ByVal value As VAR_TYPE)
            mTipo = value
        End Set
    End Property


    Public Property Nome() As String
        Get
            Return mNome
        End Get
        Set(ByVal value As String)
            mNome = value
        End Set
    End Property
    Public Property Readable() As Boolean
        Get
            Return mReadable
        End Get
        Set(ByVal value As Boolean)
            mReadable = value
        End Set
    End Property
    Public Property Writable() As Boolean
        Get
            Return mWritable
        End Get
        Set(ByVal value As Boolean)
            mWritable = value
        End Set
    End Property
    Public Property DataLogger() As Boolean
        Get
            Return mDataLogger
        End Get
        Set(ByVal value As Boolean)
            mDataLogger = value
        End Set
    End Property

    ''' <summary>
    ''' The key is the variable name, not its ID, so two variables with the same Nome yield the same
    ''' key.
    ''' </summary>
    ReadOnly Property Key() As String Implements ClassiBase.IMyCollObj(Of String).Key
        Get
            Return mNome
        End Get
    End Property

    ''' <summary>
    ''' The interface's Clone hands back the typed Clone result as Object.
    ''' </summary>
    Private Function IMyCollObj_Clone() As Object Implements ClassiBase.IMyCollObj(Of String).Clone
        Return Me.Clone
    End Function

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy. Every field is a String, Integer, Boolean or enum, so
    ''' changing a property on the copy leaves the original untouched.
    ''' </summary>
    Public Function Clone() As cVariabile
        Return CType(Me.MemberwiseClone, cVariabile)
    End Function
End Class
