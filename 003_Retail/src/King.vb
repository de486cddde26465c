' Loads rows of a SQL Server table, chosen by name at run time, into entity objects, either one
' row by ID or all rows in bulk. King keeps ID and DENOMINAZIONE plus a dictionary of the table's
' other columns, found through sys.columns when it is built; Prince keeps only ID and
' DENOMINAZIONE. Building either one with a positive ID reads its row at once. Bulk loading calls
' a stored procedure whose name comes from the table name, then copies each result row into an
' instance built with ID -1. Connections come from GestioneDB.CNS and are released through
' GestioneDB.KillConn in Finally blocks, except that King.ValorizzaEntitaDaDB leaves the caller's
' connection open when a transaction is passed.
Imports System.Data.SqlClient

''' <summary>
''' Entity whose extra columns are not fixed at compile time: they are read from the database schema
''' of the table named in the constructor and reached by name through the default property FIELDS.
''' </summary>
Public Class King
    Implements ICloneable
#Region "Campi Standard"
    Private _ID As Integer = 0
    Private _DENOMINAZIONE As String = ""
#End Region

#Region "Campi Ennupla"
    ''' <summary>
    ''' One row per column other than ID and DENOMINAZIONE, with its name and system_type_id. Filled
    ''' once by MakeDictionary, it lists which columns the load methods copy into _DicCAMPI.
    ''' </summary>
    Private _dtSTRUCTURE As New DataTable("STRUCTURE")
    ''' <summary>
    ''' Column name to value. Clone copies only this reference, so a clone and its source share the
    ''' same dictionary, and a FIELDS change on one shows in the other.
    ''' </summary>
    Private _DicCAMPI As New Dictionary(Of String, Object)
    ''' <summary>
    ''' The only constructor always overwrites this value with its nomeTabella argument.
    ''' </summary>
    Private _TABLENAME As String = "KINGS"
#End Region

#Region "Properties Standard"
    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property DENOMINAZIONE() As String
        Get
            Return _DENOMINAZIONE
        End Get
    End Property
#End Region

#Region "Properties Ennupla"
    ''' <summary>
    ''' Reading a name with no entry raises the dictionary's KeyNotFoundException. Writing is
    ''' limited to names that already have an entry, and the value's type is not checked against the
    ''' column.
    ''' </summary>
    Default Public Property FIELDS(ByVal nomeCampo As String) As System.Object
        Get
            Return _DicCAMPI(nomeCampo)
        End Get
        Set(ByVal value As System.Object)
            ' Only names created by MakeDictionary or by a load can be set, so FIELDS cannot add
            ' new columns.
            If _DicCAMPI.ContainsKey(nomeCampo) = False Then
                Throw New SystemException("Campo '" & nomeCampo & "' non presente")
            End If
            _DicCAMPI(nomeCampo) = value
        End Set
    End Property
#End Region

