' Prints every document for one bill. Stored procedures fill five tables: fiscal receipt,
' non-fiscal receipt, summary ("prospetto"), kitchen orders ("comande") and, when a VAT or tax
' code is supplied, the detailed receipt. Each non-empty table then goes to a Plancia routine in a
' fixed order: non-fiscal receipt, fiscal receipt, optional non-fiscal duplicate, summary, kitchen
' orders. The first query's output flag is fed as input to the second, so the fiscal query must
' run before the non-fiscal one. All queries share one connection, command and adapter, and the
' connection is closed in Finally. GetOperatoreContoDorbenoByIDConto supplies the operator name
' printed on receipts and kitchen orders.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Retail.MsgBoxEx
Imports System.Xml
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.FileIO.FileSystem
'------------------------------------------------------------------------------------------------------------------------------------------------------
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    'COPIA SCONTRINO VARIABILI

    Private Sub NuovaInviaScontrino(ByVal IDConto As Long, ByVal CodOperatore As String, ByVal CodPostazione As String, ByVal CNR As Boolean, ByVal residuoTicket As Decimal, ByVal descrizioneResiduoBuoniPasto As String, ByVal restoConto As Decimal, ByVal PIVA As String, ByVal CFIS As String, ByVal nonFiscaleOnDemand As Boolean, ByVal duplicaScontrino_inibisciStampaInfoSecondarie As Boolean, ByVal SPECIALMODE As Boolean, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String)

        Dim _ORD As Long
        Dim _Ritorno As Integer
        Dim connessione As SqlClient.SqlConnection
        Dim comando As SqlClient.SqlCommand
        Dim param1 As SqlClient.SqlParameter
        Dim _Pagato As Boolean
        Dim adapter As SqlClient.SqlDataAdapter
        Dim _numero As Long
        Dim _Scontrino As System.Data.DataTable
        Dim _ScontrinoNonFisc As System.Data.DataTable
        Dim _Prospetto As System.Data.DataTable
        Dim _Comande As System.Data.DataTable
        Dim _ScontrinoParlante As System.Data.DataTable
        Dim _ERR As Integer
        Dim _descrizioneSerale As String
        Dim _BadgeSerale As String
        Dim _utilizzaNumeroOrdine As Boolean
        Dim _usaDescrizioneConto As Boolean

        Dim _notaOrdine As String

        ' The global setting decides whether the order number is printed, but a duplicate request
        ' on a collected bill (CNR False) forces it on so the fiscal receipt and its copy carry
        ' the same number.
        _utilizzaNumeroOrdine = _VG_numeroOrdineSuScontrino

        If duplicaScontrino_inibisciStampaInfoSecondarie = True And CNR = False Then
            _utilizzaNumeroOrdine = True
        End If

        _usaDescrizioneConto = _VG_descrizioneContoSuScontrino

        Dim ord As Long = Nothing
        ' Counter type 3 is read before anything else, even when no number will be printed, so the
        ' order-name prompt below can fall back to it.
        Call RitornaProgressivoRegistratore(3, ord, _ORD)

        _notaOrdine = ""

        ' When a name is entered, the note is "ORD : " plus that name. An empty or blank entry
        ' gives "ORD : " plus the counter, e.g. "ORD : 42". When the setting is off, _notaOrdine
        ' stays "", which later code uses to tell whether a note exists.
        If _VG_descrizioneOrdineSuScontrino Then
            Dim nota As New TextBox
            Dim k As New V014_CommonKeyboard(_chiamante, Nothing, 0, 0, "", "Immettere il nome per l'ordine...", nota, 20)

            With k
                .ShowDialog()
                ' The keyboard form is disposed right after the modal dialog closes. The entered
                ' text is still read afterwards from the separate TextBox created here.
                .Dispose()

            End With
            k = Nothing

            If nota.Text.Trim = "" Then
                _notaOrdine = "ORD : " & _ORD.ToString
            Else
                _notaOrdine = "ORD : " & nota.Text.Trim
            End If
        End If
        Dim _Check_Pagato_Visualizzabile As Boolean
        _Check_Pagato_Visualizzabile = _VG_numeroOrdineSuScontrino
        connessione = Nothing
        comando = Nothing
        param1 = Nothing
        _Pagato = False
        _Scontrino = New System.Data.DataTable("SCONTRINO")
        _ScontrinoNonFisc = New System.Data.DataTable("SCONTRINONONFISC")
        _Prospetto = New System.Data.DataTable("PROSPETTI")
        _Comande = New System.Data.DataTable("COMANDE")
        _ScontrinoParlante = New System.Data.DataTable("SCONTRINOPARLANTE")
        _Ritorno = 0
        _ERR = 0
        Try

            If IsNothing(connessione) Then
                connessione = New SqlClient.SqlConnection
            End If
            connessione.ConnectionString = GestioneDB.CNS
            connessione.Open()
            comando = connessione.CreateCommand
            ' One command and one adapter serve every query. Each block clears Parameters first so
            ' one procedure's parameters do not carry over into the next.
            adapter = New SqlClient.SqlDataAdapter(comando)
            With comando
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO"
                Call AddParameter(comando, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                Call AddParameter(comando, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                Call AddParameter(comando, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                Call AddParameter(comando, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))
                ' Output flag, readable only after Fill has run the procedure. It becomes _Pagato
                ' and is then passed to the non-fiscal query.
                param1 = AddParameter(comando, "@ultimoScontrinoSet", ParameterDirection.Output, 0, SqlDbType.Bit, 0)
                ' With _trigger_allNonFiscal set, both receipt queries get @SCISSORE = 1000. The
                ' summary and kitchen-order queries do not.
                If _trigger_allNonFiscal Then Call AddParameter(comando, "@SCISSORE", ParameterDirection.Input, 1000, SqlDbType.Int, 0)
            End With
            Call adapter.Fill(_Scontrino)

            ' A DBNull result leaves _Pagato False. Otherwise the bit's string form
            ' ("True"/"False") is parsed.
            If Not IsDBNull(param1.Value) Then
                _Pagato = Boolean.Parse(CStr(param1.Value))
            End If
            With comando
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_SCONTRINO_NON_FISCALE"
                Call AddParameter(comando, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                Call AddParameter(comando, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                Call AddParameter(comando, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                Call AddParameter(comando, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))
                ' Same parameters as the fiscal query, except the flag is now an input carrying
                ' _Pagato, plus the on-demand switch.
                Call AddParameter(comando, "@ultimoScontrinoSet", ParameterDirection.Input, _Pagato, SqlDbType.Bit, 0)
                Call AddParameter(comando, "@nonFiscaleOnDemand", ParameterDirection.Input, nonFiscaleOnDemand, SqlDbType.Bit, 0)

                If _trigger_allNonFiscal Then Call AddParameter(comando, "@SCISSORE", ParameterDirection.Input, 1000, SqlDbType.Int, 0)

            End With
            Call adapter.Fill(_ScontrinoNonFisc)

            With comando
                .Parameters.Clear()
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_PROSPETTI"
                Call AddParameter(comando, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                Call AddParameter(comando, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                Call AddParameter(comando, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                Call AddParameter(comando, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))
            End With
            ' Summary rows are always requested, but printing below depends on whether any rows
            ' came back.
            Call adapter.Fill(_Prospetto)
            If _VG_invio_comande = True Then
                With comando
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    .CommandText = "SP_REGISTRATORI_SELECT_CONTISCONTRINO_FOR_STAMPA_COMANDE"
                    Call AddParameter(comando, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                    Call AddParameter(comando, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                    Call AddParameter(comando, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                    Call AddParameter(comando, "@cnr", ParameterDirection.Input, CNR, SqlDbType.Bit, 0)
                    comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoTicket", residuoTicket, 18, 9, 0))
                    comando.Parameters.Add(GestioneDB.GetParDecimal__IN("@restoConto", restoConto, 18, 9, 0))

                    ' VB IIf evaluates both branches and returns Object. Here it only maps the
                    ' setting to 1 or 0.
                    Call AddParameter(comando, "@nonInibire", ParameterDirection.Input, IIf(_VG_RISTO_Comande_StampaSempreSuTutte = True, 1, 0), SqlDbType.Int, 0)
                    ' Passes the cover-charge item code when that reprint setting is on, otherwise
                    ' an empty code.
                    Call AddParameter(comando, "@ristampaSempreCodiceProd", ParameterDirection.Input, IIf(_VG_RISTO_Comande_RistampaSempreCoperto, _VG_GESTIONE_COPERTI_CodiceArticolo, ""), SqlDbType.NChar, 16)
                    ''FORZO STAMPA COMANDE DA INVIARE ANCHE SE NON ERANO STATE RICHIESTE
                    Call AddParameter(comando, "@nonInibirePortaDesc", ParameterDirection.Input, _VG_RISTO_Comande_StampaSempreSuPortaStampante, SqlDbType.VarChar, 15)
                    ' Only bills with IDConto strictly between 8500 and 9500 get the forced
                    ' printer port. For example, 9000 adds it, 8500 and 9500 do not.
                    If IDConto > 8500 And IDConto < 9500 Then
                        Call AddParameter(comando, "@imponiPortaDesc", ParameterDirection.Input, _VG_ShopRelax_imponiPortaStampanteDesc, SqlDbType.VarChar, 15)
                    End If
                End With
                Call adapter.Fill(_Comande)
            End If

            Dim rowsDB As DataRow()

            ' Runs when at least one of PIVA and CFIS is non-empty. When both are empty,
            ' _ScontrinoParlante stays an empty table but is still handed to Plancia._Scontrino.
            If Not (PIVA = "" And CFIS = "") Then
                With comando
                    .Parameters.Clear()
                    .CommandType = CommandType.StoredProcedure
                    ' The RED procedure is chosen when any fiscal row has RULLO below 80. The sort
                    ' order has no effect because only the row count is used.
                    rowsDB = _Scontrino.Select("RULLO < 80", "PORTA DESC")
                    If rowsDB.Length > 0 Then
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE_RED"
                    Else
                        .CommandText = "SP_REGISTRATORI_RAPPORTO_SCONTRINO_PARLANTE"
                    End If

                    Call AddParameter(comando, "@idConto", ParameterDirection.Input, IDConto, SqlDbType.BigInt, 0)
                    Call AddParameter(comando, "@codOperatore", ParameterDirection.Input, CodOperatore, SqlDbType.NChar, 16)
                    Call AddParameter(comando, "@codPostazione", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                End With
                Call adapter.Fill(_ScontrinoParlante)

            End If

            ''IntestazioneSNF
            Dim intNF As String = ""

            If _VG_REGISTRATORI_intestazionePersonalizzataSNF Then
                ' Header text comes from the intestazioneProspetto node of Impostazioni.xml, with
                ' each literal "\n" turned into a line break.
                intNF = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbCrLf)
            End If

            ' For an uncollected fee, the label and the current customer's name are added to the
            ' non-fiscal header, after a blank line if a custom header already exists.
            If CNR Then
                '' CORRISPETTIVO NON RISCOSSO AGGIUNTO A INTESTAZIONE
                If intNF.Trim <> "" Then
                    intNF = intNF & vbCrLf & vbCrLf
                End If
                intNF = intNF & "CORRISPETTIVO NON RISCOSSO" & vbCrLf & _entClienteCorrente._denominazione.Trim

            End If

            ' SPECIALMODE suppresses only the two receipts. The summary and kitchen orders below
            ' still print.
            If Not SPECIALMODE Then 'V.2.0

                If _ScontrinoNonFisc.Rows.Count > 0 Then
                    ' The check is retried, with its decoded message shown each time, until it
                    ' returns 0. Printing does not start while the check reports an error.
                    Do
                        _ERR = Plancia._Controllo(_ScontrinoNonFisc, True)
                        If _ERR > 0 Then
                            Msg.Info(Plancia._DecodeERR(_ERR), True, 0)
                        End If
                    Loop Until _ERR = 0

                    If _utilizzaNumeroOrdine Then
                        ' The order number and note go on the non-fiscal receipt only when order
                        ' numbering is active. Otherwise 0 and "" are passed.
                        _Ritorno = Plancia._NonFiscale(_ScontrinoNonFisc, False, _ORD, _notaOrdine, intNF)
                    Else

                        _Ritorno = Plancia._NonFiscale(_ScontrinoNonFisc, False, 0, "", intNF)
                    End If
                End If

            End If

            If Not SPECIALMODE Then 'V.2.0

                If _Scontrino.Rows.Count > 0 Then

                    Do
                        ' Same retry loop as for the non-fiscal table, but the message is shown as
                        ' an error.
                        _ERR = Plancia._Controllo(_Scontrino, True)
                        If _ERR > 0 Then
                            Msg.Err(Plancia._DecodeERR(_ERR), True, 0)
                        End If
                    Loop Until _ERR = 0

                    'descrizione suo sconrino ordine del sabato
                    _descrizioneSerale = ""

                    'GESTIONE DESCRIZIONE CONTO SU SCONTRINO
                    If _usaDescrizioneConto Then
                        ' The account description is fetched only when the global setting is on.
                        ' It starts the text block printed on the fiscal receipt.
                        _descrizioneSerale = REG_getDescrizioneConto(IDConto, True, False)
                    End If

                    If _VG_RISTO_VisualizzaOperatoreDorbeno Then

                        If _descrizioneSerale.Trim = "" Then
                            ' The operator line goes first when there is no description, otherwise
                            ' on a new line after it.
                            _descrizioneSerale = "Oper. " & GetOperatoreContoDorbenoByIDConto(IDConto)
                        Else
                            _descrizioneSerale = _descrizioneSerale & vbCrLf & "Oper. " & GetOperatoreContoDorbenoByIDConto(IDConto)
                        End If
                    End If
                    _BadgeSerale = ""
                    ' For an uncollected fee, the customer line is built as name, "§", then
                    ' "PIVA/CF:" and the VAT number, or the tax code when the VAT number is blank.
                    ' It is used only in the branch without an order number.
                    If CNR Then
                        ''piva o codice fiscale. Se piva vuota stampa il codice fiscale
                        Dim piva_codiceFiscale As String
                        piva_codiceFiscale = IIf(_entClienteCorrente._partitaIva.Trim = "", _entClienteCorrente._codiceFiscale, _entClienteCorrente._partitaIva)
                        _BadgeSerale = _entClienteCorrente._denominazione.Trim & "§" & "PIVA/CF:" & piva_codiceFiscale
                    End If
                    Dim DaForz As Decimal = 0
                    ' The residual meal-ticket amount for this bill is passed only when the
                    ' feature is on and the stored amount is positive. Otherwise 0.
                    If _VG_SCONTRINO_RESTTICKET_Attiva = True Then
                        If _matriceConti(IDConto).RestTicket > 0 Then
                            DaForz = _matriceConti(IDConto).RestTicket
                        End If
                    End If

                    If _utilizzaNumeroOrdine Then
                        ' With order numbering the note is appended to the VeriFone text. Without
                        ' it, the customer line is appended instead.
                        _Ritorno = Plancia._Scontrino(_Scontrino, PIVA, CFIS, _ScontrinoParlante, descrizioneResiduoBuoniPasto, _ORD, _descrizioneSerale, _notaOrdine & _trigger_TransazioneVeriFoneTicket, DaForz, FORMAPAGAMENTO_DESCRIZIONE, FORMAPAGAMENTO_CODICE, TOTCONTO, _triggerNumeroChiusuraFiscale, _triggerNumeroScontrinoFiscale, _triggerDataScontrinoFiscale, _triggerSerialeStampanteFiscale)
                    Else
                        _Ritorno = Plancia._Scontrino(_Scontrino, PIVA, CFIS, _ScontrinoParlante, descrizioneResiduoBuoniPasto, 0, _descrizioneSerale, _BadgeSerale & _trigger_TransazioneVeriFoneTicket, DaForz, FORMAPAGAMENTO_DESCRIZIONE, FORMAPAGAMENTO_CODICE, TOTCONTO, _triggerNumeroChiusuraFiscale, _triggerNumeroScontrinoFiscale, _triggerDataScontrinoFiscale, _triggerSerialeStampanteFiscale)
                    End If


                    ' The duplicate is the fiscal table printed again through the non-fiscal
                    ' routine with its second argument True, using the same order number and
                    ' header rules as the non-fiscal receipt.
                    If duplicaScontrino_inibisciStampaInfoSecondarie Then
                        'DUPLICO SCONTRINO SE RICHIESTO
                        If _utilizzaNumeroOrdine Then
                            _Ritorno = Plancia._NonFiscale(_Scontrino, True, _ORD, _notaOrdine, intNF)
                        Else
                            _Ritorno = Plancia._NonFiscale(_Scontrino, True, 0, "", intNF)
                        End If

                        'RESET FLAG DUPLICAZIONE DOPO STAMPA
                        _duplicazioneScontrino = False
                    End If

                    'RESET OPZIONE CAMBIO ORDINE
                    _inverterNumeroOrdineSuScontrino = False

                End If


            End If

            ' Summary header and account description are read again here, independently of the
            ' receipt settings, so the summary prints even in SPECIALMODE.
            If _Prospetto.Rows.Count > 0 Then

                Dim _intestProspetto As String
                Dim descrizioneConto As String
                _intestProspetto = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//intestazioneProspetto/text()"), "\n", vbCrLf)
                descrizioneConto = REG_getDescrizioneConto(IDConto, True, False)

                Dim _ORDINAZIONE As String
                Dim _progressivoProspetto As Long = Nothing
                ' Counter type 1 numbers the summary. Its value is printed after the localized
                ' label.
                Call RitornaProgressivoRegistratore(1, _progressivoProspetto, _numero)
                _ORDINAZIONE = ""

                If _utilizzaNumeroOrdine Then

                    Dim _notaprosp As String = ""

                    ' The note exists only if the order-name prompt ran. Otherwise a label with
                    ' the counter is used, e.g. "ORDINAZIONE : 42".
                    If _notaOrdine.Trim <> "" Then
                        _notaprosp = _notaOrdine
                    Else
                        _notaprosp = "ORDINAZIONE : " & _ORD
                    End If

                    ' Footer order: codaProspetto text, blank line, account description, operator
                    ' name, summary number, current date and time, then, only with order
                    ' numbering, a blank line and the note.
                    _ORDINAZIONE = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbCrLf) & vbCrLf & vbCrLf & descrizioneConto & vbCrLf & _
                                                                Operatore._nome & vbCrLf & _
                                                                Localizzazione._DG("09050603") & _numero & vbCrLf & _
                                                        Now.ToString & vbCrLf & vbCrLf & _notaprosp
                Else

                    _ORDINAZIONE = Replace(GestioneXml.GetValoreXML(_VG_mainRoot & "Configs\Impostazioni.xml", "//codaProspetto/text()"), "\n", vbCrLf) & vbCrLf & vbCrLf & descrizioneConto & vbCrLf & _
                                                        Operatore._nome & vbCrLf & _
                                                        Localizzazione._DG("09050603") & _numero & vbCrLf & _
                                                Now.ToString
                End If

                Call Plancia._Prospetto(_Prospetto, _intestProspetto, _ORDINAZIONE, _VG_GESTIONE_COPERTI_CodiceArticolo)

            End If
            ' Kitchen orders print only when the feature is on and the query returned rows. When
            ' the feature is off, the table was never filled.
            If _VG_invio_comande = True AndAlso _Comande.Rows.Count > 0 Then
                Dim _TitleComanda As String
                Dim _CodaComanda As String
                _TitleComanda = REG_getDescrizioneConto(IDConto, True, False)
                _descrizioneSerale = ""
                ' The heading starts with the order note if one was entered, otherwise with the
                ' account description.
                If _notaOrdine.Trim <> "" Then
                    _descrizioneSerale = _notaOrdine & vbCrLf
                Else
                    _descrizioneSerale = _TitleComanda & vbCrLf
                End If

                ' The dedicated operator lookup wins. Otherwise the logged-in operator is printed
                ' as the waiter.
                If _VG_RISTO_VisualizzaOperatoreDorbeno Then

                    _descrizioneSerale = _descrizioneSerale & vbCrLf & "Oper. " & GetOperatoreContoDorbenoByIDConto(IDConto)

                Else


                    _descrizioneSerale = _descrizioneSerale & vbCrLf & "Cameriere: " & Operatore._nome

                End If

                Dim _codaAgg As Long = Nothing
                Dim _NumeroAgg As Long = Nothing

                ' Counter type 2 supplies the values that REG_getCodaComanda turns into the
                ' kitchen-order footer, together with the order number and note.
                Call RitornaProgressivoRegistratore(2, _codaAgg, _NumeroAgg)

                _CodaComanda = REG_getCodaComanda(_NumeroAgg, _codaAgg, _utilizzaNumeroOrdine, _ORD, _notaOrdine)

                Call Plancia._Comanda(_Comande, _descrizioneSerale, _CodaComanda)


            End If

            ' Tables are disposed only on the success path. Exit Sub still lets Finally close the
            ' connection.
            _Scontrino.Dispose()
            _ScontrinoNonFisc.Dispose()
            _Prospetto.Dispose()
            _Comande.Dispose()
            _ScontrinoParlante.Dispose()

            Exit Sub

        Catch ex As Exception
            ' Errors are logged and shown but not rethrown, so the caller carries on as if the
            ' bill had printed.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Closes the connection whether the method ends normally, through Exit Sub or after an
            ' error.
            If connessione.State = ConnectionState.Open Then
                connessione.Close()
            End If
        End Try
    End Sub

    '***********************************************
    ''' <summary>
    ''' ritorna la descrizione del primo operatore associato a un dato conto.
    ''' </summary>
    ''' <param name="idConto">id del conto corrente</param>
    ''' <returns>descrizione del cameriere che ha gestito il conto, oppure stringa vuota in caso di errore</returns>
    ''' <remarks></remarks>
    Private Function GetOperatoreContoDorbenoByIDConto(ByVal idConto As Long) As String


        ' The default empty result is what callers get when the query fails or returns nothing.
        GetOperatoreContoDorbenoByIDConto = ""

        Dim conn As New SqlClient.SqlConnection

        Try


            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim sql As String
            ' Takes the operator of the oldest row (lowest ID) of the bill. idConto is a Long, so
            ' only digits are concatenated into the SQL text.
            sql = "SELECT TOP 1 RTRIM(dbo.GetDescrizioneOperatoreByCode(CODOPERATORE)) " & _
                    "FROM CONTISCONTRINO WHERE IDCONTO = " & idConto & " ORDER BY ID ASC;"


            Dim res As Object = Nothing

            ' The scalar result comes back through the last argument, and res stays Nothing when
            ' no row exists.
            GestioneDB.ExecCMDScalar(conn, Nothing, sql, res)

            If Not IsNothing(res) Then

                ' A DBNull value converts to an empty string through ToString.
                GetOperatoreContoDorbenoByIDConto = res.ToString

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Connection cleanup runs on both success and failure.
            GestioneDB.KillConn(conn)
        End Try

    End Function

End Class
