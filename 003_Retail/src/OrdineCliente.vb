''' <summary>
''' Represents a customer order as a list of RigaOrdineCliente rows plus header values such as the
''' customer name and the order code. totaleOrdine walks the rows and accumulates the total value
''' and row count, which are exposed as read-only properties. writeLog appends one text line per row
''' to a file. Assigning _chiudiOrdine_ closes the order in the database, and
''' aggiornaBufferScontrino links a receipt line to an order row, sending the flag set through the
''' write-only _documentoCollegato_. Each database call opens its own connection and releases it
''' through GestioneDB.KillConn.
''' </summary>
Public NotInheritable Class OrdineCliente
    Implements IDisposable

    ''' <summary>
    ''' The list is created in the constructor, so it is not Nothing after New unless a caller
    ''' replaces it. It is public, so callers add rows directly.
    ''' </summary>
    Public _listaRighe As List(Of RigaOrdineCliente) = Nothing
    Private _ragioneSocialeCliente As String = String.Empty
    Private _codOrdine As String = String.Empty
    Private _idForScontrino As Integer = 0
    ''' <summary>
    ''' Nothing for a Decimal is 0, so both totals start at zero.
    ''' </summary>
    Private _totaleValore As Decimal = Nothing
    Private _totalerighe As Integer = 0
    Private _ordineChiuso As Boolean = False
    Private _documentoCollegato As Boolean = False

    Public Property _ragioneSocialeCliente_ As String
        Get
            Return _ragioneSocialeCliente
        End Get
        Set(ByVal value As String)
            ' The setter trims spaces, so assigning Nothing raises NullReferenceException.
            _ragioneSocialeCliente = value.Trim
        End Set
    End Property

    Public Property _codOrdine_ As String
        Get
            Return _codOrdine
        End Get
        Set(ByVal value As String)
            _codOrdine = value.Trim
        End Set
    End Property

    Public Property _idForScontrino_ As Integer
        Get
            Return _idForScontrino
        End Get
        Set(ByVal value As Integer)
            _idForScontrino = value
        End Set
    End Property

    Public ReadOnly Property _totaleValore_ As Decimal
        Get
            Return _totaleValore
        End Get
    End Property

    Public ReadOnly Property _totalerighe_ As Integer
        Get
            Return _totalerighe
        End Get
    End Property

    Public WriteOnly Property _documentoCollegato_ As Boolean
        Set(ByVal value As Boolean)
            _documentoCollegato = value
        End Set
    End Property


    ''' <summary>
    ''' Any assignment, True or False, runs chiudiOrdine. The getter only reports whether that call
    ''' has succeeded on this instance.
    ''' </summary>
    Public Property _chiudiOrdine_ As Boolean
        Get
            Return _ordineChiuso
        End Get
        Set(ByVal value As Boolean)
            chiudiOrdine()
        End Set
    End Property

    Public Sub New()
        Try
            _listaRighe = New List(Of RigaOrdineCliente)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adds every row to the running totals without resetting them first. For example, rows with
    ''' totals 10 and 5.50 give 15.50 and 2 after one call, and 31.00 and 4 after a second call.
    ''' </summary>
    Public Sub totaleOrdine()
        Try
            _listaRighe.ForEach(AddressOf totale)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub totale(ByVal rigo As RigaOrdineCliente)
        Try
            _totaleValore += rigo._totRigoVendita_
            _totalerighe += 1
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub chiudiOrdine()
        Dim cnInt As New SqlClient.SqlConnection
        Try
            cnInt.ConnectionString = GestioneDB.CNS
            cnInt.Open()
            Dim pars(1) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codiceOrdine", _codOrdine, SqlDbType.NChar, 16)
            pars(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cnInt, Nothing, "SP_NEW_ORDINI_ON_VENDITA_CHIUDI_ORDINE", pars, 0)
            If Not CBool(pars(1).Value) Then Throw New Exception("Errore nella chiusura dell' Ordine cliente.")
            _ordineChiuso = True
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released even when opening it or running the procedure fails.
            GestioneDB.KillConn(cnInt)
        End Try
    End Sub
    ''' <summary>
    ''' Appends to the file at path, creating it if it is absent, in the system default encoding.
    ''' Each row becomes "timestamp || code | description | qty | unit price | row total", with
    ''' values formatted in the current culture.
    ''' </summary>
    Public Sub writeLog(ByVal path As String)
        Try
            Using sl As New System.IO.StreamWriter(path, True, System.Text.Encoding.Default)
                For Each riga As RigaOrdineCliente In _listaRighe
                    sl.WriteLine(Now.ToString & " || " & riga._codProdotto_ & " | " & riga._descrizione_ & " | " & riga._qta_.ToString & " | " & riga._prezzoVenUnitario_.ToString & " | " & riga._totRigoVendita_.ToString)
                Next
            End Using
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Sub aggiornaBufferScontrino(ByVal idRigaConto As Long, ByVal univocoRigaOrdine As String)

        Dim cnInt As New SqlClient.SqlConnection
        Try
            cnInt.ConnectionString = GestioneDB.CNS
            cnInt.Open()
            Dim pars(4) As SqlClient.SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@idRigaConto", idRigaConto, SqlDbType.BigInt, 0)
            pars(1) = GestioneDB.GetPar__IN("@univoco", univocoRigaOrdine, SqlDbType.NChar, 16)
            pars(2) = GestioneDB.GetPar__IN("@keyAz", AppParameters.Azienda, SqlDbType.NChar, 3)
            pars(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            pars(4) = GestioneDB.GetPar__IN("@docCollegato", _documentoCollegato, SqlDbType.Bit, 0)

            GestioneDB.EseguiSPInTransazione(cnInt, Nothing, "ZALVONOR_SP_ORDINI_ON_VENDITA_UPDATE_RIGA_BUFFER", pars, 0)
            ' Any @esito other than True is turned into an exception.
            If Not CBool(pars(3).Value) Then Throw New Exception("Errore nell' assegnazione della riga conto all'univoco riga ordine nel buffer.")
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnInt)
        End Try
    End Sub

    ''' <summary>
    ''' One order row. totaleOrdine reads its _totRigoVendita_, and writeLog reads its code,
    ''' description, quantity, unit price and row total. The row total is stored as given; nothing
    ''' here computes it from quantity and price.
    ''' </summary>
    Public Class RigaOrdineCliente
        Implements IDisposable

        Private _codProdotto As String = String.Empty
        Private _descrizione As String = String.Empty
        ''' <summary>
        ''' Quantity is a Decimal, so fractional amounts are possible. _udm holds a numeric unit
        ''' code and _udmStr its text, and the two are set independently.
        ''' </summary>
        Private _qta As Decimal = Nothing
        Private _udm As Byte = Nothing
        Private _udmStr As String = String.Empty
        Private _prezzoVenUnitario As Decimal = Nothing
        Private _totRigoVendita As Decimal = Nothing
        Private _univocoRiga As String = String.Empty


        Public Property _codProdotto_ As String
            Get
                Return _codProdotto
            End Get
            Set(ByVal value As String)
                ' Trimmed like the other text setters, so assigning Nothing raises
                ' NullReferenceException.
                _codProdotto = value.Trim
            End Set
        End Property

        Public Property _descrizione_ As String
            Get
                Return _descrizione
            End Get
            Set(ByVal value As String)
                _descrizione = value.Trim
            End Set
        End Property

        Public Property _qta_ As Decimal
            Get
                Return _qta
            End Get
            Set(ByVal value As Decimal)
                _qta = value
            End Set
        End Property

        Public Property _udm_ As Byte
            Get
                Return _udm
            End Get
            Set(ByVal value As Byte)
                _udm = value
            End Set
        End Property

        Public Property _udmStr_ As String
            Get
                Return _udmStr
            End Get
            Set(ByVal value As String)
                _udmStr = value
            End Set
        End Property

        Public Property _prezzoVenUnitario_ As Decimal
            Get
                Return _prezzoVenUnitario
            End Get
            Set(ByVal value As Decimal)
                _prezzoVenUnitario = value
            End Set
        End Property

        Public Property _totRigoVendita_ As Decimal
            Get
                Return _totRigoVendita
            End Get
            Set(ByVal value As Decimal)
                _totRigoVendita = value
            End Set
        End Property

        Public Property _univocoRiga_ As String
            Get
                Return _univocoRiga
            End Get
            Set(ByVal value As String)
                _univocoRiga = value.Trim
            End Set
        End Property

#Region "Dispose"

        Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

        ' IDisposable
        Protected Sub Dispose(ByVal disposing As Boolean)
            ' As in the outer class, the first call forces a full collection and waits for
            ' finalizers, and later calls do nothing.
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
            System.GC.SuppressFinalize(Me)
        End Sub

#End Region

    End Class


#Region "Dispose"

    Private disposedValue As Boolean = False        ' Per rilevare chiamate ridondanti

    ' IDisposable
    Protected Sub Dispose(ByVal disposing As Boolean)
        ' The first call forces a full garbage collection and waits for pending finalizers.
        ' disposedValue makes later calls skip it.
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
        System.GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
