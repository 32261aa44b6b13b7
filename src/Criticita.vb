''' <summary>
''' Holds one alarm criticality level: its name, the INVIOAGGIUNTIVO and RIPETIINVIO choices, a
''' MinRipeti value, which role may acknowledge it, and whether acknowledging asks for a note. ID
''' doubles as the collection key, and the enum values are saved as their small integer codes.
''' </summary>
Public Class Criticita
	Implements ClassiBase.IMyCollObj(Of Short)
	''' <summary>
	''' The labels in cListaCriticita.STRINGA_INVIOAGGIUNTIVO follow this same order, codes 0 to 4.
	''' </summary>
	Public Enum INVIOAGGIUNTIVO
		IA_MAI = 0
		IA_FINE
		IA_ACCETTAZIONE
		IA_ACC_OR_FINE
		IA_ACC_AND_FINE
	End Enum

	''' <summary>
	''' Same codes as INVIOAGGIUNTIVO but kept as its own type; its labels are STRINGA_RIPETIINVIO,
	''' in the same order.
	''' </summary>
	Public Enum RIPETIINVIO
		IA_MAI = 0
		IA_FINE
		IA_ACCETTAZIONE
		IA_ACC_OR_FINE
		IA_ACC_AND_FINE
	End Enum

	''' <summary>
	''' Codes 0 to 2 line up with STRINGA_ACCETTADA; each of the three default levels built by
	''' cListaCriticita uses a different one.
	''' </summary>
	Public Enum ACCETTADA
		AD_TUTTI = 0
		AD_SUP_ADMIN
		AD_ADMIN
	End Enum

	Private mID As Short
	Public Property ID() As Short
		Get
			Return mID
		End Get
		Set(ByVal Value As Short)
			mID = Value
		End Set
	End Property

	Private mNome As String
	Public Property Nome() As String
		Get
			Return mNome
		End Get
		Set(ByVal Value As String)
			mNome = Value
		End Set
	End Property

	Private mInvio As INVIOAGGIUNTIVO
	Public Property Invio() As INVIOAGGIUNTIVO
		Get
			Return mInvio
		End Get
		Set(ByVal Value As INVIOAGGIUNTIVO)
			mInvio = Value
		End Set
	End Property

	Private mTipoRipeti As RIPETIINVIO
	Public Property TipoRipeti() As RIPETIINVIO
		Get
			Return mTipoRipeti
		End Get
		Set(ByVal Value As RIPETIINVIO)
			mTipoRipeti = Value
		End Set
	End Property

	Private mMinRipeti As Short
	Public Property MinRipeti() As Short
		Get
			Return mMinRipeti
		End Get
		Set(ByVal Value As Short)
			mMinRipeti = Value
		End Set
	End Property

	Private mAccetta As ACCETTADA
	Public Property Accetta() As ACCETTADA
		Get
			Return mAccetta
		End Get
		Set(ByVal Value As ACCETTADA)
			mAccetta = Value
		End Set
	End Property

	Private mRichiediNotaAcc As Boolean = False
	Public Property RichiediNotaAcc() As Boolean
		Get
			Return mRichiediNotaAcc
		End Get
		Set(ByVal Value As Boolean)
			mRichiediNotaAcc = Value
		End Set
	End Property


	''' <summary>
	''' Returns mID, so changing ID after insertion changes the key this item reports.
	''' </summary>
	Public ReadOnly Property [Key]() As Short Implements ClassiBase.IMyCollObj(Of Short).Key
		Get
			Return mID
		End Get
	End Property

	''' <summary>
	''' MemberwiseClone gives a shallow copy; every field here is a value type or a string, so the
	''' copy shares no mutable object with the source.
	''' </summary>
	Public Function Clone() As Object Implements System.ICloneable.Clone
		Clone = MyBase.MemberwiseClone
	End Function
End Class
