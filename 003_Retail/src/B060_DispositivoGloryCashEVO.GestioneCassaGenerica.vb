' Drives the cash device's generic till screen on a partial form: it shows or hides the
' per-denomination inventory labels, and builds printable text for cancelled cash-ins, reports, a
' verification report and a three-part differential archive report. Each report is one string with
' "§" separating rows, handed to STAMPA_MATRICE with a title. Amounts are kept as integer cents
' and divided by 100 only for display. The withdrawal, deposit, change and detailed-withdrawal
' buttons act only in particular statoController states. Withdrawal and deposit open the keypad
' modally, read the value that RicezioneDaTastierino stored in _bufferTastierino, and start a
' cash-in with a signed amount.
Imports Retail.com.glory.fcc.service
Imports System

Partial Public Class B060_DispositivoGloryCashEVO
    Inherits System.Windows.Forms.Form

    'Istanza 'CashType', per la gestione dell'archiviazione differenziale.

#Region "GESTIONE VECCHIA CASSA"

#Region "Controlli grafici aggiuntivi"

#End Region

    ''' <summary>
    ''' Toggles all 15 "_lblCasse_" labels together, and the visibility of _lblCasse_00001 alone
    ''' decides which way. A missing label makes CType return Nothing, so setting Visible throws,
    ''' and the Catch shows the error.
    ''' </summary>
    Private Sub _btnVediCassetto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnVediCassetto.Click
        Dim tagli() As String
        Dim indiceNascondi, indiceMostra As Integer
        Try
            ' Five-digit padded names match the label names, so each entry must exist as a control
            ' directly inside _panINVENTARIO.
            tagli = New String() {"00001", "00002", "00005", "00010", "00020", "00050", "00100", "00200", "00500", "01000", "02000", "05000", "10000", "20000", "50000"}
            If _lblCasse_00001.Visible Then
                For indiceNascondi = 0 To tagli.GetLength(0) - 1
                    CType(_panINVENTARIO.Controls("_lblCasse_" & tagli(indiceNascondi)), Label).Visible = False
                Next
                _btnVediCassetto.Text = "VEDI CASSETTO"
            Else
                For indiceMostra = 0 To tagli.GetLength(0) - 1
                    CType(_panINVENTARIO.Controls("_lblCasse_" & tagli(indiceMostra)), Label).Visible = True
                Next
                _btnVediCassetto.Text = "NASCONDI CASSETTO"
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "GESTIONE CASSA GENERICA"

    ''' <summary>
    ''' Prints one block per CashType, headed by its type (1 or 2), and sums each block in cents
    ''' into totali. totali has three slots (ReDim 2), so more than three entries throws and is
    ''' reported by the Catch. With a single entry, totali(1) stays 0 and the whole first total
    ''' counts as the difference.
    ''' </summary>
    Private Sub STAMPA_CancelCashIN(ByVal cash() As CashType)
        Dim indiceCash As Integer
        Dim stampa As String
        Dim totali() As Integer
        Dim importo As String
        Dim taglio As DenominationType
        Dim indiceTaglio As Integer
        Dim valore As String
        Dim totale As Integer
        Try
            stampa = ""
            ReDim totali(2)
            For indiceCash = 0 To cash.Length - 1
                totali(indiceCash) = 0
                ' type is compared numerically through CDbl, so a non-numeric type string throws
                ' here.
                If CDbl(cash(indiceCash).type) = 1 Then
                    stampa &= "    Dettaglio contanti§"
                End If
                If CDbl(cash(indiceCash).type) = 2 Then
                    stampa &= "    Dettaglio contanti resi§"
                End If
                totale = 0
                If Not IsNothing(cash(indiceCash).Denomination) Then
                    For indiceTaglio = 0 To cash(indiceCash).Denomination.Length - 1
                        taglio = cash(indiceCash).Denomination(indiceTaglio)
                        ' fv is in cents. For fv "500" and Piece "3", valore is 5 and importo is
                        ' 15, both shown with two decimals, and totale grows by 1500.
                        importo = Format(CDbl(taglio.Piece) * (CDbl(taglio.fv) / 100), "#,##0.#0")
                        valore = Format(CDbl(taglio.fv) / 100, "#,##0.#0")
                        totale = CInt(totale + CDbl(taglio.Piece) * CInt(taglio.fv))
                        ' The row uses fixed columns. The face value is left-aligned in 15
                        ' characters, the piece count right-aligned in 8 and the amount
                        ' right-aligned in 12. Space throws if a text is longer than its column.
                        stampa = stampa & valore & Space(15 - valore.Length) & Space(8 - taglio.Piece.Length) & taglio.Piece & Space(12 - importo.Length) & importo & "§"
                    Next
                Else
                    stampa &= "           Nothing§"
                End If
                totali(indiceCash) = totale
            Next
            ' Only the first two blocks are compared. If the totals are 5000 and 2000 cents, the
            ' slip states 30.00 € to be returned at the till.
            If totali(0) <> totali(1) Then
                stampa = stampa & New String(" "c, _VG_GLORYCashEVO_PrinterRowMax) & "§"
                stampa = stampa & "Rivolgersi alla cassa§con questo biglietto§per riavere il contante§" & Format((totali(0) - totali(1)) / 100, "#,##0.#0") & " €"
                stampa = stampa & New String(" "c, _VG_GLORYCashEVO_PrinterRowMax) & "§"
            End If
            STAMPA_MATRICE("ANNULLO CARICO DA CASSETTO", 0, stampa)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Formats one CashType as a report and prints it under titolo. Rows with a zero count, Nothing
    ''' entries and any fv outside the listed values are skipped. totale is a Long in cents, and the
    ''' total line is always added when Denomination is not Nothing.
    ''' </summary>
    Private Sub STAMPA_Rapporto(ByVal cash As CashType, Optional ByVal titolo As String = "RAPPORTO")
        Dim stampa As String
        Dim totale As Long
        Dim indice As Integer
        Dim etichettaMoneta, etichettaBanconota As Object
        Try
            stampa = ""
            totale = 0
            If Not IsNothing(cash.Denomination) Then
                For indice = 0 To cash.Denomination.Length - 1
                    If Not IsNothing(cash.Denomination(indice)) Then
                        With cash.Denomination(indice)
                            ' fv is trimmed before matching, so padded face values still fall into
                            ' a case. The two cases differ only in the bracket style, which sets
                            ' coins (up to 200) apart from notes (500 and up).
                            Select Case .fv.Trim()
                                Case "1", "2", "5", "10", "20", "50", "100", "200"
                                    If CInt(.Piece) > 0 Then
                                        etichettaMoneta = "(" & GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) / 100)) & " €) X "
                                        stampa = stampa & GestioneStringhe.UniformaStringa(CStr(etichettaMoneta), 13, False) & GestioneStringhe.UniformaStringa(.Piece, 5, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) * CInt(.Piece) / 100)), 15, False) & "§"
                                        ' For fv "200" and Piece "4", the row shows 8 and totale
                                        ' grows by 800 cents.
                                        totale = CLng(totale + CDbl(.Piece) * CInt(.fv))
                                    End If
                                Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                    If CInt(.Piece) > 0 Then
                                        etichettaBanconota = "[" & GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) / 100)) & " €] X "
                                        stampa = stampa & GestioneStringhe.UniformaStringa(CStr(etichettaBanconota), 13, False) & GestioneStringhe.UniformaStringa(.Piece, 5, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) * CInt(.Piece) / 100)), 15, False) & "§"
                                        totale = CLng(totale + CDbl(.Piece) * CInt(.fv))
                                    End If
                            End Select
                        End With
                    End If
                Next
                ' A blank row _VG_GLORYCashEVO_PrinterRowMax characters wide separates the rows
                ' from the total.
                stampa = stampa & New String(" "c, _VG_GLORYCashEVO_PrinterRowMax) & "§"
                stampa = stampa & GestioneStringhe.UniformaStringa("  TOTALE €   ", 18, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(totale / 100)), 15, False) & "§"
            Else
                stampa &= "           Nothing§"
            End If
            STAMPA_MATRICE(titolo, 0, stampa)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds three sections from the shared _differentialArchive and changes it in place. Its
    ''' Denomination array must hold at least 15 entries in the same order as tagli, because entries
    ''' are matched by position, not by fv. When the call ends, the field holds the label counts.
    ''' Exceptions go back to the caller instead of being shown here.
    ''' </summary>
    Private Sub StampaArchiviazioneDifferenziale()
        Dim tagli() As String
        Dim stampa As String
        Dim nomeLabelPre As String
        Dim indicePre As Integer
        Dim nomeLabelDiff As String
        Dim indiceDiff As Integer
        Dim nomeLabelPost As String
        Dim indicePost As Integer
        Try
            stampa = ""
            tagli = New String() {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}

            stampa &= "    INVENTARIO PRE ARCHIVIAZIONE    §"
            stampa &= "§"
            With _differentialArchive
                For indicePre = 0 To tagli.GetLength(0) - 1
                    nomeLabelPre = "_lblCount_" & Format(CInt(tagli(indicePre)), "00000")
                    ' Rewrites each count through CInt so it prints as a plain number, and throws
                    ' on non-numeric text.
                    .Denomination(indicePre).Piece = CStr(CInt(.Denomination(indicePre).Piece))
                Next
            End With
            ConcatenazioneMatricePreStampa(_differentialArchive, stampa)

            stampa &= "§"
            stampa &= "    DIFFERENZIALE ARCHIVIATO    §"
            stampa &= "§"
            With _differentialArchive
                For indiceDiff = 0 To tagli.GetLength(0) - 1
                    nomeLabelDiff = "_lblCount_" & Format(CInt(tagli(indiceDiff)), "00000")
                    ' Replaces each count with the stored count minus the count shown on the
                    ' label. With a stored count of 10 and a label of 4, the section prints 6. The
                    ' next loop relies on this step having already printed its section.
                    .Denomination(indiceDiff).Piece = CStr(CInt(.Denomination(indiceDiff).Piece) - CInt(CType(_panINVENTARIO.Controls(nomeLabelDiff), Label).Text))
                Next
            End With
            ConcatenazioneMatricePreStampa(_differentialArchive, stampa)

            stampa &= "§"
            stampa &= "    INVENTARIO POST ARCHIVIAZIONE    §"
            stampa &= "§"
            With _differentialArchive
                For indicePost = 0 To tagli.GetLength(0) - 1
                    nomeLabelPost = "_lblCount_" & Format(CInt(tagli(indicePost)), "00000")
                    ' Overwrites the counts with the label values, so the last section shows the
                    ' current inventory.
                    .Denomination(indicePost).Piece = CStr(CInt(CType(_panINVENTARIO.Controls(nomeLabelPost), Label).Text))
                Next
            End With
            ConcatenazioneMatricePreStampa(_differentialArchive, stampa)

            STAMPA_MATRICE("RAPPORTO DI ARCHIVIAZIONE", 0, stampa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same row and total layout as STAMPA_Rapporto, but appends to the caller's string
    ''' through ByRef so that StampaArchiviazioneDifferenziale can chain several sections into one
    ''' print.
    ''' </summary>
    Private Sub ConcatenazioneMatricePreStampa(ByVal cash As CashType, ByRef STRMSG As String)
        Dim totale As Long
        Dim indice As Integer
        Dim etichettaMoneta, etichettaBanconota As Object
        Try
            totale = 0
            If Not IsNothing(cash.Denomination) Then
                For indice = 0 To cash.Denomination.Length - 1
                    If Not IsNothing(cash.Denomination(indice)) Then
                        With cash.Denomination(indice)
                            Select Case .fv.Trim()
                                Case "1", "2", "5", "10", "20", "50", "100", "200"
                                    If CInt(.Piece) > 0 Then
                                        etichettaMoneta = "(" & GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) / 100)) & " €) X "
                                        STRMSG &= GestioneStringhe.UniformaStringa(CStr(etichettaMoneta), 13, False) & GestioneStringhe.UniformaStringa(.Piece, 5, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) * CInt(.Piece) / 100)), 15, False) & "§"
                                        totale = CLng(totale + CDbl(.Piece) * CInt(.fv))
                                    End If
                                Case "500", "1000", "2000", "5000", "10000", "20000", "50000"
                                    If CInt(.Piece) > 0 Then
                                        etichettaBanconota = "[" & GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) / 100)) & " €] X "
                                        STRMSG &= GestioneStringhe.UniformaStringa(CStr(etichettaBanconota), 13, False) & GestioneStringhe.UniformaStringa(.Piece, 5, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(CInt(.fv.Trim()) * CInt(.Piece) / 100)), 15, False) & "§"
                                        totale = CLng(totale + CDbl(.Piece) * CInt(.fv))
                                    End If
                            End Select
                        End With
                    End If
                Next
                STRMSG = STRMSG & New String(" "c, _VG_GLORYCashEVO_PrinterRowMax) & "§"
                STRMSG &= GestioneStringhe.UniformaStringa("  TOTALE €   ", 18, True) & " = " & GestioneStringhe.UniformaStringa(GestioneMatematica.stdFRM(CDec(totale / 100)), 15, False) & "§"
            Else
                STRMSG = STRMSG & "           Nothing§"
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh CashType from the "_lblCount_" labels and prints it as a verification report.
    ''' </summary>
    Private Sub StampaArchiviazione()
        Dim cashArchivio As CashType
        Dim tagli() As String
        Dim denominazioni() As DenominationType
        Dim nomeLabel As String
        Dim indice As Integer
        Try
            cashArchivio = New CashType
            tagli = New String() {"1", "2", "5", "10", "20", "50", "100", "200", "500", "1000", "2000", "5000", "10000", "20000", "50000"}
            ' The upper bound of 15 creates 16 slots, but only 15 are filled. The last one stays
            ' Nothing, and STAMPA_Rapporto skips it.
            denominazioni = New DenominationType(15) {}
            cashArchivio.type = CStr(FCC_REQ_COLLECTION_CASH_INFO)
            cashArchivio.Denomination = denominazioni
            With cashArchivio
                For indice = 0 To tagli.GetLength(0) - 1
                    .Denomination(indice) = New DenominationType
                    ' Face values of 500 and up are tagged with DEVID_RBW100, and lower values
                    ' with DEVID_RCW100.
                    If 500 <= Integer.Parse(tagli(indice)) Then
                        .Denomination(indice).devid = CStr(DEVID_RBW100)
                    Else
                        .Denomination(indice).devid = CStr(DEVID_RCW100)
                    End If
                    .Denomination(indice).Status = CStr(0)
                    .Denomination(indice).cc = "EUR"
                    .Denomination(indice).fv = tagli(indice)
                    nomeLabel = "_lblCount_" & Format(CInt(tagli(indice)), "00000")
                    ' Piece takes the raw label text. Non-numeric text makes CInt throw inside
                    ' STAMPA_Rapporto, which reports the error there.
                    .Denomination(indice).Piece = CType(_panINVENTARIO.Controls(nomeLabel), Label).Text
                Next
            End With
            STAMPA_Rapporto(cashArchivio, "RAPPORTO VERIFICA")

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when statoController is 11. Both buffers are reset before the dialog so that
    ''' values left from an earlier keypad use do not decide this request.
    ''' </summary>
    Private Sub _btnPrelievo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnPrelievo.Click
        Try
            If statoController = 11 Then
                _bufferTastierino = 0
                _bufferAnnulloTastierino = False
                _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da emettere...", 0D, False, True, False, 2, True)
                ' ShowDialog blocks until the keypad closes. Any confirmed value reaches
                ' _bufferTastierino through RicezioneDaTastierino before the next lines read it.
                _tastNum.ShowDialog()
                _tastNum.Dispose()
                _tastNum = Nothing
                If Not _bufferAnnulloTastierino Then
                    ' The value is turned into cents, so 12.34 becomes 1234. Convert.ToInt32
                    ' rounds a Decimal half to even, and a value too large for Integer throws
                    ' OverflowException, which the Catch reports.
                    Dim importo As Integer = Convert.ToInt32(_bufferTastierino * 100)
                    If importo < 0 Then
                        Msg.Info("Importo negativo non consentito.", True, 0)
                        Exit Sub
                    End If
                    ' The accepted range is 0 to 999999 cents, which is 9999.99 in currency.
                    If importo > 999999 Then
                        Msg.Info("Importo superiore al massimo consentito.", True, 0)
                        Exit Sub
                    End If
                    ' The amount is stored negative so that a withdrawal differs from a deposit,
                    ' which stores the same value positive.
                    _importoPagamentoErogazione = 0 - importo
                    Me.Refresh()
                    ' The state is set before FUNC_StartCashin so that the cash-in starts with the
                    ' controller already at 45.
                    statoController = 45
                    _destinazioneStartCashinOperationCompletedDIVERSA = False
                    FUNC_StartCashin()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as _btnPrelievo_Click, but keeps the amount positive.
    ''' </summary>
    Private Sub _btnDeposito_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnDeposito.Click
        Try
            If statoController = 11 Then
                _bufferTastierino = 0
                _bufferAnnulloTastierino = False
                _tastNum = New V006_CommonKeypad(Me.ParentForm, "Inserire il totale da incassare...", 0D, False, True, False, 2, True)
                _tastNum.ShowDialog()
                _tastNum.Dispose()
                _tastNum = Nothing
                If Not _bufferAnnulloTastierino Then
                    Dim importo As Integer = Convert.ToInt32(_bufferTastierino * 100)
                    If importo < 0 Then
                        Msg.Info("Importo negativo non consentito.", True, 0)
                        Exit Sub
                    End If
                    If importo > 999999 Then
                        Msg.Info("Importo superiore al massimo consentito.", True, 0)
                        Exit Sub
                    End If
                    _importoPagamentoErogazione = importo
                    Me.Refresh()
                    statoController = 45
                    _destinazioneStartCashinOperationCompletedDIVERSA = False
                    FUNC_StartCashin()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' One button with two roles. In state 11 with _guidance "IDLE", it starts a cash-in with
    ''' amount 0 and the DIVERSA flag set to True. In state 1000, it moves to 1010 and ends the
    ''' cash-in.
    ''' </summary>
    Private Sub _btnCambio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnCambio.Click
        Try
            ' Because VB "And" does not short-circuit, both conditions are evaluated every time.
            If statoController = 11 And _guidance = "IDLE" Then
                _importoPagamentoErogazione = 0
                _destinazioneStartCashinOperationCompletedDIVERSA = True
                FUNC_StartCashin()
            End If
            If statoController = 1000 Then
                statoController = 1010
                FUNC_EndCashin()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Only records a zero amount and moves to state 1025. No device call is made here, so whatever
    ''' handles state 1025 must act on it.
    ''' </summary>
    Private Sub _btnPrelievoDettagliato_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnPrelievoDettagliato.Click
        Try
            If statoController = 11 And _guidance = "IDLE" Then
                _importoPagamentoErogazione = 0
                statoController = 1025
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Controlli"

#End Region
#Region "Eventi"

    ''' <summary>
    ''' Handles the keypad's confirmation and stores the value and percentage flag for the button
    ''' handler waiting on ShowDialog. suSingolo is not used.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Values changed while typing are not acted on. Only a confirmed value reaches
    ''' _bufferTastierino.
    ''' </summary>
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region
End Class
