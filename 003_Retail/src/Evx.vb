' Reads the column state of one vending machine into a dictionary keyed by column identifier,
' either live from the machine over HTTP or from sales stored in the local SQL database. Callers
' set the write-only properties first, with _action_ choosing the source, then read
' _listacolonne_, which clears the status and runs the matching loader, and then read _stato_ and
' _msg_ to learn whether that load failed. Both loaders return an empty dictionary on failure, not
' a partial one. The live loader records 2 for a network failure and 1 for any other error, while
' the database loader records 1 for every error.
Imports System.Web

Imports Newtonsoft.Json

Imports System.Data.SqlClient

Public Class Evx
    Inherits VendingMachineWithWS
    Implements IDisposable


    Private _uriStocks As String = String.Empty
    Private _uriForSell As String = String.Empty

    ''' <summary>
    ''' Last error text handed out by _msg_; it is only overwritten by a new error text and is never
    ''' cleared.
    ''' </summary>
    Private _msg As String = String.Empty
    ''' <summary>
    ''' Reset to 0 at the start of each load, so _stato_ tells only of the last one.
    ''' </summary>
    Private _stato As Byte = 0

    ''' <summary>
    ''' 0 makes _listacolonne_ load live stock from the machine; any other value loads stored sells
    ''' from the database.
    ''' </summary>
    Private _action As Byte = 0
    Private _postazione As String = String.Empty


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
    ''' Each read performs a full load, so reading the property twice makes two requests or two
    ''' queries.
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
            ' Only statuses 1 and 2 set a text; for 0 the text of the last failure, or an empty
            ' string if there was none, is returned unchanged.
            Select Case Me._stato
                Case 1
                    Me._msg = "Errore Comunicazione Vending"
                Case 2
                    Me._msg = "Vending Machine non raggiungibile"
            End Select
            Return Me._msg
        End Get
    End Property

    Private Function stocks() As Dictionary(Of String, colonnaVendingMachineWithWS)
        Dim listOfColonnes As Dictionary(Of String, colonnaVendingMachineWithWS) = _
                     Nothing
        Dim Stock_stream As IO.Stream = Nothing
        Dim response As System.Net.WebResponse = Nothing

        Dim PostStream As IO.Stream = Nothing
        Dim REQUEST As System.Net.WebRequest = Nothing


        Try
            listOfColonnes = New Dictionary(Of String, colonnaVendingMachineWithWS)

            ' The scheme is added here, so _uriStocks must not carry one of its own.
            REQUEST = System.Net.WebRequest.Create("http://" & Me._uriStocks)
            REQUEST.Method = "POST"

            Dim request_data As String = String.Empty

            ' The body is empty, so ContentLength is 0 and the write sends nothing, but the
            ' request stream is still opened and closed before GetResponse.
            Dim byteArray() As Byte = System.Text.Encoding.ASCII.GetBytes(request_data)
            REQUEST.ContentType = "application/x-www-form-urlencoded"
            REQUEST.ContentLength = byteArray.Length

            PostStream = REQUEST.GetRequestStream()
            PostStream.Write(byteArray, 0, byteArray.Length)
            PostStream.Close()


            response = REQUEST.GetResponse
            ' Any status other than 200 that reaches this point becomes a WebException, so it is
            ' reported as unreachable (2) and the body is not parsed.
            If DirectCast(response, System.Net.HttpWebResponse).StatusCode <> System.Net.HttpStatusCode.OK Then
                Throw New System.Net.WebException("Response Distributore Not Ok")
            End If
            Stock_stream = response.GetResponseStream

            Using rdr As New System.IO.StreamReader(Stock_stream, System.Text.Encoding.UTF8)
                If Not rdr Is Nothing Then
                    Dim line As String = String.Empty
                    Do
                        line = rdr.ReadLine
                        If Not line Is Nothing Then
                            ' Blank or whitespace-only lines are skipped.
                            If line.Trim = String.Empty Then
                            Else
                                ' A line with fewer than five fields throws on indexing, and a
                                ' non-numeric level or max level throws on conversion; either one
                                ' ends the whole load with status 1 and an empty result.
                                Dim mCol() = line.Split(";")
                                Using ColonnaVendingMachine As New colonnaVendingMachineWithWS
                                    With ColonnaVendingMachine
                                        ._identificativo_ = mCol(0).ToString
                                        ._level_ = mCol(1)
                                        ._codiceProdottoAssegnato_ = mCol(2)

                                        ._eanCodiceProdotto_ = mCol(3)
                                        ._maxLevel_ = mCol(4)

                                        ' Columns whose max level is negative are left out. A
                                        ' repeated identifier makes Add throw, which also ends the
                                        ' load with status 1.
                                        If ._maxLevel_ >= 0 Then listOfColonnes.Add(mCol(0), ColonnaVendingMachine)

                                    End With
                                End Using
                            End If
                        End If
                    Loop Until line Is Nothing
                End If
            End Using

        Catch ex As Net.WebException
            Me._stato = 2
            ' The partly filled dictionary is emptied so callers never see half of a machine.
            listOfColonnes.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Catch ex As Exception
            Me._stato = 1
            listOfColonnes.Clear()
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally
            ' Close the response object.
            If Not IsNothing(Stock_stream) Then
                Stock_stream.Close()
                Stock_stream = Nothing
            End If
            If Not IsNothing(REQUEST) Then
                REQUEST = Nothing
            End If

            If Not IsNothing(response) Then
                response.Close()
                response = Nothing
            End If

        End Try

        Return listOfColonnes
    End Function

    ''' <summary>
    ''' Loads the columns recorded for this workstation by SP_EVX_SELECT_STORED_SELLS and maps
    ''' COLONNA, QTA, CODPRODOTTO, EAN and MAXLEVEL onto each column, keyed by COLONNA.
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

                ' The table is filled inside the Using and read only after the connection has
                ' closed, so the rows are already in memory.
                GestioneDB.FillDataTableBySPInTransazione(ConnessioneLocale, Nothing, "SP_EVX_SELECT_STORED_SELLS", pars, StockWS)

            End Using

            ' Unlike stocks, rows are not filtered by max level. A DBNull in QTA or MAXLEVEL, or a
            ' repeated COLONNA, throws and ends the load with status 1 and an empty result.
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


    Public Function InsertSell() As String
        Dim msg As String = ""

        Try

        Catch ex As Exception

            Me._stato = 1
            GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        Finally
        End Try

        Return msg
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
