' Rebuilds the receipt shown for the current bill from the database and recomputes the amount due,
' including subtotal and customer variations, vouchers, a deposit and a rest-ticket credit line.
' FillConto reads the rows from SP_LEGGI_CONTO into _tbScontrino, adds up TOTCONTO and rechecks
' each variation through ControlloVariazioneSuTotaleConto, which may ask the database whether a
' discount is allowed. FillConto may then call RefreshRestRestTicket, which edits or deletes the
' credit line and calls FillConto again to redisplay. The _INIBISCI_RefreshRestRestTicket flag
' stops that refresh from running while the credit article is being added. The per-bill state
' lives in _matriceConti(_idCA).
Imports Newtonsoft.Json
Imports Retail.NCRCommand
Imports System.Data.SqlClient
Imports MultiDriver
Imports System.Data.SQLite
Imports System.Web.Script.Serialization
Imports System.Timers
Imports EldeRa
Imports Microsoft.Win32
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region "    Declare"

#End Region
    ''' <summary>
    ''' The stored procedure reads bill id, while promotions and all variations work on the
    ''' _matriceConti entry at _idCA. isU88pat is passed on to ControlloVariazioneSuTotaleConto,
    ''' where True skips the exempt-item check on the database.
    ''' </summary>
    Private Sub FillConto(ByVal id As Long, Optional ByVal isU88pat As Boolean = False)
        Dim connFce As New SqlConnection
        Dim reader As SqlDataReader = Nothing
        Try
            ' Promotions are handled before the bill is read. A blank customer code or the fixed
            ' code gets the general promotions; any other code gets that customer's reserved ones.
            ' When codiceCliente is Nothing, or the mode is not 1 or 2, nothing is applied.
            If Libreria_Impostazioni._VG_PROMOZIONI_State Then
                Select Case Libreria_Impostazioni._VG_PROMOZIONI_Mode
                    Case 1
                        If Not IsNothing(_matriceConti(_idCA).codiceCliente) Then
                            If _matriceConti(_idCA).codiceCliente.Trim = "" Or _matriceConti(_idCA).codiceCliente.Trim = "1LTAUA010" Then
                                PROMOZIONI_APPLICA_RIMUOVI(Me._idCA, True)
                            Else

                                PROMOZIONI_RISERVATE_APPLICA_RIMUOVI(Me._idCA, _matriceConti(_idCA).codiceCliente, False)
                            End If
                        End If

                    ' Mode 2 differs from mode 1 only in the flag passed to
                    ' PROMOZIONI_APPLICA_RIMUOVI.
                    Case 2
                        If Not IsNothing(_matriceConti(_idCA).codiceCliente) Then
                            If _matriceConti(_idCA).codiceCliente.Trim = "" Or _matriceConti(_idCA).codiceCliente.Trim = "1LTAUA010" Then
                                PROMOZIONI_APPLICA_RIMUOVI(Me._idCA, False)
                            Else
                                PROMOZIONI_RISERVATE_APPLICA_RIMUOVI(Me._idCA, _matriceConti(_idCA).codiceCliente, False)
                            End If
                        End If


                End Select
            End If

            ' All display and total state is reset so that TOTCONTO is summed from scratch.
            ' Without this, repeated calls would add the same rows twice.
            _txtTastierinoOutput.Text = ""
            stringaDisplayGeneral = ""
            _tbScontrino.Rows.Clear()
            TOTCONTO = 0
            _idSC_CA = 0
            ' checkInserimento stays True only while every row falls in the Case 0 branch below.
            ' checkErogazione becomes True as soon as any row falls in Case 0 or Case Else.
            Dim checkInserimento As Boolean = True
            Dim checkErogazione As Boolean = False
            connFce.ConnectionString = GestioneDB.CNS
            connFce.Open()

            ' Parameters 3 to 5 are outputs. Their values are read only after reader.Close,
            ' because ADO.NET fills output parameters when the reader is closed.
            Dim par(5) As SqlParameter
            Dim transaction As SqlTransaction = Nothing
            par(0) = GetPar__IN("@idConto", id, SqlDbType.BigInt)
            par(1) = GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par(2) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            par(3) = GetPar_OUT("@codCliente", "", SqlDbType.NChar, 16)
            par(4) = GetParDecimal_OUT("@acconto", 0)
            par(5) = GetPar_OUT("nomeAcconto", "", SqlDbType.NVarChar, 100)

            FillReaderBySPInTransazione(connFce, transaction, "SP_LEGGI_CONTO", par, reader)

            ' GetValues fills as many slots as the row has fields, up to 19. The loop uses columns
            ' 0 to 8 and 12 to 15.
            Dim arrOj(18) As Object
            Dim quantitaPezzi As Decimal = 0
            SELRILIA_articoliSelriliaPresentiInContoAttuale = False
            While reader.Read
                reader.GetValues(arrOj)
                ' Rows whose first column is null or empty are skipped entirely and add nothing to
                ' the total or the piece count.
                If Not IsNothing(arrOj(0)) Then
                    If arrOj(0).ToString <> "" Then

                        If SELRILIA_IS_PRODOTTO_SPIAGGIA(arrOj(1).ToString) Then
                            SELRILIA_articoliSelriliaPresentiInContoAttuale = True
                        End If


                        Dim curProdotto As New NUOVOProdottoScontrino
                        curProdotto.Codice = arrOj(1).ToString
                        curProdotto.Giacenza = arrOj(2).ToString
                        curProdotto.Descrizione = arrOj(3).ToString
                        curProdotto.Confezione = arrOj(4).ToString
                        curProdotto.Quantita = arrOj(5).ToString
                        curProdotto.Euro = arrOj(6).ToString
                        curProdotto.Var = arrOj(7).ToString
                        curProdotto.IsRalretor = arrOj(8).ToString
                        curProdotto.IDRiga = CType(arrOj(12).ToString, Long)

                        curProdotto.CodiceListino = arrOj(13).ToString

                        If Libreria_Impostazioni._VG_PRECISIONEPREZZI_Attivo Then
                            ' Each line adds its quantity times unit price, rounded with stdRND4
                            ' when price precision is on and with stdRND otherwise, plus its
                            ' variation from column 7.
                            TOTCONTO = TOTCONTO + GestioneMatematica.stdRND4(Decimal.Parse(arrOj(5)) * Decimal.Parse(arrOj(6))) + Decimal.Parse(arrOj(7))
                        Else
                            TOTCONTO = TOTCONTO + GestioneMatematica.stdRND(Decimal.Parse(arrOj(5)) * Decimal.Parse(arrOj(6))) + Decimal.Parse(arrOj(7))
                        End If

                        Dim esaustivita As Boolean = CType(arrOj(14), Boolean)
                        Dim trattaAsNumeroPezzi As Byte = 0
                        ' Column 15 is compared with the quantity. With quantity 3: a value of 0
                        ' gives 3, so mode 0; a value of 3 gives 0, so mode 2; a value of 1 gives
                        ' 2, so mode 1. Select Case takes the first match, so a quantity of 0 with
                        ' 0 in column 15 gives mode 0, not mode 2.
                        Select Case curProdotto.Quantita - arrOj(15)
                            Case curProdotto.Quantita
                                trattaAsNumeroPezzi = 0
                                checkInserimento = False
                            Case 0
                                trattaAsNumeroPezzi = 2
                                checkErogazione = True
                            Case Else
                                trattaAsNumeroPezzi = 1
                                checkErogazione = True
                                checkInserimento = False
                        End Select

                        AddRigaDTScontrino(curProdotto, esaustivita, trattaAsNumeroPezzi)

                        ' Rows with a non-positive quantity add no pieces. An exhaustive item
                        ' counts as one piece whatever its quantity, so 0.750 counts as 1; other
                        ' items add their quantity.
                        If curProdotto.Quantita > 0 Then
                            If esaustivita Then
                                quantitaPezzi += 1
                            Else
                                quantitaPezzi += curProdotto.Quantita
                            End If
                        End If
                        ' The label is rewritten on every row, so the value after the last row is
                        ' what stays. The format drops trailing zeros, so 2.5 shows as " 2.5
                        ' PEZZI".
                        Select Case quantitaPezzi
                            Case Is <= 0
                                Me._txtArticoliNumber.Text = ""
                            Case 1
                                Me._txtArticoliNumber.Text = " 1 PEZZO"
                            Case Else
                                Me._txtArticoliNumber.Text = " " + Format(quantitaPezzi, "0.#########") + " PEZZI"
                        End Select

                    End If
                End If
            End While
            reader.Close()
            ' Example: if every row is in mode 2, the code is 2. If any row is in mode 1 or 2, it
            ' is 1. Otherwise it is 0. An empty bill keeps checkInserimento True, which would give
            ' 2, so the next check forces 0.
            If checkInserimento Then
                _idSC_CA = 2
            ElseIf checkErogazione Then
                _idSC_CA = 1
            Else
                _idSC_CA = 0
            End If
            If _tbScontrino.Rows.Count = 0 Then
                _idSC_CA = 0
            End If

            ' When the deposit output is Nothing, both the deposit and its name are reset, so no
            ' value carries over from the previously shown bill.
            If Not IsNothing(par(4).Value) Then
                _ACCONTO_CONTO_ATTUALE = CType(par(4).Value, Decimal)
                If Not IsNothing(par(5).Value) Then
                    _ACCONTO_CONTO_ATTUALE_NOME = CType(par(5).Value, String)
                Else
                    _ACCONTO_CONTO_ATTUALE_NOME = ""
                End If
            Else
                _ACCONTO_CONTO_ATTUALE = 0
                _ACCONTO_CONTO_ATTUALE_NOME = ""
            End If

            ' The deposit label is hidden at zero. Otherwise it shows the amount with two
            ' decimals, with the payer's name when one was returned.
            If _ACCONTO_CONTO_ATTUALE = 0 Then
                _lblAcconto.Visible = False
            Else
                If _ACCONTO_CONTO_ATTUALE_NOME.Trim = "" Then
                    _lblAcconto.Text = "ACCONTO VERSATO " + Format(_ACCONTO_CONTO_ATTUALE, "0.00")
                Else
                    _lblAcconto.Text = "ACCONTO DI " + Format(_ACCONTO_CONTO_ATTUALE, "0.00") + " DA " + _ACCONTO_CONTO_ATTUALE_NOME
                End If
                _lblAcconto.Visible = True
            End If

            ' The customer code returned by the procedure becomes the current customer. An empty
            ' string is used when no code was returned.
            If Not IsNothing(par(3).Value) Then
                SetClienteCorrente(CType(par(3).Value, String), , True)
            Else
                SetClienteCorrente("", , True)
            End If

            reader.Dispose()
            ' The total is stored before any variation or voucher is applied.
            _matriceConti(_idCA).TOTALENonScontato = TOTCONTO

            ' An existing subtotal variation is checked again against the new total. If it is
            ' rejected, it is cleared and the user is told.
            If _matriceConti(_idCA).VARSUTOTAssoluta <> 0 Then
                If Not ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(_idCA).VARSUTOTAssoluta, , , _matriceConti(_idCA).codiceCliente) Then
                    _matriceConti(_idCA).VARSUTOTAssoluta = 0
                    Msg.Info(Localizzazione._DG("09050524"))
                End If
            End If

            Dim VarClienteCalcolata As Decimal = 0
            Dim DESC As String = ""
            ' The customer variation is worked out on the total after the subtotal variation. When
            ' a fidelity code was passed, the stored fidelity value replaces it.
            _entClienteCorrente.CalcolaVariazioneClienteSuValore(TOTCONTO + _matriceConti(_idCA).VARSUTOTAssoluta, VarClienteCalcolata, DESC)

            If _codiceFidelityPassata <> "" Then
                VarClienteCalcolata = _matriceConti(_idCA).VARDaFidelity
            End If

            ' The subtotal and customer variations are checked together. If the customer variation
            ' was already applied, the check runs without its own warnings and a message is shown
            ' on rejection. If it was not yet applied, the check shows its own warning and marks
            ' the variation applied on success.
            If VarClienteCalcolata <> 0 Then
                If _matriceConti(_idCA).VARCLIApplicata Then
                    If Not ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(_idCA).VARSUTOTAssoluta + VarClienteCalcolata, isU88pat, , _matriceConti(_idCA).codiceCliente) Then
                        _matriceConti(_idCA).VARCLIAssoluta = 0
                        _matriceConti(_idCA).VARCLIApplicata = False
                        Msg.Info(Localizzazione._DG("09050525"))
                    Else
                        _matriceConti(_idCA).VARCLIAssoluta = VarClienteCalcolata
                    End If
                Else
                    If Not ControlloVariazioneSuTotaleConto(TOTCONTO, _idCA, _matriceConti(_idCA).VARSUTOTAssoluta + VarClienteCalcolata, isU88pat, True, _matriceConti(_idCA).codiceCliente) Then
                        _matriceConti(_idCA).VARCLIAssoluta = 0
                        _matriceConti(_idCA).VARCLIApplicata = False
                    Else
                        _matriceConti(_idCA).VARCLIAssoluta = VarClienteCalcolata
                        _matriceConti(_idCA).VARCLIApplicata = True
                    End If
                End If
            Else
                _matriceConti(_idCA).VARCLIAssoluta = 0
                _matriceConti(_idCA).VARCLIApplicata = False
            End If
            ' Yellow on black text marks an applied customer variation; blue with white text marks
            ' none.
            Me._txtCodCliente.BackColor = IIf(_matriceConti(_idCA).VARCLIApplicata, Color.Yellow, Color.Blue)
            Me._txtCodCliente.ForeColor = IIf(_matriceConti(_idCA).VARCLIApplicata, Color.Black, Color.White)

            ' The customer discount is reduced one cent at a time until the amount due in cents is
            ' a multiple of 5, or the discount reaches zero. Example: total 10.00 and discount
            ' -0.53 give 947 cents, then 948, 949 and 950, ending at -0.50.
            If Libreria_Impostazioni._VG_SCONTRINO_CompensazioneScontoCliente5C Then
                Dim centesimiDaPagare As Integer = Convert.ToInt32((TOTCONTO + _matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta - _matriceConti(_idCA).totaleBuoni) * 100)
                While centesimiDaPagare Mod 5 > 0 AndAlso _matriceConti(_idCA).VARCLIAssoluta < 0
                    _matriceConti(_idCA).VARCLIAssoluta += 0.01
                    centesimiDaPagare = Convert.ToInt32((TOTCONTO + _matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta - _matriceConti(_idCA).totaleBuoni) * 100)
                End While
            End If

            ' TOTCONTO becomes the amount due: the base total plus both variations, minus
            ' vouchers.
            TOTCONTO = TOTCONTO + (_matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta)
            TOTCONTO -= _matriceConti(_idCA).totaleBuoni

            _lblRestRestTicket.Visible = False
            ' The label shows the remaining rest-ticket credit. The refresh is skipped while
            ' RefreshRestRestTicket is itself adding the credit article, so that it does not
            ' re-enter during that addition.
            If Libreria_Impostazioni._VG_SCONTRINO_RESTTICKET_Attiva Then
                If _matriceConti(_idCA).RestTicket <> 0 Then
                    _lblRestRestTicket.Text = "R.R.T. " + GestioneMatematica.stdFRM(_matriceConti(_idCA).RestTicket)
                    _lblRestRestTicket.Visible = True
                End If
                If Not _INIBISCI_RefreshRestRestTicket Then
                    Me.RefreshRestRestTicket()
                End If
            End If

            ' The label shows the sum of both variations and is hidden only when both are zero.
            If _matriceConti(_idCA).VARSUTOTAssoluta = 0 And _matriceConti(_idCA).VARCLIAssoluta = 0 Then
                _lblScontoSuTOT.Visible = False
                _lblScontoSuTOT.Text = ""
            Else
                _lblScontoSuTOT.Visible = True
                _lblScontoSuTOT.Text = "VARIAZIONE: " + GestioneMatematica.stdFRM(_matriceConti(_idCA).VARSUTOTAssoluta + _matriceConti(_idCA).VARCLIAssoluta)
            End If

            ' Change is recalculated only when cash has been entered for this bill.
            If _matriceConti(_idCA).contanteConto > 0 Then
                _matriceConti(_idCA).restoConto = _matriceConti(_idCA).contanteConto - TOTCONTO
                _txtRestoConto.Text = GestioneMatematica.stdFRM(_matriceConti(_idCA).restoConto)
            End If

            Me.FirstRowSelected()

            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            ' Errors are reported to the user. The Finally block closes the connection on both
            ' paths.
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot), )
        Finally
            GestioneDB.KillConn(connFce)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the bill's rest-ticket credit as a negative-priced article line, then reloads the
    ''' bill through FillConto. Example: credit 10 and total 6 give a line of -6 and leave 4 of
    ''' credit. Credit 5 and total 8 give a line of -5 and leave 0. If the total has gone negative
    ''' and the line exists, the line is shrunk or removed, returning the excess to the credit.
    ''' </summary>
    Private Sub RefreshRestRestTicket()
        Try
            Dim oldPRICE As Decimal = 0
            Dim ID As Long = GetIDArticoloRestRestTicket(oldPRICE)

            If _TOTCONTO > 0 And _matriceConti(_idCA).RestTicket > 0 Then
                Dim PrezzoAggiornato As Decimal = 0
                Dim evalRRT_TOT As Decimal = _matriceConti(_idCA).RestTicket - TOTCONTO

                If evalRRT_TOT = 0 Then
                    PrezzoAggiornato = _matriceConti(_idCA).RestTicket
                    _matriceConti(_idCA).RestTicket = 0
                ElseIf evalRRT_TOT > 0 Then
                    PrezzoAggiornato = TOTCONTO
                    _matriceConti(_idCA).RestTicket = _matriceConti(_idCA).RestTicket - TOTCONTO
                ElseIf evalRRT_TOT < 0 Then
                    PrezzoAggiornato = _matriceConti(_idCA).RestTicket
                    _matriceConti(_idCA).RestTicket = 0
                End If

                If PrezzoAggiornato > 0 Then
                    If ID > -1 Then
                        ' The existing line's price is made more negative by the newly used
                        ' credit. For example, an old price of -2 and 3 more credit give -5.
                        WriteNewPrezzo(ID, -PrezzoAggiornato + oldPRICE)
                    Else
                        ' The flag is raised only around the addition, so that any FillConto run
                        ' during it skips this refresh. The new line, now the current article,
                        ' then receives the negative price.
                        Me._INIBISCI_RefreshRestRestTicket = True
                        AggiuntaArticoloRemotaByCodiceArticolo(Libreria_Impostazioni._VG_SCONTRINO_RESTTICKET_CodiceArticolo, 1, False, 0)
                        Me._INIBISCI_RefreshRestRestTicket = False
                        Me.ImpostaPrezzoArticoloCorrente(-PrezzoAggiornato)
                    End If
                End If
                Me.FillConto(_idCA)

            ElseIf _TOTCONTO < 0 And ID > -1 Then
                ' oldPRICE is negative here. Example: total -2 and line -6 give delTot 4, so the
                ' line becomes -4 and 2 goes back to the credit. If delTot is not positive, the
                ' whole line is deleted and its amount returns to the credit.
                Dim delTot As Decimal = _TOTCONTO - oldPRICE
                If delTot <= 0 Then
                    _matriceConti(_idCA).RestTicket = _matriceConti(_idCA).RestTicket - oldPRICE
                    Me.DelRecordInScontrino(ID)
                ElseIf delTot > 0 Then
                    Dim prezzoRRT As Decimal = -_TOTCONTO
                    _matriceConti(_idCA).RestTicket = _matriceConti(_idCA).RestTicket + prezzoRRT
                    Me.WriteNewPrezzo(ID, prezzoRRT + oldPRICE)
                End If
                Me.FillConto(_idCA)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the IDRIGA of the first receipt row whose trimmed code matches the configured
    ''' rest-ticket article, and that row's EURO through prezzoCorrente. When no row matches or the
    ''' grid is empty, it returns -1 and leaves prezzoCorrente unchanged.
    ''' </summary>
    Private Function GetIDArticoloRestRestTicket(ByRef prezzoCorrente As Decimal) As Long
        Dim ID As Long = -1
        Try
            If _gridDataNEW.Rows.Count > 0 Then
                For Each riga As DataRow In _tbScontrino.Rows
                    If riga("CODARTICOLO").ToString.Trim = Libreria_Impostazioni._VG_SCONTRINO_RESTTICKET_CodiceArticolo Then
                        ID = CType(riga("IDRIGA"), Long)
                        prezzoCorrente = CType(riga("EURO"), Decimal)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
        Return ID
    End Function

    ''' <summary>
    ''' A zero variation is always accepted. One that would make the total negative is rejected; for
    ''' example, a total of 20 with -25 gives -5. Otherwise, unless isU88pat is True, the variation
    ''' is accepted only if the database allows it for the bill's exempt items or the customer's
    ''' dynamic setting allows it. Warnings appear only when avvisa is True.
    ''' </summary>
    Public Shared Function ControlloVariazioneSuTotaleConto(ByVal totaleNonScontato As Decimal, ByVal idConto As Long, ByVal variazione As Decimal, Optional ByVal isU88pat As Boolean = False, Optional ByVal avvisa As Boolean = False, Optional ByVal codCliente As String = "") As Boolean
        Dim oReturn As Boolean = False
        Try
            If variazione = 0 Then
                oReturn = True
            ElseIf totaleNonScontato + variazione < 0 Then
                If avvisa Then
                    Msg.Info("Lo sconto porta il totale in negativo pertanto non verrà applicato", True, 0)
                End If
            ElseIf variazione <> 0 AndAlso Not isU88pat Then
                If PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO(idConto, totaleNonScontato, variazione) OrElse Libreria_Impostazioni._VG_vendita_variazioneArticoliEsenti_DINAMICO(codCliente) Then
                    oReturn = True
                ElseIf avvisa Then
                    Msg.Info("Sconto su totale non applicabile per articoli iva esenti", True, 0)
                End If
            Else
                oReturn = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return oReturn
    End Function

    ''' <summary>
    ''' Sends the bill, operator, workstation, total and discount to the stored procedure and
    ''' returns True only when its bit output is True. Errors are rethrown to the caller.
    ''' </summary>
    Private Shared Function PG_SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO(ByVal contoAttivo As Int64, ByVal totaleNonScontato As Decimal, ByVal sconto As Decimal) As Boolean
        Dim oReturn As Boolean = False
        Dim connFce As New SqlConnection
        Try
            connFce.ConnectionString = GestioneDB.CNS
            connFce.Open()
            Dim par(5) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@idConto", contoAttivo, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            par(3) = GestioneDB.GetParDecimal__IN("@totale", totaleNonScontato)
            par(4) = GestioneDB.GetParDecimal__IN("@sconto", sconto)

            par(5) = GestioneDB.GetPar_OUT("@isScontoOk", False, SqlDbType.Bit)
            Dim trans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(connFce, trans, "SP_SELECT_IS_SCONTO_OK_SU_TOTALE_PER_ART_ESENTI_BY_IDCONTO", par)
            If CType(par(5).Value, Boolean) Then
                oReturn = True
            End If

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(connFce)
        End Try
        Return oReturn
    End Function

    ''' <summary>
    ''' Returns the discountable total reported by the stored procedure for the bill, or 0 when the
    ''' output is Nothing or DBNull.
    ''' </summary>
    Private Shared Function PG_SP_GET_TOTALE_SCONTABILE(ByVal contoAttivo As Int64) As Decimal
        Dim oReturn As Decimal = 0
        Dim connFce As New SqlConnection
        Try
            connFce.ConnectionString = GestioneDB.CNS
            connFce.Open()
            Dim par(3) As SqlParameter
            par(0) = GestioneDB.GetPar__IN("@idConto", contoAttivo, SqlDbType.BigInt)
            par(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
            par(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            par(3) = GestioneDB.GetParDecimal_OUT("@totaleScontabile", 0)
            Dim trans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(connFce, trans, "SP_GET_TOTALE_SCONTABILE", par)
            If Not IsNothing(par(3).Value) AndAlso Not IsDBNull(par(3).Value) Then
                oReturn = CType(par(3).Value, Decimal)
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(connFce)
        End Try
        Return oReturn
    End Function

    ''' <summary>
    ''' Evento della timerAggiorna (Ticker)
    ''' </summary>
    Private Sub _timerAggiorna_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _timerAggiorna.Tick
        ' Checks for database events on each timer tick. Errors are reported here instead of
        ' leaving the handler.
        Try
            VerificaEventiSQL()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
End Class
