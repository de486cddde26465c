''' <summary>
''' Holds the catalogue data of one media article (release id, format quantity, gross price,
''' discount, label, title, author, location and several codes) and moves it to and from the
''' database through stored procedures called via GestioneDB. SalvaInfoInDb inserts the current
''' field values, and RecuperaInfodaDB fills the fields from the row matching _codProdotto.
''' EliminaInfoInDb removes the row identified by _univoco, which the caller or RecuperaInfodaDB
''' must set first. AzzeraInfo resets the state for reuse, and IsCarica checks the mandatory fields
''' before a save. RecuperaInfoTipoCondizionidaDB uses no instance field and returns a
''' code-to-description lookup.
''' </summary>
Public NotInheritable Class GestioneMedias
    Implements IDisposable

    Private _releaseIdDiscogs As Long
    Private _formatQty As Integer
    Private _przLordo As Decimal
    Private _sconto As Decimal
    Private _acceptOffer As Boolean
    Private _etichetta As String
    Private _titolo As String
    Private _autore As String
    Private _location As String

    Private _condizioneDisco As String = String.Empty
    Private _condizioneCopertina As String = String.Empty
    Private _reparto As String = String.Empty
    Private _categoria As String = String.Empty
    ''' <summary>
    ''' _codProdotto is the lookup key for RecuperaInfodaDB, which reads no PRODOTTO column, so the
    ''' key must be set before that call and is never overwritten by it.
    ''' </summary>
    Private _codProdotto As String
    ''' <summary>
    ''' _univoco is filled from the UNIVOCO column and is the only key that EliminaInfoInDb sends.
    ''' </summary>
    Private _univoco As String
    ''' <summary>
    ''' AzzeraInfo resets this field, but none of the stored procedures in this class send or read
    ''' it.
    ''' </summary>
    Private _descrizioneEsterna As String = String.Empty

    Public Property _releaseIdDiscogs_() As Long
        Get
            Return _releaseIdDiscogs
        End Get
        Set(ByVal Value As Long)
            _releaseIdDiscogs = Value
        End Set
    End Property

    Public Property _formatQty_() As Integer
        Get
            Return _formatQty
        End Get
        Set(ByVal Value As Integer)
            _formatQty = Value
        End Set
    End Property

    Public Property _przLordo_() As Decimal
        Get
            Return _przLordo
        End Get
        Set(ByVal Value As Decimal)
            _przLordo = Value
        End Set
    End Property

    Public Property _sconto_() As Decimal
        Get
            Return _sconto
        End Get
        Set(ByVal Value As Decimal)
            _sconto = Value
        End Set
    End Property

    Public Property _acceptOffer_() As Boolean
        Get
            Return _acceptOffer
        End Get
        Set(ByVal Value As Boolean)
            _acceptOffer = Value
        End Set
    End Property

    Public Property _etichetta_() As String
        Get
            Return _etichetta
        End Get
        Set(ByVal Value As String)
            _etichetta = Value
        End Set
    End Property

    Public Property _titolo_() As String
        Get
            Return _titolo
        End Get
        Set(ByVal Value As String)
            _titolo = Value
        End Set
    End Property

    Public Property _autore_() As String
        Get
            Return _autore
        End Get
        Set(ByVal Value As String)
            _autore = Value
        End Set
    End Property

    Public Property _location_() As String
        Get
            Return _location
        End Get
        Set(ByVal Value As String)
            _location = Value
        End Set
    End Property

    Public Property _condizioneDisco_() As String
        Get
            Return _condizioneDisco
        End Get
        Set(ByVal Value As String)
            _condizioneDisco = Value
        End Set
    End Property

    Public Property _condizioneCopertina_() As String
        Get
            Return _condizioneCopertina
        End Get
        Set(ByVal Value As String)
            _condizioneCopertina = Value
        End Set
    End Property

    Public Property _reparto_() As String
        Get
            Return _reparto
        End Get
        Set(ByVal Value As String)
            _reparto = Value
        End Set
    End Property

    Public Property _categoria_() As String
        Get
            Return _categoria
        End Get
        Set(ByVal Value As String)
            _categoria = Value
        End Set
    End Property

    Public Property _codProdotto_() As String
        Get
            Return _codProdotto
        End Get
        Set(ByVal Value As String)
            _codProdotto = Value
        End Set
    End Property

    Public Property _univoco_() As String
        Get
            Return _univoco
        End Get
        Set(ByVal Value As String)
            _univoco = Value
        End Set
    End Property

    Public Property _descrizioneEsterna_() As String
        Get
            Return _descrizioneEsterna
        End Get
        Set(ByVal Value As String)
            _descrizioneEsterna = Value
        End Set
    End Property



    ''' <summary>
    ''' Inserts the article on the caller's connection and optional transaction. It opens and closes
    ''' no connection itself, so the caller provides the connection and keeps ownership of it.
    ''' </summary>
    Public Sub SalvaInfoInDb(ByVal conn As SqlClient.SqlConnection, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        Try
            'ARTICOLI MEDIA
            Dim pars(17) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@IDRELEASE", _releaseIdDiscogs, SqlDbType.BigInt, 0)
            pars(1) = GestioneDB.GetPar__IN("@QTAFORMATO", _formatQty, SqlDbType.Int, 0)
            ' Price and discount percentage are sent as decimals with precision 18 and scale 9.
            pars(2) = GestioneDB.GetParDecimal__IN("@PRZLORDO", _przLordo, 18, 9, 0)
            pars(3) = GestioneDB.GetParDecimal__IN("@SCONTOPERC", _sconto, 18, 9, 0)
            pars(4) = GestioneDB.GetPar__IN("@ACCETTAOFFERTE", _acceptOffer, SqlDbType.Bit, 0)
            pars(5) = GestioneDB.GetPar__IN("@ETICHETTA", _etichetta, SqlDbType.NVarChar, 4000)
            pars(6) = GestioneDB.GetPar__IN("@TITOLO", _titolo, SqlDbType.NVarChar, 4000)
            pars(7) = GestioneDB.GetPar__IN("@AUTORE", _autore, SqlDbType.NVarChar, 4000)
            pars(8) = GestioneDB.GetPar__IN("@LOCATION", _location, SqlDbType.NVarChar, 4000)
            pars(9) = GestioneDB.GetPar__IN("@CODCONDDISCO", _condizioneDisco, SqlDbType.NChar, 16)
            pars(10) = GestioneDB.GetPar__IN("@CODCONDCOPERTINA", _condizioneCopertina, SqlDbType.NChar, 16)
            pars(11) = GestioneDB.GetPar__IN("@CODREPARTO", _reparto, SqlDbType.NChar, 16)
            pars(12) = GestioneDB.GetPar__IN("@CODCATEGORIA", _categoria, SqlDbType.NChar, 16)
            pars(13) = GestioneDB.GetPar__IN("@CODPRODOTTO", _codProdotto, SqlDbType.NChar, 16)
            ' The company and root keys are upper-cased before they go out as NChar(3).
            pars(14) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            pars(15) = GestioneDB.GetPar__IN("@KEYCLI", AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            pars(16) = GestioneDB.GetPar__IN("@CODOPER", Operatore._codice, SqlDbType.NChar, 16)
            ' @MSG is an output parameter. The procedure reports a failure by leaving text in it,
            ' so an empty string means the insert succeeded.
            pars(17) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 100)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_ARTICOLI_MEDIA_INSERT", pars, 0)
            ' A non-empty @MSG becomes an exception whose message is the procedure's own text.
            If CStr(pars(17).Value) <> String.Empty Then Throw New Exception(CStr(pars(17).Value))

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Loads the fields for the current _codProdotto. It uses its own connection, which the Using
    ''' block closes.
    ''' </summary>
    Public Sub RecuperaInfodaDB()
        Dim sdr As SqlClient.SqlDataReader = Nothing
        Try
            Dim pars(1) As SqlClient.SqlParameter
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()

                'ARTICOLI MEDIA
                pars(0) = GestioneDB.GetPar__IN("@CODPRODOTTO", _codProdotto, SqlDbType.NChar, 16)
                pars(1) = GestioneDB.GetPar__IN("@KEYAZ", AppParameters.Azienda, SqlDbType.NChar, 3)
                GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_ARTICOLI_MEDIA_SELECT", pars, sdr)

                ' With no row or no product code, nothing changes and the existing field values
                ' stay. If several rows come back, each one overwrites the previous, so the last
                ' row's values remain.
                If Not sdr.HasRows OrElse _codProdotto = String.Empty Then Exit Sub
                While sdr.Read
                    ' Each column is converted implicitly to the property type, so a NULL column
                    ' raises InvalidCastException.
                    _releaseIdDiscogs_ = sdr("IDRELEASE")
                    _formatQty_ = sdr("QTAFORMATO")
                    _przLordo_ = sdr("PRZLORDO")
                    _sconto_ = sdr("SCONTOPERC")
                    ' This assigns the field directly. The effect is the same as using the
                    ' property, because its setter only stores the value.
                    _acceptOffer = sdr("ACCETTAOFFERTE")
                    _etichetta_ = sdr("ETICHETTA")
                    _titolo_ = sdr("TITOLO")
                    _autore_ = sdr("AUTORE")
                    _location_ = sdr("LOCATION")
                    _condizioneDisco_ = sdr("CODCONDDISCO")
                    _condizioneCopertina_ = sdr("CODCONDCOPERTINA")
                    _reparto_ = sdr("CODREPARTO")
                    _categoria_ = sdr("CODCATEGORIA")
                    _univoco_ = sdr("UNIVOCO")
                End While
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            ' The reader is closed and disposed here on every path, including the early Exit Sub
            ' and a thrown exception.
            If Not IsNothing(sdr) Then
                sdr.Close()
                sdr.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by _univoco, so RecuperaInfodaDB or the caller must have set it first. Like
    ''' SalvaInfoInDb, it runs on the caller's connection and transaction.
    ''' </summary>
    Public Sub EliminaInfoInDb(ByVal conn As SqlClient.SqlConnection, Optional ByVal tran As SqlClient.SqlTransaction = Nothing)
        Try

            Dim pars(2) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@UNIVOCO", _univoco, SqlDbType.NVarChar, 27)
            pars(1) = GestioneDB.GetPar__IN("@CODOPER", Operatore._codice, SqlDbType.NChar, 16)
            pars(2) = GestioneDB.GetPar_OUT("@ESITO", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(conn, tran, "SP_ARTICOLI_MEDIA_DELETE", pars, 0)
            ' @ESITO is sent as False and must come back True. Any other result is reported as an
            ' error with a fixed message.
            If Not CBool(pars(2).Value) Then
                Throw New Exception("Errore nell'eliminazione del prodotto nella tabella ArticoliMedia, contattare Assistenza.")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Resets every field, including the keys _codProdotto and _univoco, so the instance can be
    ''' reused for another article. Numbers become 0, the flag becomes False and strings become
    ''' empty.
    ''' </summary>
    Public Sub AzzeraInfo()
        Try
            _releaseIdDiscogs_ = 0
            _formatQty_ = 0
            _przLordo_ = 0
            _sconto_ = 0
            _acceptOffer_ = False
            _etichetta_ = String.Empty
            _titolo_ = String.Empty
            _autore_ = String.Empty
            _location_ = String.Empty
            _condizioneDisco_ = String.Empty
            _condizioneCopertina_ = String.Empty
            _reparto_ = String.Empty
            _categoria_ = String.Empty
            _codProdotto_ = String.Empty
            _univoco_ = String.Empty
            _descrizioneEsterna_ = String.Empty
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Reports whether the mandatory data is present. With forUpdate True, an empty product code
    ''' fails at once; with False, the product code is not required. Release id, discount and the
    ''' accept-offers flag are not checked. Example: _formatQty 1, _przLordo 12.50 and all eight
    ''' text fields filled give True; emptying _location then gives False.
    ''' </summary>
    Public Function IsCarica(ByVal forUpdate As Boolean) As Boolean
        Try
            If forUpdate AndAlso _codProdotto_ = String.Empty Then Return False
            If _formatQty_ = 0 OrElse _przLordo_ = 0 OrElse _etichetta_ = String.Empty OrElse _titolo_ = String.Empty OrElse _autore_ = String.Empty OrElse _location_ = String.Empty OrElse _condizioneDisco_ = String.Empty OrElse _condizioneCopertina_ = String.Empty OrElse _reparto_ = String.Empty OrElse _categoria_ = String.Empty Then Return False
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns a code-to-description dictionary filled by the procedure for the given tipo, which
    ''' is sent as a TinyInt.
    ''' </summary>
    Public Function RecuperaInfoTipoCondizionidaDB(ByVal tipo As Byte) As Dictionary(Of String, String)
        Dim sdr As SqlClient.SqlDataReader
        sdr = Nothing
        Dim ris As New Dictionary(Of String, String)
        Try
            Dim pars(0) As SqlClient.SqlParameter
            Using cn As New SqlClient.SqlConnection(GestioneDB.CNS)
                cn.Open()

                pars(0) = GestioneDB.GetPar__IN("@TIPO", tipo, SqlDbType.TinyInt, 0)
                GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_ARTICOLI_MEDIA_SELECT_TIPO_CONDIZIONI", pars, sdr)
                ' An empty result returns the empty dictionary, not Nothing.
                If Not sdr.HasRows Then Return ris
                While sdr.Read
                    ' Dictionary.Add throws ArgumentException on a repeated CODICE, so codes must
                    ' be unique within one tipo.
                    ris.Add(sdr("CODICE"), sdr("DESCRIZIONE"))
                End While
            End Using
        Catch ex As Exception
            Throw ex
        Finally
            If Not IsNothing(sdr) Then
                sdr.Dispose()
                sdr = Nothing
            End If
        End Try
        Return ris
    End Function


#Region "Dispose"

    ''' <summary>
    ''' Set on the first Dispose, so later calls skip the forced collection.
    ''' </summary>
    Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' The first call forces a full garbage collection and waits for pending finalizers. The
        ' disposing argument is not consulted.
        If Not Me.disposedValue Then
            'GARBAGE COLLECT
            System.GC.Collect()
            System.GC.WaitForPendingFinalizers()

        End If
        Me.disposedValue = True
    End Sub

    ' Questo codice è aggiunto da Visual Basic per implementare in modo corretto il modello Disposable.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Non modificare questo codice. Inserire il codice di pulitura in Dispose(ByVal disposing As Boolean).
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
