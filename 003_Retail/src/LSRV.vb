Imports System.Web

Imports Newtonsoft.Json

Imports System.Data.SqlClient

Public Class LSRV
    Inherits VendingMachineWithWS
    Implements IDisposable

#Region "Stock Legacy"

    ''' <summary>
    ''' Class che descrive le impostazioni relative ad una vending machine
    ''' </summary>
    Public Class LSRV_SETTINGS
        Implements IDisposable

        Public _URL As String = String.Empty
        Public _CODPOSTAZIONE As String = String.Empty
        Public _IDTOUCH As Integer = 0
        Public _COD_CLIENTE As String = String.Empty
        Public _COD_OPERATORE As String = String.Empty
        Public _IDRIGA As Integer = 0
        Public _IS_MASTER As Boolean = False

        ''' <summary>
        ''' Created with each instance, so it starts empty and is never Nothing.
        ''' </summary>
        Public _listOfSlave As New List(Of String)


#Region "IDispose"
        Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

        Protected Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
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

#End Region

    ''' <summary>
    ''' Assigned unchanged as the proxy Url in stocks, so it holds the complete address, scheme
    ''' included.
    ''' </summary>
    Private _uriStocks As String = String.Empty
    ''' <summary>
    ''' Complete address assigned as the proxy Url by both sale methods.
    ''' </summary>
    Private _uriForSell As String = String.Empty

    ''' <summary>
    ''' Holds the last error text handed out by _msg_; it is only overwritten by a new error text.
    ''' </summary>
    Private _msg As String = String.Empty
    ''' <summary>
    ''' 0 means no error, 1 a generic failure, 2 the machine is unreachable, and 3 an unexpected
    ''' reply. Each load and InsertSellINT reset it to 0; InsertSell does not, so after it an
    ''' earlier failure stays reported.
    ''' </summary>
    Private _stato As Byte = 0

    ''' <summary>
    ''' Valori di _stato_ letti dai chiamanti: EPARSER e la mancata comunicazione con il web service
    ''' del distributore (master non raggiungibile).
    ''' </summary>
    Public Enum STT As Byte
        OK = 0
        EPARSER = 2
    End Enum

    Private _action As Byte = 0
    Private _postazione As String = String.Empty

    ''' <summary>
    ''' Passed unchanged to InsertVendita by both sale methods. Neither method clears it, so it
    ''' keeps its value until a caller sets it again.
    ''' </summary>
    Public _inputForSel As String = String.Empty
    Public Overrides WriteOnly Property _action_() As Byte
        Set(ByVal value As Byte)
            Me._action = value
        End Set
    End Property

    Public Overrides WriteOnly Property _postazione_() As String
        Set(ByVal value As String)
            Me._postazione = value
        End Set
    End Property
    Public Overrides WriteOnly Property _uriStocks_() As String
        Set(ByVal value As String)
            Me._uriStocks = value
        End Set
    End Property

    Public Overrides WriteOnly Property _uriForSell_() As String
        Set(ByVal value As String)
            Me._uriForSell = value
        End Set
    End Property

    ''' <summary>
    ''' Each read runs a full load against the service or the database.
    ''' </summary>
    Public Overrides ReadOnly Property _listacolonne_() As System.Collections.Generic.Dictionary(Of String, colonnaVendingMachineWithWS)
        Get
            Me._stato = 0
            Select Case Me._action
                Case 0  'SEL
                    Return stocks()
                Case Else 'STO
                    Return storedSells()
            End Select
        End Get
    End Property

    Public Overrides ReadOnly Property _stato_() As Byte
        Get
            Return Me._stato
        End Get
    End Property

    Public Overrides ReadOnly Property _msg_() As String
        Get
            ' Statuses 1 to 3 set a text; for 0 the previous text, or an empty string if there was
            ' none, is returned unchanged.
            Select Case Me._stato
                Case 1
                    Me._msg = "Errore Comunicazione Vending"
                Case 2
                    Me._msg = "Vending Machine non raggiungibile"
                Case 3
                    Me._msg = "Risposta della Vending Machine non conforme"
            End Select
            Return Me._msg
        End Get
    End Property


    ''' <summary>
    ''' Asks the proxy for the stock table and maps Motore, Qta, CodiceFit, Barcode and MaxLevel of
    ''' each row to a column keyed by Motore.
    ''' </summary>
    Private Function stocks() As Dictionary(Of String, colonnaVendingMachineWithWS)
        Dim listOfColonnes As Dictionary(Of String, colonnaVendingMachineWithWS) = _
                     Nothing
        Dim StockWS As DataTable


        Try
            listOfColonnes = New Dictionary(Of String, colonnaVendingMachineWithWS)
            StockWS = New DataTable("STOCKs")

            Using WS As New RefLVDistributor.WsExportData
                ' Any failure of the proxy call, whatever its type, is rethrown as a WebException
                ' so that the outer handler reports status 2. The original exception is not kept.
                Try
                    WS.Url = _uriStocks

                    StockWS = WS.GetStock
                Catch ex As Exception
                    Throw New System.Net.WebException("Errore in fase di collegamento al distributore")
                End Try

            End Using

            ' Errors in this loop come from the data, such as a missing column, a DBNull quantity
            ' or a repeated Motore, and end the load with status 1.
            For Each rowItem As System.Data.DataRow In StockWS.Rows

                Using ColonnaVendingMachine As New colonnaVendingMachineWithWS
                    With ColonnaVendingMachine
                        ._identificativo_ = rowItem("Motore").ToString
                        ._level_ = rowItem("Qta")
                        ._codiceProdottoAssegnato_ = rowItem("CodiceFit").ToString

                        ._eanCodiceProdotto_ = rowItem("Barcode").ToString
                        ._maxLevel_ = rowItem("MaxLevel")

                        ' Rows with a negative MaxLevel are skipped; for example, a MaxLevel of -1
                        ' drops that motor from the result.
                        If ._maxLevel_ >= 0 Then listOfColonnes.Add(rowItem("Motore").ToString, ColonnaVendingMachine)
                    End With
                End Using
            Next
        Catch ex As Net.WebException
            Me._stato = 2
            ' The dictionary is emptied so a failure never returns a partial list.
            listOfColonnes.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Catch ex As Exception
            Me._stato = 1
            listOfColonnes.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally

        End Try
        Return listOfColonnes
    End Function

    ''' <summary>
    ''' Reads the columns stored for this workstation through SP_LSRV_SELECT_STORED_SELLS, keyed by
    ''' COLONNA. Rows are not filtered by max level, and any error gives status 1 and an empty
    ''' result.
    ''' </summary>
    Private Function storedSells() As Dictionary(Of String, colonnaVendingMachineWithWS)
        Dim listOfColonnes As Dictionary(Of String, colonnaVendingMachineWithWS) = _
                     Nothing
        Dim StockWS As New DataTable("T")

        Dim pars() As SqlClient.SqlParameter


        Try
            listOfColonnes = New Dictionary(Of String, colonnaVendingMachineWithWS)


            Using ConnessioneLocale As New SqlConnection(GestioneDB.CNS)

                ConnessioneLocale.Open()

                ReDim pars(0)

                pars(0) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", Me._postazione, SqlDbType.NChar, 10)

                ' The connection closes at End Using; the rows are read afterwards from the filled
                ' table.
                GestioneDB.FillDataTableBySPInTransazione(ConnessioneLocale, Nothing, "SP_LSRV_SELECT_STORED_SELLS", pars, StockWS)

            End Using

            For Each rowItem As System.Data.DataRow In StockWS.Rows

                Using ColonnaVendingMachine As New colonnaVendingMachineWithWS
                    With ColonnaVendingMachine
                        ._identificativo_ = rowItem("COLONNA").ToString
                        ._level_ = rowItem("QTA")
                        ._codiceProdottoAssegnato_ = rowItem("CODPRODOTTO").ToString

                        ._eanCodiceProdotto_ = rowItem("EAN").ToString
                        ._maxLevel_ = rowItem("MAXLEVEL")

                        listOfColonnes.Add(rowItem("COLONNA").ToString, ColonnaVendingMachine)
                    End With
                End Using
            Next
        Catch ex As Exception
            Me._stato = 1
            listOfColonnes.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally

        End Try
        Return listOfColonnes
    End Function

    ''' <summary>
    ''' Registers one sale and turns the machine's reply into a message. A positive number is the
    ''' count left, 0 means the last item went out, -2 means the product is not present and -1 means
    ''' it is sold out. For example, a reply of 4 gives the text ending in "ne rimangono 4". Any
    ''' other reply sets status 3 and returns an empty string, and so do failures.
    ''' </summary>
    Public Function InsertSell() As String
        Dim msg As String = ""

        Try

            Using WS As New RefLVDistributor.WsExportData
                WS.Url = _uriForSell
                Dim result As Integer = WS.InsertVendita(Me._inputForSel)

                Select Case result
                    Case Is > 0
                        msg = "Prodotto erogato, nel Distributore ne rimangono " & result.ToString
                    Case 0
                        msg = "Ultimo prodotto erogato, ricaricare il Distributore"

                    Case -2
                        msg = "Prodotto NON presente nel Distributore"

                    Case -1
                        msg = "Prodotto esaurito nel Ditributore"
                    Case Else
                        ' No message is set, so the caller gets an empty string and has to read
                        ' _stato_ to learn why.
                        Me._stato = 3 'RISPOSTA DELLA VENDING MACHINE NON CONFORME
                End Select
            End Using


        Catch ex As Net.WebException
            ' Only a WebException from the proxy maps to 2; any other failure maps to 1.
            Me._stato = 2 'Errore di comunicazione con la Vending con WebService

            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Catch ex As Exception

            Me._stato = 1
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally
        End Try

        Return msg
    End Function
    ''' <summary>
    ''' Uses the same reply mapping as InsertSell, but returns the machine's number itself and
    ''' writes the text to msgString. A communication failure returns -1000 and any other failure
    ''' returns -2000, each with its status set. An unexpected reply such as -7 is returned as it
    ''' is, with status 3. msgString keeps whatever the caller passed when no text applies.
    ''' </summary>
    Public Function InsertSellINT(ByRef msgString As String) As Integer
        Dim result As Integer = -5000

        Try
            ' Cleared here so that a status from an earlier call does not survive a successful
            ' sale.
            Me._stato = 0
            Using WS As New RefLVDistributor.WsExportData
                WS.Url = _uriForSell
                result = WS.InsertVendita(Me._inputForSel)

                Select Case result
                    Case Is > 0
                        msgString = "Prodotto erogato, nel Distributore ne rimangono " & result.ToString
                    Case 0
                        msgString = "Ultimo prodotto erogato, ricaricare il Distributore"

                    Case -2
                        msgString = "Prodotto NON presente nel Distributore"
                    Case -1
                        msgString = "Prodotto esaurito nel Ditributore"

                    Case Else
                        Me._stato = 3 'RISPOSTA DELLA VENDING MACHINE NON CONFORME
                End Select
            End Using


        Catch ex As Net.WebException
            Me._stato = 2 'Errore di comunicazione con la Vending con WebService

            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            ' Chosen outside the replies the Select maps to a message (positive, 0, -1 and -2).
            result = -1000
        Catch ex As Exception

            Me._stato = 1
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
            result = -2000
        Finally
        End Try
        Return result
    End Function


#Region "IDispose"
    Private disposedValue As Boolean ' Per rilevare chiamate ridondanti

    ''' <summary>
    ''' The first call forces a full collection and waits for finalizers; the flag makes later calls
    ''' do nothing.
    ''' </summary>
    Protected Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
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