#Region "Costruttore"
    ''' <summary>
    ''' The schema query always runs, even when no row is loaded. The ID argument defaults to 0
    ''' through Nothing, so leaving it out gives an empty entity.
    ''' </summary>
    Public Sub New(ByVal nomeTabella As String, Optional ByVal ID As Integer = Nothing)
        Try
            _TABLENAME = nomeTabella
            MakeDictionary()

            ' A value of -1 or 0 stops after the dictionary is built. Any other value, including
            ' other negatives, is stored, but ValorizzaEntitaDaDB loads only when the ID is above
            ' 0.
            Select Case ID
                Case Is = -1
                    Exit Sub
                Case Is = 0
                    Exit Sub
                Case Else
                    Me._ID = ID
                    Me.ValorizzaEntitaDaDB()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Builds one dictionary entry per non-ID, non-DENOMINAZIONE column of _TABLENAME, with a
    ''' starting value picked by the column's system_type_id.
    ''' </summary>
    Private Sub MakeDictionary()
        Dim conn As New SqlConnection
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Using cmd As New SqlCommand("SELECT name,system_type_id FROM sys.columns WHERE OBJECT_NAME(object_id) = @nomeTabella AND name <> 'ID' AND name <> 'DENOMINAZIONE';", conn)
                ' A Nothing table name is sent as an empty string, which matches no table and
                ' leaves the dictionary empty.
                cmd.Parameters.AddWithValue("@nomeTabella", If(_TABLENAME, ""))
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(_dtSTRUCTURE)
                End Using
            End Using
            If IsNothing(_dtSTRUCTURE) = False Then
                For Each rr As DataRow In _dtSTRUCTURE.Rows
                    ' Codes in the first group start at 0, the second at Nothing, and the third at
                    ' "". A column with any other code gets no entry here, so FIELDS cannot set it
                    ' until a load adds it.
                    Select Case rr("system_type_id")
                        Case Is = 48, Is = 52, Is = 56, Is = 62, Is = 104, Is = 106, Is = 127
                            _DicCAMPI.Add(rr("name"), 0)
                        Case Is = 58, Is = 61
                            _DicCAMPI.Add(rr("name"), Nothing)
                        Case Is = 167, Is = 175, Is = 231, Is = 239
                            _DicCAMPI.Add(rr("name"), "")
                    End Select
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Quotes a name as a bracketed identifier and doubles any closing bracket: "a]b" becomes
    ''' "[a]]b]", and Nothing becomes "[]".
    ''' </summary>
    Private Shared Function NomeTabellaSql(ByVal nome As String) As String
        Return "[" & If(nome, "").Replace("]", "]]") & "]"
    End Function

#Region "Function CRUD"
#Region "READ"
    ''' <summary>
    ''' Copies the row with this ID into DENOMINAZIONE and the dictionary. With no transaction, it
    ''' makes its own connection, assigns it to the caller's ByRef variable and closes it at the
    ''' end. With a transaction, it uses the caller's connection as given and does not close it.
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB(Optional ByRef conn As SqlClient.SqlConnection = Nothing, Optional ByRef tran As SqlClient.SqlTransaction = Nothing)
        If _ID <= 0 Then
            Exit Sub
        End If
        If IsNothing(tran) Then
            conn = New SqlClient.SqlConnection
        End If
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            If IsNothing(tran) Then
                conn.ConnectionString = GestioneDB.CNS
                conn.Open()
            End If
            ' The ID is an Integer, so joining it into the text gives a plain number.
            ' GestioneDB.FillRDByCMD passes the open reader back through dr.
            GestioneDB.FillRDByCMD(conn, tran, _
                           "SELECT * FROM " & NomeTabellaSql(_TABLENAME) & " WHERE ID = " & _ID & ";", _
                           dr _
                           )
            If dr.HasRows = True Then
                ' If several rows had the same ID, the last one read would win.
                While dr.Read
                    With Me
                        ._DENOMINAZIONE = dr("DENOMINAZIONE")
                        If IsNothing(_dtSTRUCTURE) = False Then
                            For Each rr As DataRow In _dtSTRUCTURE.Rows
                                ' The dictionary indexer adds a key that is missing, so columns
                                ' skipped by MakeDictionary because of their type code get an
                                ' entry here.
                                _DicCAMPI(rr("name")) = dr(rr("name"))
                            Next
                        End If
                    End With
                End While
            Else
                ' An ID with no matching row stops construction with this exception rather than
                ' leaving an empty entity.
                Throw New SystemException("Recupero in " & _TABLENAME & " con codice (" & _ID & ") non riuscito.")
            End If
            dr.Close()
            dr.Dispose()
        Catch ex As Exception
            Throw ex
        Finally
            If IsNothing(tran) Then
                GestioneDB.KillConn(conn)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing, not an empty array, when the procedure gives no rows. Each element is
    ''' filled from the result row with no further read by ID.
    ''' </summary>
    Public Shared Function GetMatriceEntita(ByVal nomeTabella As String) As King()
        Dim entita() As King = Nothing
        Try
            Dim righe() As DataRow = GetDataTableEntita(nomeTabella, "", 1).Select()
            If righe.Length = 0 Then
                Exit Function
            End If
            ReDim entita(0 To righe.Length - 1)
            Dim c As Integer = 0
            Dim r As DataRow = Nothing
            For Each r In righe
                ' Passing -1 skips the load by ID, but MakeDictionary still runs, so each result
                ' row costs one schema query.
                entita(c) = New King(nomeTabella, -1)
                With entita(c)
                    ._ID = r("ID")
                    ._DENOMINAZIONE = r("DENOMINAZIONE")
                    If IsNothing(entita(c)._dtSTRUCTURE) = False Then
                        For Each rs As DataRow In entita(c)._dtSTRUCTURE.Rows
                            ' The procedure's result must contain every column listed in
                            ' _dtSTRUCTURE, or the DataRow indexer throws.
                            entita(c)._DicCAMPI(rs("name")) = r(rs("name"))
                        Next
                    End If
                End With
                c = c + 1
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return entita
    End Function
