' Keeps the codes of one cassetto (postazione, operatore, cassetto, causale, stato) and runs the
' stored procedures that create, update, close, reassign, check and report on it. Each write
' method opens its own connection and a ReadCommitted transaction. It calls a header procedure and
' checks its @ESITO bit. It then inserts one detail row per denomination with a nonzero quantity,
' first from Banconote and then from Monete, linking each row to the @CODICE_STATO code the header
' call returned. Crea or CheckStatoCassetti must fill _codCassetto before Modifica, either Chiudi,
' CambiaOperatore or Report can target an existing cassetto, and Report also reads the _codStato
' left by the last successful write.
Imports System.Data.SqlClient
Public NotInheritable Class CassettoOperatore

#Region "Members"
    Private _codPostazione As String = String.Empty
    Private _codOperatore As String = String.Empty
    Private _codCassetto As String = String.Empty
    Private _statoCassetto As Byte = 0
    Private _codCausale As String = String.Empty
    Private _codStato As String = String.Empty
#End Region

#Region "Property"
    Public Property _codPostazione_() As String
        Get
            Return Me._codPostazione
        End Get
        Set(ByVal value As String)
            ' The string setters trim, so " P01 " is stored as "P01"; assigning Nothing throws a
            ' NullReferenceException from Trim.
            Me._codPostazione = value.Trim
        End Set
    End Property

    Public Property _codOperatore_() As String
        Get
            Return Me._codOperatore
        End Get
        Set(ByVal value As String)
            Me._codOperatore = value.Trim
        End Set
    End Property

    Public Property _codCassetto_() As String
        Get
            Return Me._codCassetto
        End Get
        Set(ByVal value As String)
            Me._codCassetto = value.Trim
        End Set
    End Property

    Public Property _statoCassetto_() As Byte
        Get
            Return Me._statoCassetto
        End Get
        Set(ByVal value As Byte)
            Me._statoCassetto = value
        End Set
    End Property

    Public Property _codCausale_() As String
        Get
            Return Me._codCausale
        End Get
        Set(ByVal value As String)
            Me._codCausale = value.Trim
        End Set
    End Property

    Public ReadOnly Property _codStato_() As String
        Get
            Return Me._codStato
        End Get
    End Property

#End Region

