''' <summary>
''' Describes a database action on an input: its own ID, the input ID, a second input ID and which
''' action applies, each of modify and delete having a _USCITA variant. The string ID is the
''' collection key, and cloning returns a typed shallow copy that is reached both directly and
''' through ICloneable.
''' </summary>
Public Class cAZDB
    Implements ClassiBase.IMyCollObj(Of String)

    Public Enum AZIONE_DB
        AD_MODIFICA
        AD_CANCELLA
        AD_MODIFICA_USCITA
        AD_CANCELLA_USCITA
    End Enum

    Private mID As String
    Public Property ID() As String
        Get
            Return mID
        End Get
        Set(ByVal Value As String)
            mID = Value
        End Set
    End Property

    Private mIDIngresso As String
    Public Property IDIngresso() As String
        Get
            Return mIDIngresso
        End Get
        Set(ByVal Value As String)
            mIDIngresso = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so reading it before assignment never yields
    ''' Nothing.
    ''' </summary>
    Private mIDIngressoCambia As String = ""
    Public Property IDIngressoCambia() As String
        Get
            Return mIDIngressoCambia
        End Get
        Set(ByVal Value As String)
            mIDIngressoCambia = Value
        End Set
    End Property

    Private mAzione As AZIONE_DB
    Public Property Azione() As AZIONE_DB
        Get
            Return mAzione
        End Get
        Set(ByVal Value As AZIONE_DB)
            mAzione = Value
        End Set
    End Property


    Public ReadOnly Property [Key]() As String Implements ClassiBase.IMyCollObj(Of String).Key
        Get
            Return mID
        End Get
    End Property


    ''' <summary>
    ''' The private ICloneable entry forwards to the typed Clone, so both ways of copying produce
    ''' the same object.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Me.Clone
    End Function

    Public Shadows Function Clone() As cAZDB
        Return MyBase.MemberwiseClone
    End Function


End Class