#End Region

#Region "GETDT"
    ''' <summary>
    ''' Runs the stored procedure named "SP_" &amp; nomeTabella &amp; "_SELECT_FULL"; for "KINGS"
    ''' that is SP_KINGS_SELECT_FULL. The procedure decides how filtro and ricercaPer are used.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim rDT As New DataTable("RISULTATI")
        Dim conn As New SqlConnection
        rDT.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' @AUX is always sent as an empty string. @filtro is typed NVarChar(200) and
            ' @ricercaPer Int.
            Dim p() As SqlParameter = {GestioneDB.GetPar__IN("@AUX", "", SqlDbType.NVarChar, 16), GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200), GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int)}
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_" & nomeTabella & "_SELECT_FULL", p, rDT)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return rDT
    End Function

    ''' <summary>
    ''' Filters with a direct query on the quoted table name instead of a stored procedure. It
    ''' returns all columns, sorted by DENOMINAZIONE.
    ''' </summary>
    Public Shared Function GetDataTableEntitaStandard(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim rDT As New DataTable("RISULTATI")
        Dim conn As New SqlConnection
        rDT.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            ' Prefix match: filtro "Ro" matches names starting with "Ro", and an empty or Nothing
            ' filtro matches every non-null DENOMINAZIONE. Any % or _ in filtro acts as a LIKE
            ' wildcard.
            Using cmd As New SqlCommand("SELECT * FROM " & NomeTabellaSql(nomeTabella) & " WHERE DENOMINAZIONE LIKE(@filtro + '%') ORDER BY DENOMINAZIONE;", conn)
                cmd.Parameters.AddWithValue("@filtro", If(filtro, ""))
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(rDT)
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return rDT
    End Function
#End Region
#End Region

#Region "CLONE"
    ''' <summary>
    ''' Shallow copy: the clone shares _dtSTRUCTURE and _DicCAMPI with the source.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Return Me.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class

''' <summary>
''' Same load pattern as King, with no schema lookup or dynamic columns: only ID and DENOMINAZIONE
''' are kept.
''' </summary>
Public Class Prince
    Implements ICloneable
#Region "Campi Standard"
    Private _ID As Integer = 0
    Private _DENOMINAZIONE As String = ""
#End Region

#Region "Campi Ennupla"
    Private _TABLENAME As String = "PRINCES"
#End Region

#Region "Properties Standard"
    Public ReadOnly Property ID() As Integer
        Get
            Return _ID
        End Get
    End Property
    Public ReadOnly Property DENOMINAZIONE() As String
        Get
            Return _DENOMINAZIONE
        End Get
    End Property
#End Region


#Region "Costruttore"
    ''' <summary>
    ''' An ID of -1 or 0 leaves the entity empty. Any other value is stored and passed to
    ''' ValorizzaEntitaDaDB, which reads only IDs above 0.
    ''' </summary>
    Public Sub New(ByVal nomeTabella As String, Optional ByVal ID As Integer = Nothing)
        Try
            _TABLENAME = nomeTabella

            Select Case ID
                Case Is = -1
                    Exit Sub
                Case Is = 0
                    Exit Sub
                Case Else
                    Me._ID = ID
                    Me.ValorizzaEntitaDaDB()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Shared Function NomeTabellaSql(ByVal nome As String) As String
        Return "[" & If(nome, "").Replace("]", "]]") & "]"
    End Function

#End Region

#Region "Function CRUD"
#Region "READ"
    ''' <summary>
    ''' Always opens and closes its own connection, and throws SystemException when no row has this
    ''' ID.
    ''' </summary>
    Public Sub ValorizzaEntitaDaDB()
        If _ID <= 0 Then
            Exit Sub
        End If

        Dim conn As New SqlClient.SqlConnection
        Dim dr As SqlClient.SqlDataReader = Nothing
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            GestioneDB.FillRDByCMD(conn, Nothing, _
                           "SELECT * FROM " & NomeTabellaSql(_TABLENAME) & " WHERE ID = " & _ID & ";", _
                           dr _
                           )
            If dr.HasRows = True Then
                While dr.Read
                    With Me
                        ._DENOMINAZIONE = dr("DENOMINAZIONE")
                    End With
                End While
            Else
                Throw New SystemException("Recupero in " & _TABLENAME & " con codice (" & _ID & ") non riuscito.")
            End If
            dr.Close()
            dr.Dispose()
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing when there are no rows. Each element is built with ID -1, so no query runs
    ''' for each row.
    ''' </summary>
    Public Shared Function GetMatriceEntita(ByVal nomeTabella As String) As Prince()
        Dim entita() As Prince = Nothing
        Try
            Dim righe() As DataRow = GetDataTableEntita(nomeTabella, "", 1).Select()
            If righe.Length = 0 Then
                Exit Function
            End If
            ReDim entita(0 To righe.Length - 1)
            Dim c As Integer = 0
            Dim r As DataRow = Nothing
            For Each r In righe
                entita(c) = New Prince(nomeTabella, -1)
                With entita(c)
                    ._ID = r("ID")
                    ._DENOMINAZIONE = r("DENOMINAZIONE")
                End With
                c = c + 1
            Next
        Catch ex As Exception
            Throw ex
        End Try
        Return entita
    End Function
#End Region

#Region "GETDT"
    ''' <summary>
    ''' Same stored procedure naming and parameters as King.GetDataTableEntita.
    ''' </summary>
    Public Shared Function GetDataTableEntita(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim rDT As New DataTable("RISULTATI")
        Dim conn As New SqlConnection
        rDT.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Dim p() As SqlParameter = {GestioneDB.GetPar__IN("@AUX", "", SqlDbType.NVarChar, 16), GestioneDB.GetPar__IN("@filtro", filtro, SqlDbType.NVarChar, 200), GestioneDB.GetPar__IN("@ricercaPer", ricercaPer, SqlDbType.Int)}
            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_" & nomeTabella & "_SELECT_FULL", p, rDT)
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return rDT
    End Function

    ''' <summary>
    ''' Same DENOMINAZIONE prefix filter and ordering as King.GetDataTableEntitaStandard.
    ''' </summary>
    Public Shared Function GetDataTableEntitaStandard(ByVal nomeTabella As String, ByVal filtro As String, ByVal ricercaPer As Integer) As DataTable
        Dim rDT As New DataTable("RISULTATI")
        Dim conn As New SqlConnection
        rDT.Clear()
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            Using cmd As New SqlCommand("SELECT * FROM " & NomeTabellaSql(nomeTabella) & " WHERE DENOMINAZIONE LIKE(@filtro + '%') ORDER BY DENOMINAZIONE;", conn)
                cmd.Parameters.AddWithValue("@filtro", If(filtro, ""))
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(rDT)
                End Using
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
        Return rDT
    End Function
#End Region
#End Region

#Region "CLONE"
    ''' <summary>
    ''' MemberwiseClone gives an independent copy here, since both fields are an Integer and a
    ''' String.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Try
            Return Me.MemberwiseClone
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

End Class
