''' <summary>
''' Holds one configuration record in memory and keeps it in step with the database through the
''' SP_PORTATE_CONFIGURAZIONI_* stored procedures called via GestioneDB. The constructor's argument
''' decides the starting state: "#" gives an empty object already marked in sync, "" gives an empty
''' unsaved object, and any other value loads that ID at once. Each property setter clears SYNC, and
''' a successful reload in ValorizzaEntitaDaDB sets it again. Insert only runs while ID is empty,
''' and update or delete only run once it is set. The write methods either open and close their own
''' connection or run on a caller's connection and transaction, in which case they skip the reload.
''' </summary>
Public Class Entita_PORTATA_CONFIGURAZIONE
    Implements System.ICloneable

    ''' <summary>
    ''' "#" is the mode GetMatriceEntita uses: it skips the database read and trusts fields filled
    ''' in directly. Any other non-empty string, for example "ABC", stores the ID and loads it, so
    ''' construction throws if that ID has no row.
    ''' </summary>
    Public Sub New(ByVal ID As String)
        Try
            Select Case ID
                Case "#"
                    Me._SYNC = True
                Case ""
                    Me._SYNC = False
                Case Else
                    Me._ID = ID
                    Me.ValorizzaEntitaDaDB()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' An empty _ID means the record has not been stored. InserisciEntitaNelDB runs only while it
    ''' is empty, and the load, update and delete methods run only once it is set.
    ''' </summary>
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' These start as construction time and are replaced by the stored values when the record is
    ''' loaded.
    ''' </summary>
    Private _CREATEDON As Date = Now
    Private _LASTMODIFIED As Date = Now
    Private _ELIMINATO As Boolean = False

    Private _MODE As Byte = 0
    Private _NELGIORNO As Byte = 0
    ''' <summary>
    ''' This stays at Date's default value until it is set or loaded, and it is sent to the
    ''' procedures as SmallDateTime.
    ''' </summary>
    Private _INDATA As Date
    ''' <summary>
    ''' This has no initializer, so it is Nothing rather than "" until it is set or loaded.
    ''' </summary>
    Private _IDPORTATA As String
    Private _CODARTICOLO As String = ""

    ''' <summary>
    ''' True when the fields match the last read from the database, or after construction with "#".
    ''' Any setter resets it to False.
    ''' </summary>
    Private _SYNC As Boolean = False

    Private Const _ENTITYNAME As String = "PORTATA_CONFIGURAZIONE"
    Private Const _SPNAME As String = "PORTATE_CONFIGURAZIONI"

    Public ReadOnly Property ID() As String
        Get
            Return Me._ID
        End Get
    End Property

    Public ReadOnly Property KAZI() As String
        Get
            Return Me._KAZI
        End Get
    End Property

    Public Property MODE() As Byte
        Get
            Return Me._MODE
        End Get
        Set(ByVal Value As Byte)
            ' Every writable property follows this pattern: store the value, then mark the object
            ' out of sync.
            Me._MODE = Value
            Me._SYNC = False
        End Set
    End Property

    Public Property NELGIORNO() As Byte
        Get
            Return Me._NELGIORNO
        End Get
        Set(ByVal Value As Byte)
            Me._NELGIORNO = Value
            Me._SYNC = False
        End Set
    End Property

    Public Property INDATA() As Date
        Get
            Return Me._INDATA
        End Get
        Set(ByVal Value As Date)
            Me._INDATA = Value
            Me._SYNC = False
        End Set
    End Property

    Public Property IDPORTATA() As String
        Get
            Return Me._IDPORTATA
        End Get
        Set(ByVal Value As String)
            Me._IDPORTATA = Value
            Me._SYNC = False
        End Set
    End Property

    Public Property CODARTICOLO() As String
        Get
            Return Me._CODARTICOLO
        End Get
        Set(ByVal Value As String)
            Me._CODARTICOLO = Value
            Me._SYNC = False
        End Set
    End Property

    ''' <summary>
    ''' There is no setter. Only the constructor and ValorizzaEntitaDaDB change this flag.
    ''' </summary>
    Public ReadOnly Property SYNC() As Boolean
        Get
            Return Me._SYNC
        End Get
    End Property

    Public ReadOnly Property ENTITYNAME() As String
        Get
            Return Entita_PORTATA_CONFIGURAZIONE._ENTITYNAME
        End Get
    End Property

    ''' <summary>
    ''' Reads by _ID on its own new connection and with no transaction. If the procedure returns
    ''' several rows, the loop copies each one in turn, so the last row's values are the ones kept.
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB()
        '****************************************************************************
        'Metodo     : ValorizzaEntitaDaDB()
        'Popolo i miei ettributi leggendo il record corrispondete dal database in base
        'all'id popolato 
        '****************************************************************************
        If Me._ID.Trim = "" Then Exit Sub
        Dim conn As New SqlClient.SqlConnection
        Dim rec As SqlClient.SqlDataReader = Nothing
        Dim tran As SqlClient.SqlTransaction = Nothing
        Try 'RECUPERO L'ENTITA DAL DB
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim inParams(0) As SqlClient.SqlParameter
            inParams(0) = GestioneDB.GetPar__IN("@ID", Me._ID, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_SELECT", inParams, rec)
            ' With no rows, _ID is cleared before the throw, so the object then counts as unsaved
            ' and a later InserisciEntitaNelDB call would insert it.
            If rec.HasRows Then
                Do While rec.Read()
                    With Me
                        ._KAZI = CType(rec.Item("KAZI"), String)
                        ._MODE = CType(rec.Item("MODE"), Byte)
                        ._NELGIORNO = CType(rec.Item("NELGIORNO"), Byte)
                        ._INDATA = CType(rec.Item("INDATA"), Date)
                        ._IDPORTATA = CType(rec.Item("IDPORTATA"), String)
                        ._CODARTICOLO = CType(rec.Item("CODARTICOLO"), String)

                        ._UTENTE = CType(rec.Item("UTENTE"), String)
                        ._CREATEDON = CType(rec.Item("CREATEDON"), Date)
                        ._LASTMODIFIED = CType(rec.Item("LASTMODIFIED"), Date)
                        ._ELIMINATO = CType(rec.Item("ELIMINATO"), Boolean)

                    End With
                Loop
            Else
                Dim idNonTrovato As String = Me._ID
                Me._ID = ""
                Throw New System.SystemException("Recupero PORTATA_CONFIGURAZIONE con codice (" & idNonTrovato & ") da DB non riuscito")
            End If
            rec.Close()
            rec.Dispose()
            ' This is reached only after a successful read, so a failed load leaves SYNC
            ' unchanged.
            Me._SYNC = True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both the success and the exception path, so the connection opened above is
            ' always released.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Without tran, the method opens and closes its own connection and conn is replaced. With
    ''' tran, it runs on the caller's conn and leaves that connection open.
    ''' </summary>
    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        '*********************************************************************************************
        'Metodo     : InserisciEntitaNelDB()
        'Inserisce i dati della ENTITA' nel database per l'azienda corrente e ne recupera 
        'il codice assegnato 
        '**********************************************************************************************
        If Me._ID.Trim <> "" Then Exit Sub
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection
        Dim inoutParams(8) As SqlClient.SqlParameter
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS(0)
                conn.Open()
            End If
            ' @ID is an output parameter. It is read back after the procedure runs to learn the
            ' new key.
            inoutParams(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            ' Root and company codes come from the global AppParameters and are upper-cased to fit
            ' the 3-character NChar columns. The user code comes from Operatore.
            inoutParams(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            inoutParams(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            inoutParams(3) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            inoutParams(4) = GestioneDB.GetPar__IN("@MODE", Me._MODE, SqlDbType.TinyInt, 0)
            inoutParams(5) = GestioneDB.GetPar__IN("@NELGIORNO", Me._NELGIORNO, SqlDbType.TinyInt, 0)
            inoutParams(6) = GestioneDB.GetPar__IN("@INDATA", Me._INDATA, SqlDbType.SmallDateTime, 0)
            inoutParams(7) = GestioneDB.GetPar__IN("@IDPORTATA", Me._IDPORTATA, SqlDbType.NChar, 16)
            inoutParams(8) = GestioneDB.GetPar__IN("@CODARTICOLO", Me._CODARTICOLO, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_INSERT", inoutParams, 0)

            ' The new ID comes back in the output parameter. Without tran the reload then fills
            ' KAZI, UTENTE and the timestamps from the stored row, on a connection of its own.
            Me._ID = CType(inoutParams(0).Value, String)
            If IsNothing(tran) Then Me.ValorizzaEntitaDaDB()
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is closed only when this method created it. A caller-supplied conn is
            ' left for the caller to close.
            If IsNothing(tran) Then GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every editable field plus ELIMINATO, so the same call both saves changes and records a
    ''' soft delete.
    ''' </summary>
    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        '*************************************************************************************************************
        'Metodo     : AggiornaEntitaNelDB()
        'Aggiorna le mie proprieta nel database per la mia entita'
        '*************************************************************************************************************
        If Me._ID.Trim = "" Then Exit Sub
        ' The connection handling matches InserisciEntitaNelDB: the method owns its connection
        ' only when no transaction is passed.
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection
        Dim inoutParams(7) As SqlClient.SqlParameter
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS(0)
                conn.Open()
            End If
            inoutParams(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            inoutParams(1) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            inoutParams(2) = GestioneDB.GetPar__IN("@ELIMINATO", Me._ELIMINATO, SqlDbType.Bit, 0)

            inoutParams(3) = GestioneDB.GetPar__IN("@MODE", Me._MODE, SqlDbType.TinyInt, 0)
            inoutParams(4) = GestioneDB.GetPar__IN("@NELGIORNO", Me._NELGIORNO, SqlDbType.TinyInt, 0)
            inoutParams(5) = GestioneDB.GetPar__IN("@INDATA", Me._INDATA, SqlDbType.SmallDateTime, 0)
            inoutParams(6) = GestioneDB.GetPar__IN("@IDPORTATA", Me._IDPORTATA, SqlDbType.NChar, 16)
            inoutParams(7) = GestioneDB.GetPar__IN("@CODARTICOLO", Me._CODARTICOLO, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_PORTATE_CONFIGURAZIONI_UPDATE", inoutParams, 0)

            ' A soft-deleted row, or one updated inside tran, is not reloaded, so the local fields
            ' and the SYNC flag stay as they were before the call.
            If Not Me._ELIMINATO AndAlso IsNothing(tran) Then
                Me.ValorizzaEntitaDaDB()
            End If
        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then GestioneDB.KillConn(conn)
        End Try
    End Sub

    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        '*************************************************************************************************************
        'Metodo     : EliminaEntitaNelDB()
        'setto la mia proprieta' eliminato a true e la aggiorno nel database 
        '*************************************************************************************************************
        If Me._ID.Trim = "" Then Exit Sub
        Try
            ' The flag is set before the update. If AggiornaEntitaNelDB throws, the object stays
            ' marked deleted in memory even though the database was not changed.
            Me._ELIMINATO = True
            ' Passing conn and tran through lets the delete join the caller's transaction. Because
            ' _ELIMINATO is now True, the update skips its reload.
            Me.AggiornaEntitaNelDB(conn, tran)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '--------------------------------------------------------------------------------------------------
    '   METODI DI STATICI PER RECUPERARE MATRICI E DATATABLE DI ENTITA'
    '--------------------------------------------------------------------------------------------------
    Public Shared Function GetMatriceEntita(ByVal parMODE As Byte, ByVal parNELGIORNO As Byte, ByVal parINDATA As Date, ByVal parIDPORTATA As String) As Entita_PORTATA_CONFIGURAZIONE()
        '**************************************************************************************
        'Metodo     : GetMatriceEntita
        '**************************************************************************************
        Dim matrice() As Entita_PORTATA_CONFIGURAZIONE = Nothing
        Try
            Dim ArrayRow() As DataRow = GetDataTableEntita("", 1, parMODE, parNELGIORNO, parINDATA, parIDPORTATA).Select()
            ' When there are no rows, the function returns Nothing, not an empty array, so callers
            ' must check for Nothing.
            If ArrayRow.Length = 0 Then Exit Function
            ReDim matrice(ArrayRow.Length - 1)
            Dim indice As Integer = 0
            Dim curr As DataRow = Nothing
            For Each curr In ArrayRow
                ' The "#" constructor avoids a per-row database query and starts the object with
                ' SYNC True.
                matrice(indice) = New Entita_PORTATA_CONFIGURAZIONE("#")	'entra in #MODALITAAPERTO
                With matrice(indice)          'Istruzioni eseguite SENZA USCIRE da #MODALITAAPERTO
                    ' Assigning the private fields directly bypasses the property setters, so SYNC
                    ' stays True. Values are converted implicitly from the DataRow's Object items.
                    ._ID = curr.Item("ID")
                    ._KAZI = curr.Item("KAZI")
                    ._MODE = curr.Item("MODE")
                    ._NELGIORNO = curr.Item("NELGIORNO")
                    ._INDATA = curr.Item("INDATA")
                    ._IDPORTATA = curr.Item("IDPORTATA")
                    ._CODARTICOLO = curr.Item("CODARTICOLO")
                    ._UTENTE = curr.Item("UTENTE")
                    ._CREATEDON = curr.Item("CREATEDON")
                    ._LASTMODIFIED = curr.Item("LASTMODIFIED")
                    ._ELIMINATO = curr.Item("ELIMINATO")
                End With
                indice = indice + 1
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return matrice
    End Function

    ''' <summary>
    ''' Runs the full-select procedure on a new connection without a transaction and returns the
    ''' rows in a table named RISULTATI. The company is always AppParameters.Azienda, upper-cased.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer, ByVal parMODE As Byte, ByVal parNELGIORNO As Byte, ByVal parINDATA As Date, ByVal parIDPORTATA As String) As DataTable
        Dim DTEntita As New DataTable("RISULTATI")
        Dim conn As New SqlClient.SqlConnection
        DTEntita.Clear()
        Dim inParams(6) As SqlClient.SqlParameter
        Try
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            inParams(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            ' The filter text is passed as NVarChar(200), and ricercaPer is passed as an Int. How
            ' the procedure uses them is decided on the database side.
            inParams(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            inParams(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)

            inParams(3) = GestioneDB.GetPar__IN("@MODE", parMODE, SqlDbType.TinyInt, 0)
            inParams(4) = GestioneDB.GetPar__IN("@NELGIORNO", parNELGIORNO, SqlDbType.TinyInt, 0)
            inParams(5) = GestioneDB.GetPar__IN("@INDATA", parINDATA, SqlDbType.SmallDateTime, 0)
            inParams(6) = GestioneDB.GetPar__IN("@IDPORTATA", parIDPORTATA, SqlDbType.NChar, 16)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_PORTATE_CONFIGURAZIONI_SELECT_FULL", inParams, DTEntita)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return DTEntita
    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone
        ' MemberwiseClone copies each field. All fields are strings or value types, so the copy
        ' can be changed without affecting the original, and it keeps the same ID and SYNC state.
        Try : Return Me.MemberwiseClone()
        Catch ex As Exception : Throw ex : End Try
    End Function

    ''' <summary>
    ''' This is separate from _ELIMINATO. It is never sent to the database, and its setter does not
    ''' clear SYNC.
    ''' </summary>
    Private _LOGICALDELETED As Boolean = False
    Public Property LOGICALDELETED() As Boolean
        Get
            Return Me._LOGICALDELETED
        End Get
        Set(ByVal Value As Boolean)
            Me._LOGICALDELETED = Value
        End Set
    End Property

End Class
