' Keeps one menu component, holding QTA and IDPORTATA and linked to a menu through IDMENU, in step
' with its database row via the SP_MENU_COMPONENTI_* stored procedures. Entita_MENU reads these
' objects in bulk for one menu with GetMatriceEntita. When it saves, it calls their insert, update
' or delete on its own connection and transaction, after setting IDMENU on new ones. Used alone, a
' save opens its own connection and then reloads the row, except after a soft delete. Setters
' clear _SYNC and a reload sets it again.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient

Public Class Entita_MENU_COMPONENTE
    Implements ICloneable

    ''' <summary>
    ''' Empty until inserted: insert runs only while it is empty, and update, delete and reload run
    ''' only when it is not.
    ''' </summary>
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    Private _CREATEDON As Date = Now
    Private _LASTMODIFIED As Date = Now
    Private _ELIMINATO As Boolean = False
    '------------------------- inizio campi custom tabella ----------------------------
    Private _IDMENU As String = ""
    Private _QTA As Integer
    Private _IDPORTATA As String = ""
    '-------------------------  fine campi custom tabella -----------------------------

    '------------------------- inizio proprieta controllo inserimento/update ----------------------------
    Private _SYNC As Boolean = False '"True se l'entita e' sincronizzata con il corrispondente su DB"
    '------------------------- fine proprieta controllo inserimento/update ----------------------------

    '------------------------- inizio nomi tabella su db ----------------------------------------------------------
    Private Const _ENTITYNAME As String = "MENU_COMPONENTE"
    ''' <summary>
    ''' Procedure names use this plural form, while the not-found message in ValorizzaEntitaDaDB
    ''' uses _ENTITYNAME.
    ''' </summary>
    Private Const _SPNAME As String = "MENU_COMPONENTI"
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
    Public Property IDMENU() As String
        Get
            IDMENU = _IDMENU
        End Get
        Set(ByVal Value As String)
            _IDMENU = Value
            _SYNC = False
        End Set
    End Property
    Public Property QTA() As Integer
        Get
            QTA = _QTA
        End Get
        Set(ByVal Value As Integer)
            _QTA = Value
            _SYNC = False
        End Set
    End Property
    Public Property IDPORTATA() As String
        Get
            IDPORTATA = _IDPORTATA
        End Get
        Set(ByVal Value As String)
            _IDPORTATA = Value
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
    ''' Same three modes as the menu constructor. "#" is for bulk filling with SYNC True, "" gives a
    ''' new unsaved component, and any other value loads that ID and throws if no row exists.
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
    ''' Reads the row for _ID via SP_MENU_COMPONENTI_SELECT, and the last row read wins. With no
    ''' rows, _ID is cleared before the exception, so the object no longer counts as saved. Unlike
    ''' the menu's reload, it loads nothing else.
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
                        ._KAZI = DR("KAZI")
                        ._IDMENU = DR("IDMENU")
                        ._QTA = DR("QTA")
                        ._IDPORTATA = DR("IDPORTATA")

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
                Throw New SystemException("Recupero " & _ENTITYNAME & " con codice (" & idNonTrovato & ") da DB non riuscito")
            End If

            DR.Close() : DR.Dispose()

            _SYNC = True

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione 
            GestioneDB.KillConn(CON)
        End Try

    End Sub

    ''' <summary>
    ''' Creates the row while _ID is empty. With no transaction, it opens its own connection
    ''' (ignoring any conn passed), reloads the row and hands the connection to KillConn. Inside
    ''' Entita_MENU's save, it runs on the parent's conn and tran, and the reload is skipped, so
    ''' _SYNC stays False. IDMENU must already hold the parent's ID.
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

            Dim parn(6) As SqlParameter '~~> array di parametri "automatici"

            parn(0) = GestioneDB.GetPar_OUT("@ID", "", SqlDbType.NChar, 16)
            parn(1) = GestioneDB.GetPar__IN("@KCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            parn(2) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            parn(3) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            '---------------------------------- inizio parametri custom ---------------------------------------------------
            parn(4) = GestioneDB.GetPar__IN("@IDMENU", _IDMENU, SqlDbType.NChar, 16)
            parn(5) = GestioneDB.GetPar__IN("@QTA", _QTA, SqlDbType.Int, 0)
            parn(6) = GestioneDB.GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)
            '---------------------------------- fine parametri custom ---------------------------------------------------

            '~~> eseguo la query
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_INSERT", parn, 0)

            '~~> ripesco l'eventuale ID assegnato 
            Me._ID = parn(0).Value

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
    ''' Writes the current fields, including _ELIMINATO, to the existing row. A soft delete from
    ''' EliminaEntitaNelDB reaches the database only through this update.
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

            Dim parn(5) As SqlParameter '~~> array di parametri "automatici" 

            parn(0) = GestioneDB.GetPar__IN("@ID", _ID, SqlDbType.NChar, 16)
            parn(1) = GestioneDB.GetPar__IN("@UTENTE", Operatore._codice, SqlDbType.NChar, 16)
            parn(2) = GestioneDB.GetPar__IN("@ELIMINATO", _ELIMINATO, SqlDbType.Bit, 0)
            '---------------------------------- inizio parametri custom ---------------------------------------------------
            parn(3) = GestioneDB.GetPar__IN("@IDMENU", _IDMENU, SqlDbType.NChar, 16)
            parn(4) = GestioneDB.GetPar__IN("@QTA", _QTA, SqlDbType.Int, 0)
            parn(5) = GestioneDB.GetPar__IN("@IDPORTATA", _IDPORTATA, SqlDbType.NChar, 16)
            '---------------------------------- fine parametri custom ------------------------------------------------------

            '~~> eseguo la query
            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_UPDATE", parn, 0)

            '~~> ricarico le proprieta da db (solo fuori transazione)
            If _ELIMINATO = False AndAlso IsNothing(tran) Then ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        Finally
            '~~> rilascio la connessione
            If IsNothing(tran) Then GestioneDB.KillConn(conn)
        End Try

    End Sub


    ''' <summary>
    ''' Soft delete that flags _ELIMINATO and runs the update; a component without an ID is ignored,
    ''' and the menu's loop also skips unsaved flagged components.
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

#End Region

#Region "Funzioni Shared"

    ''' <summary>
    ''' Builds the components of one menu from GetDataTableEntita with an empty filter and
    ''' ricercaPer 1. It returns Nothing rather than an empty array when there are none, and
    ''' Entita_MENU stores that in MATRICE_MENU_COMPONENTI. Each object comes from the "#"
    ''' constructor, so no further query runs and SYNC is True.
    ''' </summary>
    Public Shared Function GetMatriceEntita(ByVal parIDMENU As String) As Entita_MENU_COMPONENTE()

        '~~> ESEMPIO DI ALTERNATIVA CON CARICAMENTO OGGETTI "IN BUFFER"
        Dim myRet() As Entita_MENU_COMPONENTE = Nothing

        Try

            '~~> recupero la datatable dell'entita
            Dim MyDRS() As DataRow = GetDataTableEntita("", 1, parIDMENU).Select

            If MyDRS.Length = 0 Then Exit Function

            '~~> ridimensiono la matrice di ritorno
            ReDim myRet(MyDRS.Length - 1)

            '~~> ciclo la datatable di Risultato builder e valorizzo l'array da restituire
            Dim DR As DataRow = Nothing : Dim i As Integer = 0
            For Each DR In MyDRS
                myRet(i) = New Retail.Entita_MENU_COMPONENTE("#")
                With myRet(i)
                    ._ID = DR("ID")
                    ._KAZI = DR("KAZI")
                    ._IDMENU = DR("IDMENU")
                    ._QTA = DR("QTA")
                    ._IDPORTATA = DR("IDPORTATA")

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
    ''' Runs SP_MENU_COMPONENTI_SELECT_FULL for the upper-cased AppParameters.Azienda, filter,
    ''' search mode and menu ID on its own connection, handed to KillConn in Finally; the result
    ''' table is named RISULTATI.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal filtro As String, _
                                               ByVal ricercaPer As Integer, _
                                               ByVal parIDMENU As String) As DataTable

        Dim myRet As New DataTable("RISULTATI")

        'particolarità: NOTARE 'SP_MENU_COMPONENTI_SELECT_FULL' INVECE DI 'SP_MENU_COMPONENTI_SELECT'!!!

        '~~> predispongo il datatable di ritorno
        Dim CON As New SqlConnection
        myRet.Clear()

        Try

            CON.ConnectionString = GestioneDB.CNS(0)
            CON.Open()

            '~~> definisco i parametri
            Dim prm(3) As SqlParameter
            prm(0) = GestioneDB.GetPar__IN("@KAZI", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            prm(1) = GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            prm(2) = GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)
            prm(3) = GestioneDB.GetPar__IN("@IDMENU", parIDMENU, SqlDbType.NChar, 16)

            '~~> eseguo la query
            GestioneDB.FillDataTableBySPInTransazione(CON, Nothing, "SP_MENU_COMPONENTI_SELECT_FULL", prm, myRet)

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
    ''' Shallow copy; every field is a string, number, date or boolean, so changing the clone leaves
    ''' the original unchanged.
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
