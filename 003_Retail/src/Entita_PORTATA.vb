' Represents one PORTATA row and keeps it in step with the database through the SP_PORTATE_*
' stored procedures. An ID loads the row; a blank ID marks a new object that InserisciEntitaNelDB
' can write. Every write (insert, update, logical delete, order up/down) ends by rereading the
' row, so the fields show what the database holds afterwards. _SYNC is True after a load and False
' after DENOMINAZIONE or ORDINE is set. The write methods take an optional connection and
' transaction so that several calls can share one transaction.
Imports System.Data.SqlClient

Public Class Entita_PORTATA
    Implements ICloneable

    ' Proprieta' di DB (disponibili in lettura)...
    Private _ID As String = ""
    Private _KAZI As String = ""
    Private _UTENTE As String = ""
    ''' <summary>
    ''' Defaults to the moment the object is built; only a load or GetMatriceEntita replaces it with
    ''' the stored value.
    ''' </summary>
    Private _CREATEDON As DateTime = Now
    Private _LASTMODIFIED As DateTime = Now
    Private _ELIMINATO As Boolean = False
    Private _DENOMINAZIONE As String = ""
    Private _ORDINE As Integer = 0

    ' Proprieta' dell'Entita' (disponibili in lettura)...
    Private _SYNC As Boolean = False

    Private Const _ENTITYNAME As String = "PORTATA"
    Private Const _SPNAME As String = "PORTATE"

    ''' <summary>
    ''' Only kept in memory: no method here reads it or sends it to the database.
    ''' </summary>
    Private _LOGICALDELETED As Boolean = False

    ' ------------------------------------------------------------------------
    ' Proprieta' Pubbliche lettura...
    ' ------------------------------------------------------------------------

    ' Proprieta' di base dati    
    Public ReadOnly Property ID() As String
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property KAZI() As String
        Get
            Return _KAZI
        End Get
    End Property

    ' Proprieta' di base dati (e)
    Public Property DENOMINAZIONE() As String
        Get
            Return _DENOMINAZIONE
        End Get
        Set(ByVal Value As String)
            _DENOMINAZIONE = Value
            ' Sblocca i campi legati al DB...
            _SYNC = False
        End Set
    End Property
    Public Property ORDINE() As Integer
        Get
            Return _ORDINE
        End Get
        Set(ByVal Value As Integer)
            _ORDINE = Value
            ' Sblocca i campi legati al DB...
            _SYNC = False
        End Set
    End Property

    ' Proprieta' dell'Entita'    
    Public ReadOnly Property SYNC() As Boolean
        Get
            Return _SYNC
        End Get
    End Property
    Public ReadOnly Property ENTITYNAME() As String
        Get
            Return _ENTITYNAME
        End Get
    End Property
    ''' <summary>
    ''' Not tied to _ELIMINATO: setting it neither marks the row deleted nor clears _SYNC.
    ''' </summary>
    Public Property LOGICALDELETED() As Boolean
        Get
            Return _LOGICALDELETED
        End Get
        Set(ByVal Value As Boolean)
            _LOGICALDELETED = Value
        End Set
    End Property

    ' ------------------------------------------------------------------------
    ' Costruttori
    ' ------------------------------------------------------------------------
    Sub New(ByVal ID As String)
        Try
            ' "#" builds an empty object marked as synced without touching the database, which
            ' GetMatriceEntita then fills from a DataRow; "" builds an unsynced empty object ready
            ' for InserisciEntitaNelDB; any other value is loaded at once and throws if no row
            ' matches.
            Select Case ID
                Case "#"
                    Me._SYNC = True
                Case ""
                    Me._SYNC = False
                Case Else

                    Me._ID = ID
                    Call Me.ValorizzaEntitaDaDB()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Valorizza l'entita' dal DB
    ' ------------------------------------------------------------------------
    Public Sub ValorizzaEntitaDaDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' A blank ID returns without changing any field or _SYNC, so an unsaved object stays as it
        ' is.
        If Me._ID.Trim = "" Then Return
        ' Without tran a new connection from CNS is used; with tran the caller's conn is used and left open.
        If IsNothing(tran) Then conn = New SqlConnection

        Dim rd As SqlClient.SqlDataReader = Nothing
        Dim par() As System.Data.SqlClient.SqlParameter

        Try
            If IsNothing(tran) Then
                conn.ConnectionString = CNS
                conn.Open()
            End If

            ReDim par(0)
            par(0) = GetPar__IN("@ID", Me._ID, System.Data.SqlDbType.NChar, 16)

            Call FillReaderBySPInTransazione(conn, tran, "SP_" & _SPNAME & "_SELECT", par, rd)

            ' Se trova il record valorizza l'oggetto...
            If rd.HasRows Then
                ' If the procedure returned several rows, each overwrites the fields and the last
                ' one wins.
                While rd.Read
                    With Me
                        ._KAZI = rd("KAZI")
                        ._DENOMINAZIONE = rd("DENOMINAZIONE")
                        ._ORDINE = rd("ORDINE")
                        ._UTENTE = rd("UTENTE")
                        ._CREATEDON = rd("CREATEDON")
                        ._LASTMODIFIED = rd("LASTMODIFIED")
                        ._ELIMINATO = rd("ELIMINATO")
                    End With
                End While
            Else
                ' The ID is cleared before throwing, so the object afterwards looks unsaved and
                ' the guards in the other methods treat it as new.
                Dim codiceCercato As String = Me._ID
                Me._ID = ""
                Throw New SystemException("Recupero " & _ENTITYNAME & " con codice (" & codiceCercato & ") da DB non riuscito")
            End If

            rd.Close()
            rd.Dispose()

            ' disabilita i campi legati al DB...
            Me._SYNC = True

        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and on failure, so the reader is also closed after the not-found
            ' exception.
            If rd IsNot Nothing Then rd.Close()
            If IsNothing(tran) Then Call KillConn(conn)
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Inserisce l'entita' nel DB
    ' ------------------------------------------------------------------------
    Public Sub InserisciEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' Only an object with a blank ID is inserted, so an object that was already loaded or
        ' inserted cannot create a second row.
        If Me._ID.Trim <> "" Then Return
        If IsNothing(tran) Then conn = New SqlConnection

        Dim par() As System.Data.SqlClient.SqlParameter

        Try
            If IsNothing(tran) Then
                conn.ConnectionString = CNS
                conn.Open()
            End If

            ' Six parameters: @ID and @ORDINE are outputs, so the new key and the position are
            ' chosen by the procedure, and any ORDINE set beforehand is not sent.
            ReDim par(5)
            par(0) = GetPar_OUT("@ID", "", System.Data.SqlDbType.NChar, 16)
            ' Client and company codes come from Radice and Azienda in upper case; the user code
            ' comes from Operatore.
            par(1) = GetPar__IN("@KCLI", Radice.ToUpper(), System.Data.SqlDbType.NChar, 3)
            par(2) = GetPar__IN("@KAZI", Azienda.ToUpper(), System.Data.SqlDbType.NChar, 3)
            par(3) = GetPar__IN("@UTENTE", Operatore._codice, System.Data.SqlDbType.NChar, 16)
            par(4) = GetPar__IN("@DENOMINAZIONE", Me._DENOMINAZIONE, System.Data.SqlDbType.NVarChar, 200)
            par(5) = GetPar_OUT("@ORDINE", 0, System.Data.SqlDbType.Int, 0)

            Call EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_INSERT", par, 0)

            ' The reread below uses the same conn and tran as the insert.
            Me._ID = par(0).Value
            Me._ORDINE = par(5).Value
            Call Me.ValorizzaEntitaDaDB(conn, tran)

        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then Call KillConn(conn)
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Aggiorna l'entita' nel DB
    ' ------------------------------------------------------------------------
    Public Sub AggiornaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' Needs a saved object; with a blank ID nothing is sent.
        If Me._ID.Trim = "" Then Return
        If IsNothing(tran) Then conn = New SqlConnection

        Dim par() As System.Data.SqlClient.SqlParameter

        Try
            If IsNothing(tran) Then
                conn.ConnectionString = CNS
                conn.Open()
            End If

            ' Only ELIMINATO and DENOMINAZIONE are sent. A value set through the ORDINE property
            ' is replaced by the stored one when the row is reread below.
            ReDim par(3)
            par(0) = GetPar__IN("@ID", Me._ID, System.Data.SqlDbType.NChar, 16)
            par(1) = GetPar__IN("@UTENTE", Operatore._codice, System.Data.SqlDbType.NChar, 16)
            par(2) = GetPar__IN("@ELIMINATO", Me._ELIMINATO, System.Data.SqlDbType.Bit, 0)
            par(3) = GetPar__IN("@DENOMINAZIONE", Me._DENOMINAZIONE, System.Data.SqlDbType.NVarChar, 200)

            Call EseguiSPInTransazione(conn, tran, "SP_" & _SPNAME & "_UPDATE", par, 0)

            ' Rereading sets _SYNC back to True and brings in LASTMODIFIED and UTENTE as the
            ' update left them.
            Call Me.ValorizzaEntitaDaDB(conn, tran)

        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then Call KillConn(conn)
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Elimina l'entita' nel DB
    ' ------------------------------------------------------------------------
    Public Sub EliminaEntitaNelDB(Optional ByVal conn As SqlConnection = Nothing, Optional ByVal tran As SqlTransaction = Nothing)
        ' Deletion is logical: the row stays and is updated with ELIMINATO set to True.
        If Me._ID.Trim = "" Then Return

        Try
            ' Set before the update, so it stays True in memory even if the update throws.
            Me._ELIMINATO = True
            Call Me.AggiornaEntitaNelDB(conn, tran)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Ritorna un array con la matrice di entita'
    ' ------------------------------------------------------------------------    
    Public Shared Function GetMatriceEntita() As Entita_PORTATA()
        Dim matrice() As Entita_PORTATA = Nothing

        Try
            ' An empty filter with ricercaPer 1 is passed to SP_PORTATE_SELECT_FULL; Select with
            ' no arguments returns every row of the table.
            Dim righe() As DataRow = GetDataTableEntita("", 1).Select
            ' With no rows the function returns Nothing, not an empty array.
            If righe.Length = 0 Then Exit Try

            ' The array has one slot per row: for example, 3 rows give indexes 0 to 2, and p walks
            ' them in the table's order.
            ReDim matrice(righe.Length - 1)
            Dim rigadt As DataRow = Nothing
            Dim p As Integer = 0
            For Each rigadt In righe
                ' "#" avoids a database load per row and leaves each object marked as synced.
                matrice(p) = New Entita_PORTATA("#")
                With matrice(p)
                    ._ID = rigadt("ID")
                    ._KAZI = rigadt("KAZI")
                    ._DENOMINAZIONE = rigadt("DENOMINAZIONE")
                    ._ORDINE = rigadt("ORDINE")
                    ._UTENTE = rigadt("UTENTE")
                    ._CREATEDON = rigadt("CREATEDON")
                    ._LASTMODIFIED = rigadt("LASTMODIFIED")
                    ._ELIMINATO = rigadt("ELIMINATO")
                End With
                p += 1
            Next rigadt

        Catch ex As Exception
            Throw ex
        End Try

        Return matrice
    End Function

    ' ------------------------------------------------------------------------
    ' Ritorna un datatable con le entita'
    ' ------------------------------------------------------------------------
    Public Shared Function GetDataTableEntita(ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim dt As New DataTable("RISULTATI")
        Dim conn As New SqlConnection
        Dim par() As System.Data.SqlClient.SqlParameter

        ' The table is new, so Clear has nothing to remove.
        dt.Clear()

        Try
            conn.ConnectionString = CNS
            conn.Open()

            ReDim par(2)
            ' Rows are limited to the current company, taken from Azienda in upper case.
            par(0) = GetPar__IN("@KAZI", Azienda.ToUpper(), SqlDbType.NChar, 3)
            par(1) = GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200)
            par(2) = GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int, 0)

            ' This always runs on its own new connection with no transaction.
            Call FillDataTableBySPInTransazione(conn, Nothing, "SP_" & _SPNAME & "_SELECT_FULL", par, dt)

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try

        Return dt
    End Function

    ' ------------------------------------------------------------------------
    ' Clone
    ' ------------------------------------------------------------------------
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            ' Shallow copy: every field is a value type or a String, so later changes to the
            ' copy's fields do not reach the original.
            Return MyBase.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' ------------------------------------------------------------------------
    ' Aumenta l'ordine
    ' ------------------------------------------------------------------------
    Public Sub AumentaOrdine()
        ' Reordering works only for a saved object.
        If Me._ID.Trim = "" Then Return

        Dim conn As New SqlClient.SqlConnection
        Dim par() As System.Data.SqlClient.SqlParameter

        Try
            conn.ConnectionString = CNS
            conn.Open()

            ReDim par(0)
            par(0) = GetPar__IN("@ID", Me._ID, System.Data.SqlDbType.NChar, 16)

            ' The position is changed by SP_PORTATE_ORDINE_UP using only the ID; any ORDINE value
            ' held in memory is not sent.
            Call EseguiSPInTransazione(conn, Nothing, "SP_" & _SPNAME & "_ORDINE_UP", par, 0)

            ' The reread opens a second connection of its own, and neither call runs inside a
            ' transaction.
            Call Me.ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Diminuisce l'ordine
    ' ------------------------------------------------------------------------
    Public Sub DiminuisciOrdine()
        If Me._ID.Trim = "" Then Return

        Dim conn As New SqlClient.SqlConnection
        Dim par() As System.Data.SqlClient.SqlParameter

        Try
            conn.ConnectionString = CNS
            conn.Open()

            ReDim par(0)
            par(0) = GetPar__IN("@ID", Me._ID, System.Data.SqlDbType.NChar, 16)

            ' Same steps as AumentaOrdine, but through SP_PORTATE_ORDINE_DOWN.
            Call EseguiSPInTransazione(conn, Nothing, "SP_" & _SPNAME & "_ORDINE_DOWN", par, 0)

            Call Me.ValorizzaEntitaDaDB()

        Catch ex As Exception
            Throw ex
        Finally
            Call KillConn(conn)
        End Try
    End Sub

    ' ------------------------------------------------------------------------
    ' Ritorna il valore di una proprieta' senza recuperare l'oggetto completo dal DB
    ' ------------------------------------------------------------------------
    Public Shared Function GetDENOMINAZIONE(ByVal ID As String) As String
        Dim ret As String = ""

        Try
            ' The constructor loads the whole row: "" or "#" returns the default with no query,
            ' and an unknown ID throws.
            Dim oggetto As New Entita_PORTATA(ID)
            ret = oggetto.DENOMINAZIONE
            oggetto = Nothing

        Catch ex As Exception
            Throw ex
        End Try

        Return ret
    End Function

    ' ------------------------------------------------------------------------
    ' Ritorna il valore di una proprieta' senza recuperare l'oggetto completo dal DB
    ' ------------------------------------------------------------------------
    Public Shared Function GetORDINE(ByVal ID As String) As Integer
        Dim ret As Integer = 0

        Try
            ' Same load as GetDENOMINAZIONE: "" or "#" returns 0, and an unknown ID throws.
            Dim oggetto As New Entita_PORTATA(ID)
            ret = oggetto.ORDINE
            oggetto = Nothing

        Catch ex As Exception
            Throw ex
        End Try

        Return ret
    End Function

End Class
