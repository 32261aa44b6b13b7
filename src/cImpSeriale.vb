' Holds the settings of one serial port, with defaults of 9600 baud, 8 data bits, no parity and 1
' stop bit until values are loaded. The integer ID is exposed as a string key, and cloning gives a
' typed shallow copy.
Option Strict Off
Option Explicit On

Imports System.IO.Ports

Public Class cImpSeriale
	Implements ClassiBase.IMyCollObj(Of String)

	Private mID As Integer
	Public Property ID() As Integer
		Get
			Return mID
		End Get
		Set(ByVal Value As Integer)
			mID = Value
		End Set
	End Property

	Private mBaudRate As Integer = 9600
	Public Property BaudRate() As Integer
		Get
			Return mBaudRate
		End Get
		Set(ByVal Value As Integer)
			mBaudRate = Value
		End Set
	End Property

	Private mDataBit As Byte = 8
	Public Property DataBit() As Byte
		Get
			Return mDataBit
		End Get
		Set(ByVal Value As Byte)
			mDataBit = Value
		End Set
	End Property

	Private mParity As Parity = Parity.None
	Public Property MyParity() As Parity
		Get
			Return mParity
		End Get
		Set(ByVal Value As Parity)
			mParity = Value
		End Set
	End Property

	''' <summary>
	''' Single rather than an integer, so fractional stop bit counts such as 1.5 can be held.
	''' </summary>
	Private mBitStop As Single = 1
	Public Property BitStop() As Single
		Get
			Return mBitStop
		End Get
		Set(ByVal Value As Single)
			mBitStop = Value
		End Set
	End Property


	''' <summary>
	''' Converts the integer ID to text, so ID 3 gives key "3" for the string-keyed collection.
	''' </summary>
	Public ReadOnly Property [Key]() As String Implements ClassiBase.IMyCollObj(Of String).Key
		Get
			Return mID.ToString
		End Get
	End Property


	Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
		Return Me.Clone
	End Function

	Public Shadows Function Clone() As cImpSeriale
		Return MyBase.MemberwiseClone
	End Function
End Class
