' Part of a receipt-screen user control. It produces the closing document for an account through
' the A130_Documentistica form, then closes the account and confirms or deletes any cash-machine
' document depending on the result. It also works out which default price list code applies, from
' configured dynamic lists or stored procedures, and reads and writes the last-sale record. The
' remaining helpers sum the account's vouchers, check exempt articles, switch the four exit
' labels, and expand or delete a bundle. Each database helper sets its connection string from CNS,
' opens the connection and closes it with KillConn in Finally; most helpers show errors with
' Msg.Err and carry on with a default value.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " Properties "
    '***********************************************

    '***********************************************
#End Region

#Region " Variables "
    '***********************************************

    '***********************************************
    'listino questo conto e' stato oppzinoato in batch , cioè (normalmente durante satura gastronomica )
    '	estratto di corso e non ricaloclato ad ogni articolo aggiunto (come avviene normalmente)

#End Region

#Region " SP - Deletes "
    '***********************************************

#End Region

#Region " Methods "
    '***********************************************
    '***********************************************
    '***********************************************
    Private Sub GENERA_DOCUMENTO(ByVal codCliente As String, ByVal contoAttivo As Long, ByVal totaleNonScontato As Decimal, ByVal variazione As Decimal, ByVal CNRImmediato As Boolean, ByVal flagNoContante As Boolean, ByVal flagFatturaImmediata As Boolean)
        ' fm is declared outside the Try so the Finally block can dispose the form even when an
        ' exception interrupts the normal path.
        Dim fm As A130_Documentistica = Nothing
        Try
            Dim i As Integer

            ' The form receives this control, two zero decimal amounts and True. Every later
            ' setting is applied inside the With block before any load, show or register call.
            fm = New A130_Documentistica(Me, Nothing, 0D, 0D, True)

            With fm

                ' _idCA decides how the form's prepayment fields are set. 4998 sets type 1 with
                ' the stored commitment code. 10001 to 15000 set type 2 when
                ' SELRILIA_ACCONTI_PRESENTI returns True, otherwise type 0. Any other value
                ' outside 4996 to 4999 sets type 0 and clears both codes. 4996, 4997 and 4999
                ' leave the form's own defaults.
                Select Case _idCA
                    Case 4996
                        'tipologia parziale

                    Case 4997
                        'FATTURA FUORI CATALOGO, NON VIENE FATTO NULLA 

                    Case 4998
                        'TIPOLOGIA ACCONTO  VIENE IN QUESTO CASO CREATO AL CLICK DEL BOTTONE 
                        .PLAYAdocType = 1
                        .PLAYAcodImpegno = _triggerACCONTOIDImpegno
                    Case 4999
                        'ANTE TOAST NON VIENE PIU' GESTITO IN MODALITA' AUTOMATICA, ORA ANCHE IN QUESTO CASO DEVE ESSERE EVASO MANUALMENTE
                    Case 10001 To 15000
                        ' tavoli bar automatici, rimanda da problemi di ultima chiusura , la prima chiusura cosumplica il prepagato  
                        .PLAYAdocType = IIf(SELRILIA_ACCONTI_PRESENTI(), 2, 0)

                        ' This range passes the same stored commitment code as 4998; only the
                        ' document type depends on the prepayment check.
                        .PLAYAcodImpegno = _triggerACCONTOIDImpegno

                    Case Else
                        'TUTTI GLI ALTRI MENU HANNO ARTICOLI CON LEGGE AIB E DEVONO ESSERE INIZIATE CON ACCONTO
                        .PLAYAdocType = 0
                        .PLAYAcodImpegno = ""
                        ' The control's own trigger field is cleared as well, so a later call for
                        ' a 4998 or 10001 to 15000 account cannot pick up a commitment code left
                        ' over from this one.
                        _triggerACCONTOIDImpegno = ""


                End Select
                '---------------------------------------------------------------
                .CodCliente = codCliente
                ' These values must be set before Documentistica_Load or ShowDialog, because the
                ' load and registration steps below run with whatever the form holds at that
                ' moment.
                .ContoAttivo = contoAttivo
                .TotaleScontatoPrecedente = totaleNonScontato
                .VariazionePrecendente = variazione
                ._NoContante_2015 = flagNoContante

                ' Three silent paths are tried in order. CNRImmediato wins over
                ' flagFatturaImmediata, and both load the form, set its mode and call the register
                ' handler directly without showing anything. Only when both flags are False does
                ' _idCA decide between another silent path (4996) and the modal dialog.
                If CNRImmediato Then
                    .Documentistica_Load(Nothing, Nothing)
                    .settaCNRImmediato()

                    ._bnRegistra_Click(Nothing, Nothing)

                Else
                    If flagFatturaImmediata Then
                        .Documentistica_Load(Nothing, Nothing)
                        .settaFATTURAImmediata()
                        ._bnRegistra_Click(Nothing, Nothing)
                    Else
                        Select Case _idCA
                            Case 4996
                                'tipologia parziale
                                .Documentistica_Load(Nothing, Nothing)
                                ' A buffered document type of 1 uses settaDDT; any other value
                                ' uses settaAttParziale.
                                If _buffer_DOCUMENTO_TipoDoc = 1 Then 'ddt
                                    'MESSO IL CAMPO PER APRIRE IN MODO PARZIALE SENZA RISTORNA PERCHE QUESTA NON E' UNA TIPOLOGIA CHE NON PAGA MA RIMANE APERTA NELLO STATO DI PRECONTO
                                    .settaDDT()

                                Else
                                    .settaAttParziale()
                                End If
                                ' Remote report display is switched off before registering, so
                                ' this silent partial path runs without showing the report.
                                ._visualizzaReportDaRemoto_ = False
                                ._bnRegistra_Click(Nothing, Nothing)
                                'resetta il codice ddt
                                _buffer_DOCUMENTO_CodDoc = String.Empty
                                ' After registration the buffer holds the document code the form
                                ' just produced, so later code can refer to it.
                                _buffer_DOCUMENTO_CodDoc = .CodDocumento
                            Case Else
                                ' The external order code is handed to the form before it opens
                                ' modally. The Finally block clears the buffer, so the code
                                ' applies to this one call only.
                                ._codOrdine_ = _buffer_NEW_ORDINI_CodOrdineEsterno 'SU BASE ORDINE
                                .ShowDialog(Me)
                        End Select
                    End If
                End If

                ' When the form made no document, the account is not closed; instead
                ' SetClienteGenerico(False, False) runs.
                If .IsMakeDocument Then

                    ' FatturaImmediata is copied back only for immediate invoices, receipts and
                    ' uncollected fees; other document types leave the control's value untouched.
                    If .DocType = _Enumerazioni.ValueDocumentType.FatturaImmediata Or
                        .DocType = _Enumerazioni.ValueDocumentType.Ricevuta Or
                        .DocType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                        FatturaImmediata = .FatturaImmediata

                    End If

                    ' CallChiudiConto's integer result is read below as success when it equals 0
                    ' and as failure otherwise.
                    i = CallChiudiConto(.CodDocumento,
                                        .CodPagamento,
                                        .VariazioneNuova,
                                        .DocType,
                                        .codCausale)
                    ' With a cash-machine document present, a close result of 0 confirms that
                    ' document and sets the creation flag. Any other result deletes it, so a
                    ' failed close does not leave a confirmed cash-machine document behind.
                    If Not IsNothing(._docWithCashMachine_) Then
                        If i = 0 Then

                            ._docWithCashMachine_.confermaDocumento()

                            _triggerACCONTODocumentoCreato = True
                        Else
                            ._docWithCashMachine_.EliminaDocumento()
                        End If
                    Else

                        ' Without a cash-machine document the creation flag is set whatever
                        ' CallChiudiConto returned.
                        _triggerACCONTODocumentoCreato = True

                    End If
                Else
                    SetClienteGenerico(False, False)
                End If
            End With
            fm.Dispose()
            ' Setting fm to Nothing after the explicit Dispose stops the Finally block from
            ' disposing the same form a second time.
            fm = Nothing

        Catch ex As Exception
            ' The error is shown and swallowed, so the caller cannot tell whether a document was
            ' produced.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            '********************
            If Not IsNothing(fm) Then fm.Dispose()
            ' This runs on every exit path, including errors, so an external order code never
            ' carries over into the next document.
            _buffer_NEW_ORDINI_CodOrdineEsterno = String.Empty

        End Try
        '********************
    End Sub
    '***********************************************
    Private Function OttieniCodicePagamentoDefault() As String
        '***********************
        'chiede al db di farsi dare il codice di pag default 
        '**********************
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim objCodiceCP As SqlClient.SqlParameter
        Dim cn As SqlConnection = Nothing
        ' The variable stays empty when the call fails, so callers receive an empty string on
        ' error rather than an exception.
        Dim codiceListinoCorrente As String = ""

        '********************'
        Try
            '********************
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = CNS
            cn.Open()
            cmd = cn.CreateCommand

            With cmd
                .CommandText = "SP_GET_CODPAGAMENTO_DEFAULT"
                .CommandType = CommandType.StoredProcedure

                ' The payment code comes back through an NChar(16) output parameter; fixed-length
                ' NChar values are space-padded, so the string may end in blanks.
                objCodiceCP = AddParameter(cmd, "@CODPAGAMENTO", ParameterDirection.Output, "", SqlDbType.NChar, 16)


            End With
            cmd.ExecuteNonQuery()
            '********************
            codiceListinoCorrente = objCodiceCP.Value.ToString
            '********************

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs whether or not the procedure succeeded; the command itself is not
            ' disposed here.
            KillConn(cn)

        End Try

        Return codiceListinoCorrente

    End Function
    '***********************************************
    Private Function ValutaListinoDefault(Optional ByVal listinoPermanente As Boolean = False) As String
        '*********************
        'return from SCONTRINO.VB S.VISIBLEtyi1
        '*********************
        Dim lis As String = ""

        Try

            ' With dynamic lists switched off, every account goes to the standard lookup, whatever
            ' its number.
            If _VG_SCONTRINO_ListiniDinamici_ATTIVA Then
                ' This uses ___idCA, not the _idCA used by GENERA_DOCUMENTO. Accounts 1 to 5000,
                ' 6001 to 7000 and anything above 8499 use the standard lookup. Accounts 5001 to
                ' 6000 choose by table group, and 7001 to 8499 get the takeaway list.
                Select Case ___idCA
                    '--------------------------------------------------------
                    Case 1 To 5000
                        lis = ValutaListinoDefaultStandard(listinoPermanente)

                        '--------------------------------------------------------
                    Case 5001 To 6000
                        'return the giusta classe definita nel db sott'atliscini
                        'faccio con un altro case dato che la classe 1 di ogni gruppo viene gestita con il 1
                        ' case, la 2 col 2 case e cosi via

                        Select Case Get_NumeroGruppoTavoliByConto(AppParameters.Radice, AppParameters.Azienda, ___idCA)
                            ' Odd group numbers 1, 3, 5 and 7 map to M1 to M4, and even numbers 2,
                            ' 4, 6 and 8 map to M5 to M8. For example, account 5500 in group 4
                            ' returns "L" followed by the M6 setting. Any other group number
                            ' leaves the result empty.
                            Case 1
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM1
                            Case 3
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM2
                            Case 5
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM3
                            Case 7
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM4

                                '--------------------------------------------------------
                            Case 2
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM5
                            Case 4
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM6
                            Case 6
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM7
                            Case 8
                                lis = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM8
                        End Select
                        '--------------------------------------------------------
                    Case 6001 To 7000
                        lis = ValutaListinoDefaultStandard(listinoPermanente)
                        '--------------------------------------------------------
                    Case 7001 To 8499
                        'asporto
                        lis = "L" & _VG_SCONTRINO_ListiniDinamici_Asporto
                        '--------------------------------------------------------

                    Case Else
                        lis = ValutaListinoDefaultStandard(listinoPermanente)

                        '--------------------------------------------------------
                End Select
            Else
                lis = ValutaListinoDefaultStandard(listinoPermanente)
            End If

        Catch ex As Exception
            ' On an exception the method returns whatever lis held at that point, often the empty
            ' string.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        '********************
        Return lis
    End Function
    '***********************************************
    Private Function ValutaListinoDefaultStandard(Optional ByVal listinoPermanente As Boolean = False) As String
        '*********************
        'return from SCONTRINO.VB S.VISIBLEtyi1
        '*********************
        Dim lis As String = ""

        ' Only the exact string "SI" turns on the shift-based lookup; any other value, including
        ' an empty one, uses the fixed list.
        If _VG_CAMBIO_TURNO_AUTOMATICO <> "SI" Then
            'tahce i non supporta turni
            lis = GetListinoDefaultFisso(listinoPermanente)
        Else
            lis = GetListinoDefaultTurno(listinoPermanente)
        End If
        '********************
        Return lis
    End Function
    '***********************************************
    Public Function GetListinoDefaultFisso(Optional ByVal listinoPermanente As Boolean = False) As String
        '***********************
        'chiede al db di farsi dare listino definito per le ore di aperutura
        '**********************
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim objListino As SqlClient.SqlParameter
        Dim cn As SqlConnection = Nothing
        Dim codiceListinoCorrente As String = ""

        '********************'
        Try
            '********************
            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            ' When listinoPermanente is True, the stored _codListinoOpzionato is returned without
            ' running the procedure; the connection is still opened and closed.
            If listinoPermanente Then
                'settato manualmente dall'utente senza batch
                codiceListinoCorrente = _codListinoOpzionato
            Else
                cmd = cn.CreateCommand

                ' The procedure returns the current list code through a two-character NChar output
                ' parameter. Unlike the dynamic-list path, no "L" prefix is added here.
                With cmd
                    .CommandText = "SP_LISTINI_GET_CORRENTE"
                    .CommandType = CommandType.StoredProcedure

                    'param 1: codice listino

                    objListino = AddParameter(cmd, "@codice", ParameterDirection.Output, "", SqlDbType.NChar, 2)

                End With
                cmd.ExecuteNonQuery()
                '********************
                codiceListinoCorrente = objListino.Value.ToString
                '********************

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)

        End Try

        ' The result is empty if the connection or procedure fails.
        Return codiceListinoCorrente
    End Function
    '***********************************************

    Private Sub ScriviUltimaVendita(ByVal codiceScontrino As String)
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            ' This uses the shared _conn field. Because the connection string is reassigned before
            ' Open, _conn must be closed when the method is entered; KillConn in Finally leaves it
            ' that way for the next call.
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = CNS
            _conn.Open()

            cmd = _conn.CreateCommand
            cmd.CommandType = CommandType.Text

            ' The insert names no columns, so the four values must match the ULTIMAVENDITA column
            ' order exactly.
            cmd.CommandText = "INSERT INTO ULTIMAVENDITA VALUES(@codScontrino, @totale, @resto, @postazione)"
            ' A Nothing receipt code or workstation is replaced with an empty string, so no
            ' parameter is sent without a value.
            cmd.Parameters.AddWithValue("@codScontrino", If(codiceScontrino, ""))
            cmd.Parameters.AddWithValue("@totale", TOTCONTO)
            ' The change amount is read from _matriceConti at ___idCA, so that index must be valid
            ' for the current account.
            cmd.Parameters.AddWithValue("@resto", _matriceConti(___idCA).restoConto)
            cmd.Parameters.AddWithValue("@postazione", If(AppParameters.Postazione, ""))
            cmd.ExecuteNonQuery()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)

        End Try
    End Sub
    '***********************************************
    Private Function CaricaUltimaVendita() As String
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim infoUV As String = ""

        ' The timestamp is refreshed before the query runs, so it changes even when loading fails.
        _VG_SafePay_utimaVenditaLastUpdate = Now
        Try
            If IsNothing(_conn) Then _conn = New SqlConnection
            _conn.ConnectionString = CNS
            _conn.Open()

            cmd = _conn.CreateCommand
            With cmd
                .CommandText = "SP_ULTIMAVENDITA_OTTIENI_ULTIMAVENDITA"
                .CommandType = CommandType.StoredProcedure

                AddParameter(cmd, "@imponibile", ParameterDirection.Output, 0.0, SqlDbType.Float, 4)
                AddParameter(cmd, "@resto", ParameterDirection.Output, 0.0, SqlDbType.Float, 4)
                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)

            End With
            cmd.ExecuteNonQuery()
            ' A DBNull output is replaced with 0.0 so that Format can handle it. For example, an
            ' empty result becomes "TOT: 0.00 RESTO: 0.00", while 12.5 and 7.5 become "TOT: 12.50
            ' RESTO: 7.50", using the current culture's decimal separator.
            If IsDBNull(cmd.Parameters("@imponibile").Value) Then cmd.Parameters("@imponibile").Value = 0.0
            If IsDBNull(cmd.Parameters("@resto").Value) Then cmd.Parameters("@resto").Value = 0.0
            infoUV = "TOT: " & Format(cmd.Parameters("@imponibile").Value, "0.00").ToString & " RESTO: " & Format(cmd.Parameters("@resto").Value, "0.00").ToString

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(_conn)

        End Try
        ' Returns an empty string when the query fails.
        Return infoUV
    End Function
    '***********************************************
    Private Function GetBuoniConto(ByVal id As Integer) As Decimal
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim cn As SqlConnection = Nothing

        Dim dr As SqlClient.SqlDataReader
        Dim taglio As Decimal

        Try

            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            cmd = cn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_CONTISCONTRINO_BUONI"
                .CommandType = CommandType.StoredProcedure
                ' The account id, current operator code and workstation together choose which
                ' voucher rows are summed.
                AddParameter(cmd, "@idconto", ParameterDirection.Input, id, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            dr = cmd.ExecuteReader
            taglio = 0
            ' Each row's TAGLIO is parsed with the current culture and added up. For example, rows
            ' 5.29 and 7 give 12.29. A null or unparsable value throws and sends the method to the
            ' Catch block.
            While dr.Read
                taglio += Decimal.Parse(dr.Item("TAGLIO").ToString)
            End While

            dr.Close()
            Return taglio

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Any failure returns 0, the same result as an account with no vouchers; the Finally
            ' block still closes the connection.
            Return 0
        Finally
            KillConn(cn)
        End Try
    End Function
    '***********************************************
    Private Function CheckOnOpen(ByVal conto As Long) As Boolean
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim cn As SqlConnection = Nothing

        Dim paramFlagEsenti As SqlClient.SqlParameter = Nothing, paramOpen As SqlClient.SqlParameter = Nothing

        Try

            If IsNothing(cn) Then cn = New SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            cmd = cn.CreateCommand

            paramFlagEsenti = Nothing
            paramOpen = Nothing

            With cmd
                .CommandText = "SP_CHECK_FOR_ARTICOLI_ESENTI_ON_BUONIPASTO_OPEN"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@idconto", ParameterDirection.Input, conto, SqlDbType.BigInt, 0)
                AddParameter(cmd, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                ' Two bit output parameters come back: fEsenti flags exempt articles and fOpen
                ' flags that the account may be opened.
                paramFlagEsenti = AddParameter(cmd, "@fEsenti", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                paramOpen = AddParameter(cmd, "@fOpen", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                .ExecuteNonQuery()
            End With
            ' fEsenti True shows a message and returns False. fEsenti and fOpen both False return
            ' False. fEsenti False with fOpen True returns True. An exception is shown and then
            ' also ends at Return True.
            If CBool(paramFlagEsenti.Value) Then
                Msg.Err(_DG("88880581") & vbCrLf & _DG("88880582"), True, 0)
                Return False
            Else
                If Not CBool(paramFlagEsenti.Value) And Not CBool(paramOpen.Value) Then
                    Return False
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(cn)
        End Try
        Return True
    End Function
    '***********************************************
    Private Property ULTIMA_USCITA_IMPOSTATA_SU_CONTO() As Integer
        '**************************
        Get
            Return _ULTIMA_USCITA_IMPOSTATA_SU_CONTO
        End Get
        Set(value As Integer)
            ' The stored value is 1 to 4, and each label lights in its own colour only when it
            ' matches: 1 lime with black text, 2 red, 3 blue, 4 yellow with black text. Labels
            ' that do not match get a dark grey background with white text, so any value outside 1
            ' to 4 greys all four.
            _ULTIMA_USCITA_IMPOSTATA_SU_CONTO = value
            _lblUscita1.ForeColor = IIf(value = 1, Color.Black, Color.White)
            _lblUscita1.BackColor = IIf(value = 1, Color.Lime, SystemColors.ControlDarkDark)
            _lblUscita2.ForeColor = IIf(value = 2, Color.White, Color.White)
            _lblUscita2.BackColor = IIf(value = 2, Color.Red, SystemColors.ControlDarkDark)
            _lblUscita3.ForeColor = IIf(value = 3, Color.White, Color.White)
            _lblUscita3.BackColor = IIf(value = 3, Color.Blue, SystemColors.ControlDarkDark)
            _lblUscita4.ForeColor = IIf(value = 4, Color.Black, Color.White)
            _lblUscita4.BackColor = IIf(value = 4, Color.Yellow, SystemColors.ControlDarkDark)
        End Set
    End Property

    Private Sub _lblProssimaUscita_Click(sender As System.Object, e As System.EventArgs) Handles _lblProssimaUscita.DoubleClick, _lblProssimaUscita.Click
        '***********************************************
        Try
            ' Each click moves 1 to 2 to 3 to 4 and back to 1. A value outside 1 to 4 is left
            ' unchanged, so cycling only works after one of the four labels has set a value.
            Select Case ULTIMA_USCITA_IMPOSTATA_SU_CONTO
                Case 1
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 2
                Case 2
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 3
                Case 3
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 4
                Case 4
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 1
                Case Else
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        '***********************************************
    End Sub

    Private Sub _lblUscita1234_Click(sender As System.Object, e As System.EventArgs) Handles _lblUscita1.DoubleClick, _lblUscita1.Click, _lblUscita2.DoubleClick, _lblUscita2.Click, _lblUscita3.DoubleClick, _lblUscita3.Click, _lblUscita4.DoubleClick, _lblUscita4.Click
        '***********************************************
        Try
            ' The clicked label is matched by its Name string; renaming a label in the designer
            ' would make its click do nothing.
            Select Case CType(sender, Control).Name
                Case "_lblUscita1"
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 1
                Case "_lblUscita2"
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 2
                Case "_lblUscita3"
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 3
                Case "_lblUscita4"
                    ULTIMA_USCITA_IMPOSTATA_SU_CONTO = 4
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
        '***********************************************
    End Sub

    Private Sub GetArticlesByCodBoundle(ByVal codiceBoundle As String)
        Dim conn As SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim dr As SqlDataReader

        conn = Nothing
        Try

            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = CNS
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODE"
                .CommandType = CommandType.StoredProcedure
                AddParameter(cmd, "@codbounded", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            dr = cmd.ExecuteReader
            While dr.Read
                ' For each article in the bundle, its code, with a leading space, is put in the
                ' article box. Then the key handler is called with Enter (Chr(13)), so each
                ' article goes through the same path as typed entry, one at a time while the
                ' reader stays open.
                _txtCodArticolo.Text = " " & dr.Item("CODICE").ToString
                _txtCodArticolo_KeyPress(Me, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))


            End While
            dr.Close()


        Catch ex As Exception
            ' Unlike most helpers here, this rethrows the error, so the caller must handle
            ' failures while the bundle is being expanded.
            Throw ex
        Finally
            KillConn(conn)
        End Try
    End Sub

    Private Sub DeleteBounded(ByVal codiceBoundle As String)
        Dim cmd As SqlCommand
        Dim conn As SqlConnection = Nothing

        cmd = Nothing
        Try

            If IsNothing(conn) Then conn = New SqlConnection
            conn.ConnectionString = CNS
            conn.Open()

            cmd = conn.CreateCommand

            With cmd
                .Parameters.Clear()
                .CommandText = "SP_DELETE_BOUNDED"
                .CommandType = CommandType.StoredProcedure
                ' The bundle code is passed as NChar(16), the same size used when its articles are
                ' read.
                AddParameter(cmd, "@code", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            ' Errors are rethrown to the caller; KillConn still closes the connection first.
            Throw ex
        Finally

            KillConn(conn)
        End Try
    End Sub

#End Region

End Class
