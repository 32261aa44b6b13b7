''' <summary>
''' Holds three configuration collections. A device list is filled from the ListaDispositivi table
''' or from XML device description files in a folder, and both paths add through Inserisci, which
''' rejects duplicate IDs. A label list belongs to one input: it sets the SQL text and stored
''' procedure name, then hands loading and saving to its base class through the RiempiCampi and
''' CompilaParametri hooks. An input list loads ConfCanali rows, optionally trims them to a maximum,
''' then loads each input's labels with its own connection string. CaricaActValues overlays live
''' readings from RiepilogoIngressi onto inputs that are already loaded.
''' </summary>
Public Class cListaDispositivi

    ''' <summary>
    ''' Devices keyed by their ID string. CaricaDati clears it before refilling, but CaricaDatiXML
    ''' never clears it, so repeated XML loads accumulate and later duplicates are dropped.
    ''' </summary>
    Private mTipi As New Collection
    ''' <summary>
    ''' Message of the most recent caught exception; it is not reset when a later load succeeds.
    ''' </summary>
    Private mExMessage As String
    Private ConnStr As String
    Private mPath As String
    ''' <summary>
    ''' When True, XML loading keeps only the device whose ID equals mUnicoDispositivo; the database
    ''' load ignores both fields.
    ''' </summary>
    Private mBloccoDispositivi As Boolean
    Private mUnicoDispositivo As String
    ReadOnly Property ExMessage() As String
        Get
            ExMessage = mExMessage
        End Get
    End Property

    ReadOnly Property Tipi() As Collection
        Get
            Tipi = mTipi
        End Get
    End Property

    Property ConnectionString() As String
        Get
            ConnectionString = ConnStr
        End Get
        Set(ByVal Value As String)
            ConnStr = Value
        End Set
    End Property

    Property Path() As String
        Get
            Return mPath
        End Get
        Set(ByVal value As String)
            mPath = value
        End Set
    End Property

    Property BloccoDispositivi() As Boolean
        Get
            Return mBloccoDispositivi
        End Get
        Set(ByVal value As Boolean)
            mBloccoDispositivi = value
        End Set
    End Property

    Property UnicoDispositivo() As String
        Get
            Return mUnicoDispositivo
        End Get
        Set(ByVal value As String)
            mUnicoDispositivo = value
        End Set
    End Property

    ''' <summary>
    ''' Returns 0 when the device is added and -1 when its ID is already a key, so the first device
    ''' with a given ID wins. For example, two XML files both declaring ID "A" keep the one read
    ''' first.
    ''' </summary>
    Public Function Inserisci(ByVal iDisp As cDispositivo) As Integer
        Inserisci = 0
        If mTipi.Contains(iDisp.ID) Then
            Inserisci = -1

        Else
            mTipi.Add(iDisp, iDisp.ID)
        End If
    End Function

    ''' <summary>
    ''' Returns False, with the message in ExMessage, if either opening the connection or running
    ''' the query fails. Otherwise it returns True after replacing the collection's contents.
    ''' </summary>
    Public Function CaricaDati() As Boolean
        Dim myAdapter As SqlClient.SqlDataAdapter
        Dim myDataset As DataSet
        Dim myTipo As cDispositivo
        Dim mySelect As String
        Dim myRow As DataRow
        Dim ex As Exception

        CaricaDati = True

        Using cnn As New SqlClient.SqlConnection(ConnStr)

            Try
                cnn.Open()
            Catch ex
                mExMessage = ex.Message
                CaricaDati = False
                Exit Function
            End Try

            Try
                myDataset = New DataSet

                ' Rows come back in SD_ID order, which fixes the insertion order seen by
                ' Inserisci.
                mySelect = "SELECT * FROM ListaDispositivi order by SD_ID"

                myAdapter = New SqlClient.SqlDataAdapter(mySelect, cnn)
                myAdapter.Fill(myDataset, "ListaDispositivi")

                ' The clear happens only after Fill succeeds, so a failed query leaves the
                ' previous contents intact.
                mTipi.Clear()

                For Each myRow In myDataset.Tables("ListaDispositivi").Rows

                    myTipo = New cDispositivo

                    With myTipo
                        ' A DBNull in any of these columns cannot be converted to String; the
                        ' exception lands in the Catch, leaving the collection partly filled.
                        .ID = Trim(myRow.Item("SD_ID"))
                        .Nome = Trim(myRow.Item("SD_Nome"))
                        .Driver = Trim(myRow.Item("SD_Driver"))
                    End With

                    ' Inserisci's -1 is ignored, so a repeated SD_ID is skipped silently.
                    Inserisci(myTipo)

                Next

            Catch ex

                mExMessage = ex.Message
                CaricaDati = False
                Exit Function

            End Try

        End Using

    End Function

    ''' <summary>
    ''' Reads every *.xml file directly inside mPath, not subfolders. The return value is
    ''' overwritten per file, so it reflects only the last file read, and it is True when no file
    ''' matches.
    ''' </summary>
    Public Function CaricaDatiXML() As Boolean


        Dim myFiles As ObjectModel.ReadOnlyCollection(Of String)

        Dim myStr As String

        CaricaDatiXML = True

        myFiles = My.Computer.FileSystem.GetFiles(mPath, FileIO.SearchOption.SearchTopLevelOnly, New String(0) {"*.xml"})
        For Each myStr In myFiles
            CaricaDatiXML = LeggiFileXml(myStr)
        Next


    End Function

    ''' <summary>
    ''' Parses one file and adds one device per Device element. Each child node becomes a variable
    ''' only if it has every expected attribute. Any exception ends this file early, but devices
    ''' already inserted stay in the collection.
    ''' </summary>
    Private Function LeggiFileXml(ByVal iPath As String) As Boolean
        Dim myReader As Xml.XmlTextReader
        Dim myXML As Xml.XmlDocument
        Dim myDispValido As Boolean

        Dim myDisp As cDispositivo
        Dim myNode As Xml.XmlNode

        Dim myInt As Integer

        Dim myVarValido As Boolean

        Dim myVar As cVariabile

        Dim myErr As Exception

        LeggiFileXml = True

        Try
            myReader = New Xml.XmlTextReader(iPath)
            ' With no resolver, external DTDs and entities referenced by the file are not fetched.
            myReader.XmlResolver = Nothing

            myXML = New Xml.XmlDocument
            myXML.Load(myReader)

            For Each myNode In myXML.GetElementsByTagName("Device")

                myDisp = New cDispositivo
                myDispValido = True

                ' The driver path is the XML path with its three-letter extension swapped, e.g.
                ' C:\dev\plc.xml becomes C:\dev\plc.dll.
                myDisp.Driver = iPath.Substring(0, iPath.Length - 3) & "dll"

                'NAME VARIABLE
                If myNode.Attributes("name") Is Nothing Then
                    myDispValido = False
                Else
                    myDisp.Nome = myNode.Attributes("name").Value
                End If

                'ID VARIABLE
                If myNode.Attributes("ID") Is Nothing Then
                    myDispValido = False
                Else
                    myDisp.ID = myNode.Attributes("ID").Value
                    ' Filter example: with blocking on and mUnicoDispositivo "D1", a device with
                    ' ID "D2" is parsed fully but never inserted.
                    If mBloccoDispositivi Then
                        If myDisp.ID <> mUnicoDispositivo Then
                            myDispValido = False
                        End If
                    End If

                End If

                ' A variable missing any attribute is dropped on its own; the device itself stays
                ' valid.
                For myInt = 0 To myNode.ChildNodes.Count - 1
                    myVar = New cVariabile
                    myVarValido = True
                    'NAME VARIABLE
                    If myNode.ChildNodes(myInt).Attributes("name") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.Nome = myNode.ChildNodes(myInt).Attributes("name").Value
                    End If

                    'ID VARIABLE
                    If myNode.ChildNodes(myInt).Attributes("ID") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.ID = myNode.ChildNodes(myInt).Attributes("ID").Value
                    End If

                    'TYPE VARIABLE

                    If myNode.ChildNodes(myInt).Attributes("type") Is Nothing Then
                        myVarValido = False
                    Else
                        Dim myTipo As String = myNode.ChildNodes(myInt).Attributes("type").Value
                        ' A type other than "Analog" or "Digital" leaves the variable valid, with
                        ' Tipo at its default.
                        If myTipo = "Analog" Then
                            myVar.Tipo = cVariabile.VAR_TYPE.VT_ANALOG
                        ElseIf myTipo = "Digital" Then
                            myVar.Tipo = cVariabile.VAR_TYPE.VT_DIGITAL
                        End If
                    End If

                    'INDIRIZZO
                    If myNode.ChildNodes(myInt).Attributes("address") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.Indirizzo = myNode.ChildNodes(myInt).Attributes("address").Value
                    End If

                    'READABLE VARIABLE
                    If myNode.ChildNodes(myInt).Attributes("read") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.Readable = myNode.ChildNodes(myInt).Attributes("read").Value
                    End If

                    'WRITABLE VARIABLE
                    If myNode.ChildNodes(myInt).Attributes("write") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.Writable = myNode.ChildNodes(myInt).Attributes("write").Value
                    End If

                    'DATALOGGER SUPPORT
                    If myNode.ChildNodes(myInt).Attributes("DataLoggerSupport") Is Nothing Then
                        myVarValido = False
                    Else
                        myVar.DataLogger = myNode.ChildNodes(myInt).Attributes("DataLoggerSupport").Value
                    End If

                    If myVarValido Then myDisp.Variabili.Add(myVar)

                Next

                ' A device needs a name, an ID and a pass through the blocking filter; its
                ' variables are built either way.
                If myDispValido Then Inserisci(myDisp)

            Next

        Catch myErr
            LeggiFileXml = False
            mExMessage = myErr.Message

        Finally
            ' The reader is closed on both the success path and the error path, so the file handle
            ' is released.
            If myReader IsNot Nothing Then myReader.Close()
        End Try

    End Function


End Class

''' <summary>
''' Labels attached to one input, identified by IDIngresso. Loaded labels get sequential IDs rather
''' than database keys.
''' </summary>
<Serializable()> _
Public Class cListaEtichette
    Inherits ClassiBase.cListaLabel
    Implements ICloneable

    Private mIDIngresso As String
    ''' <summary>
    ''' Next ID handed out by RiempiCampi. CaricaDati resets it to 1, so every reload numbers labels
    ''' 1..n again.
    ''' </summary>
    Private mProssimoID As Integer = 1

    Sub New()
        MyBase.New()
    End Sub

    Property IDIngresso() As String
        Get
            Return mIDIngresso
        End Get
        Set(ByVal Value As String)
            mIDIngresso = Value
        End Set
    End Property

    Public Overrides Function CaricaDati() As Boolean
        mProssimoID = 1
        ' IDIngresso must be set before loading. Quotes are doubled to fit inside the SQL literal,
        ' e.g. O'Neil becomes O''Neil.
        SelectQuery = "SELECT * FROM Etichette where ET_Ingresso='" & mIDIngresso.Replace("'", "''") & "'"
        Return MyBase.CaricaDati()
    End Function

    Public Overrides Function SalvaDati() As Boolean
        ' Sets the delete statement for all of this input's rows and the stored procedure name
        ' that the base SalvaDati uses.
        DeleteQuery = "delete from Etichette where ET_Ingresso='" & mIDIngresso.Replace("'", "''") & "'"
        StoredProcedure = "INSERT_ETICHETTE"
        Return MyBase.SalvaDati()
    End Function

    Protected Overrides Sub RiempiCampi(ByVal p As ClassiBase.cCustomLabel, ByVal myRow As System.Data.DataRow)
        With p
            ' Each row overwrites IDIngresso with its trimmed ET_Ingresso value; because rows were
            ' selected by that value, it only changes padding.
            mIDIngresso = myRow.Item("ET_Ingresso").ToString.Trim
            ' Three returned rows become labels 1, 2 and 3, in query order.
            .ID = mProssimoID
            .Nome = myRow.Item("ET_Nome").ToString.Trim
            .PrimoOperatore = myRow.Item("ET_PrimoOperatore")
            .PrimoLimite = myRow.Item("ET_PrimoValore")
            .SecondoOperatore = myRow.Item("ET_SecondoOperatore")
            .SecondoLimite = myRow.Item("ET_SecondoValore")
            mProssimoID = mProssimoID + 1
        End With
        MyBase.RiempiCampi(p, myRow)
    End Sub

    Protected Overrides Sub CompilaParametri(ByVal p As ClassiBase.cCustomLabel, ByVal Comm As System.Data.SqlClient.SqlCommand)
        Dim myParam As SqlClient.SqlParameter
        MyBase.CompilaParametri(p, Comm)
        ' The base parameters are added first, then this input's ID and the label fields that
        ' INSERT_ETICHETTE receives.
        myParam = Comm.Parameters.Add("@Ingresso", SqlDbType.VarChar, 20)
        myParam.Value = mIDIngresso

        myParam = Comm.Parameters.Add("@Nome", SqlDbType.VarChar, 20)
        myParam.Value = p.Nome

        myParam = Comm.Parameters.Add("@PrimoOp", SqlDbType.TinyInt)
        myParam.Value = p.PrimoOperatore

        myParam = Comm.Parameters.Add("@PrimoVal", SqlDbType.Real)
        myParam.Value = p.PrimoLimite

        myParam = Comm.Parameters.Add("@SecondoOp", SqlDbType.TinyInt)
        myParam.Value = p.SecondoOperatore

        myParam = Comm.Parameters.Add("@SecondoVal", SqlDbType.Real)
        myParam.Value = p.SecondoLimite

    End Sub


    ''' <summary>
    ''' MemberwiseClone shares every field, so mTipi is replaced with a new SortedList. Adding or
    ''' removing labels in the clone leaves the original alone, but the label objects themselves are
    ''' still shared.
    ''' </summary>
    Public Shadows Function Clone() As cListaEtichette

        Clone = DirectCast(Me.MemberwiseClone(), cListaEtichette)

        Clone.mTipi = New SortedList(mTipi)

    End Function

    ''' <summary>
    ''' Routes the untyped ICloneable call to the typed Clone above.
    ''' </summary>
    Private Function ICloneable_Clone() As Object Implements System.ICloneable.Clone
        Return Me.Clone()
    End Function
End Class


Public Class cListaIngressi
    Inherits ClassiBase.cMyTableCollGroup(Of cMainIngresso, String)

    ''' <summary>
    ''' Zero or less means no limit on how many inputs are kept.
    ''' </summary>
    Private mMaxIngressi As Integer = 0

    Property MaxIngressi() As Integer
        Get
            Return mMaxIngressi
        End Get
        Set(ByVal value As Integer)
            mMaxIngressi = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the base load's result unless loading some input's labels fails; in that case it
    ''' stops at that input and copies its message.
    ''' </summary>
    Public Overrides Function CaricaDati() As Boolean

        SelectQuery = "SELECT * FROM ConfCanali"
        CaricaDati = MyBase.CaricaDati

        If mMaxIngressi > 0 Then
            Try
                ' Drops entries from the end until the count equals the maximum, e.g. 12 loaded
                ' with a maximum of 8 removes the last 4.
                Do While mTipi.Count > mMaxIngressi
                    mTipi.RemoveAt(mTipi.Count - 1)
                Loop
            Catch ex As Exception
            End Try

        End If

        For Each ing As cMainIngresso In mTipi.Values
            ' Labels use the same database as the inputs, so the connection string is passed down
            ' before each label load.
            ing.ListaEtichette.ConnectionString = mConnStr
            If Not ing.ListaEtichette.CaricaDati Then
                mExMessage = ing.ListaEtichette.ExMessage
                Return False
            End If
        Next
    End Function

    ''' <summary>
    ''' If the connection opens, every input is first reset to AnalogValue -10000, Valido False and
    ''' UltimoScarico MinValue. Inputs absent from RiepilogoIngressi keep those values. A failed
    ''' open returns False before any reset happens.
    ''' </summary>
    Public Function CaricaActValues() As Boolean

        Dim myAdapter As SqlClient.SqlDataAdapter
        Dim myDataset As DataSet
        Dim mySelect As String
        Dim myRowId As String
        Dim myIng As cMainIngresso


        CaricaActValues = True

        Using cnn As New SqlClient.SqlConnection(mConnStr)

            Try
                cnn.Open()
            Catch ex As Exception
                mExMessage = ex.Message
                CaricaActValues = False
                Exit Function
            End Try

            For Each myIng In mTipi.Values
                With myIng
                    .AnalogValue = -10000
                    .Valido = False
                    .UltimoScarico = Date.MinValue
                End With
            Next

            Try
                myDataset = New DataSet

                mySelect = "SELECT * FROM RiepilogoIngressi"

                myAdapter = New SqlClient.SqlDataAdapter(mySelect, cnn)
                myAdapter.Fill(myDataset, "RiepilogoIngressi")

                For Each myTipRow As DataRow In myDataset.Tables("RiepilogoIngressi").Rows
                    ' Rows whose trimmed RI_ID matches no loaded input are skipped.
                    myRowId = myTipRow.Item("RI_ID").ToString.Trim

                    If mTipi.Contains(myRowId) Then
                        myIng = mTipi(myRowId)
                        With myIng

                            .AnalogValue = myTipRow.Item("RI_Valore")
                            .ComResult = myTipRow.Item("RI_Allarme")
                            ' A true RI_Com replaces the alarm code in ComResult with -1.
                            If myTipRow.Item("RI_Com") Then .ComResult = -1
                            ' A null RI_Data leaves UltimoScarico at Date.MinValue from the reset.
                            If Not IsDBNull(myTipRow.Item("RI_Data")) Then .UltimoScarico = myTipRow.Item("RI_Data")
                            .Valido = True
                        End With
                    End If
                Next

            Catch ex As Exception

                mExMessage = ex.Message
                CaricaActValues = False
                Exit Function

            End Try
        End Using
    End Function

    ''' <summary>
    ''' Supplies no command parameters for inputs.
    ''' </summary>
    Protected Overrides Sub CompilaParametri(ByVal p As cMainIngresso, ByVal Comm As System.Data.SqlClient.SqlCommand)

    End Sub

    Protected Overrides Sub RiempiCampi(ByVal p As cMainIngresso, ByVal myRow As System.Data.DataRow)
        Dim myCr As New ClassiBase.cCrypto("<CRYPTO_KEY>")
        Dim i As Integer
        Dim ex As Exception

        With p

            .ID = myRow.Item("CC_ID").ToString.Trim

            .Abilitato = myRow.Item("CC_Abilitato")

            .TipoIngresso = myRow.Item("CC_TipoIngresso")

            .UM = myRow.Item("CC_UnitaMisura").ToString.Trim
            .Decimali = myRow.Item("CC_Decimali")
            .TempoCampionamento = myRow.Item("CC_TempoCampionamento")
            .DataLogger = myRow.Item("CC_DataLogger")
            .TempoDownload = myRow.Item("CC_TempoDownload")
            .Descrizione = myRow.Item("CC_NomeIngresso").ToString.Trim
            .Immagine = myRow.Item("CC_Immagine").ToString.Trim

            .Procedura = myRow.Item("CC_Procedura").ToString.Trim

            .Varie = myRow.Item("CC_Varie").ToString.Trim

            .Formula = myRow.Item("CC_Formula").ToString.Trim

            .Sorgente = myRow.Item("CC_Sorgente").ToString.Trim

            .AbilitaManutenzione = myRow.Item("CC_AbilitaManutenzione")
            .AbilitaCalibrazione = myRow.Item("CC_AbilitaCalibrazione")
            .InviaMailManutenzione = myRow.Item("CC_MailManut")
            .InviaSmsManutenzione = myRow.Item("CC_SmsManut")
            .PrimaNotificaManutenzione = myRow.Item("CC_PrimaNotificaManut")
            .OgniNotificaManutenzione = myRow.Item("CC_OgniNotificaManut")
            .MTBM = myRow.Item("CC_MTBM")
            .InManutenzione = myRow.Item("CC_InManutenzione")
            .InCalibrazione = myRow.Item("CC_InCalibrazione")

            ' Indexes 0 and 1 map to the column prefixes CC_WebCam1_ and CC_WebCam2_.
            For i = 0 To 1

                .WebCamStato(i) = myRow.Item("CC_WebCam" & i + 1 & "_State")
                .WebCamDevice(i) = myRow.Item("CC_WebCam" & i + 1 & "_Device").ToString.Trim
                .WebCamImageUri(i) = myRow.Item("CC_WebCam" & i + 1 & "_ImageUri").ToString.Trim
                .WebCamRate(i) = myRow.Item("CC_WebCam" & i + 1 & "_Rate")
                .WebCamAbilitaCredenziali(i) = myRow.Item("CC_WebCam" & i + 1 & "_AbCred")
                .WebCamUserName(i) = myRow.Item("CC_WebCam" & i + 1 & "_UserName").ToString.Trim
                .WebCamPassword(i) = myRow.Item("CC_WebCam" & i + 1 & "_Password").ToString.Trim

                ' Empty passwords are not decrypted. If decryption throws, the stored text is kept
                ' as read.
                If .WebCamPassword(i) <> "" Then

                    Try
                        .WebCamPassword(i) = myCr.DecryptData(.WebCamPassword(i))
                    Catch ex
                    End Try
                End If

                .WebCamDomain(i) = myRow.Item("CC_WebCam" & i + 1 & "_Domain").ToString.Trim

            Next
        End With

    End Sub

    Protected Overrides Sub CaricaGruppi(ByVal cnn As SqlClient.SqlConnection)
        ' The group field name must be set before the base class loads groups.
        campoGruppo = "CG_Gruppo"
        MyBase.CaricaGruppi(cnn)
    End Sub


    Protected Overrides Function DeleteQueryGruppi(ByVal p As cMainIngresso) As String
        DeleteQueryGruppi = ""
    End Function

    Protected Overrides Function QueryGruppi(ByVal p As cMainIngresso) As String
        ' Joins only active groups linked to this input's ID, with quotes doubled inside the
        ' literal.
        QueryGruppi = "SELECT * FROM CanaliGruppi inner join Gruppi on CG_Gruppo=GR_ID where CG_Canale='" & p.ID.Replace("'", "''") & "' and GR_Attivo='true'"
    End Function

    Protected Overrides Function ValoreParametroInt(ByVal p As cMainIngresso) As Short
        ' Always returns 0 for inputs.
        ValoreParametroInt = 0
    End Function

    Protected Overrides Function ValoreParametroStr(ByVal p As cMainIngresso) As String
        ' Always returns an empty string for inputs.
        ValoreParametroStr = ""
    End Function

End Class
