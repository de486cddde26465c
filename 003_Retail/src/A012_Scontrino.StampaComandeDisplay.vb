' Drives the register hardware attached to this workstation through Plancia: kitchen order
' tickets, free-text messages to the kitchen, the customer display, the cash drawer and fidelity
' coupons. Each database routine opens its own connection from GestioneDB.CNS and calls a stored
' procedure that returns either the register configuration for Postazione or the lines to print.
' It then hands the resulting DataTable to a Plancia method. InviaStampaComande also draws a
' sequence number through RitornaProgressivoRegistratore and, for accounts 8501 to 9499, writes
' that number back to SHOPRELAX_REQUESTS. The display routines share three timers: showing an item
' or changing the total can start a one-shot timer whose tick puts the subtotal back, and
' displayReset stops _timerDisplay so that a pending restore of display1RMess and display2RMess
' does not follow.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Drawing2D

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' ROUTINE PER STAMMPARE UN CONTO VIA PORTA USB 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InviaStampaComande(ByVal IDconto As Long, ByVal nomeUtente As String, ByVal mode As Byte, ByVal IDtoUpdate As Integer, ByVal uscita As Byte, ByVal codPostazione As String)
        ' Each call works on its own connection; the Finally closes it only when it actually
        ' reached the Open state.
        Dim ConnSa As SqlConnection = Nothing
        Dim cmdSql As SqlCommand = Nothing
        Dim dataAdapter As SqlDataAdapter
        ' Receives the rows returned by the stored procedure; the same table goes unchanged to
        ' Plancia._Comanda.
        Dim tabella_ordinata As New DataTable("COMANDE")

        Try
            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            cmdSql = ConnSa.CreateCommand
            dataAdapter = New SqlDataAdapter(cmdSql)

            With cmdSql
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE"
                AddParameter(cmdSql, "@idConto", ParameterDirection.Input, IDconto, SqlDbType.BigInt, 0)
                'PARAMETRO AGGIUNTO PER CONTROLLO DI ACCESSO AL CONTO
                AddParameter(cmdSql, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmdSql, "@codPostazione", ParameterDirection.Input, codPostazione, SqlDbType.NChar, 10)
                ' @cnr and both rest amounts are fixed to 0 here; only the account, operator,
                ' workstation, exit and configuration flags vary between calls.
                AddParameter(cmdSql, "@cnr", ParameterDirection.Input, 0, SqlDbType.Bit, 0)
                cmdSql.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", 0, 18, 9, 0))
                cmdSql.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", 0, 18, 9, 0))
                ' IIf turns the setting into 1 or 0 for the Int parameter. The next line sends the
                ' cover article code only when reprinting covers is on, and an empty string
                ' otherwise.
                AddParameter(cmdSql, "@nonInibire", ParameterDirection.Input, IIf(_VG_RISTO_Comande_StampaSempreSuTutte, 1, 0), SqlDbType.Int, 0)
                AddParameter(cmdSql, "@ristampaSempreCodiceProd", ParameterDirection.Input, IIf(_VG_RISTO_Comande_RistampaSempreCoperto, _VG_GESTIONE_COPERTI_CodiceArticolo, ""), SqlDbType.NChar, 16)
                AddParameter(cmdSql, "@nonInibirePortaDesc", ParameterDirection.Input, _VG_RISTO_Comande_StampaSempreSuPortaStampante, SqlDbType.VarChar, 15)
                ' uscita is sent as its decimal text in a one-character Char parameter, e.g.
                ' uscita 3 is sent as "3".
                AddParameter(cmdSql, "@uscita", ParameterDirection.Input, uscita.ToString, SqlDbType.Char, 1)
                ' Only accounts strictly between 8500 and 9500 (8501 to 9499) get the forced-port
                ' parameter; the same range later relabels the ticket and records its number.
                If (IDconto > 8500 AndAlso IDconto < 9500) Then
                    AddParameter(cmdSql, "@imponiPortaDesc", ParameterDirection.Input, _VG_ShopRelax_imponiPortaStampanteDesc, SqlDbType.VarChar, 15)
                End If
            End With
            ' When the procedure returns no rows, nothing is printed and no counter is drawn.
            dataAdapter.Fill(tabella_ordinata)
            '----------------------------------------------------------------

            If tabella_ordinata.Rows.Count > 0 Then
                Dim DESCRIZIONE_CONTO As String = ""
                Dim PROGRESSIVOSTORICO As Long
                Dim PROGRESSIVO As Long
                Dim Coda As String

                ''''''''''''PER ORA VIENE STAMPATO IL CONTO 
                DESCRIZIONE_CONTO = REG_getDescrizioneConto(IDconto, True, True)
                Dim DESCRIZIONE_CONTO_CUCINA As String = DESCRIZIONE_CONTO
                ' Mode 0 and any unlisted value leave the heading as it is; 1 marks a reprint and
                ' 2 a deleted account. E.g. mode 1 with description D gives " RISTAMPA COMANDA "
                ' on one line and D on the next.
                Select Case mode
                    Case 0
                    Case 1
                        DESCRIZIONE_CONTO_CUCINA = " RISTAMPA COMANDA " & vbNewLine & DESCRIZIONE_CONTO_CUCINA
                    Case 2
                        DESCRIZIONE_CONTO_CUCINA = " CONTO ELIMINATO !!! " & vbNewLine & DESCRIZIONE_CONTO_CUCINA
                End Select

                ' Only layout 0 adds an operator line, taken either from the account's operator or
                ' from nomeUtente; 100 and any other value add nothing.
                Select Case _VG_SCONTRINO_ComandaPersonalizzata
                    Case 0

                        If _VG_RISTO_VisualizzaOperatoreDorbeno Then
                            DESCRIZIONE_CONTO_CUCINA = DESCRIZIONE_CONTO_CUCINA & vbNewLine & "Oper. " & GetOperatoreContoDorbenoByIDConto(IDconto)
                        Else
                            DESCRIZIONE_CONTO_CUCINA = DESCRIZIONE_CONTO_CUCINA & vbNewLine & "Cameriere: " & nomeUtente
                        End If
                    Case 100

                End Select
                '(PERSONALIZZAZIONE SPECIFICO DI COSA METTERE SULLA COMANDA)

                PROGRESSIVO = -1
                PROGRESSIVOSTORICO = 0

                ' The literal mode 2 selects the counter. PROGRESSIVO receives the daily value
                ' (CG) and PROGRESSIVOSTORICO the historic one (CS).
                RitornaProgressivoRegistratore(2, PROGRESSIVOSTORICO, PROGRESSIVO)
                ' The counter is left at -1 when it could not be read; the error has already been shown.
                ' The ticket is still printed, but no number is recorded or printed for it.

                If IDconto > 8500 And IDconto < 9500 Then
                    ' For this account range the heading built above is replaced entirely, so the
                    ' reprint/deleted prefix and the operator line are dropped: SELFPAY gives
                    ' "SelfPay", and any other user U gives "ShopRelax - U".
                    If nomeUtente = "SELFPAY" Then
                        DESCRIZIONE_CONTO_CUCINA = "SelfPay"
                    Else
                        DESCRIZIONE_CONTO_CUCINA = "ShopRelax - " & nomeUtente
                    End If

                    ' The request row is updated only when a number was obtained and IDtoUpdate is
                    ' not negative; e.g. PROGRESSIVO 42 with IDtoUpdate 7 stores 42 in VARCHAR_4
                    ' of request 7.
                    If IsNumeric(IDtoUpdate) AndAlso PROGRESSIVO > -1 Then
                        If (IDtoUpdate > -1) Then
                            ' A separate connection and Try are used, so a failed update is
                            ' reported on its own and the ticket is still printed.
                            Dim ConnSa_Update As SqlClient.SqlConnection
                            ConnSa_Update = New SqlClient.SqlConnection
                            Try
                                ConnSa_Update.ConnectionString = GestioneDB.CNS
                                ConnSa_Update.Open()

                                Dim SQL_Command = "UPDATE SHOPRELAX_REQUESTS SET VARCHAR_4 = " & PROGRESSIVO & " WHERE REQUEST_ID = " & IDtoUpdate & ";"
                                GestioneDB.ExecCMD(ConnSa_Update, Nothing, SQL_Command, 0)
                            Catch ex As Exception
                                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
                            Finally
                                If IsNothing(ConnSa_Update) = False Then ConnSa_Update.Dispose()
                            End Try
                        End If
                    End If

                    ' Event 595 records the printed number, again only for this account range and
                    ' only when a number was obtained.
                    If PROGRESSIVO > -1 Then DB_EVENTI_SQL_INSERT_WithoutCA(595, "Numero comanda stampata", "", PROGRESSIVO)
                End If

                ' Without a number the queue text is "---"; otherwise REG_getCodaComanda builds it
                ' from both counters.
                Coda = If(PROGRESSIVO > -1, REG_getCodaComanda(PROGRESSIVO, PROGRESSIVOSTORICO, False, 0, ""), "---")
                ' Printing happens here, with the order rows, the final heading and the queue
                ' text.
                Plancia._Comanda(tabella_ordinata, DESCRIZIONE_CONTO_CUCINA, Coda)
            End If

            tabella_ordinata.Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Close is guarded by State because the exception may have come from Open itself.
            If ConnSa.State = ConnectionState.Open Then ConnSa.Close()
        End Try
    End Sub


    ''' <summary>
    ''' ROUTINE PER STAMMPARE SCONTRINO MESSAGGIO IN COMANDA 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub InviaMessaggioComande(ByVal codiceCategoria As String, ByVal stringaMessaggio As String)
        ' Sends a free-text message to the registers configured for a category at this
        ' workstation. minimoRullo starts at 80 and is replaced by the @MINRULLO output once the
        ' fill has run.
        Dim ConnSa As SqlClient.SqlConnection
        Dim cmdSql As SqlClient.SqlCommand
        Dim DS As New DataSet
        Dim minimoRullo As Integer

        minimoRullo = 80
        ConnSa = Nothing
        cmdSql = Nothing

        Try
            ' An empty message returns before any connection is made; the Finally still runs and
            ' finds ConnSa Nothing.
            If stringaMessaggio = "" Then Exit Sub

            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            'LEGGO LA CONFIGURAZIONE DEI REGISTRATORI SU QUESTA POSTAZIONE X IL PAR DI RITORNO
            Dim parRitorno As SqlParameter
            Dim tabella_da_stampare As DataTable
            parRitorno = Nothing
            cmdSql = ConnSa.CreateCommand
            cmdSql.CommandType = CommandType.StoredProcedure
            cmdSql.CommandText = "SP_REGISTRATORI_MISCONF_CATEGORIA_COMANDA"
            AddParameter(cmdSql, "@CODPOSTAZIONE", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
            AddParameter(cmdSql, "@CODCATEGORIA", ParameterDirection.Input, codiceCategoria, SqlDbType.NChar, 16)
            ' Output values of SqlClient become available only after the result set has been read,
            ' which is why the value is parsed after Fill.
            parRitorno = AddParameter(cmdSql, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            Dim da As New SqlDataAdapter(cmdSql)
            If DS.Tables.Contains("TabellaRegistratori") Then DS.Tables("TabellaRegistratori").Clear()
            da.Fill(DS, "TabellaRegistratori")
            minimoRullo = Integer.Parse(parRitorno.Value)

            'CREO LA TABELLA DEL MESSAGGIO DA INVIARE ALLA STAMPA
            tabella_da_stampare = New DataTable("TabellaMessaggio")


            ' Both columns are ReadOnly; Rows.Add can still set them when a row is created, but
            ' later edits to them are refused.
            Dim Riga As New DataColumn
            With Riga
                .DataType = System.Type.GetType("System.Int32")
                .ColumnName = "NUMRIGA"
                .ReadOnly = True
            End With
            tabella_da_stampare.Columns.Add(Riga)

            Dim Stringa As New DataColumn
            With Stringa
                .DataType = System.Type.GetType("System.String")
                .ColumnName = "RIGA"
                .ReadOnly = True
            End With
            tabella_da_stampare.Columns.Add(Stringa)

            'VIENE GESTITO PER LA COMANDA IL RITORNO A CAPO  
            Dim lines() As String = stringaMessaggio.Split(vbCrLf)

            For i As Integer = 0 To UBound(lines)
                ' Every row gets NUMRIGA 1 and the lines keep their order; e.g. "PIZZA" CR LF
                ' "SUBITO" gives rows (1, "PIZZA") and (1, "SUBITO").
                tabella_da_stampare.Rows.Add(1, Replace(lines(i), vbLf, ""))
            Next

            '---------------------------------------------------------------------------------------------
            'PRENDO I REGISTRATORI DELLA POSTAZIONE (CON RULLO MAGGIORE DI 55MM) e li stampo
            'STAMPARE SU PORTA NON ECF DOVREBBE ARRIVARE SE E' SU QUELLA PORTA CHE CAPITA ANCHE UNA CATEGORIA CON RULLO PIU PICCOLO
            'PASSO LA TABELLA DI CONFIGURAZIONE REGISTRATORI e CONTENUTO
            Plancia._StampaLibera(DS.Tables("TabellaRegistratori"), tabella_da_stampare)
            '---------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If ConnSa IsNot Nothing AndAlso ConnSa.State = ConnectionState.Open Then ConnSa.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the quantity, category, description and account id of one receipt line from the output
    ''' parameters of SP_CONTISCONTRINO_GET_QTA_COMANDA and copies them to the ByRef arguments.
    ''' </summary>
    Private Sub GetQuantitaComanda_byRiga(ByVal IDRiga As Long, ByRef quantitaComanda As Decimal, ByRef codiceCategoria As String, ByRef descrizione As String, ByRef univocoConto As Long)
        Dim ConnSa As New SqlClient.SqlConnection

        Try
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            ' Five slots, indices 0 to 4: one input and four outputs with defaults 0, "", "" and
            ' -1.
            Dim cmdPar(4) As SqlClient.SqlParameter

            cmdPar(0) = GestioneDB.GetPar__IN("@IDRiga", IDRiga, SqlDbType.BigInt, 0)
            cmdPar(1) = GestioneDB.GetParDecimal_OUT("@QUANTITACOMANDA", 0, 18, 9, 0)
            cmdPar(2) = GestioneDB.GetPar_OUT("@CODICECATEGORIA", "", SqlDbType.NChar, 16)
            cmdPar(3) = GestioneDB.GetPar_OUT("@DESCRIZIONE", "", SqlDbType.VarChar, 1000)
            cmdPar(4) = GestioneDB.GetPar_OUT("@IDCONTO", -1, SqlDbType.BigInt, 0)

            GestioneDB.EseguiSPInTransazione(ConnSa, Nothing, "SP_CONTISCONTRINO_GET_QTA_COMANDA", cmdPar, 0)

            ' The ByRef arguments are written only after the procedure returns; if the call
            ' throws, the caller keeps the values it passed in.
            quantitaComanda = cmdPar(1).Value
            codiceCategoria = cmdPar(2).Value
            descrizione = cmdPar(3).Value
            univocoConto = cmdPar(4).Value
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(ConnSa)
        End Try
    End Sub


    ''' <summary>
    ''' The counters of a register that SP_REGISTRATORI_GET_INC_PROGRESSIVO advances (its @modalita):
    ''' order number, ticket (cover) number and secondary-info (prospetto) number.
    ''' </summary>
    Private Enum Prg
        ''' <summary>
        ''' The members take the default values 0, 1 and 2.
        ''' </summary>
        CliComandePrimaria
        CliComandeSecondaria
        CliInfoSec
    End Enum

    Private Sub RitornaProgressivoRegistratore(ByVal mode As Integer, ByRef CS As Long, ByRef CG As Long)
        Dim ConnSa As SqlClient.SqlConnection = Nothing
        Dim cmdSql As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()
            cmdSql = ConnSa.CreateCommand

            Dim parRitornoCS As New SqlClient.SqlParameter
            Dim parRitornoCG As New SqlClient.SqlParameter

            With cmdSql
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_GET_INC_PROGRESSIVO"
                AddParameter(cmdSql, "@codpostazione", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)
                AddParameter(cmdSql, "@modalita", ParameterDirection.Input, mode, SqlDbType.Int, 0)
                parRitornoCS = AddParameter(cmdSql, "@contatoreStorico", ParameterDirection.Output, 0, SqlDbType.BigInt, 0)
                parRitornoCG = AddParameter(cmdSql, "@contatoreGiornaliero", ParameterDirection.Output, 0, SqlDbType.BigInt, 0)
                .ExecuteNonQuery()

                ' CS and CG are assigned only after ExecuteNonQuery succeeds, so on an earlier
                ' failure they keep the values the caller preset.
                CS = parRitornoCS.Value
                CG = parRitornoCG.Value
            End With
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(ConnSa)
        End Try
    End Sub

    ''' <summary>
    ''' routine che mostra sul display del registratore la descrizione x qta x prezzo corrente
    ''' </summary>
    Private Sub VisualizzaArticoloSuDisplay()
        Dim r As Integer
        Dim Tabella As DataRowCollection

        Try
            ' The display is left untouched when item display is switched off in Imp.
            If Not Imp.VISUALIZZA_ARTICOLI_DISPLAY Then Exit Sub
            '----------------------------------------------------------------------------------
            If displayReset Then _timerDisplay.Enabled = False    'SE VIENE RESETTATO IL DISPLAY SPENGO IL TIMER PER VISUALIZZARE IL SUBTOTALE
            '----------------------------------------------------------------------------------
            If _gridDataNEW.Rows.Count = 0 Then Exit Sub

            ' The grid's current row index is used directly as an index into _tbScontrino, so the
            ' grid order and the table order must match.
            r = _gridDataNEW.CurrentRow.Index

            Tabella = _tbScontrino.Rows

            ' The first display line is "QUANTITA X EURO", e.g. quantity 2 and price 3 give "2 X
            ' 3"; the second line is the description passed through GetDescrizioneSemplice.
            VisualizzaMessaggioDisplay(Tabella(r).Item("QUANTITA").ToString & " X " & Tabella(r).Item("EURO").ToString, GetDescrizioneSemplice(Tabella(r).Item("DESCRIZIONE").ToString), False)

            ' Disabling the timer before setting Interval restarts the countdown, so each new item
            ' pushes the return to the subtotal back; e.g. a 4-second setting gives 4000 ms after
            ' the last item shown.
            If _VG_SCONTRINO_tornaAlSubtotaleInSecondi > 0 Then
                With _timerSubtotaleDisplayPostArticolo
                    .Enabled = False
                    .Interval = _VG_SCONTRINO_tornaAlSubtotaleInSecondi * 1000
                    .Enabled = True
                End With
            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One-shot: the timer disables itself first, so the subtotal is shown once for each start.
    ''' </summary>
    Private Sub _timerSubtotaleDisplayPostArticolo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerSubtotaleDisplayPostArticolo.Tick
        Try
            _timerSubtotaleDisplayPostArticolo.Enabled = False
            VisualizzaMessaggioDisplay(stdFRM(TOTCONTO), "SUBTOTALE", False)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Restores display1RMess and display2RMess once; the first step keeps the timer from
    ''' repeating.
    ''' </summary>
    Private Sub _timerDisplay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerDisplay.Tick
        Try
            _timerDisplay.Enabled = False
            VisualizzaMessaggioDisplay(display1RMess, display2RMess, False)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every change of _txtTotale. Toggling Enabled restarts the timer, so a burst of
    ''' changes yields one subtotal display after the last change. A total of zero or less shows
    ''' nothing.
    ''' </summary>
    Private Sub VisualizzaSubtotaleSuDisplay(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtTotale.TextChanged
        If Not Imp.VISUALIZZA_SUBTOTALE_DISPLAY Then Exit Sub
        If TOTCONTO <= 0 Then Exit Sub

        _timerSubtotaleDisplay.Enabled = False
        _timerSubtotaleDisplay.Enabled = True
    End Sub


    Private Sub _timerSubtotaleDisplay_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerSubtotaleDisplay.Tick
        Try
            '----------------------------------------------------------------------------------
            If displayReset Then _timerDisplay.Enabled = False    'SE VIENE RESETTATO IL DISPLAY SPENGO IL TIMER PER VISUALIZZARE IL SUBTOTALE
            '----------------------------------------------------------------------------------
            _timerSubtotaleDisplay.Enabled = False
            VisualizzaMessaggioDisplay(stdFRM(TOTCONTO), "SUBTOTALE", False)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the register list for this workstation and sends the two text lines through
    ''' Plancia._Comando. With soloDisplaySecondari a different procedure selects the registers and
    ''' command 16 is sent instead of 8; the calls in this file pass False.
    ''' </summary>
    Private Sub VisualizzaMessaggioDisplay(ByVal Display1 As String, ByVal Display2 As String, Optional ByVal soloDisplaySecondari As Boolean = False)
        Dim ConnSa As SqlClient.SqlConnection
        Dim cmdSql As SqlClient.SqlCommand
        Dim DS As New DataSet

        ConnSa = Nothing
        cmdSql = Nothing

        Try
            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            'LEGGO LA CONFIGURAZIONE DEI REGISTRATORI SU QUESTA POSTAZIONE X IL PAR DI RITORNO
            Dim parRitorno As SqlParameter = Nothing
            cmdSql = ConnSa.CreateCommand
            cmdSql.CommandType = CommandType.StoredProcedure

            If soloDisplaySecondari Then
                cmdSql.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE_DISPLAYONLY"
            Else
                cmdSql.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"
            End If


            AddParameter(cmdSql, "@CODPOSTAZIONE", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)

            parRitorno = AddParameter(cmdSql, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)


            Dim da As New SqlDataAdapter(cmdSql)
            If DS.Tables.Contains("TabellaRegistratori") Then DS.Tables("TabellaRegistratori").Clear()
            da.Fill(DS, "TabellaRegistratori")

            '-------------------------------------------------------------------------------------------------------
            'EMULO LA PRESSIONE DI UN UN TASTO PER SVUOTARE IL DISPLAY CLIENTE
            'OPPURE RIPRISTINARE LO STATO PRECEDENTE
            If soloDisplaySecondari Then
                Plancia._Comando(DS.Tables("TabellaRegistratori"), 16, Display1, Display2)
            Else
                Plancia._Comando(DS.Tables("TabellaRegistratori"), 8, Display1, Display2)
            End If
            DS.Tables("TabellaRegistratori").Dispose()
            '-------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(ConnSa)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the workstation registers with Plancia._Controllo and sends command 1 only when the
    ''' check returns 0 or less.
    ''' </summary>
    Private Sub ApriCassetto()
        Dim ConnSa As SqlClient.SqlConnection
        Dim cmdSql As SqlClient.SqlCommand
        Dim DS As New DataSet
        ConnSa = Nothing
        cmdSql = Nothing

        Try
            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            'LEGGO LA CONFIGURAZIONE DEI REGISTRATORI SU QUESTA POSTAZIONE X IL PAR DI RITORNO
            Dim parRitorno As SqlParameter = Nothing
            cmdSql = ConnSa.CreateCommand
            cmdSql.CommandType = CommandType.StoredProcedure

            cmdSql.CommandText = "SP_REGISTRATORI_MISCONF_POSTAZIONE"

            AddParameter(cmdSql, "@CODPOSTAZIONE", ParameterDirection.Input, Postazione, SqlDbType.NChar, 10)

            parRitorno = AddParameter(cmdSql, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)


            Dim da As New SqlDataAdapter(cmdSql)
            If DS.Tables.Contains("TabellaRegistratori") Then DS.Tables("TabellaRegistratori").Clear()
            da.Fill(DS, "TabellaRegistratori")

            '-------------------------------------------------------------------------------------------------------
            Dim ricevuta_incompleta As Integer = 0
            ricevuta_incompleta = Plancia._Controllo(DS.Tables("TabellaRegistratori"), False)

            If ricevuta_incompleta > 0 Then
                ' Any positive result skips command 1. Codes 4 to 10, and any code not listed,
                ' show no message.
                Select Case ricevuta_incompleta
                    Case 1 : Msg.Err(Localizzazione._DG("09050626"), True, 0) 'ERRORE GENERICO
                    Case 2, 13 : Msg.Err(Localizzazione._DG("09050627"), True, 0) 'ERRORE NELLA SCRITTURA DELLA RICEVUTA
                    Case 3, 12 : Msg.Err(Localizzazione._DG("09050628"), True, 0) 'ERRORE SULLA DATA
                    Case 4, 5, 6, 7, 8, 9, 10 'GIA IN USO Download FirmWare, non riesce a smontare la carta cartella
                    Case 11 : Msg.Err(Localizzazione._DG("09050629"), True, 0)
                End Select

            Else
                Plancia._Comando(DS.Tables("TabellaRegistratori"), 1, "", "")
            End If


            DS.Tables("TabellaRegistratori").Dispose()
            '-------------------------------------------------------------------------------------------------------

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(ConnSa)
        End Try
    End Sub

    Private Sub InviaStampaDatiFidelity(ByVal CodPostazione As String, ByVal denominazioneCliente As String, ByVal barcode As String, ByVal idUnita As Integer, ByVal idTipo As Integer, ByVal valore As Decimal, ByVal valorePrecedente As Decimal, ByVal stampaRidotta As Boolean)
        ' Returns before any database work when the setting asks to print only on use and the
        ' value did not change; e.g. valore 10 and valorePrecedente 10 differ by 0, so nothing is
        ' printed.
        If _VG_FIDELITY_STAMPA_SOLO_SE_UTILIZZATA And (valore - valorePrecedente) = 0 Then Exit Sub

        Dim ConnSa As SqlClient.SqlConnection
        Dim cmdSql As SqlClient.SqlCommand
        Dim DS As New DataSet
        ConnSa = Nothing
        cmdSql = Nothing

        Try
            If IsNothing(ConnSa) Then ConnSa = New SqlClient.SqlConnection
            ConnSa.ConnectionString = GestioneDB.CNS
            ConnSa.Open()

            'LEGGO LA CONFIGURAZIONE DEI REGISTRATORI SU QUESTA POSTAZIONE X IL PAR DI RITORNO
            Dim parRitorno As SqlParameter = Nothing
            cmdSql = ConnSa.CreateCommand
            With cmdSql
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmdSql, "@CODPOSTAZIONE", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                parRitorno = AddParameter(cmdSql, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            End With

            ' The adapter keeps a reference to cmdSql, so the CommandText and parameters set
            ' afterwards decide what each Fill runs: first the default register, then the coupon
            ' lines.
            Dim da As New SqlDataAdapter(cmdSql)
            cmdSql.CommandText = "SP_REGISTRATORI_MISCONF_DEFAULT"
            If DS.Tables.Contains("TabellaRegistratoreDefault") Then DS.Tables("TabellaRegistratoreDefault").Clear()
            da.Fill(DS, "TabellaRegistratoreDefault")
            ' If the default-register procedure returned no result set, Fill creates no table and
            ' the coupon is not printed.
            If DS.Tables.Contains("TabellaRegistratoreDefault") = False Then Exit Sub

            cmdSql.CommandText = "SP_SELECT_STAMPA_TAGLIANDO_FIDELITY"
            ' A CommandTimeout of 0 lets the coupon query wait with no time limit.
            cmdSql.CommandTimeout = 0
            ' The parameters are cleared so that the workstation and @MINRULLO parameters of the
            ' first query are not sent to the coupon procedure.
            cmdSql.Parameters.Clear()
            AddParameter(cmdSql, "@denominazioneCliente", ParameterDirection.Input, denominazioneCliente, SqlDbType.VarChar, 100)
            AddParameter(cmdSql, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 50)
            AddParameter(cmdSql, "@idUnita", ParameterDirection.Input, idUnita, SqlDbType.TinyInt, 0)
            AddParameter(cmdSql, "@idTipo", ParameterDirection.Input, idTipo, SqlDbType.TinyInt, 0)
            AddParameter(cmdSql, "@valore", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            AddParameter(cmdSql, "@valorePrecedente", ParameterDirection.Input, valorePrecedente, SqlDbType.Float, 0)
            AddParameter(cmdSql, "@stampaRidotta", ParameterDirection.Input, stampaRidotta, SqlDbType.Bit, 0)

            If DS.Tables.Contains("TabellaStringhe") Then DS.Tables("TabellaStringhe").Clear()
            da.Fill(DS, "TabellaStringhe")

            Dim ricevuta_incompleta As Integer
            Dim Errore As String

            ' Repeats the register check until it returns 0, showing the decoded error for each
            ' positive result. The Integer condition counts any nonzero value as true, so a
            ' negative result also repeats the check, without a message.
            Do
                ricevuta_incompleta = Plancia._Controllo(DS.Tables("TabellaRegistratoreDefault"), True)
                If ricevuta_incompleta > 0 Then
                    Errore = Plancia._DecodeERR(ricevuta_incompleta)
                    Msg.Err(Errore, True, 0)
                End If
            Loop While ricevuta_incompleta

            ' Printing starts only after the check loop has ended with 0, using the default
            ' register and the coupon lines.
            Plancia._StampaLibera(DS.Tables("TabellaRegistratoreDefault"), DS.Tables("TabellaStringhe"))

            DS.Tables("TabellaRegistratoreDefault").Dispose()
            DS.Tables("TabellaStringhe").Dispose()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(ConnSa)
        End Try
    End Sub


End Class
