' Keeps one menu record in memory in step with its database row and with the component rows
' attached to it, through stored procedures whose names are built from _SPNAME. The constructor
' either loads an existing row by ID or gives a blank object for a new menu, and property setters
' clear _SYNC until the next reload. Inserting or updating a menu writes the menu row first. It
' then walks MATRICE_MENU_COMPONENTI, inserting, updating or deleting components on the same
' connection and transaction. Shared functions read menus in bulk without one query per row.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class Entita_MENU
    Implements ICloneable

    ''' <summary>
    ''' Empty means the menu has no database row yet: insert runs only while the trimmed value is
    ''' empty, and update, delete and reload run only when it is not.
    ''' </summary>
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' _UTENTE, _CREATEDON and _LASTMODIFIED get database values only on a reload or a bulk read,
    ''' so until then CREATEDON is just the construction time.
    ''' </summary>
    Private _CREATEDON As Date = Now
    Private _LASTMODIFIED As Date = Now
    ''' <summary>
    ''' Soft-delete flag sent with every update; EliminaEntitaNelDB sets it to True and then runs
    ''' the ordinary update.
    ''' </summary>
    Private _ELIMINATO As Boolean = False
    '------------------------- inizio campi custom tabella ----------------------------
    Private _DENOMINAZIONE As String = ""
    Private _FROMDATE As Date = Now
    Private _TODATE As Date = Now
    Private _PREDEFINITO As Boolean
    ''' <summary>
    ''' A new menu starts at a price of 10; the value is held as Decimal but sent to the procedures
    ''' as SqlDbType.Float.
    ''' </summary>
    Private _PREZZOVENDITA As Decimal = 10
    '-------------------------  fine campi custom tabella -----------------------------

    '------------------------- inizio matrice componenti -----------------------------------------
    Private _MATRICE_MENU_COMPONENTI() As Entita_MENU_COMPONENTE = Nothing
    '------------------------- fine matrice componenti -----------------------------------------

    '------------------------- inizio proprieta controllo inserimento/update ----------------------------
    Private _SYNC As Boolean = False '"True se l'entita e' sincronizzata con il corrispondente su DB"
    '------------------------- fine proprieta controllo inserimento/update ----------------------------

    '------------------------- inizio nomi tabella su db ----------------------------------------------------------
    Private Const _ENTITYNAME As String = "MENU"
    Private Const _SPNAME As String = "MENU"
    '------------------------- fine nomi tabella su db ----------------------------------------------------------

    '------------------------- inizio variabili necessarie x DeleteCascading -------------------------------
    Private _LOGICALDELETED As Boolean = False
    '------------------------- fine variabili necessarie x DeleteCascading -------------------------------

#Region "Proprieta"

    ReadOnly Property ID() As String
        Get
            ID = _ID
        End Get
    End Property
    ReadOnly Property KAZI() As String
        Get
            KAZI = _KAZI
        End Get
    End Property
    Public Property DENOMINAZIONE() As String
        Get
            DENOMINAZIONE = _DENOMINAZIONE
        End Get
        Set(ByVal Value As String)
            _DENOMINAZIONE = Value
            _SYNC = False
        End Set
    End Property
    Public Property FROMDATE() As Date
        Get
            FROMDATE = _FROMDATE
        End Get
        Set(ByVal Value As Date)
            _FROMDATE = Value
            _SYNC = False
        End Set
    End Property
    Public Property TODATE() As Date
        Get
            TODATE = _TODATE
        End Get
        Set(ByVal Value As Date)
            _TODATE = Value
            _SYNC = False
        End Set
    End Property
    Public Property PREDEFINITO() As Boolean
        Get
            PREDEFINITO = _PREDEFINITO
        End Get
        Set(ByVal Value As Boolean)
            _PREDEFINITO = Value
            _SYNC = False
        End Set
    End Property
    Public Property PREZZOVENDITA() As Decimal
        Get
            PREZZOVENDITA = _PREZZOVENDITA
        End Get
        Set(ByVal Value As Decimal)
            _PREZZOVENDITA = Value
            _SYNC = False
        End Set
    End Property
    ''' <summary>
    ''' The getter hands out the array itself, so a caller changing its elements affects the next
    ''' save without clearing _SYNC.
    ''' </summary>
    Public Property MATRICE_MENU_COMPONENTI() As Entita_MENU_COMPONENTE()
        Get
            MATRICE_MENU_COMPONENTI = _MATRICE_MENU_COMPONENTI
        End Get
        Set(ByVal Value As Entita_MENU_COMPONENTE())
            _MATRICE_MENU_COMPONENTI = Value
            _SYNC = False
        End Set
    End Property
    ReadOnly Property SYNC() As Boolean
        Get
            SYNC = _SYNC
        End Get
    End Property
    ReadOnly Property ENTITYNAME() As String
        Get
            ENTITYNAME = _ENTITYNAME
        End Get
    End Property

