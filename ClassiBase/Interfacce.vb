''' <summary>
''' An object kept in a cMyTableColl, found by its Key. Every such object can be cloned, so an edit
''' can work on a copy.
''' </summary>
Public Interface IMyCollObj(Of K)
    Inherits ICloneable
    ReadOnly Property Key() As K
End Interface

''' <summary>
''' Maintenance and calibration data shared by inputs and outputs.
''' </summary>
Public Interface IManutenzione
    Property ID() As String
    Property Abilitato() As Boolean
    Property ComResult() As Integer
    Property FullAddress() As String
    Property AbilitaManutenzione() As Boolean
    Property AbilitaCalibrazione() As Boolean
    Property InviaMailManutenzione() As Boolean
    Property InviaSmsManutenzione() As Boolean
    Property PrimaNotificaManutenzione() As Short
    Property OgniNotificaManutenzione() As Short
    Property MTBM() As Integer
    Property InManutenzione() As Boolean
    Property InCalibrazione() As Boolean
End Interface

Public Interface ILanguage
    Sub UpdateLanguage(ByVal Lang As cLanguage)
End Interface

''' <summary>
''' The edit dialog of one object. MyShowDialog(True) opens it for a new object (or a copy, when
''' the object already has a key), MyShowDialog(False) for an edit; CustomObj is edited in place.
''' </summary>
Public Interface IMyDlgForm(Of T)
    Function MyShowDialog(ByVal iNuovo As Boolean) As DialogResult
    Property CustomObj() As T
    Sub UpdateLanguage(ByVal Lang As cLanguage)
End Interface

''' <summary>
''' An edit dialog that also gets the group list G and the user U.
''' </summary>
Public Interface IMyDlgFormGroup(Of T, G, U)
    Inherits IMyDlgForm(Of T)
    Property ListaGruppi() As G
    Property Utente() As U
End Interface

''' <summary>
''' Raised by a dialog when the user does something, so the host knows the user is still active.
''' </summary>
Public Delegate Sub UserActiveEventHandler()