#Region "Methods"
    ''' <summary>
    ''' Crea un Business object
    ''' </summary>
    ''' <returns>Esito dell'operazione</returns>
    Public Function Crea(ByRef Banconote As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota), ByRef Monete As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota)) As Boolean
        ' Returns False on a false header @ESITO, on a non-empty detail @ESITO, or on any
        ' exception; only the two detail failures and the exception are passed to TraceErr.
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()
                ' Header and detail calls share this transaction, so a failing detail row also
                ' undoes the header insert.
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' CASSETTI_OPERATORI INSERT
                Dim p(7) As SqlClient.SqlParameter
                ' @KEY and @KEYAZ come from AppParameters as 3-character NChar values; the other
                ' write methods send the same pair, but CambiaOperatore and the check methods do
                ' not.
                p(0) = GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                p(1) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)

                p(2) = GetPar__IN("@CODPOSTAZIONE", Me._codPostazione, SqlDbType.NChar, 10)
                p(3) = GetPar__IN("@CODOPERATORE", Me._codOperatore, SqlDbType.NChar, 16)
                p(4) = GetPar_OUT("@ESITO", False, SqlDbType.Bit)
                ' Starts empty and is read back after the call; the trimmed value becomes
                ' _codCassetto only after Commit.
                p(5) = GetPar_OUT("@CODICE_CASSETTO", String.Empty, SqlDbType.NChar, 16)
                p(6) = GetPar__IN("@CODICE_CAUSALE", String.Empty, SqlDbType.NChar, 16)
                p(7) = GetPar_OUT("@CODICE_STATO", String.Empty, SqlDbType.NChar, 16)

                EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_CASSETTO", p)

                ' A false header @ESITO rolls back and returns before any detail row, with nothing
                ' traced.
                If Not CType(p(4).Value, Boolean) Then
                    tr.Rollback()
                    Return False
                End If

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Banconote
                    ' Zero quantities are skipped, so dictionaries holding only zeros commit the
                    ' header alone.
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p1(4) As SqlClient.SqlParameter
                    p1(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p1(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    ' Each detail row is tied to the stato code returned by the header call,
                    ' trimmed of NChar padding: "S1" padded to 16 characters is sent as "S1".
                    p1(2) = GetPar__IN("@CODICE_STATO", CType(p(7).Value, String).Trim, SqlDbType.NChar, 16)
                    p1(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p1(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p1)

                    ' For detail rows the outcome is text: empty means success, and any other text
                    ' is wrapped in an exception, traced, and the whole transaction is rolled
                    ' back.
                    If CType(p1(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p1(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Monete
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p2(4) As SqlClient.SqlParameter
                    p2(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p2(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    p2(2) = GetPar__IN("@CODICE_STATO", CType(p(7).Value, String).Trim, SqlDbType.NChar, 16)
                    p2(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p2(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p2)

                    If CType(p2(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p2(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                ' Fields change only after Commit, so a failed call leaves the object's codes as
                ' they were.
                tr.Commit()

                Me._codCassetto = CType(p(5).Value, String).Trim
                Me._codStato = CType(p(7).Value, String).Trim
            End Using
            Return True
        Catch ex As Exception
            ' An exception before Commit leaves the transaction open; disposing the connection at
            ' the end of Using rolls it back.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Modifica un Business object
    ''' </summary>
    ''' <returns>Esito dell'operazione</returns>
    Public Function Modifica(ByRef Banconote As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota), ByRef Monete As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota)) As Boolean
        ' Updates the header of the cassetto in _codCassetto using _codCausale and _statoCassetto,
        ' then appends detail rows exactly as Crea does, all in one transaction.
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' CASSETTI_OPERATORI UPDATE
                Dim p(6) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                p(1) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)

                p(2) = GetPar_OUT("@ESITO", False, SqlDbType.Bit)
                p(3) = GetPar__IN("@CODICE_CASSETTO", Me._codCassetto, SqlDbType.NChar, 16)
                p(4) = GetPar__IN("@CODICE_CAUSALE", Me._codCausale.Trim, SqlDbType.NChar, 16)
                p(5) = GetPar_OUT("@CODICE_STATO", String.Empty, SqlDbType.NChar, 16)
                p(6) = GetPar__IN("@TIPO_STATO", Me._statoCassetto, SqlDbType.TinyInt)

                EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_UPDATE_CASSETTO", p)

                If Not CType(p(2).Value, Boolean) Then
                    tr.Rollback()
                    Return False
                End If

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Banconote
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p1(4) As SqlClient.SqlParameter
                    p1(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p1(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    ' Detail rows here are tied to the new stato code returned at index 5 by the
                    ' update call, not to the previous _codStato.
                    p1(2) = GetPar__IN("@CODICE_STATO", CType(p(5).Value, String).Trim, SqlDbType.NChar, 16)
                    p1(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p1(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p1)

                    If CType(p1(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p1(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Monete
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p2(4) As SqlClient.SqlParameter
                    p2(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p2(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    p2(2) = GetPar__IN("@CODICE_STATO", CType(p(5).Value, String).Trim, SqlDbType.NChar, 16)
                    p2(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p2(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p2)

                    If CType(p2(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p2(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                tr.Commit()

                ' Only the stato code is refreshed; the cassetto code stays the one that was sent.
                Me._codStato = CType(p(5).Value, String).Trim
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes or counts the cassetto, then stores the counted denominations and one row per
    ''' distintaPagamenti entry under the stato code returned by the first call.
    ''' </summary>
    Public Function Chiudi(ByRef Banconote As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota), ByRef Monete As System.Collections.Generic.SortedDictionary(Of Byte, TaglioBanconota), ByRef distintaPagamenti As Dictionary(Of String, Decimal), ByVal conteggiosuPosticipato As Boolean) As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' CASSETTI_OPERATORI UPDATE
                Dim p(5) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                p(1) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)

                p(2) = GetPar__IN("@CODICE_CASSETTO", Me._codCassetto, SqlDbType.NChar, 16)
                p(3) = GetPar_OUT("@ESITO", False, SqlDbType.Bit)
                p(4) = GetPar_OUT("@CODICE_STATO", String.Empty, SqlDbType.NChar, 16)
                ' The flag picks both values: True sends 2 to
                ' SP_CASSETTI_OPERATORI_CONTEGGIO_CASSETTO_POSTICIPATO, False sends 0 to
                ' SP_CASSETTI_OPERATORI_CHIUSURA_CASSETTO; the parameterless Chiudi sends 1 to the
                ' latter.
                p(5) = GetPar__IN("@POSTICIPATA", IIf(conteggiosuPosticipato, 2, 0), SqlDbType.TinyInt)

                ' IIf returns Object, so CStr turns the chosen procedure name back into a String.
                EseguiSPInTransazione(cn, tr, CStr(IIf(conteggiosuPosticipato, "SP_CASSETTI_OPERATORI_CONTEGGIO_CASSETTO_POSTICIPATO", "SP_CASSETTI_OPERATORI_CHIUSURA_CASSETTO")), p)

                If Not CType(p(3).Value, Boolean) Then
                    tr.Rollback()
                    Return False
                End If

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Banconote
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p1(4) As SqlClient.SqlParameter
                    p1(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p1(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    ' Detail rows use the stato code read back at index 4 of this call.
                    p1(2) = GetPar__IN("@CODICE_STATO", CType(p(4).Value, String).Trim, SqlDbType.NChar, 16)
                    p1(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p1(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p1)

                    If CType(p1(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p1(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                ' CASSETTI_OPERATORI_DETTAGLI INSERT
                For Each kvp As KeyValuePair(Of Byte, TaglioBanconota) In Monete
                    If kvp.Value._qta_ = 0 Then Continue For

                    Dim p2(4) As SqlClient.SqlParameter
                    p2(0) = GetPar__IN("@QTA", kvp.Value._qta_)
                    p2(1) = GetPar__IN("@CODICE_TAGLIO", kvp.Value._univoco_, SqlDbType.NChar, 16)
                    p2(2) = GetPar__IN("@CODICE_STATO", CType(p(4).Value, String).Trim, SqlDbType.NChar, 16)
                    p2(3) = GetParDecimal__IN("@VALORE", kvp.Value._valore_)
                    p2(4) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                    EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_INSERT_DETTAGLI", p2)

                    If CType(p2(4).Value, String).Trim <> String.Empty Then
                        tr.Rollback()
                        TraceErr(New Exception(CType(p2(4).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                        Return False
                    End If
                Next

                ' An empty dictionary skips this step; otherwise each key goes as @CODICE (NChar
                ' 16) and each amount as a decimal @VALORE.
                If distintaPagamenti.Count > 0 Then
                    For Each kvp As KeyValuePair(Of String, Decimal) In distintaPagamenti
                        Dim p3(3) As SqlClient.SqlParameter
                        p3(0) = GetPar__IN("@CODICE", kvp.Key, SqlDbType.NChar, 16)
                        p3(1) = GetParDecimal__IN("@VALORE", kvp.Value)
                        p3(2) = GetPar__IN("@CODICE_STATO", CType(p(4).Value, String).Trim, SqlDbType.NChar, 16)
                        p3(3) = GetPar_OUT("@ESITO", String.Empty, SqlDbType.NVarChar, 200)

                        EseguiSPInTransazione(cn, tr, "SP_CASSETTI_DISTINTA_INSERT", p3)

                        ' A non-empty @ESITO here is traced and the method returns False before
                        ' Commit.
                        If CType(p3(3).Value, String).Trim <> String.Empty Then
                            TraceErr(New Exception(CType(p3(3).Value, String).Trim), _VG_errRoot, , , _VG_errMode)
                            Return False
                        End If
                    Next
                End If
                tr.Commit()

                ' The stato code of the closing or count replaces _codStato, which a following
                ' Report uses.
                Me._codStato = CType(p(4).Value, String).Trim
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    Public Function Chiudi() As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()
                Dim tr As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadCommitted)

                ' CASSETTI_OPERATORI UPDATE
                Dim p(5) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
                p(1) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)

                p(2) = GetPar__IN("@CODICE_CASSETTO", Me._codCassetto, SqlDbType.NChar, 16)
                p(3) = GetPar_OUT("@ESITO", False, SqlDbType.Bit)
                p(4) = GetPar_OUT("@CODICE_STATO", String.Empty, SqlDbType.NChar, 16)
                p(5) = GetPar__IN("@POSTICIPATA", 1, SqlDbType.TinyInt)

                EseguiSPInTransazione(cn, tr, "SP_CASSETTI_OPERATORI_CHIUSURA_CASSETTO", p)

                If Not CType(p(3).Value, Boolean) Then
                    tr.Rollback()
                    Return False
                End If

                tr.Commit()

                Me._codStato = CType(p(4).Value, String).Trim
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reassigns the cassetto in _codCassetto to codOperatore; no transaction is started, and
    ''' Nothing is passed in its place.
    ''' </summary>
    Public Function CambiaOperatore(ByVal codOperatore As String) As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                ' CASSETTI_OPERATORI UPDATE
                Dim p(2) As SqlClient.SqlParameter
                ' The argument is sent as given, while the field below stores its trimmed form,
                ' and only after a true @ESITO.
                p(0) = GetPar__IN("@CODOPERATORE", codOperatore, SqlDbType.NChar, 16)
                p(1) = GetPar__IN("@CODICE_CASSETTO", Me._codCassetto, SqlDbType.NChar, 16)

                p(2) = GetPar_OUT("@ESITO", False, SqlDbType.Bit)

                EseguiSPInTransazione(cn, Nothing, "SP_CASSETTI_OPERATORI_CAMBIA_OPERATORE", p)

                If Not CType(p(2).Value, Boolean) Then
                    Return False
                End If

                Me._codOperatore = codOperatore.Trim
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Looks up the cassetto tied to _codPostazione and stores the trimmed returned code in
    ''' _codCassetto; the Boolean only tells whether the call finished without an exception.
    ''' </summary>
    Public Function CheckStatoCassetti() As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                Dim p(1) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@CODPOSTAZIONE", Me._codPostazione, SqlDbType.NChar, 10)

                p(1) = GetPar_OUT("@CODICE_CASSETTO", String.Empty, SqlDbType.NChar, 16)

                EseguiSPInTransazione(cn, Nothing, "SP_CASSETTI_OPERATORI_CHECK_STATO_POSTAZIONE", p)

                Me._codCassetto = CType(p(1).Value, String).Trim
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    Public Function CheckStatoOperatore(ByRef esito As Integer) As Boolean
        Try
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                Dim p(1) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@CODOPERATORE", Me._codOperatore, SqlDbType.NChar, 16)

                p(1) = GetPar_OUT("@ESITO", 0, SqlDbType.Int)

                EseguiSPInTransazione(cn, Nothing, "SP_CASSETTI_OPERATORI_CHECK_STATO_OPERATORE", p)

                esito = CType(p(1).Value, Integer)
            End Using
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Fills a DataTable named RPT_CASSETTI_OPERATORI for the current _codCassetto and _codStato,
    ''' so the rows follow the stato of the last successful write call.
    ''' </summary>
    Public Function Report(ByVal reduction As Boolean, ByVal posticipata As Boolean) As DataTable
        Dim dt As DataTable = Nothing
        Try
            dt = New DataTable("RPT_CASSETTI_OPERATORI")
            Using cn As New SqlClient.SqlConnection(CNS)
                cn.Open()

                ' CASSETTI_OPERATORI SELECT
                Dim p(5) As SqlClient.SqlParameter
                p(0) = GetPar__IN("@CODCASSETTO", Me._codCassetto, SqlDbType.NChar, 16)
                p(1) = GetPar__IN("@CODICE_STATO", Me._codStato, SqlDbType.NChar, 16)
                p(2) = GetPar__IN("@DECIMALI", 2, SqlDbType.TinyInt)
                ' Both flags are sent as Bit; @DECIMALI is fixed at 2.
                p(3) = GetPar__IN("@RED", reduction, SqlDbType.Bit)
                p(4) = GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                p(5) = GetPar__IN("@POSTICIPATA", posticipata, SqlDbType.Bit)

                FillDataTableBySPInTransazione(cn, Nothing, "SP_CASSETTI_OPERATORI_REPORT", p, dt)

            End Using
        Catch ex As Exception
            ' On failure the table's rows are cleared and the same table is returned, so callers
            ' get an empty table rather than Nothing once it has been built.
            If Not IsNothing(dt) Then dt.Rows.Clear()
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' Dealloca i dati del Business Object
    ''' </summary>
    ''' <returns>Esito dell'operazione</returns>
    Public Function ManualDispose() As Boolean
        ' Resets all six fields to their initial values so the instance can be reused; no database
        ' call is made.
        Try
            Me._codPostazione = String.Empty
            Me._codOperatore = String.Empty
            Me._codCassetto = String.Empty
            Me._statoCassetto = 0
            Me._codCausale = String.Empty
            Me._codStato = String.Empty
            Return True
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes one line with pos, the _codCassetto_ property value and the _codCassetto field to the
    ''' file at path; StreamWriter(path) overwrites any existing file.
    ''' </summary>
    Public Function statoClasse(ByVal path As String, ByVal pos As String) As Boolean
        Try
            Using sw As New IO.StreamWriter(path)
                'Scrivi lo stato della classe in un file di testo.
                sw.WriteLine("Posiszione Codice: " & pos & " Proprietà: " & Me._codCassetto_ & " Campo: " & Me._codCassetto)
            End Using
            Return True
        Catch e As Exception
            ' Errors here are shown in a MessageBox rather than passed to TraceErr as elsewhere in
            ' the class.
            MessageBox.Show(e.ToString)
        End Try

    End Function
#End Region

End Class