#Region "Proprieta necessarie per supporto DeleteCascading"
    Public Property LOGICALDELETED() As Boolean
        Get
            LOGICALDELETED = _LOGICALDELETED
        End Get
        Set(ByVal Value As Boolean)
            _LOGICALDELETED = Value
        End Set
    End Property
#End Region

#End Region

#Region "Costruttori"


    ''' <summary>
    ''' Three modes keyed on the argument. "#" builds an empty object already flagged in sync, which
    ''' the bulk readers then fill field by field. "" gives a new unsaved menu for
    ''' InserisciEntitaNelDB. Any other value is taken as an ID and loaded, so a missing ID makes
    ''' the constructor throw.
    ''' </summary>
    Public Sub New(ByVal ID As String)

        Try


            Select Case ID
                Case "#"
                    _SYNC = True
                    Exit Sub

                Case ""
                    _SYNC = False
                    Exit Sub

                Case Else
                    _ID = ID
                    ValorizzaEntitaDaDB()
            End Select


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
#End Region

#Region "Funzioni private"
    ''' <summary>
    ''' Loads the row for _ID through SP_MENU_SELECT, then reloads the components from the database,
    ''' replacing any array the caller had set. If several rows come back, the last one read wins.
    ''' If none come back, _ID is cleared before throwing, so the object then looks like an unsaved
    ''' menu.
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB()

        If _ID.Trim = "" Then Exit Sub
        Dim CON As New SqlConnection : Dim DR As SqlDataReader = Nothing
        '~~> apro  la connessione al DB
        Try

            CON.ConnectionString = GestioneDB.CNS(0)
            CON.Open()

            '~~> definisco i parametri
            Dim prm(0) As SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)

            '~~> eseguo la query
            GestioneDB.FillReaderBySPInTransazione(CON, Nothing, "SP_" & _SPNAME & "_SELECT", prm, DR)

            '~~> leggo i valori 
            If DR.HasRows = True Then
                Do While (DR.Read())
                    With Me
                        ' Option Strict Off lets each column convert implicitly to the field's
                        ' type, so each column read here is expected to be non-NULL.
                        ._KAZI = DR("KAZI")
                        ._DENOMINAZIONE = DR("DENOMINAZIONE")
                        ._FROMDATE = DR("FROMDATE")
                        ._TODATE = DR("TODATE")
                        ._PREDEFINITO = DR("PREDEFINITO")
                        ._PREZZOVENDITA = DR("PREZZOVENDITA")

                        '~~> proprieta di sistema
                        ._UTENTE = DR("UTENTE")
                        ._CREATEDON = DR("CREATEDON")
                        ._LASTMODIFIED = DR("LASTMODIFIED")
                        ._ELIMINATO = DR("ELIMINATO")
                    End With
                Loop
            Else
                Dim idNonTrovato As String = _ID
                _ID = ""
                Throw New SystemException("Recupero " & _SPNAME & " con codice (" & idNonTrovato & ") da DB non riuscito")
            End If

            DR.Close() : DR.Dispose()

            'VALORIZZO MATRICE COMPONENTI
            _MATRICE_MENU_COMPONENTI = Entita_MENU_COMPONENTE.GetMatriceEntita(_ID)

            _SYNC = True

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione 
            GestioneDB.KillConn(CON)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the menu row only when _ID is empty. Without a transaction, it replaces any conn
    ''' passed in with its own connection, which it opens and later hands to KillConn. With a
    ''' transaction, it uses the caller's conn and tran and leaves the connection open. The menu row
    ''' is written before the components so that its new ID can be copied into each new component's
    ''' IDMENU.
    ''' </summary>
    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, _
                                    Optional ByVal tran As SqlTransaction = Nothing)

        If _ID.Trim <> "" Then Exit Sub

        If IsNothing(tran) Then conn = New SqlConnection

        Try

            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS(0)
                conn.Open()
            End If

            Dim parn(8) As SqlParameter '~~> array di parametri "automatici"

            ' Output parameter; the ID assigned by the procedure is read back from it after
            ' execution.
            parn(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            parn(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            parn(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            parn(3) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            '---------------------------------- inizio parametri custom ---------------------------------------------------
            parn(4) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)
            parn(5) = GestioneDB.GetPar__IN("@FROMDATE", _FROMDATE, SqlDbType.SmallDateTime, 0)
            parn(6) = GestioneDB.GetPar__IN("@TODATE", _TODATE, SqlDbType.SmallDateTime, 0)
            parn(7) = GestioneDB.GetPar__IN("@PREDEFINITO", _PREDEFINITO, SqlDbType.Bit, 0)
            parn(8) = GestioneDB.GetPar__IN("@PREZZOVENDITA", _PREZZOVENDITA, SqlDbType.Float, 0)
            '---------------------------------- fine parametri custom ---------------------------------------------------
            '~~> eseguo la query
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_INSERT", parn, 0)

            '~~> ripesco l'eventuale ID assegnato 
            Me._ID = parn(0).Value

            'SINCRONIZZO MATRICE COMPONENTI
            SincronizzaMatriceMenuComponenti(conn, tran)

            '~~> ricarico le proprieta da db (solo fuori transazione)
            If IsNothing(tran) Then ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione
            If IsNothing(tran) Then GestioneDB.KillConn(conn)
        End Try

    End Sub


    ''' <summary>
    ''' Writes the current fields, including _ELIMINATO, to the existing row; a never-saved menu
    ''' exits here and must go through InserisciEntitaNelDB instead. Connection handling matches the
    ''' insert. Passing _ELIMINATO as DELALL makes a deleted menu delete its saved components too.
    ''' </summary>
    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, _
                                   Optional ByVal tran As SqlTransaction = Nothing)

        If _ID.Trim = "" Then Exit Sub
        If IsNothing(tran) Then conn = New SqlConnection

        Try

            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS(0)
                conn.Open()
            End If

            Dim parn(7) As SqlParameter '~~> array di parametri "automatici" 

            parn(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            parn(1) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            parn(2) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit, 0)
            '---------------------------------- inizio parametri custom ---------------------------------------------------
            parn(3) = GestioneDB.GetPar__IN("@DENOMINAZIONE", _DENOMINAZIONE, SqlDbType.NVarChar, 200)
            parn(4) = GestioneDB.GetPar__IN("@FROMDATE", _FROMDATE, SqlDbType.SmallDateTime, 0)
            parn(5) = GestioneDB.GetPar__IN("@TODATE", _TODATE, SqlDbType.SmallDateTime, 0)
            parn(6) = GestioneDB.GetPar__IN("@PREDEFINITO", _PREDEFINITO, SqlDbType.Bit, 0)
            parn(7) = GestioneDB.GetPar__IN("@PREZZOVENDITA", _PREZZOVENDITA, SqlDbType.Float, 0)
            '---------------------------------- fine parametri custom ------------------------------------------------------

            '~~> eseguo la query
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_UPDATE", parn, 0)

            'SINCRONIZZO MATRICE COMPONENTI
            SincronizzaMatriceMenuComponenti(conn, tran, _ELIMINATO)
            '~~> ricarico le proprieta da db (solo fuori transazione)
            If IsNothing(tran) Then ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione
            If IsNothing(tran) Then GestioneDB.KillConn(conn)
        End Try

    End Sub


    ''' <summary>
    ''' Soft delete: sets _ELIMINATO and reuses the update, which also deletes the saved components;
    ''' the flag stays True even if the update throws.
    ''' </summary>
    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, _
                              Optional ByVal tran As SqlTransaction = Nothing)

        If _ID.Trim = "" Then Exit Sub

        Try
            _ELIMINATO = True
            AggiornaEntitaNelDB(conn, tran)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Walks the array in order. A component flagged LOGICALDELETED, or any component when DELALL
    ''' is True, is deleted only if it already has an ID. Other components are inserted under this
    ''' menu's ID when new, or updated otherwise. Example: A is saved and flagged, B is new and C is
    ''' saved. A is deleted, B is inserted with IDMENU = _ID, and C is updated. With DELALL True, A
    ''' and C are deleted and B is skipped.
    ''' </summary>
    Private Sub SincronizzaMatriceMenuComponenti(ByVal conn As SqlConnection, _
                                        ByVal tran As SqlTransaction, _
                                        Optional ByVal DELALL As Boolean = False)

        Try
            If IsNothing(_MATRICE_MENU_COMPONENTI) Then Exit Sub
            For i As Integer = 0 To UBound(_MATRICE_MENU_COMPONENTI)
                With _MATRICE_MENU_COMPONENTI(i)
                    If (.LOGICALDELETED = True) Or (DELALL = True) Then
                        If .ID.Trim <> "" Then
                            .EliminaEntitaNelDB(conn, tran)
                        End If
                    Else
                        If .ID.Trim = "" Then
                            .IDMENU = _ID
                            .InserisciEntitaNelDB(conn, tran)
                        Else
                            .AggiornaEntitaNelDB(conn, tran)
                        End If
                    End If
                End With
            Next
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


#End Region

#Region "Funzioni Shared"

    ''' <summary>
    ''' Returns the rows GetDataTableEntita yields for an empty filter and ricercaPer 1, or Nothing
    ''' rather than an empty array when there are none. Each object comes from the "#" constructor,
    ''' so no per-row query runs and SYNC is True. MATRICE_MENU_COMPONENTI stays Nothing on these
    ''' objects, so saving one of them leaves its components untouched.
    ''' </summary>
    Public Shared Function GetMatriceEntita() As Entita_MENU()

        Dim myRet() As Entita_MENU = Nothing

        Try

            '~~> recupero la datatable dell'entita
            Dim MyDRS() As DataRow = GetDataTableEntita("", 1).Select

            If MyDRS.Length = 0 Then Exit Function

            '~~> ridimensiono la matrice di ritorno
            ReDim myRet(MyDRS.Length - 1)

            '~~> ciclo la datatable di Risultato builder e valorizzo l'array da restituire
            Dim DR As DataRow = Nothing : Dim i As Integer = 0
            For Each DR In MyDRS
                myRet(i) = New Retail.Entita_MENU("#")
                With myRet(i)
                    ._ID = DR("ID")
                    ._KAZI = DR("KAZI")
                    ._DENOMINAZIONE = DR("DENOMINAZIONE")
                    ._FROMDATE = DR("FROMDATE")
                    ._TODATE = DR("TODATE")
                    ._PREDEFINITO = DR("PREDEFINITO")
                    ._PREZZOVENDITA = DR("PREZZOVENDITA")

                    '~~> proprieta di sistema
                    ._UTENTE = DR("UTENTE")
                    ._CREATEDON = DR("CREATEDON")
                    ._LASTMODIFIED = DR("LASTMODIFIED")
                    ._ELIMINATO = DR("ELIMINATO")
                End With
                i = i + 1
            Next

        Catch ex As Exception
            Throw ex
        End Try

        Return myRet

    End Function


    ''' <summary>
    ''' Runs SP_MENU_SELECT_FULL for the upper-cased AppParameters.Azienda with the given filter and
    ''' search mode, on a connection it opens and hands to KillConn in Finally; the result table is
    ''' named RISULTATI.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal filtro As String, _
                                              ByVal ricercaPer As Integer) As DataTable

        Dim myRet As New DataTable("RISULTATI")

        'particolarità: NOTARE IL 'SP_MENU_SELECT_FULL' INVECE DI 'SP_MENU_SELECT' !!!

        '~~> predispongo il datatable di ritorno
        Dim CON As New SqlConnection
        myRet.Clear()

        Try

            CON.ConnectionString = GestioneDB.CNS(0)
            CON.Open()

            '~~> definisco i parametri
            Dim prm(2) As SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            prm(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            prm(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)

            '~~> eseguo la query
            GestioneDB.FillDataTableBySPInTransazione(CON, Nothing, "SP_MENU_SELECT_FULL", prm, myRet)

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione
            GestioneDB.KillConn(CON)
        End Try

        Return myRet

    End Function

#End Region

#Region "Interfacce"

    ''' <summary>
    ''' MemberwiseClone copies shallowly: the clone shares the same component array and component
    ''' objects, so edits to a component through either copy show in both.
    ''' </summary>
    Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Return Me.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

End Class
