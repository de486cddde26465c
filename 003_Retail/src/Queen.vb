''' <summary>
''' Represents one row of a database table chosen at construction. Each row has fixed columns (ID,
''' AUX, DEFAULTVALUE, STATICO, UTENTE, CREATEDON, LASTMODIFIED, ELIMINATO) plus the table's other
''' columns, which are found at run time from sys.columns and kept in a name-to-value dictionary.
''' The constructor always builds that dictionary first and then, depending on the ID argument,
''' leaves the object blank or loads the row through Get_DB. Insert_DB, Update_DB and Delete_DB
''' write the row back as SQL text: each calls a stored procedure that can change DEFAULTVALUE, then
''' runs its statement, and Insert_DB and Update_DB end by reloading through Get_DB. Shared helpers
''' handle arrays of instances: new in-memory items get provisional "§n" IDs, and SyncMatrix turns
''' each item's state into an insert, an update or a logical delete. Every database method either
''' opens its own connection from GestioneDB.CNS or, when given a transaction, reuses the caller's
''' connection and leaves it open.
''' </summary>
Public Class Queen
    Implements ICloneable

#Region "Metodi QueenModel"
    'Tabelle
    Private Const DBConst_TB_FIELDS As String = "Z0_QUEEN_RESERVED_FIELDS"
    ''' <summary>
    ''' Its FIELDNAME column lists the fixed columns, which MakeDictionary leaves out of
    ''' _dtSTRUCTURE and _DicCAMPI.
    ''' </summary>
    Private Const DBConst_TB_MASTER As String = "Z0_QUEEN_RESERVED_MASTER"
    'Stored Procedures
    Private Const DBConst_SP_DEFAULT_ON_INSERT As String = "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_INSERT"
    Private Const DBConst_SP_DEFAULT_ON_UPDATE As String = "Z0_QUEEN_RESERVED_SP_DEFAULT_ON_UPDATE"
    Private Const DBConst_SP_RESET_DB As String = "Z0_QUEEN_RESERVED_SP_RESET_DB"

    'VAR entità
    Private _ID As String = ""
    Private _AUX As String = ""
    Private _DEFAULTVALUE As Boolean = False
    ''' <summary>
    ''' Only ever read from the database; Update_DB refuses to save a row when this and _ELIMINATO
    ''' are both True, and Insert_DB always writes 0 for it.
    ''' </summary>
    Private _STATICO As Boolean = False
    Private _UTENTE As String = ""
    ''' <summary>
    ''' Both timestamps hold the construction time until Get_DB or GetMatriceEntita overwrite them;
    ''' Insert_DB and Update_DB use GETDATE() instead of these fields.
    ''' </summary>
    Private _CREATEDON As DateTime = Now
    Private _LASTMODIFIED As DateTime = Now
    Private _ELIMINATO As Boolean = False
    'VAR di controllo
    Private _dtSTRUCTURE As New DataTable("STRUCTURE")                                 'Contiene la struttura (senza metacampi) della Tabella
    ''' <summary>
    ''' Starting values depend on type: 0 for numeric and bit, Nothing for date, "" for character
    ''' columns; a DBNull.Value appears after loading a NULL column.
    ''' </summary>
    Private _DicCAMPI As New Dictionary(Of String, Object)                              'Dictionary dei campi della tabella
    Private _TABLENAME As String = "QUEENS"                                             'Nome della tabella associata
    ''' <summary>
    ''' The DEFAULTVALUE, UTENTE and Item setters clear it; the ID, AUX and LOGICALDELETED setters
    ''' leave it unchanged.
    ''' </summary>
    Private _SYNC As Boolean = False                                                    'TRUE se i dati dell'entità coincidono con quelli sul DB
    ''' <summary>
    ''' Never written to the database by this class; SyncMatrix and CtrlFieldUnivocity read it.
    ''' </summary>
    Private _LOGICALDELETED As Boolean = False                                          'TRUE se l'entità deve essere cancellata dal DB

    'Prefisso fisso che caratterizza il Jolly (al suo interno vengono inserite le info del centro che rilascia i jolly)
    Private Shared _IDPrefix As String = "|------|"

    ''' <summary>
    ''' The setter silently ignores any value that is not exactly 8 characters long and upper-cases
    ''' the ones it accepts. The prefix therefore always stays 8 characters, and the counter in
    ''' Insert_DB is always read from position 9.
    ''' </summary>
    Public Shared Property IDPrefix() As String
        Get
            Return _IDPrefix
        End Get
        Set(value As String)
            'per poter settare il prefisso il valore deve essere di 8 caratteri
            If value.Length = 8 Then
                _IDPrefix = value.ToUpper
            End If
        End Set
    End Property

    ''' <summary>
    ''' SyncMatrix uses this setter to blank a provisional "§n" ID before calling Insert_DB.
    ''' </summary>
    Public Property ID() As String
        Get
            Return _ID
        End Get
        Set(value As String)
            _ID = value
        End Set
    End Property
    Public Property AUX() As String
        Get
            Return _AUX
        End Get
        Set(value As String)
            _AUX = value
        End Set
    End Property
    Public Property DEFAULTVALUE() As Boolean
        Get
            Return _DEFAULTVALUE
        End Get
        Set(value As Boolean)
            _DEFAULTVALUE = value
            _SYNC = False
        End Set
    End Property
    Public Property UTENTE() As String
        Get
            Return _UTENTE
        End Get
        Set(value As String)
            _UTENTE = value
            _SYNC = False
        End Set
    End Property
    ''' <summary>
    ''' Reaches only the dynamic columns. Reading an unknown name raises the dictionary's
    ''' KeyNotFoundException, while writing one raises the explicit SystemException. A successful
    ''' write marks the entity as not in sync.
    ''' </summary>
    Default Public Property Item(nomeCampo As String) As Object
        Get
            Return _DicCAMPI.Item(nomeCampo)
        End Get
        Set(ByVal value As Object)
            If Not _DicCAMPI.ContainsKey(nomeCampo) Then
                Throw New SystemException("Campo '" & nomeCampo & "' non presente")
            End If
            _DicCAMPI.Item(nomeCampo) = value
            _SYNC = False
        End Set
    End Property
    Public ReadOnly Property SYNC As Boolean
        Get
            Return _SYNC
        End Get
    End Property
    Public Property LOGICALDELETED As Boolean
        Get
            Return _LOGICALDELETED
        End Get
        Set(value As Boolean)
            _LOGICALDELETED = value
        End Set
    End Property

    ''' <summary>
    ''' The ID argument picks the mode. "#" marks the object as in sync without reading the row,
    ''' which GetMatriceEntita uses because it fills the fields itself. "" gives a blank entity
    ''' ready for Insert_DB. Any other value loads that row and throws if no row has that ID.
    ''' MakeDictionary runs in every mode, so each construction queries sys.columns.
    ''' </summary>
    Public Sub New(ByVal nomeTabella As String, Optional ByVal ID As String = "")
        Try
            _TABLENAME = nomeTabella
            '----------------------------------------------------------------------------------------------------
            'Preparo il dictionary
            '----------------------------------------------------------------------------------------------------
            MakeDictionary()
            '----------------------------------------------------------------------------------------------------
            'Se l'ID è vuoto esco senza nulla da fare
            'Se l'ID è (#) esco senza effettuare la SELECT perchè l'entità è popolata già da codice
            'Diversamente controllo su DB e popolo
            '----------------------------------------------------------------------------------------------------
            Select Case ID
                Case "#"
                    _SYNC = True
                Case ""
                    _SYNC = False
                Case Else
                    _ID = ID
                    Get_DB()
            End Select

        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Runs one query on sys.columns for the table name, skipping names listed in
    ''' DBConst_TB_FIELDS. It then seeds _DicCAMPI with a typed empty value per column, using the
    ''' type ids named in the comments below. A column whose type id is in none of the three lists
    ''' stays in _dtSTRUCTURE but gets no starting entry in the dictionary.
    ''' </summary>
    Private Sub MakeDictionary()
        Dim conn As New SqlClient.SqlConnection
        Dim trans As SqlClient.SqlTransaction
        Dim dr As DataRow

        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            trans = Nothing

            'recupero struttura tebella eccetto metacampi
            GestioneDB.FillDTByCMD(conn, trans,
                            "SELECT name,system_type_id " &
                            "FROM sys.columns " &
                            "WHERE OBJECT_NAME(object_id) = '" & Replace(_TABLENAME, "'", "''") & "' AND name NOT IN (SELECT FIELDNAME FROM " & DBConst_TB_FIELDS & ");", _dtSTRUCTURE)

            'preparo dictionary
            If Not IsNothing(_dtSTRUCTURE) Then
                ' Example: an int column (type 56) starts as 0, a datetime column (61) as Nothing
                ' and an nvarchar column (231) as "".
                For Each dr In _dtSTRUCTURE.Rows
                    'se non è dateTime o string inzializzo come 0
                    Select Case dr.Item("system_type_id")
                        Case 48, 52, 56, 62, 104, 106, 127 ' is tinyint,smallint,int,float,bit,decimal,bigint
                            _DicCAMPI.Add(dr.Item("name"), 0)
                        Case 58, 61 'date
                            _DicCAMPI.Add(dr.Item("name"), Nothing)
                        Case 167, 175, 231, 239 'varchar,char,nvarchar,nchar
                            _DicCAMPI.Add(dr.Item("name"), "")
                    End Select
                Next
            End If
        Catch ex As Exception
            Throw (ex)
        Finally
            ' Runs from Finally, so the connection is handed back on both success and failure.
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' With no transaction, it builds and opens a private connection and ignores any conn passed
    ''' in; with a transaction, the caller's conn must already be open. It selects the row by
    ''' trimmed ID, copies the fixed columns and then each structure column into the dictionary. If
    ''' no row matches, it throws and leaves _SYNC unchanged. A blank ID returns at once without
    ''' touching the database.
    ''' </summary>
    Public Sub Get_DB(Optional ByVal conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        'Se l'ID è vuoto esco senza nulla da fare
        If _ID.Trim = "" Then
            Exit Sub
        End If

        'Se non sono in transazione inizializzo la connessione
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection

        Dim reader As SqlClient.SqlDataReader = Nothing
        Dim dr As DataRow

        Try
            'Apertura connessione
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
            End If

            GestioneDB.FillRDByCMD(conn, tran,
                            "SELECT * FROM " & _TABLENAME & " WHERE ID = '" & Replace(_ID.Trim, "'", "''") & "';",
                            reader)

            If reader.HasRows Then
                While reader.Read
                    With Me
                        'Campi di Queen
                        ._AUX = reader.Item("AUX")
                        ._DEFAULTVALUE = CBool(reader.Item("DEFAULTVALUE"))
                        ._STATICO = CBool(reader.Item("STATICO"))
                        ._UTENTE = reader.Item("UTENTE")
                        ._CREATEDON = reader.Item("CREATEDON")
                        ._LASTMODIFIED = reader.Item("LASTMODIFIED")
                        ._ELIMINATO = CBool(reader.Item("ELIMINATO"))

                        'Campi di Entità
                        If Not IsNothing(_dtSTRUCTURE) Then
                            For Each dr In _dtSTRUCTURE.Rows
                                ' Values are copied unconverted, so a NULL column stores
                                ' DBNull.Value, which Insert_DB and Update_DB later write back as
                                ' NULL.
                                _DicCAMPI.Item(dr.Item("name")) = reader.Item(dr.Item("name"))
                            Next
                        End If
                    End With
                End While
            Else
                Throw New SystemException("Recupero in " & _TABLENAME & " con codice (" & _ID & ") non riuscito.")
            End If

            ' Reached only when at least one row was read; if several rows matched, the last one's
            ' values remain.
            _SYNC = True
        Catch ex As Exception
            Throw (ex)
        Finally
            ' the reader is closed before an error goes on, so that the caller's transaction can still roll back
            If Not IsNothing(reader) Then reader.Close()
            'Chiusura
            If IsNothing(tran) Then
                ' A connection opened by the caller's transaction is left open for the caller.
                GestioneDB.KillConn(conn)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Runs only when the ID is blank, so an already persisted entity is never inserted twice. It
    ''' computes the next numeric ID, lets the stored procedure settle DEFAULTVALUE, builds and runs
    ''' a positional INSERT, then stores the new ID and reloads the row. conn is ByRef, so without a
    ''' transaction the caller's variable is replaced by the connection opened here.
    ''' </summary>
    Public Sub Insert_DB(Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        'Se l'ID non è vuoto esco senza nulla da fare
        If _ID.Trim <> "" Then
            Exit Sub
        End If

        'Se non sono in transazione inizializzo la connessione
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection

        Dim nuovoID As String
        Dim progressivo As Integer

        Dim pArray() As SqlClient.SqlParameter
        Dim risultatoSCALAR As Object
        Dim PaddingSTRING As String
        Dim stringaSQL_1 As String

        Dim dr As DataRow

        Dim valoreCORRENTE As Date
        Dim valoreCORRENTEstring As String

        Try
            'Apertura connessione
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
            End If
            '----------------------------------------------------------------------------------------------------
            'Calcolo l'ID consecutivo
            '----------------------------------------------------------------------------------------------------
            risultatoSCALAR = Nothing
            ' Reads characters 9-16 of every ID in the table as an integer and adds 1; an empty
            ' table gives ISNULL(...,0)+1 = 1. Example: if the highest ID ends in "      42", the
            ' counter becomes 43.
            GestioneDB.ExecCMDScalar(conn, tran,
                              "SET DATEFORMAT dmy; SET LANGUAGE italian; SELECT" & vbTab &
                              "ISNULL(MAX(CAST(SUBSTRING(ID,9,8) AS INT)),0) + 1 " &
                              "FROM " & _TABLENAME & ";",
                              risultatoSCALAR)
            progressivo = CInt(risultatoSCALAR)

            ' The counter must fit the eight positions after the prefix; 100000000 would need
            ' nine.
            If progressivo > 99999999 Then
                Throw New SystemException("Creazione ID in " & _TABLENAME & " non riuscito (OVERFLOW).")
            End If

            ' Left-pads the counter with spaces to eight characters: 43 has two digits, so six
            ' spaces are added.
            PaddingSTRING = New String(" ", 8 - Len(progressivo.ToString))

            '----------------------------------------------------------------------------------------------------
            'Dichiarazione parametri della chiamata alla Stored Procedure di INSERT in Default in AUTOMATICO
            '----------------------------------------------------------------------------------------------------
            risultatoSCALAR = Nothing

            ' The 8-character prefix plus the 8-character right-aligned counter gives a
            ' 16-character ID, e.g. "|------|      43", which matches the 16-character @ID
            ' parameter used by Update_DB.
            nuovoID = _IDPrefix & PaddingSTRING & progressivo.ToString

            ' @DEFAULTVALUE is an input/output parameter at index 0, so the procedure's decision
            ' is read back into _DEFAULTVALUE right after the call.
            ReDim pArray(2)
            pArray(0) = GestioneDB.GetPar_I_O("@DEFAULTVALUE", _DEFAULTVALUE, SqlDbType.Bit)
            pArray(1) = GestioneDB.GetPar__IN("@UTENTE", _UTENTE, SqlDbType.NVarChar, 16)
            pArray(2) = GestioneDB.GetPar__IN("@TABLENAME", _TABLENAME, SqlDbType.NVarChar, 200)

            GestioneDB.EseguiSPInTransazione(conn, tran, DBConst_SP_DEFAULT_ON_INSERT, pArray)
            _DEFAULTVALUE = CBool(pArray(0).Value)

            '----------------------------------------------------------------------------------------------------
            'preparazione stringa di INSERT
            '----------------------------------------------------------------------------------------------------
            stringaSQL_1 = "INSERT INTO " & _TABLENAME & " " &
                            "VALUES (UPPER('" & nuovoID & "')," &
                                    "UPPER('" & Replace(_AUX.Trim, "'", "''") & "')," &
                                    "'" & _DEFAULTVALUE.ToString & "'," &
                                    "0," &
                                    "UPPER('" & Replace(_UTENTE, "'", "''") & "')," &
                                    "GETDATE()," &
                                    "GETDATE(),0"

            '----------------------------------------------------------------------------------------------------
            'PREPARAZIONE QUERY SQL PER LA CREAZIONE DEL RECORD - CAMPI ENTITA'
            '----------------------------------------------------------------------------------------------------

            If Not IsNothing(_dtSTRUCTURE) Then
                ' The INSERT names no columns, so values are matched by position. The order is ID,
                ' AUX, DEFAULTVALUE, STATICO (always 0), UTENTE, CREATEDON, LASTMODIFIED,
                ' ELIMINATO (always 0), and then one value per structure column in _dtSTRUCTURE
                ' order. The table's physical column order must follow the same sequence.
                For Each dr In _dtSTRUCTURE.Rows
                    stringaSQL_1 &= ","
                    ' Both an unset date (Nothing) and a value loaded from a NULL column (DBNull)
                    ' become a SQL NULL.
                    If IsNothing(_DicCAMPI.Item(dr.Item("name"))) Or IsDBNull(_DicCAMPI.Item(dr.Item("name"))) Then
                        stringaSQL_1 &= "NULL"
                    Else
                        Select Case dr.Item("system_type_id")
                            ' A Boolean's ToString yields 'True' or 'False', string forms that SQL
                            ' Server converts to bit.
                            Case 104 'is bit
                                stringaSQL_1 &= "'" & Replace(_DicCAMPI.Item(dr.Item("name")).ToString, "'", "''") & "'"
                            Case 48, 52, 56, 62, 106, 127 ' is tinyint,smallint,int,float,decimal,bigint
                                ' NumericLiteral throws for text that is not a finite number,
                                ' which aborts the whole insert before anything is executed.
                                stringaSQL_1 &= NumericLiteral(_DicCAMPI.Item(dr.Item("name")))
                            Case 58, 61 'date
                                ' Written as day/month/year hour:minute:second without zero
                                ' padding or fractional seconds, so the server must read the
                                ' literal day-first.
                                valoreCORRENTE = _DicCAMPI.Item(dr.Item("name"))
                                stringaSQL_1 &=
                                     "'" &
                                        valoreCORRENTE.Day & "/" & valoreCORRENTE.Month & "/" & valoreCORRENTE.Year & " " & valoreCORRENTE.Hour & ":" & valoreCORRENTE.Minute & ":" & valoreCORRENTE.Second &
                                     "'"
                            Case 167, 175, 231, 239 'varchar,char,nvarchar,nchar
                                ' Single quotes are doubled so a value such as O'Neil stays one
                                ' string literal.
                                valoreCORRENTEstring = Replace(_DicCAMPI.Item(dr.Item("name")), "'", "''")
                                stringaSQL_1 &=
                                     "'" &
                                        valoreCORRENTEstring &
                                     "'"
                        End Select
                    End If
                Next
            End If

            stringaSQL_1 &= ");"

            '----------------------------------------------------------------------------------------------------
            'esecuzione del comando di INSERT
            '----------------------------------------------------------------------------------------------------
            GestioneDB.ExecCMD(conn, tran, stringaSQL_1)
            ' _ID is set only after the INSERT succeeded. The reload reuses conn and tran, so
            ' inside a transaction it sees the uncommitted row, and it refreshes the server-set
            ' timestamps and marks the entity in sync.
            _ID = nuovoID
            Get_DB(conn, tran)

        Catch ex As Exception
            Throw (ex)
        Finally
            'Chiusura
            If IsNothing(tran) Then
                GestioneDB.KillConn(conn)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Does nothing for a blank ID. It throws before any database work if the entity is both static
    ''' and marked deleted. It then lets the stored procedure settle DEFAULTVALUE and rewrites
    ''' DEFAULTVALUE, UTENTE (upper-cased), LASTMODIFIED, ELIMINATO and every dynamic column. AUX,
    ''' STATICO and CREATEDON are never updated. It ends by reloading the row.
    ''' </summary>
    Public Sub Update_DB(Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        'Se l'ID è vuoto esco senza nulla da fare
        If _ID.Trim = "" Then
            Exit Sub
        End If

        'Se non sono in transazione inizializzo la connessione
        If IsNothing(tran) Then conn = New SqlClient.SqlConnection

        Dim pArray() As SqlClient.SqlParameter
        Dim stringaSQL As String
        Dim dr As DataRow
        Dim valoreCORRENTE As Date
        Dim valoreCORRENTEstring As String

        Try
            '----------------------------------------------------------------------------------------------------
            'se l'entità risulta come "eliminata" ed è statica, avverto dell'impossibilità di eliminare l'entità
            '----------------------------------------------------------------------------------------------------
            If _ELIMINATO And _STATICO Then
                Throw New SystemException("Eliminazione in " & _TABLENAME & " con codice (" & _ID & ") non consentita.")
            End If

            'Apertura connessione
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
            End If
            '----------------------------------------------------------------------------------------------------
            'Dichiarazione parametri della chiamata alla Stored Procedure di UPDATE in Default
            '----------------------------------------------------------------------------------------------------
            ReDim pArray(4)
            ' @DEFAULTVALUE is the only input/output parameter here, at index 1, and is read back
            ' on the next step after the procedure runs.
            pArray(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NVarChar, 16)
            pArray(1) = GestioneDB.GetPar_I_O("@DEFAULTVALUE", _DEFAULTVALUE, SqlDbType.Bit)
            pArray(2) = GestioneDB.GetPar__IN("@UTENTE", _UTENTE, SqlDbType.NVarChar, 16)
            pArray(3) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit)
            pArray(4) = GestioneDB.GetPar__IN("@TABLENAME", _TABLENAME, SqlDbType.NVarChar, 200)

            GestioneDB.EseguiSPInTransazione(conn, tran, DBConst_SP_DEFAULT_ON_UPDATE, pArray)
            ' The procedure's result, not the caller's value, is what the UPDATE below writes.
            _DEFAULTVALUE = CBool(pArray(1).Value)

            '----------------------------------------------------------------------------------------------------
            'PREPARAZIONE QUERY SQL PER L'AGGIORNAMENTO DEL RECORD - CAMPI QUEEN
            '----------------------------------------------------------------------------------------------------
            stringaSQL = "SET DATEFORMAT dmy; SET LANGUAGE italian; " &
                         "UPDATE " & _TABLENAME & " SET " &
                         "DEFAULTVALUE = '" & _DEFAULTVALUE.ToString & "', " &
                         "UTENTE = '" & Replace(_UTENTE.ToUpper, "'", "''") & "', " &
                         "LASTMODIFIED = GETDATE(), " &
                         "ELIMINATO = '" & _ELIMINATO.ToString & "'"

            '----------------------------------------------------------------------------------------------------
            'PREPARAZIONE QUERY SQL PER L'AGGIORNAMENTO DEL RECORD - CAMPI ENTITA'
            '----------------------------------------------------------------------------------------------------
            If Not IsNothing(_dtSTRUCTURE) Then
                ' Same per-type formatting as in Insert_DB, but as "name = value" pairs; every
                ' column is rewritten whether or not it changed.
                For Each dr In _dtSTRUCTURE.Rows
                    stringaSQL &= ", "
                    If IsNothing(_DicCAMPI.Item(dr.Item("name"))) Or IsDBNull(_DicCAMPI.Item(dr.Item("name"))) Then
                        stringaSQL &= dr.Item("name") & " = NULL"
                    Else
                        Select Case dr.Item("system_type_id")
                            Case 104 'is bit
                                stringaSQL &= dr.Item("name") & " = '" & Replace(_DicCAMPI.Item(dr.Item("name")).ToString, "'", "''") & "'"
                            Case 48, 52, 56, 62, 106, 127 ' is tinyint,smallint,int,float,decimal,bigint
                                stringaSQL &= dr.Item("name") & " = " &
                                            NumericLiteral(_DicCAMPI.Item(dr.Item("name")))
                            Case 58, 61 'date
                                valoreCORRENTE = _DicCAMPI.Item(dr.Item("name"))
                                stringaSQL &= dr.Item("name") & " = '" &
                                            valoreCORRENTE.Day & "/" & valoreCORRENTE.Month & "/" & valoreCORRENTE.Year & " " & valoreCORRENTE.Hour & ":" & valoreCORRENTE.Minute & ":" & valoreCORRENTE.Second &
                                            "'"
                            Case 167, 175, 231, 239 'varchar,char,nvarchar,nchar
                                valoreCORRENTEstring = Replace(_DicCAMPI.Item(dr.Item("name")), "'", "''")
                                stringaSQL &= dr.Item("name") & " = '" & valoreCORRENTEstring & "'"
                        End Select
                    End If
                Next
            End If

            ' vbTab only separates the last assignment from the WHERE clause.
            stringaSQL = stringaSQL & vbTab &
                         "WHERE ID = '" & Replace(_ID.Trim, "'", "''") & "';"

            '----------------------------------------------------------------------------------------------------
            'esecuzione del comando di UPDATE
            '----------------------------------------------------------------------------------------------------
            GestioneDB.ExecCMD(conn, tran, stringaSQL)
            ' Reloading marks the entity in sync and brings back the server-set LASTMODIFIED.
            Get_DB(conn, tran)

        Catch ex As Exception
            Throw (ex)
        Finally
            'Chiusura
            If IsNothing(tran) Then
                GestioneDB.KillConn(conn)
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Deletion is logical only: the row is kept with ELIMINATO set, through Update_DB. For a
    ''' static row Update_DB throws, but _ELIMINATO stays True on this object.
    ''' </summary>
    Public Sub Delete_DB(Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        'Se l'ID è vuoto esco senza nulla da fare
        If _ID.Trim = "" Then
            Exit Sub
        End If

        Try
            _ELIMINATO = True
            Update_DB(conn, tran)
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a comma decimal separator into a dot and checks the result as an invariant-culture
    ''' Double, returning the adjusted text itself. Example: a value that prints as "12,5" is
    ''' returned as "12.5". "1.234,5" becomes "1.234.5", fails the parse and throws, and so do "NaN"
    ''' and "Infinity".
    ''' </summary>
    Private Shared Function NumericLiteral(ByVal valore As Object) As String
        Dim testo As String = Replace(valore.ToString, ",", ".")
        Dim numero As Double
        If Not Double.TryParse(testo, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, numero) _
            OrElse Double.IsNaN(numero) OrElse Double.IsInfinity(numero) Then
            Throw New SystemException("Valore numerico '" & valore.ToString & "' non valido")
        End If
        Return testo
    End Function

    ''' <summary>
    ''' Loads the whole table through its SELECT_FULL procedure (empty filter, ricercaPer 1) and
    ''' builds one in-sync Queen per row. It returns Nothing rather than an empty array when no rows
    ''' come back.
    ''' </summary>
    Public Shared Function GetMatriceEntita(ByVal nomeTabella As String) As Queen()
        Dim matriceEntita() As Queen = Nothing
        Dim i As Integer
        Dim dr As DataRow
        Dim matriceDT() As DataRow
        Dim dc As DataRow

        Try
            matriceDT = GetDataTableEntita(nomeTabella, "", 1).Select()

            If matriceDT.Length = 0 Then
                Exit Function
            End If

            ReDim matriceEntita(matriceDT.Length - 1)
            'CREAZIONE OGGETTO JOLLY
            dr = Nothing
            i = 0
            For Each dr In matriceDT
                ' The "#" mode skips the per-row SELECT, but each instance still queries
                ' sys.columns for its own structure.
                matriceEntita(i) = New Queen(nomeTabella, "#")
                With matriceEntita(i)
                    ._ID = dr("ID")
                    ._AUX = dr("AUX")
                    ._DEFAULTVALUE = CBool(dr("DEFAULTVALUE"))
                    ._STATICO = CBool(dr("STATICO"))
                    ._UTENTE = dr("UTENTE")
                    ._CREATEDON = CDate(dr("CREATEDON"))
                    ._LASTMODIFIED = CDate(dr("LASTMODIFIED"))
                    ._ELIMINATO = CBool(dr("ELIMINATO"))
                    'inizializzazione campi di Entità
                    If Not IsNothing(matriceEntita(i)._dtSTRUCTURE) Then
                        For Each dc In matriceEntita(i)._dtSTRUCTURE.Rows
                            ' The procedure's result must contain a column for every structure
                            ' column, or this lookup throws.
                            matriceEntita(i)._DicCAMPI.Item(dc.Item("name")) = dr.Item(dc.Item("name"))
                        Next
                    End If
                End With
                i += 1
            Next
        Catch ex As Exception
            Throw (ex)
        End Try

        Return matriceEntita
    End Function
    Public Shared Function GetDataTableEntita(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim dt As New DataTable("RISULTATI")
        Dim conn As New SqlClient.SqlConnection
        Dim parm() As SqlClient.SqlParameter

        dt.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ReDim parm(2)
            parm(0) = GestioneDB.GetPar__IN("@AUX", "", SqlDbType.NVarChar, 16)
            parm(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            parm(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing,
                           "SP_" & nomeTabella & "_SELECT_FULL",
                           parm, dt)

        Catch ex As Exception
            Throw (ex)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return dt
    End Function
    ''' <summary>
    ''' Prefix search on DENOMINAZIONE, e.g. filtro "ros" gives LIKE('ros' + '%'). It excludes rows
    ''' with ELIMINATO set and sorts by DENOMINAZIONE, so the table must have both columns. An empty
    ''' filter returns every row not deleted.
    ''' </summary>
    Public Shared Function GetDataTableEntitaStandard(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim dt As New DataTable("RISULTATI")
        Dim conn As New SqlClient.SqlConnection

        dt.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            GestioneDB.FillDTByCMD(conn, Nothing,
                           "SELECT * FROM " & nomeTabella & " WHERE DENOMINAZIONE LIKE('" & Replace(filtro, "'", "''") & "' + '%') AND ELIMINATO = 0 ORDER BY DENOMINAZIONE;",
                           dt)

        Catch ex As Exception
            Throw (ex)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' Loads the bridge rows linked to one parent whose child row also exists and is not deleted,
    ''' in the order given by orderByString. That string is appended as is, so it must carry its own
    ''' "ORDER BY" or be empty. matriceEntita is reset to Nothing first and stays Nothing for a
    ''' blank parent ID or no matches.
    ''' </summary>
    Public Shared Sub FormatMatrixBridge(ByVal IDmotherName As String, ByVal IDmotherValue As String, ByVal bridgeTable As String, ByVal IDchildName As String, ByVal childTable As String, ByVal orderByString As String, ByRef matriceEntita() As Queen)
        Dim dt As New DataTable("RISULTATI")
        Dim conn As New SqlClient.SqlConnection
        Dim trans As SqlClient.SqlTransaction = Nothing
        Dim i As Integer
        Dim dr As DataRow

        dt.Clear()
        matriceEntita = Nothing
        Try
            'Se non ho un SocietaPM di riferimento esco ritornando una matrice uguale a NOTHING
            If IDmotherValue.Trim = "" Then Exit Sub

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            GestioneDB.FillDTByCMD(conn, trans,
                            "SELECT " & bridgeTable & ".ID FROM " & bridgeTable & "," & childTable &
                            " WHERE " &
                                bridgeTable & "." & IDmotherName & " = '" & Replace(IDmotherValue, "'", "''") & "' AND " & bridgeTable & ".ELIMINATO = 0 AND " &
                                bridgeTable & "." & IDchildName & " = " & childTable & ".ID AND " & childTable & ".ELIMINATO = 0 " &
                                orderByString & ";",
                           dt)

            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    ReDim matriceEntita(dt.Rows.Count - 1)
                    i = 0
                    For Each dr In dt.Rows
                        ' Each ID is loaded as a full entity of the bridge table, so every match
                        ' costs its own sys.columns query and SELECT.
                        matriceEntita(i) = New Queen(bridgeTable, dr.Item("ID"))
                        i += 1
                    Next
                End If
            End If

        Catch ex As Exception
            Throw (ex)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Same as FormatMatrixBridge but without the child-table join: it returns every bridge row of
    ''' the parent that is not deleted, with the same Nothing result for a blank parent ID or no
    ''' rows.
    ''' </summary>
    Public Shared Sub FormatMatrixBridge2(ByVal IDmotherName As String, ByVal IDmotherValue As String, ByVal bridgeTable As String, ByVal orderByString As String, ByRef matriceEntita() As Queen)
        Dim dt As New DataTable("RISULTATI")
        Dim conn As New SqlClient.SqlConnection
        Dim trans As SqlClient.SqlTransaction = Nothing
        Dim i As Integer
        Dim dr As DataRow

        dt.Clear()
        matriceEntita = Nothing
        Try
            'Se non ho un SocietaPM di riferimento esco ritornando una matrice uguale a NOTHING
            If IDmotherValue.Trim = "" Then Exit Sub

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            GestioneDB.FillDTByCMD(conn, trans,
                            "SELECT * FROM " & bridgeTable &
                            " WHERE " &
                                bridgeTable & "." & IDmotherName & " = '" & Replace(IDmotherValue, "'", "''") & "' AND " & bridgeTable & ".ELIMINATO = 0 " &
                                orderByString & ";",
                           dt)

            If Not IsNothing(dt) Then
                If dt.Rows.Count > 0 Then
                    ReDim matriceEntita(dt.Rows.Count - 1)
                    i = 0
                    For Each dr In dt.Rows
                        matriceEntita(i) = New Queen(bridgeTable, dr.Item("ID"))
                        i += 1
                    Next
                End If
            End If

        Catch ex As Exception
            Throw (ex)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
    ''' <summary>
    ''' Grows the array by one, or creates it when Nothing, and appends a blank entity with a
    ''' provisional ID one above the highest existing "§n". That ID marks the item for insertion in
    ''' SyncMatrix. Example: with items "§1", "§4" and a persisted ID, the new item gets "§5"; with
    ''' none it gets "§1".
    ''' </summary>
    Public Shared Sub AddNewMatrixElement(ByRef matriceEntita() As Queen, ByVal entityTable As String)
        Dim progressivo As Integer
        Dim p As Integer
        Dim indice As Integer
        ' CREO IL PRODOTTO E VI INSERISCO LE INFORMAZIONI
        Try
            If IsNothing(matriceEntita) Then
                ReDim matriceEntita(0)
            Else
                ReDim Preserve matriceEntita(UBound(matriceEntita) + 1)
            End If
            '----------------------------------------------------------------------------------------------------------------------------------------
            ' Creo il codice dell'oggetto Queen provvisorio
            '----------------------------------------------------------------------------------------------------------------------------------------
            matriceEntita(UBound(matriceEntita)) = New Queen(entityTable, "")

            With matriceEntita(UBound(matriceEntita))
                '----------------------------------------------------------------------------------------------------------------------------------------
                ' Creo l'ID fittizio dell'oggetto Queen in modo che sia univoco 
                '----------------------------------------------------------------------------------------------------------------------------------------
                progressivo = 1
                ' The loop includes the new item, whose ID is still "" and so is skipped by the
                ' length test; any text after "§" must be numeric or CInt throws.
                For p = 0 To UBound(matriceEntita)
                    If Len(matriceEntita(p).ID) > 1 Then
                        If Mid(matriceEntita(p).ID, 1, 1) = "§" Then
                            indice = CInt(Mid(matriceEntita(p).ID, 2))
                            'se gli ID non sono consecutivi (per possibili cancellazioni dell'operatore) aggiorno il progressivo

                            If progressivo <= indice Then
                                progressivo = indice + 1
                            End If
                        End If
                    End If
                Next
                '----------------------------------------------------------------------------------------------------------------------------------------
                ' aggiorno il codice della nuova Queen inserita come "§ + progressivo"
                '----------------------------------------------------------------------------------------------------------------------------------------
                .ID = "§" & progressivo.ToString
            End With
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Sets one dynamic field to the same value on every item through Item, which throws for an
    ''' unknown field and marks each item out of sync. Nothing is written to the database here.
    ''' </summary>
    Public Shared Sub UpdateFieldMatrix(ByRef matriceEntita() As Queen, ByVal nomeCampo As String, ByVal valoreCampo As String, Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        Dim nIdx As Integer

        Try
            'Se la matrice è vuota esco senza fare nulla
            If IsNothing(matriceEntita) Then Exit Sub

            For nIdx = 0 To UBound(matriceEntita)
                With matriceEntita(nIdx)
                    'inizializzazione campi di Entità
                    .Item(nomeCampo) = valoreCampo
                End With
            Next
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Walks the array in order and maps each item's state to a database call. A deleted persisted
    ''' item is logically deleted. A deleted "§" item is skipped because it was never stored. A "§"
    ''' item is inserted. Any other item is updated, whether or not it changed. The first exception
    ''' stops the loop: with a shared transaction the caller can roll back every write, but without
    ''' one the earlier items stay written.
    ''' </summary>
    Public Shared Sub SyncMatrix(ByRef matriceEntita() As Queen, Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        Dim nIdx As Integer

        Try
            'Se la matrice è vuota esco senza fare nulla
            If IsNothing(matriceEntita) Then Exit Sub

            For nIdx = 0 To UBound(matriceEntita)
                With matriceEntita(nIdx)
                    If .LOGICALDELETED Then
                        'DELETED
                        If Mid(.ID, 1, 1) <> "§" Then .Delete_DB(conn, tran)
                    Else
                        If Mid(.ID, 1, 1) = "§" Then
                            'INSERT
                            .ID = ""
                            ' Insert_DB runs only for a blank ID, so the provisional "§n" must be
                            ' cleared first; the generated ID then replaces it.
                            .Insert_DB(conn, tran)
                        Else
                            'UPDATE
                            .Update_DB(conn, tran)
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            Throw (ex)
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when another entity not marked deleted already holds fieldValueSTRING in
    ''' fieldName. The array, if given, is checked first, and a hit skips the database. Otherwise
    ''' the table is queried when entityTable is not blank. exceptionID keeps the entity being
    ''' edited from matching itself: with exceptionID "X", an item "X" holding the same value is
    ''' ignored.
    ''' </summary>
    Public Shared Function CtrlFieldUnivocity(ByVal entityTable As String, ByVal fieldName As String, ByVal fieldValueSTRING As String, ByVal exceptionID As String, Optional ByVal matriceEntita() As Queen = Nothing) As Boolean
        Dim conn As SqlClient.SqlConnection
        Dim dt As DataTable
        Dim trans As SqlClient.SqlTransaction
        Dim univoco As Boolean = True

        dt = New DataTable("RISULTATI")
        conn = New SqlClient.SqlConnection
        trans = Nothing
        dt.Clear()
        Try
            '------------------------------------------------------------
            'Se ho la matrice di entità lo controllo in memoria, diversamente in DB. 
            'Controllo su DB solo se la matrice è vuota.
            '------------------------------------------------------------
            If Not IsNothing(matriceEntita) Then
                If exceptionID.Trim = "" Then
                    'Caso INSERIMENTO (non ho un ID da cui escludere l'entità)
                    For nIdx As Integer = 0 To UBound(matriceEntita)
                        If matriceEntita(nIdx).Item(fieldName) = fieldValueSTRING _
                            AndAlso matriceEntita(nIdx).LOGICALDELETED = False Then
                            univoco = False
                            ' Exit Try jumps straight to Finally, skipping the database check; the
                            ' connection handed to KillConn there was never opened.
                            Exit Try
                        End If
                    Next
                Else
                    'Caso MODIFICA
                    For nIdx As Integer = 0 To UBound(matriceEntita)
                        If matriceEntita(nIdx).Item(fieldName) = fieldValueSTRING _
                            AndAlso matriceEntita(nIdx).ID.Trim <> exceptionID.Trim _
                            AndAlso matriceEntita(nIdx).LOGICALDELETED = False Then
                            univoco = False
                            Exit Try
                        End If
                    Next
                End If
            End If

            '------------------------------------------------------------
            'Accedo al DB solo se la matrice non era piena negli indici precedenti.
            'Se la matrice è vuota ma ho un ID vuol dire che sto inserendo un nuovo Utente.
            'Se la matrice è vuota ma non ho un ID vuol dire che il Utente c'è in DB, ma non è su matrice.
            '------------------------------------------------------------
            If entityTable.Trim <> "" Then
                ' This query also runs after a clean in-memory pass, so rows missing from the
                ' array are still checked against stored values.
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()

                If exceptionID.Trim = "" Then
                    'Caso INSERIMENTO (non ho un ID da cui escludere l'entità)
                    GestioneDB.FillDTByCMD(conn, trans,
                                    "SELECT " & entityTable & ".ID FROM " & entityTable &
                                    " WHERE " & entityTable & "." & fieldName & " = '" & Replace(fieldValueSTRING, "'", "''") & "' AND " & entityTable & ".ELIMINATO = 0;",
                                   dt)
                Else
                    'Caso MODIFICA
                    GestioneDB.FillDTByCMD(conn, trans,
                                    "SELECT " & entityTable & ".ID FROM " & entityTable &
                                    " WHERE " & entityTable & "." & fieldName & " = '" & Replace(fieldValueSTRING, "'", "''") & "' AND " & entityTable & ".ID <> '" & Replace(exceptionID.Trim, "'", "''") & "' AND " & entityTable & ".ELIMINATO = 0;",
                                   dt)
                End If

                ' Any matching row at all makes the value non-unique.
                If Not IsNothing(dt) Then
                    If dt.Rows.Count > 0 Then
                        univoco = False
                    End If
                End If
            End If

        Catch ex As Exception
            Throw (ex)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return univoco
    End Function

#End Region

#Region "Shallow Copy e Deep Copy"
    ''' <summary>
    ''' MemberwiseClone copies references, so the clone shares _DicCAMPI and _dtSTRUCTURE with the
    ''' original, and a field set through Item on one is seen by the other.
    ''' </summary>
    Public Function Clone() As Object Implements ICloneable.Clone
        ' Shallow copy 
        Try
            Return MemberwiseClone()
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Builds a fresh blank entity of the same table, which queries sys.columns again. It has a
    ''' blank ID so Insert_DB will accept it, takes the new AUX, copies LOGICALDELETED and every
    ''' dynamic field value. DEFAULTVALUE, UTENTE, STATICO and ELIMINATO keep their defaults, and
    ''' writing the dictionary directly leaves the copy out of sync.
    ''' </summary>
    Public Function DeepCopy(AUX As String) As Object
        ' Deep copy
        Dim newobject As New Queen(_TABLENAME, "")

        Try
            With newobject
                .ID = ""
                .AUX = AUX
                .LOGICALDELETED = LOGICALDELETED
                '------------------------------------------------------------------------------------------------------------------
                '   For each pair in the original Dictionary
                '   set the same pair in the new object
                '------------------------------------------------------------------------------------------------------------------
                For Each kvp As KeyValuePair(Of String, Object) In _DicCAMPI
                    ._DicCAMPI.Item(kvp.Key) = kvp.Value
                Next
            End With
        Catch ex As Exception
            Throw ex
        End Try

        ' Return the new object.
        Return newobject
    End Function
#End Region

End Class
