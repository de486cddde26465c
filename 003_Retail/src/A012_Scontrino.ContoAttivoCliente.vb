' Tracks which conto the receipt control is working on and which customer that conto belongs to.
' Changing the internal conto id can also switch the active price list: when dynamic lists are on,
' the id ranges of the old and new conto decide the list, which is then stored in
' _codListinoOpzionato and highlighted. Choosing a customer loads it, or falls back to the generic
' customer, and writes it into the conto's _matriceConti entry and the text boxes. It then saves
' it through a stored procedure and reloads the conto. _idCA is the shared index into
' _matriceConti for every member here, and the public idContoAttuale setter only hands the new id
' to CaricaDatiContoAttivo once initialization has happened.
Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Internal current-conto id backed by ___idCA; the setter does the price-list switching and
    ''' must run before anything indexes _matriceConti with the new id.
    ''' </summary>
    Private Property _idCA() As Long
        Get
            Return (___idCA)
        End Get
        Set(ByVal value As Long)
            ' Static, so ValutaListinoDefault runs only on the first set for this control;
            ' afterwards the value survives between calls and holds the list last saved by the
            ' first pass below.
            Static _defaultValue As String = ValutaListinoDefault(False)
            Dim resultList, resultListSelected As Char
            Dim numeroGruppoTavoliSelezionato As Byte

            ' First pass classifies the conto being left, still in ___idCA: S for 1–5000,
            ' 6001–7000 and any other id (including 0), R for 5001–6000, A for 7001–8499. Leaving
            ' an S conto saves the currently chosen list in _defaultValue; leaving R or A keeps
            ' the earlier saved list.
            If _VG_SCONTRINO_ListiniDinamici_ATTIVA Then
                Select Case ___idCA
                    Case 1 To 5000      'Sala Interna
                        _defaultValue = _codListinoOpzionato
                        resultList = "S"
                    Case 5001 To 6000   'Sala Esterna
                        resultList = "R"
                    Case 6001 To 7000   'Libero
                        _defaultValue = _codListinoOpzionato
                        resultList = "S"
                    Case 7001 To 8499   'Asporto
                        resultList = "A"
                    Case Else
                        _defaultValue = _codListinoOpzionato
                        resultList = "S"
                End Select
            End If

            ' The id is stored between the two passes because the first must see the old id and
            ' the second the new one.
            ___idCA = value

            ' Second pass classifies the new conto with the same ranges.
            If _VG_SCONTRINO_ListiniDinamici_ATTIVA Then
                Select Case ___idCA
                    Case 1 To 5000      'Sala Interna
                        resultListSelected = "S"
                    Case 5001 To 6000   'Sala Esterna
                        resultListSelected = "R"
                    Case 6001 To 7000   'Libero
                        resultListSelected = "S"
                    Case 7001 To 8499   'Asporto
                        resultListSelected = "A"
                    Case Else
                        resultListSelected = "S"
                End Select

                ' The old/new pair picks the list: S→S and A→A keep the current list, any move
                ' into R looks up the table group of the new conto, S→A and R→A use the Asporto
                ' list, and R→S or A→S restore the list saved in _defaultValue.
                Select Case resultList
                    Case "S" 'Generale
                        Select Case resultListSelected
                            Case "S" 'Generale
                            Case "R" 'Ristorante
                                ' Group numbers map out of order: groups 1, 3, 5, 7 take
                                ' RistoranteM1–M4 and groups 2, 4, 6, 8 take M5–M8, so group 4
                                ' gives "L" & RistoranteM6. Any other group number leaves the list
                                ' as it was.
                                numeroGruppoTavoliSelezionato = Get_NumeroGruppoTavoliByConto( _
                                                                AppParameters.Radice, _
                                                                AppParameters.Azienda, _
                                                                ___idCA)
                                Select Case numeroGruppoTavoliSelezionato
                                    Case 1
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM1
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM1)

                                    Case 3
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM2
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM2)

                                    Case 5
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM3
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM3)

                                    Case 7
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM4
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM4)

                                    Case 2
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM5
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM5)

                                    Case 4
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM6
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM6)

                                    Case 6
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM7
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM7)

                                    Case 8
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM8
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM8)

                                End Select
                            Case "A" 'Asporto
                                _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_Asporto
                                evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_Asporto)

                        End Select
                    Case "R" 'Ristorante
                        Select Case resultListSelected
                            Case "S" 'Generale
                                ' Example: with "L2" chosen on conto 120, moving to 5010 saves
                                ' "L2" and picks a Ristorante list; moving on to 130 leaves "L2"
                                ' saved (5010 is R) and restores it here.
                                _codListinoOpzionato = _defaultValue
                                ' Substring(1) drops the first character of the saved code, so
                                ' "L2" highlights list 2; CInt throws if the remainder is not
                                ' numeric.
                                evidenziaListinoSelezionato(CInt(_defaultValue.Substring(1)))

                            Case "R" 'Ristorante
                                numeroGruppoTavoliSelezionato = Get_NumeroGruppoTavoliByConto( _
                                                                AppParameters.Radice, _
                                                                AppParameters.Azienda, _
                                                                ___idCA)
                                Select Case numeroGruppoTavoliSelezionato
                                    Case 1
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM1
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM1)

                                    Case 3
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM2
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM2)

                                    Case 5
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM3
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM3)

                                    Case 7
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM4
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM4)

                                    Case 2
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM5
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM5)

                                    Case 4
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM6
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM6)

                                    Case 6
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM7
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM7)

                                    Case 8
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM8
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM8)

                                End Select
                            Case "A" 'Asporto
                                _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_Asporto
                                evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_Asporto)

                        End Select
                    Case "A" 'Asporto
                        Select Case resultListSelected
                            Case "S" 'Generale
                                _codListinoOpzionato = _defaultValue
                                evidenziaListinoSelezionato(CInt(_defaultValue.Substring(1)))

                            Case "R" 'Ristorante
                                numeroGruppoTavoliSelezionato = Get_NumeroGruppoTavoliByConto( _
                                                                AppParameters.Radice, _
                                                                AppParameters.Azienda, _
                                                                ___idCA)
                                Select Case numeroGruppoTavoliSelezionato
                                    Case 1
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM1
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM1)

                                    Case 3
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM2
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM2)

                                    Case 5
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM3
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM3)

                                    Case 7
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM4
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM4)

                                    Case 2
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM5
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM5)

                                    Case 4
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM6
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM6)

                                    Case 6
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM7
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM7)

                                    Case 8
                                        _codListinoOpzionato = "L" & _VG_SCONTRINO_ListiniDinamici_RistoranteM8
                                        evidenziaListinoSelezionato(_VG_SCONTRINO_ListiniDinamici_RistoranteM8)

                                End Select

                            Case "A" 'Asporto

                        End Select
                End Select
            End If
        End Set
    End Property

    Public Property TOTCONTO As Decimal
        Get
            Return _TOTCONTO
        End Get
        Set(ByVal value As Decimal)
            _TOTCONTO = value
            ' Shows 12.5 as "12.5000" with price precision on, otherwise "12.50"; the stored value
            ' itself is not rounded.
            _txtTotale.Text = IIf(_VG_PRECISIONEPREZZI_Attivo, Format(value, "0.0000"), Format(value, "0.00"))
        End Set
    End Property

    ''' <summary>
    ''' Makes codiceCliente the customer of the current conto, then updates the display, saves the
    ''' link to the database and reloads the conto.
    ''' </summary>
    Public Sub SetClienteCorrente(ByVal codiceCliente As String, Optional ByVal ricaricaComunque As Boolean = False, Optional ByVal callFromFillConto As Boolean = False)
        Try
            'Controllo se il cliente caricato è già lo stesso
            If Not ricaricaComunque _
                AndAlso Not IsNothing(_entClienteCorrente) Then
                ' Compared against the code exactly as passed, untrimmed; ricaricaComunque skips
                ' this check so the same customer can be reloaded.
                If _entClienteCorrente._codice = codiceCliente Then
                    Exit Sub
                End If
            End If

            'Resetto il cliente corrente
            _entClienteCorrente = Nothing

            'Carico il cliente nella variabile (Se verrà lanciata eccezione cliente errato, imposto cliente generico)
            If codiceCliente.Trim = "" _
                Or codiceCliente.Trim = "1LTAUA010" Then
                ' An empty or blank code is treated the same as the generic-customer code; its
                ' name comes from _VG_denominazioneClienteGenerico.
                _entClienteCorrente = New Entita_Cliente("1LTAUA010", False)
                _entClienteCorrente._denominazione = _VG_denominazioneClienteGenerico

            Else
                Try
                    ' A code that fails to load shows an information message and falls back to the
                    ' generic customer, so the conto always ends with a customer.
                    _entClienteCorrente = New Entita_Cliente(codiceCliente, True)
                Catch ex As Exception
                    Msg.Info(_DG("09050501") & _DG("09050502"), True, 0)
                    _entClienteCorrente = New Entita_Cliente("1LTAUA010", False)
                    _entClienteCorrente._denominazione = _VG_denominazioneClienteGenerico
                End Try
            End If

            'Assegno il cliente al conto corrente
            _matriceConti(_idCA).codiceCliente = _entClienteCorrente._codice
            _matriceConti(_idCA).denominazioneCliente = _entClienteCorrente._denominazione

            'Stampo denominazione
            If _entClienteCorrente.GetDescrizioneVariazioneCliente <> "" Then
                ' A customer with a variation description is shown as "(variation) name".
                _txtCodCliente.Text = "(" & _entClienteCorrente.GetDescrizioneVariazioneCliente & ") " & _entClienteCorrente._denominazione.Trim
            Else
                _txtCodCliente.Text = _entClienteCorrente._denominazione.Trim
            End If

            ' VAT number and fiscal code boxes are cleared on every customer change;
            ' SetClienteGenerico reads them before calling here so it can put them back.
            _txtPiva.Text = ""
            _txtCodFisc.Text = ""

            'Inserisco il cliente in tabella scontrino
            InsertClienteConto(_entClienteCorrente._codice)

            'Lettura percentuale VARCLI applicata
            _matriceConti(_idCA).VARCLIApplicata = False
            ' The conto is reloaded so the new customer takes effect, unless the caller marked
            ' itself as coming from FillConto.
            If Not callFromFillConto Then
                FillConto(_idCA, False)
            End If

        Catch ex As Exception
            ' Errors are shown to the user and not rethrown, so callers cannot tell whether the
            ' customer was set.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Switches the conto to the generic customer, optionally keeping whatever VAT number and
    ''' fiscal code were typed.
    ''' </summary>
    Public Sub SetClienteGenerico(ByVal mantieniPivaCfis As Boolean, Optional ByVal callFromFillConto As Boolean = False)
        Try
            Dim pi, cf As String
            ' Read before SetClienteCorrente, which clears both boxes.
            pi = _txtPiva.Text
            cf = _txtCodFisc.Text

            ' ricaricaComunque is True so the reset happens even if the generic customer is
            ' already loaded.
            SetClienteCorrente("", True, callFromFillConto)

            If mantieniPivaCfis Then
                _txtPiva.Text = pi
                _txtCodFisc.Text = cf
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Saves the customer link for the current conto through SP_INSERT_CLIENTE_IN_SCONTRINO,
    ''' together with the operator and the workstation.
    ''' </summary>
    Private Sub InsertClienteConto(ByVal codiceCliente As String)
        Dim cn As SqlClient.SqlConnection = Nothing
        Dim cm As SqlClient.SqlCommand = Nothing
        Dim param As SqlClient.SqlParameter

        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            cm = cn.CreateCommand
            With cm
                .CommandText = "SP_INSERT_CLIENTE_IN_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                ' The conto id comes from _idCA, so this must run after the id is set; the
                ' customer and operator codes are sent as NChar 16 and the workstation as NChar
                ' 10.
                OLD_FUNCTION.AddParameter(cm, "@idconto", ParameterDirection.Input, _idCA, SqlDbType.Int)
                param = OLD_FUNCTION.AddParameter(cm, "@codcliente", ParameterDirection.Input, codiceCliente, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cm, "@codOperatore", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(cm, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With

            cm.ExecuteNonQuery()

        Catch ex As Exception
            ' Database errors are reported and swallowed, so the on-screen customer can differ
            ' from the stored one.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs on success and failure alike, so the connection is released even when Open or
            ' the procedure fails.
            GestioneDB.KillConn(cn)
        End Try
    End Sub


    ''' <summary>
    ''' This and the following flags simply store and return their backing fields with no side
    ''' effects.
    ''' </summary>
    Public Property nextArticleFreeSell() As Boolean
        Get
            Return _nextArticleFreeSell
        End Get
        Set(ByVal value As Boolean)
            _nextArticleFreeSell = value
        End Set
    End Property


    Public Property nextArticleFreeSellSPECIAL() As Boolean
        Get
            Return _nextArticleFreeSellSPECIAL
        End Get
        Set(ByVal value As Boolean)
            _nextArticleFreeSellSPECIAL = value
        End Set
    End Property

    Public Property venditaDaVenditaReparti() As Boolean
        Get
            Return _venditaDaVenditaReparti
        End Get
        Set(ByVal value As Boolean)
            _venditaDaVenditaReparti = value
        End Set
    End Property

    Public Property trigger_INIBISCIPROXCOMANDA() As Boolean
        Get
            Return _trigger_INIBISCIPROXCOMANDA
        End Get
        Set(ByVal value As Boolean)
            _trigger_INIBISCIPROXCOMANDA = value
        End Set
    End Property

    Public Property trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO() As Boolean
        Get
            Return _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO
        End Get
        Set(ByVal value As Boolean)
            _trigger_RICHIEDIIMPOSTAZIONEPAGAMENTO = value
        End Set
    End Property

    ''' <summary>
    ''' Write-only: the value can be set from outside but only read through the field.
    ''' </summary>
    Public WriteOnly Property modalitaProgrammazione() As Boolean
        Set(ByVal value As Boolean)
            _modalitaProgrammazione = value
        End Set
    End Property


    Public WriteOnly Property CodicePagamento() As String
        Set(ByVal value As String)
            Try
                ' A Nothing value is ignored, leaving the conto's existing payment code unchanged.
                If Not IsNothing(value) Then _
                    _matriceConti(_idCA).codicePagamento = value
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    Private Function GetTipologiaPagamentoByCode(ByVal code As String) As String
        Dim cn As SqlClient.SqlConnection = Nothing
        If IsNothing(cn) Then cn = New SqlClient.SqlConnection
        cn.ConnectionString = GestioneDB.CNS
        cn.Open()
        Dim cm As SqlClient.SqlCommand = cn.CreateCommand
        Dim param As New SqlClient.SqlParameter
        With cm
            .CommandText = "SP_SELECT_TIPOLOGIAPAGAMENTO_BY_CODE"
            .CommandType = CommandType.StoredProcedure
            .Parameters.Add(New SqlClient.SqlParameter("@code", code))
            With param
                .Direction = ParameterDirection.Output
                .ParameterName = "@value"
                .SqlDbType = SqlDbType.VarChar
                .Size = 50
                ' The output parameter is declared as VarChar 50 and starts as an empty string
                ' before the call.
                .Value = ""
            End With
            .Parameters.Add(param)
        End With
        cm.ExecuteNonQuery()
        GestioneDB.KillConn(cn)

        ' The output value is read after the connection is released; it was already filled in by
        ' ExecuteNonQuery.
        Return CStr(param.Value)

    End Function

    ''' <summary>
    ''' Public access to the current conto id; the getter goes through _idCA, and the setter does
    ''' not assign the id itself.
    ''' </summary>
    Public Property idContoAttuale() As Long
        Get
            Return _idCA
        End Get
        Set(ByVal idConto As Long)
            Try
                ' Before initialization any assignment is silently ignored.
                If Not _VG_inizializzazioneAvvenuta Then
                    Exit Property
                End If

                ' CaricaDatiContoAttivo receives the requested id and does the loading.
                CaricaDatiContoAttivo(idConto)
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    Public ReadOnly Property codClienteAttuale() As String
        Get
            ' Reads the customer code stored in the current conto's _matriceConti entry, which
            ' SetClienteCorrente keeps up to date.
            Return _matriceConti(_idCA).codiceCliente
        End Get
    End Property

End Class
