' Looks up articles for the receipt grid by barcode or article code, handles packages that turn
' into several articles or get discarded, serves the newsstand lookup and the free-sale price
' keypad, and writes receipt rows into the current account. GetArticoloForGrid first calls
' ConfezioneInArticoloMultiplo. When the package is transformed, it looks up the returned article
' code instead of the scanned one. Otherwise it may call scartaConfezione, whose success starts
' the scartaConfezioni timer that shows and later hides the discard label. The methods share form
' fields such as _codListinoOpzionato, _fVenditaLibera, _idCA, _rigaMultipla and
' trigger_INIBISCIPROXCOMANDA. Each database method opens its own connection from CNS and releases
' it with KillConn.
Imports Retail.GestioneDB
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    '--{ Variabili MEMBER }-------------------------------------------------------------------------------------

#Region "FUNZIONI UTILI'"

    ''' <summary>
    ''' torna un valore booleano che permette di sapere se un articolo è esente da iva oppure no;
    ''' </summary>
    Private Function checkIsArticoloEsente(ByVal codice As String, ByVal isBarcode As Boolean) As Boolean
        ' The connection is created before the Try so that the Finally can pass it to KillConn
        ' whether or not Open succeeded.
        Dim _conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Dim toRet As Boolean = False

        Try
            ' Barcodes and article codes go to different stored procedures. The input widths
            ' differ: NChar 20 for a barcode, NChar 16 for an article code.
            If isBarcode Then
                Dim param(1) As SqlClient.SqlParameter

                param(0) = GestioneDB.GetPar__IN("@codebarcode", codice, SqlDbType.NChar, 20)
                ' The result comes back only through this output bit, whose initial value is 0.
                param(1) = GestioneDB.GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)

                ' apro connessione
                _conn.ConnectionString = CNS
                _conn.Open()

                GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_SELECT_IS_IVAESENTE_BY_BARCODE_BUONI_PASTO", param, 0)
                ' The output parameter is read only after the procedure has run, and its value is
                ' converted implicitly to Boolean.
                toRet = param(1).Value
            Else

                Dim param(1) As SqlClient.SqlParameter

                param(0) = GestioneDB.GetPar__IN("@codiceArticolo", codice, SqlDbType.NChar, 16)
                param(1) = GestioneDB.GetPar_OUT("@isEsente", 0, SqlDbType.Bit, 0)

                ' apro connessione
                _conn.ConnectionString = CNS
                _conn.Open()

                GestioneDB.EseguiSPInTransazione(_conn, Nothing, "SP_SELECT_IS_IVAESENTE_BY_CODARTICOLO_BUONI_PASTO", param, 0)
                toRet = param(1).Value

            End If

        Catch ex As Exception
            ' concludi ed esci, non gestisco errori in questa sezione
            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The error is traced and then rethrown, so the caller decides how to react; the
            ' lookup never silently answers False after a failure.
            Throw ex
        Finally
            KillConn(_conn)
        End Try

        ' The result stays False unless the procedure set the output bit.
        Return toRet

    End Function

    ''' <summary>
    ''' Builds the product to add to the receipt grid: it resolves package transformation first,
    ''' then reads the article row through the barcode or code procedure, choosing the ZALVONOR
    ''' variants when that mode is on.
    ''' </summary>
    Private Function GetArticoloForGrid(ByVal codice As String, ByVal isBarcode As Boolean) As NUOVOProdottoScontrino
        Dim nuovoProdotto As New NUOVOProdottoScontrino
        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim _comm As SqlClient.SqlCommand = Nothing
        Dim _reader As SqlClient.SqlDataReader

        ' CONFEZIONE
        Dim isTrasformato As Boolean = False
        Dim codArticoloAggiuntivo As String = ""
        ' The default quantity is 1, so an article that is not transformed is added as a single
        ' unit. A transformed package replaces it with the procedure's count, e.g. a package of 6
        ' yields Quantita 6.
        Dim quantitaArticoloAggiuntivo As Long = 1

        ' TRASFORMA CONFEZIONE
        ConfezioneInArticoloMultiplo(codice, isBarcode, isTrasformato, codArticoloAggiuntivo, quantitaArticoloAggiuntivo)
        ' The code returned by the transformation is an article code, not a barcode. The lookup
        ' below is therefore forced onto the article-code procedure.
        If isTrasformato Then
            isBarcode = False
            codice = codArticoloAggiuntivo
        Else
            ' When the setting says packages are discarded at closing, nothing is discarded here;
            ' otherwise the discard happens at scan time.
            If Not _VG_SCONTRINO_SCARTACONFEZIONE_IN_CHIUSURA Then
                scartaConfezione(codice, isBarcode)
            End If
        End If

        ' Connessione al db
        _conn = Nothing
        _comm = Nothing
        Try

            ' _conn was just set to Nothing, so this always creates a fresh connection.
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = CNS
            _conn.Open()

            ' Istanzio un nuovo comando
            _comm = _conn.CreateCommand

            With _comm
                ' Imposto il tipo del comando e la stored procedure da invocare
                .CommandType = CommandType.StoredProcedure

                If isBarcode Then
                    ' ZALVONOR mode only swaps the procedure name; the parameters are the same in
                    ' both branches.
                    If (Not _VG_ZALVONOR_MODE_Enable) Then
                        .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE"
                    Else
                        .CommandText = "ZALVONOR_SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE"
                    End If

                    ' The barcode is sent as NVarChar with size 0, while the article code below is
                    ' sent as fixed NChar 16; both carry the current price list.
                    OLD_FUNCTION.AddParameter(_comm, "@codebarcode", ParameterDirection.Input, codice, SqlDbType.NVarChar, 0)
                    OLD_FUNCTION.AddParameter(_comm, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                Else
                    If (Not _VG_ZALVONOR_MODE_Enable) Then
                        .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO"
                    Else
                        .CommandText = "ZALVONOR_SP_GET_ARTICOLO_FOR_SCONTRINO"
                    End If

                    OLD_FUNCTION.AddParameter(_comm, "@codarticolo", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(_comm, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                End If
            End With

            _reader = _comm.ExecuteReader

            ' With no rows the method returns the default-constructed product. With several rows
            ' each pass overwrites the fields, so the last row wins.
            If _reader.HasRows Then
                While _reader.Read
                    ' Carico gli altri campi dell'articolo
                    nuovoProdotto.Codice = _reader.Item("CODARTICOLO")
                    nuovoProdotto.Giacenza = _reader.Item("GIACENZA")
                    nuovoProdotto.Descrizione = _reader.Item("DESCRIZIONE")
                    nuovoProdotto.Confezione = _reader.Item("CONFEZIONE")
                    ' The quantity comes from the package transformation, not from the reader.
                    nuovoProdotto.Quantita = quantitaArticoloAggiuntivo
                    nuovoProdotto.Euro = _reader.Item("EURO")
                    'ZALVONOR
                    If _VG_ZALVONOR_MODE_Enable = True And nuovoProdotto.Euro <= 0 Then
                        nuovoProdotto.Euro = 0
                        nextArticleFreeSell = True
                    End If
                    nuovoProdotto.Var = _reader.Item("VAR")
                    ' The free-sale flag is stored on the form rather than on the product, so
                    ' callers read it from _fVenditaLibera after this call.
                    _fVenditaLibera = _reader.Item("VENDITALIBERA")
                    nuovoProdotto.IsRalretor = _reader.Item("ISRALRETOR")
                    nuovoProdotto.RichiediQuantita = _reader.Item("RICHIEDIQUANTITA")

                End While
            End If

            ' chiudo il datareader
            _reader.Close()

        Catch ex As Exception

            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            ' Lookup errors are traced and rethrown; the Finally still releases the connection.
            Throw ex

        Finally
            KillConn(_conn)

        End Try

        Return nuovoProdotto

    End Function

    ''' <summary>
    ''' Asks a stored procedure whether a code is a package that becomes a number of single
    ''' articles, returning the answer through the ByRef flag, article code and quantity.
    ''' </summary>
    Public Sub ConfezioneInArticoloMultiplo(ByVal codice As String, ByVal isBarcode As Boolean, ByRef trasformato As Boolean, ByRef codArticolo As String, ByRef quantitaArticolo As Decimal)

        ' CONN
        Dim _conn As SqlClient.SqlConnection = New SqlClient.SqlConnection
        Try
            ' CONN
            _conn.ConnectionString = CNS
            _conn.Open()

            Dim param(4) As SqlClient.SqlParameter
            ' The code goes in as NChar 16 whether it is a barcode or an article code; the
            ' isBarcode bit tells the procedure which one it is.
            param(0) = GetPar__IN("@codice", codice, SqlDbType.NChar, 16)
            param(1) = GetPar__IN("@isBarcode", isBarcode, SqlDbType.Bit, 0)
            param(2) = GetPar_OUT("@trasformato", 0, SqlDbType.Bit, 0)
            param(3) = GetPar_OUT("@codiceArticolo", "", SqlDbType.NChar, 16)
            ' The quantity comes back as BigInt and is converted to Decimal when read below.
            param(4) = GetPar_OUT("@quantitaArticolo", 0, SqlDbType.BigInt, 0)
            EseguiSPInTransazione(_conn, Nothing, "SP_GETPRODOTTOSCONTRINO_TRASFORMA_CONFEZIONE_IN_ARTICOLI", param, 0)

            ' The outputs are used only when all three are non-null; any null falls through to the
            ' defaults further down.
            If Not IsDBNull(param(2).Value) Then
                If Not IsDBNull(param(3).Value) Then
                    If Not IsDBNull(param(4).Value) Then
                        trasformato = CBool(param(2).Value)
                        If trasformato Then
                            codArticolo = CStr(param(3).Value)
                            quantitaArticolo = CDec(param(4).Value)
                        Else
                            codArticolo = ""
                            quantitaArticolo = 1
                        End If
                        ' Exit Sub skips the defaults below, and the Finally still closes the
                        ' connection.
                        Exit Sub
                    End If
                End If
            End If

            ' LE VARIABILI DI USCITA SONO NOTHING
            trasformato = False
            codArticolo = ""
            quantitaArticolo = 1

        Catch ex As Exception
            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            ' The error is shown, not rethrown, and the ByRef outputs keep the values they had on
            ' entry. From GetArticoloForGrid those are False, "" and 1, so the lookup goes on with
            ' the original code.
            Msg.Err(msgErr, True, 0)
        Finally
            ' CONN
            KillConn(_conn)
        End Try

    End Sub

    ''' <summary>
    ''' funzione di scarto confezioni degli articoli multipli
    ''' </summary>
    Private Sub scartaConfezione(ByVal codArticolo As String, ByVal isBarcode As Boolean)
        ' Runs the discard procedure for a multiple article. When it reports success, it plays a
        ' sound, starts the label timer and refreshes stock for the current account.
        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim _comm As SqlClient.SqlCommand = Nothing

        Try
            ' The wait cursor is restored on both the success path and the error path below.
            Cursor.Current = Cursors.WaitCursor
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection
            _conn.ConnectionString = CNS
            _conn.Open()
            _comm = _conn.CreateCommand

            With _comm
                .CommandText = "SP_SCARTA_CONFEZIONI_BY_CODARTICOLO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(_comm, "@code", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@keyAz", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(_comm, "@codiceOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                ' @modality carries isBarcode, telling the procedure how to read @code.
                OLD_FUNCTION.AddParameter(_comm, "@modality", ParameterDirection.Input, isBarcode, SqlDbType.Bit, 1)
                Dim pOutPut As SqlClient.SqlParameter = OLD_FUNCTION.AddParameter(_comm, "@scartoAvvenuto", ParameterDirection.Output, 0, SqlDbType.Bit, 0)
                _comm.ExecuteNonQuery()
                ' The follow-up steps run only when the output bit says a discard really happened.
                If Not IsNothing(pOutPut.Value) AndAlso CBool(pOutPut.Value) Then
                    ' The sound is played only if the file exists, so a missing file causes no
                    ' error.
                    If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav") Then
                        Dim aPlayer As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\scarta.wav")
                        aPlayer.Play()
                    End If
                    ' The timestamp is the start time the Tick handler measures against to hide
                    ' the label.
                    _inizioVisLabelScartaConf = Now
                    scartaConfezioni.Enabled = True

                    With _comm
                        ' The same command object is reused, so the parameters of the discard call
                        ' must be cleared before the stock-update procedure is bound.
                        .Parameters.Clear()
                        .CommandText = "SP_AGGIORNA_GIACENZE_CONTISCONTRINO"
                        .CommandType = CommandType.StoredProcedure
                        ' The stock update targets the current account _idCA.
                        OLD_FUNCTION.AddParameter(_comm, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)
                        OLD_FUNCTION.AddParameter(_comm, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                        OLD_FUNCTION.AddParameter(_comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                        _comm.ExecuteNonQuery()
                    End With

                End If

            End With
            ' No Finally block exists here, so the connection and cursor are released explicitly
            ' on each path, and the catch rethrows after cleanup.
            KillConn(_conn)
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            KillConn(_conn)
            Cursor.Current = Cursors.Default
            Throw ex

        End Try

    End Sub

#End Region

#Region "DICHIARAZIONI EVENTI"

    ''' <summary>
    ''' evento sulla visualizzazione del messaggio scarta confezione
    ''' </summary>
    Private Sub scartaConfezioni_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles scartaConfezioni.Tick
        ' The label stays visible until more than 3 whole seconds have passed since
        ' _inizioVisLabelScartaConf; after that it is hidden and the timer stops itself.
        Try
            If DateDiff(DateInterval.Second, _inizioVisLabelScartaConf, Now) > 3 Then
                _lblScartaConfezione.Visible = False
                scartaConfezioni.Enabled = False
            Else
                _lblScartaConfezione.Visible = True
            End If
        Catch ex As Exception
            ' Exceptions are swallowed here, so a timer tick never raises an error.
            Dim errMsg As String = ex.Message
        End Try
    End Sub
#End Region

#Region " GESTIONE EDICOLA "

    ''' <summary>
    ''' funzione che richiama il form per l'accettazione dell'articolo dalla combo box
    ''' </summary>
    Private Function GetArticoloByList() As NUOVOProdottoScontrino
        ' If the dialog closes without a choice, an empty default product is returned.
        Dim prodotto As New NUOVOProdottoScontrino

        Try
            ' The list dialog is seeded with the trimmed text of the code box and the current
            ' price list.
            Dim FRM As New B011_ListaArticoliEdicola(Nothing, Nothing, 0, 0, _txtCodArticolo.Text.Trim(), _codListinoOpzionato)
            With FRM
                .ShowDialog(Me)
                ' An empty CodiceArticolo means the operator picked nothing.
                If Not .CodiceArticolo.Equals("") Then
                    ' riprendo info e torno il prodotto
                    prodotto = GetArticoloEdicolaForGrid(.CodiceArticolo.Trim(), False, False)
                End If
            End With
        Catch ex As Exception
            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Throw ex
        End Try

        Return prodotto
    End Function

    ''' <summary>
    ''' funzione adibita al completamento dei dati per l'edicola
    ''' </summary>
    Private Function GetArticoloEdicolaForGrid(ByVal codice As String, ByVal isBarcode As Boolean, ByVal codiceEsatto As Boolean) As NUOVOProdottoScontrino
        ' Newsstand counterpart of GetArticoloForGrid. It skips package transformation and
        ' discard, reads the quantity from the row, and never asks for a quantity.
        Dim nuovoProdotto As New NUOVOProdottoScontrino
        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim _comm As SqlClient.SqlCommand = Nothing
        Dim _reader As SqlClient.SqlDataReader

        ' Connessione al db
        _conn = Nothing
        ' Both were just initialised to Nothing, so the check below always creates a new
        ' connection.
        _comm = Nothing
        Try

            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = CNS
            _conn.Open()

            ' Istanzio un nuovo comando
            _comm = _conn.CreateCommand

            With _comm
                ' Imposto il tipo del comando e la stored procedure da invocare
                .CommandType = CommandType.StoredProcedure

                ' The barcode procedure gets no exact-match flag; only the article-code branch
                ' passes codiceEsatto.
                If isBarcode Then
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_BY_BARCODE_FOR_EDICOLA"

                    OLD_FUNCTION.AddParameter(_comm, "@codebarcode", ParameterDirection.Input, codice, SqlDbType.NVarChar, 0)
                    OLD_FUNCTION.AddParameter(_comm, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                Else
                    .CommandText = "SP_GET_ARTICOLO_FOR_SCONTRINO_FOR_EDICOLA"

                    OLD_FUNCTION.AddParameter(_comm, "@codarticolo", ParameterDirection.Input, codice, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(_comm, "@codlistino", ParameterDirection.Input, _codListinoOpzionato, SqlDbType.NChar, 16)
                    OLD_FUNCTION.AddParameter(_comm, "@codiceEsatto", ParameterDirection.Input, codiceEsatto, SqlDbType.Bit, 0)

                End If

            End With

            _reader = _comm.ExecuteReader

            If _reader.HasRows Then
                ' As in GetArticoloForGrid, the last row read wins, and no rows leaves the default
                ' product.
                While _reader.Read
                    ' Carico gli altri campi dell'articolo
                    nuovoProdotto.Codice = _reader.Item("CODARTICOLO")
                    nuovoProdotto.Giacenza = _reader.Item("GIACENZA")
                    nuovoProdotto.Descrizione = _reader.Item("DESCRIZIONE")
                    nuovoProdotto.Confezione = _reader.Item("CONFEZIONE")
                    ' Unlike GetArticoloForGrid, the quantity comes from the QUANTITA column.
                    nuovoProdotto.Quantita = _reader.Item("QUANTITA")
                    nuovoProdotto.Euro = _reader.Item("EURO")
                    nuovoProdotto.Var = _reader.Item("VAR")
                    _fVenditaLibera = _reader.Item("VENDITALIBERA")
                    nuovoProdotto.IsRalretor = _reader.Item("ISRALRETOR")
                    ' Newsstand articles always have RichiediQuantita False, whatever the database
                    ' holds.
                    nuovoProdotto.RichiediQuantita = False
                End While
            End If

            ' chiudo il datareader
            _reader.Close()

        Catch ex As Exception

            Dim msgErr As String = TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)

            Throw ex

        Finally
            KillConn(_conn)

        End Try

        Return nuovoProdotto

    End Function

#End Region

    ''' <summary>
    ''' funzione che permette di evidenziare lo stato della vendita libera facendo apparire la tastiera numerica
    ''' </summary>
    Private Function MakeFreeSell(ByVal IDRiga As Long, ByVal prezzoCorrente As Decimal, ByVal descrizione As String) As Boolean
        ' Shows the numeric keypad so the operator can set the price of a free-sale row, writes
        ' the entered price to row IDRiga and returns True, or returns False if the input was
        ' cancelled or an error occurred.
        Dim ret As Boolean = False

        Try
            Dim condition As Boolean = True

            ' Both branches set condition to False, so the loop body runs exactly once.
            Do While condition

                ' Pulizia di un'eventuale vecchio input da tastiera numerica su schermo
                _bufferTastierino = 0
                _bufferAnnulloTastierino = False

                ' nuova modalità vendita libera
                Dim messaggio As String
                ' Prices use 4 decimals when price precision is on, otherwise 2.
                Dim prec As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
                messaggio = "Impostare il prezzo per l'articolo " + descrizione

                ' The two constructor calls differ only in the eighth argument, True when the
                ' current price is negative.
                If prezzoCorrente < 0 Then
                    _tastNum = New V006_CommonKeypad(Me.ParentForm, messaggio, prezzoCorrente, _VG_SCONTRINO_ModificaSegnoSuVenditaLibera, True, False, prec, True, False, 0, False, True, _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva)
                Else
                    _tastNum = New V006_CommonKeypad(Me.ParentForm, messaggio, prezzoCorrente, _VG_SCONTRINO_ModificaSegnoSuVenditaLibera, True, False, prec, False, False, 0, False, True, _VG_TASTIERINONUMERICO_VirgolaMobile_Attiva)
                End If

                _tastNum.ShowDialog()
                _tastNum = Nothing

                If Not _bufferAnnulloTastierino Then
                    ' confermo il prezzo e proseguo nella chiusura
                    WriteNewPrezzo(IDRiga, _bufferTastierino)
                    condition = False
                    ret = True
                Else
                    ' esco perchè ho annullato l'input sul tastierino
                    condition = False
                    ret = False
                End If
            Loop


        Catch ex As Exception
            ' Errors are shown rather than rethrown, and ret stays False.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

        Return ret

    End Function

    '''<summary>
    ''' Funzione che unifica e gestisce la scrittura dei dati relativi ai prodotti dello scontrino nel conto
    ''' </summary>
    Private Function WriteInConto(ByVal dettagliProdotto As NUOVOProdottoScontrino) As Long

        ' Writes one product row into the current account through SP_SCRIVI_CONTO and returns the
        ' row id from the procedure. It then recomputes _rigaMultipla from the setting for the
        ' next write.
        Dim _conn As SqlClient.SqlConnection = Nothing
        Dim _comm As SqlClient.SqlCommand = Nothing
        Dim pOutPut As SqlClient.SqlParameter
        Dim newIDRiga As Long = 0
        pOutPut = New SqlClient.SqlParameter

        Try
            ' Connessione al db
            If IsNothing(_conn) Then _conn = New SqlClient.SqlConnection

            _conn.ConnectionString = CNS
            _conn.Open()

            ' Istanzio un nuovo comando
            _comm = _conn.CreateCommand

            With _comm
                ' Imposto il tipo del comando e la stored procedure da invocare
                _comm.CommandText = "SP_SCRIVI_CONTO"
                _comm.CommandType = CommandType.StoredProcedure
                ' _idCA identifies the account the row is written into.
                OLD_FUNCTION.AddParameter(_comm, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.BigInt, 0)

                ' Aggiungo i parametri della stored procedure
                OLD_FUNCTION.AddParameter(_comm, "@codarticolo", ParameterDirection.Input, dettagliProdotto.Codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@giacenza", ParameterDirection.Input, dettagliProdotto.Giacenza, SqlDbType.NVarChar, 100)
                ' The description is prefixed with the text of ULTIMA_USCITA_IMPOSTATA_SU_CONTO.
                OLD_FUNCTION.AddParameter(_comm, "@descrizione", ParameterDirection.Input, ULTIMA_USCITA_IMPOSTATA_SU_CONTO.ToString + dettagliProdotto.Descrizione, SqlDbType.VarChar, 1000)
                OLD_FUNCTION.AddParameter(_comm, "@confezione", ParameterDirection.Input, dettagliProdotto.Confezione, SqlDbType.Bit, 0)
                ' Quantity, unit price and variation all go in as decimals with precision 18 and
                ' scale 9.
                _comm.Parameters.Add(GetParDecimal__IN("@quantita", dettagliProdotto.Quantita, 18, 9, 0))
                _comm.Parameters.Add(GetParDecimal__IN("@prezzounitario", dettagliProdotto.Euro, 18, 9, 0))
                _comm.Parameters.Add(GetParDecimal__IN("@variazione", dettagliProdotto.Var, 18, 9, 0))
                OLD_FUNCTION.AddParameter(_comm, "@codcli", ParameterDirection.Input, _entClienteCorrente._codice.Trim, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                OLD_FUNCTION.AddParameter(_comm, "@codTurno", ParameterDirection.Input, _codTurnoOpzionato, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(_comm, "@isRalretor", ParameterDirection.Input, dettagliProdotto.IsRalretor, SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(_comm, "@rigaMultipla", ParameterDirection.Input, _rigaMultipla, SqlDbType.Bit, 0)
                ' @IDRiga is InputOutput: it sends the product's current IDRiga and carries back
                ' the id the procedure returns.
                pOutPut = OLD_FUNCTION.AddParameter(_comm, "@IDRiga", ParameterDirection.InputOutput, dettagliProdotto.IDRiga, SqlDbType.BigInt, 0)
                OLD_FUNCTION.AddParameter(_comm, "@codListino", ParameterDirection.Input, dettagliProdotto.CodiceListino, SqlDbType.NChar, 2)
                OLD_FUNCTION.AddParameter(_comm, "@inibisciComanda", ParameterDirection.Input, trigger_INIBISCIPROXCOMANDA, SqlDbType.Bit, 0)
                OLD_FUNCTION.AddParameter(_comm, "@richiediQuantita", ParameterDirection.Input, dettagliProdotto.RichiediQuantita, SqlDbType.Bit, 0)
                ' The flag is reset right after being bound, so it affects only this one write.
                trigger_INIBISCIPROXCOMANDA = False

                ' Eseguo il comando
                If _comm.ExecuteNonQuery > 0 Then

                    ' svuoto la textbox
                    _txtCodArticolo.Text = ""

                End If

                ' A DBNull id leaves the result at 0.
                If Not IsDBNull(pOutPut.Value) Then
                    newIDRiga = CLng(pOutPut.Value)
                End If

                ' The setting is matched case-insensitively, e.g. "f" becomes "F" and selects
                ' False. "AUTO", "A" and any unknown value all enable multiple rows only in
                ' restaurant mode. Column U is hidden whenever multiple rows end up off.
                Select Case _VG_SCONTRINO_RigaMultipla.ToUpper
                    Case "AUTO", "A"
                        If _Mod_RISTORANTE Then
                            _rigaMultipla = True
                        Else
                            _rigaMultipla = False
                            _gridDataNEW.Columns("U").Visible = False
                        End If
                    Case "TRUE", "T"
                        _rigaMultipla = True
                    Case "FALSE", "F"
                        _rigaMultipla = False
                        _gridDataNEW.Columns("U").Visible = False
                    Case Else
                        If _Mod_RISTORANTE Then
                            _rigaMultipla = True
                        Else
                            _rigaMultipla = False
                            _gridDataNEW.Columns("U").Visible = False
                        End If
                End Select

            End With


        Catch ex As Exception

            ' visualizzo l'errore riscontrato
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            ' The connection is released on both paths; after an error the result stays 0 unless
            ' the id had already been read.
            KillConn(_conn)

        End Try

        Return newIDRiga

    End Function

End Class
