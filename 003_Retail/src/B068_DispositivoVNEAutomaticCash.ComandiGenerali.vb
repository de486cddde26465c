' A single click handler sends numbered commands to a cash device and shows what comes back. It
' reads a two-digit code from the clicked button's name and builds a small JSON string whose
' "tipo" is that code, plus fields taken from text boxes, a radio button, date pickers or form
' fields. It hands that string to EseguiCMD and then reads outputStatus and outputBody as the
' reply. Most commands ignore the reply: the abort command checks it for success, and the state
' command fills the banknote and coin labels and totals. Commands that change the device's state
' are refused while a payment or dispensing code is set on the form, and every exception ends in
' one traced error message.
Imports System.Windows.Forms
Imports System.Web.Script.Serialization

Partial Public Class B068_DispositivoVNEAutomaticCash
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles 18 buttons, one for each Case below. Each button's name must follow the pattern
    ''' "_btnCMD_NN", because the code is taken from characters 9 and 10 of the name. A new button
    ''' needs both a Handles entry and a matching Case, or its click does nothing.
    ''' </summary>
    Private Sub _btnCMD_GENERAL_Click(sender As Object, e As EventArgs) Handles _
        _btnCMD_02.Click, _
        _btnCMD_03.Click, _
        _btnCMD_05.Click, _
        _btnCMD_11.Click, _
        _btnCMD_12.Click, _
        _btnCMD_20.Click, _
         _btnCMD_30.Click, _
         _btnCMD_31.Click, _
         _btnCMD_40.Click, _
         _btnCMD_41.Click, _
         _btnCMD_50.Click, _
         _btnCMD_51.Click, _
         _btnCMD_55.Click, _
         _btnCMD_60.Click, _
         _btnCMD_65.Click, _
         _btnCMD_70.Click, _
         _btnCMD_71.Click, _
         _btnCMD_72.Click

        ' Declared as Byte, so the two-character text from Mid is converted implicitly. For
        ' example, "05" becomes 5. A name whose characters 9 and 10 are not digits raises a
        ' conversion error, which is caught at the end.
        Dim codiceCMD As Byte
        Dim outputJSON As String
        Dim outputBody As String
        ' Left at its default until EseguiCMD runs. Only the abort command reads it afterwards.
        Dim outputStatus As System.Net.HttpStatusCode

        Try
            ' Worked example: for "_btnCMD_55", characters 9 and 10 are "55", so codiceCMD = 55.
            codiceCMD = Mid(DirectCast(sender, Control).Name, 9, 2)
            outputJSON = ""
            outputBody = ""

            ' Each Case compares the numeric code. A code with no Case passes through without
            ' sending anything.
            Select Case codiceCMD

                ' The id comes from the pending-payment box through CLng. With text 123 the
                ' request is {"tipo":2,"id":123}. Empty or non-numeric text throws and reaches the
                ' Catch, so nothing is sent.
                Case Is = 2 'CMD: PAGAMENTO - SELECT
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """id"":" & CLng(_txtPagamentoPendente.Text) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Abort only makes sense while a payment code is set. Otherwise the handler
                ' returns silently, with no message and no request.
                Case Is = 3 'CMD: PAGAMENTO - ABORT

                    If _codicePagamentoInCorso.Trim = "" Then
                        Exit Sub
                    End If

                    ' tipo_annullamento is 1 when partial payment is accepted and 2 otherwise. The
                    ' id is read from the same pending-payment box as the select command.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """id"":" & CLng(_txtPagamentoPendente.Text) & "," & _
                                 """tipo_annullamento"":" & IIf(_rdbAccettaPagamentoParziale.Checked, "1", "2") & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                    ' A non-OK HTTP status ends the handler here with the same info message used
                    ' for the other failures below.
                    If outputStatus <> Net.HttpStatusCode.OK Then
                        Msg.Info("Annullamento non riuscito.", True, 0)
                        Exit Sub
                    End If

                    'Elaborazione valori in uscita (per evidenziare anomalie/errori)
                    Dim oServer As New JavaScriptSerializer
                    ' With JavaScriptSerializer, a JSON object becomes a Dictionary(Of String,
                    ' Object), so resultSer("req_status") is a late-bound key lookup.
                    Dim resultSer As Object = oServer.Deserialize(Of Object)(outputBody)
                    ' A body that deserializes to Nothing, such as JSON null, is treated as a
                    ' failed abort.
                    If IsNothing(resultSer) Then
                        Msg.Info("Annullamento non riuscito.", True, 0)
                        Exit Sub
                    ElseIf resultSer("req_status") <> 1 Then
                        Msg.Info("Annullamento non riuscito.", True, 0)
                        Exit Sub
                    End If

                ' The enable commands (5, 12, 31) and several others send only the code, as
                ' {"tipo":5}.
                Case Is = 5 'CMD: PAGAMENTO - ENABLE
                    outputJSON = "{" & _
                             """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Same shape as the payment select, but the id is read from the pending-withdrawal
                ' box.
                Case Is = 11 'CMD: PRELIEVO - SELECT
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """id"":" & CLng(_txtPrelievoPendente.Text) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 12 'CMD: PRELIEVO - ENABLE
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Status query. Unlike the other commands, its reply body is parsed and spread
                ' over the form.
                Case Is = 20 'CMD: STATO - GET STATE

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                    'Elaborazione valori in uscita

                    Dim oServer As New JavaScriptSerializer
                    ' If the body deserializes to Nothing, every label keeps its previous value.
                    ' Any missing key in a non-null reply throws and reaches the Catch, which can
                    ' leave the labels partly updated.
                    Dim resultSer As Object = oServer.Deserialize(Of Object)(outputBody)
                    If Not IsNothing(resultSer) Then

                        'Riciclatore

                        _lblNoteState.Text = "Stato riciclatore - Err: " & resultSer("recycler")("error") & " Msg: " & resultSer("recycler")("mess")

                        ' Each recycler slot is a nested object with "valore", "quantita" and an
                        ' alert field. valore × quantita is summed below in hundredths of the
                        ' displayed currency unit.
                        Dim _dicBanconota_1 As Dictionary(Of String, Object) = resultSer("recycler")("banconota_1")
                        ' The picture is chosen from the slot's value, and the level colour from
                        ' the slot's "alert" entry.
                        _pcbBanconota_1.BackgroundImage = GetImmagineByTaglio(CInt(_dicBanconota_1("valore")))
                        _lblBanconota_1Level.BackColor = GetColorByLevel(_dicBanconota_1, "alert")
                        _lblBanconota_1QTA.Text = CInt(_dicBanconota_1("quantita"))

                        Dim _dicBanconota_2 As Dictionary(Of String, Object) = resultSer("recycler")("banconota_2")
                        _pcbBanconota_2.BackgroundImage = GetImmagineByTaglio(CInt(_dicBanconota_2("valore")))
                        _lblBanconota_2Level.BackColor = GetColorByLevel(_dicBanconota_2, "alert")
                        _lblBanconota_2QTA.Text = CInt(_dicBanconota_2("quantita"))

                        Dim _dicBanconota_3 As Dictionary(Of String, Object) = Nothing
                        ' _VG_VNEAutomaticCash_NoteNumber sets how many slots are read. Slots 1
                        ' and 2 are always read, while slots 3, 4 and 5 are read only when the
                        ' count exceeds 2, 3 and 4. For example, with a count of 3, slots 4 and 5
                        ' stay Nothing and their controls are left unchanged.
                        If _VG_VNEAutomaticCash_NoteNumber > 2 Then
                            _dicBanconota_3 = resultSer("recycler")("banconota_3")
                            _pcbBanconota_3.BackgroundImage = GetImmagineByTaglio(CInt(_dicBanconota_3("valore")))
                            _lblBanconota_3Level.BackColor = GetColorByLevel(_dicBanconota_3, "alert")
                            _lblBanconota_3QTA.Text = CInt(_dicBanconota_3("quantita"))
                        End If

                        Dim _dicBanconota_4 As Dictionary(Of String, Object) = Nothing
                        If _VG_VNEAutomaticCash_NoteNumber > 3 Then
                            _dicBanconota_4 = resultSer("recycler")("banconota_4")
                            _pcbBanconota_4.BackgroundImage = GetImmagineByTaglio(CInt(_dicBanconota_4("valore")))
                            _lblBanconota_4Level.BackColor = GetColorByLevel(_dicBanconota_4, "alert")
                            _lblBanconota_4QTA.Text = CInt(_dicBanconota_4("quantita"))
                        End If

                        Dim _dicBanconota_5 As Dictionary(Of String, Object) = Nothing
                        If _VG_VNEAutomaticCash_NoteNumber > 4 Then
                            _dicBanconota_5 = resultSer("recycler")("banconota_5")
                            _pcbBanconota_5.BackgroundImage = GetImmagineByTaglio(CInt(_dicBanconota_5("valore")))
                            _lblBanconota_5Level.BackColor = GetColorByLevel(_dicBanconota_5, "alert")
                            _lblBanconota_5QTA.Text = CInt(_dicBanconota_5("quantita"))
                        End If

                        ' The sum uses the same count thresholds as above, so a Nothing dictionary
                        ' is never indexed. Worked example: slot 1 has valore 500 and quantita 4,
                        ' and slot 2 has valore 1000 and quantita 2. That gives 2000 + 2000 =
                        ' 4000.
                        Dim _subTotBanc As Integer = CInt(_dicBanconota_1("valore")) * CInt(_dicBanconota_1("quantita")) + CInt(_dicBanconota_2("valore")) * CInt(_dicBanconota_2("quantita"))
                        If _VG_VNEAutomaticCash_NoteNumber > 2 Then _subTotBanc += CInt(_dicBanconota_3("valore")) * CInt(_dicBanconota_3("quantita"))
                        If _VG_VNEAutomaticCash_NoteNumber > 3 Then _subTotBanc += CInt(_dicBanconota_4("valore")) * CInt(_dicBanconota_4("quantita"))
                        If _VG_VNEAutomaticCash_NoteNumber > 4 Then _subTotBanc += CInt(_dicBanconota_5("valore")) * CInt(_dicBanconota_5("quantita"))

                        ' Dividing by 100 converts hundredths to units, so 4000 shows as 40.00.
                        ' The decimal separator follows the current culture.
                        _lblNoteSubTot.Text = Format(_subTotBanc / 100, "0.00") & " €"

                        ' The stacker arrives as a single amount rather than per-denomination
                        ' counts, so it is added straight into the note total.
                        Dim _stackerBanconote As Integer = CInt(resultSer("recycler")("stacker"))
                        _lblNoteStacker.Text = Format(_stackerBanconote / 100, "0.00") & " €"

                        _lblNoteTotale.Text = Format((_subTotBanc + _stackerBanconote) / 100, "0.00") & " €"

                        'Hopper

                        _lblCoinState.Text = "Stato hopper - Err: " & resultSer("hopper")("error") & " Msg: " & resultSer("hopper")("mess")

                        ' The hopper is one flat object holding "moneta_N" counts and
                        ' "moneta_N_alert" entries. N is the coin's value in hundredths.
                        Dim _dicHopper As Dictionary(Of String, Object) = resultSer("hopper")
                        _lbl001Level.BackColor = GetColorByLevel(_dicHopper, "moneta_1_alert")
                        _lbl002Level.BackColor = GetColorByLevel(_dicHopper, "moneta_2_alert")
                        _lbl005Level.BackColor = GetColorByLevel(_dicHopper, "moneta_5_alert")
                        _lbl010Level.BackColor = GetColorByLevel(_dicHopper, "moneta_10_alert")
                        _lbl020Level.BackColor = GetColorByLevel(_dicHopper, "moneta_20_alert")
                        _lbl050Level.BackColor = GetColorByLevel(_dicHopper, "moneta_50_alert")
                        _lbl100Level.BackColor = GetColorByLevel(_dicHopper, "moneta_100_alert")
                        _lbl200Level.BackColor = GetColorByLevel(_dicHopper, "moneta_200_alert")
                        _lbl001QTA.Text = CInt(_dicHopper("moneta_1"))
                        _lbl002QTA.Text = CInt(_dicHopper("moneta_2"))
                        _lbl005QTA.Text = CInt(_dicHopper("moneta_5"))
                        _lbl010QTA.Text = CInt(_dicHopper("moneta_10"))
                        _lbl020QTA.Text = CInt(_dicHopper("moneta_20"))
                        _lbl050QTA.Text = CInt(_dicHopper("moneta_50"))
                        _lbl100QTA.Text = CInt(_dicHopper("moneta_100"))
                        _lbl200QTA.Text = CInt(_dicHopper("moneta_200"))

                        ' Each count is multiplied by the value in its key. For example, 3 coins
                        ' of 50 and 2 of 200 give 150 + 400 = 550, shown as 5.50. Only these eight
                        ' keys are read, so a coin type absent from this list is not counted.
                        Dim _subTotHopper As Integer = CInt(_dicHopper("moneta_1")) * 1 + _
                                                       CInt(_dicHopper("moneta_2")) * 2 + _
                                                       CInt(_dicHopper("moneta_5")) * 5 + _
                                                       CInt(_dicHopper("moneta_10")) * 10 + _
                                                       CInt(_dicHopper("moneta_20")) * 20 + _
                                                       CInt(_dicHopper("moneta_50")) * 50 + _
                                                       CInt(_dicHopper("moneta_100")) * 100 + _
                                                       CInt(_dicHopper("moneta_200")) * 200

                        _lblCoinSubTot.Text = Format(_subTotHopper / 100, "0.00") & " €"

                        Dim _stackerMoneta As Integer = CInt(resultSer("hopper")("stacker"))
                        _lblCoinStacker.Text = Format(_stackerMoneta / 100, "0.00") & " €"

                        _lblCoinTotale.Text = Format((_subTotHopper + _stackerMoneta) / 100, "0.00") & " €"

                        ' The grand total adds the note subtotal, the note stacker, the coin
                        ' subtotal and the coin stacker. All four are in hundredths, so they are
                        ' summed before the single division.
                        _lblGRANTotale.Text = Format((_subTotBanc + _stackerBanconote + _subTotHopper + _stackerMoneta) / 100, "0.00") & " €"

                    End If

                Case Is = 30 'CMD: DISPENSER - SELECT

                    ' Commands 30, 31, 40, 41, 50, 51, 55 and 60 share this guard. A non-blank
                    ' payment code or dispensing code blocks them. Other commands have no such
                    ' guard, and abort (3) instead needs a payment code.
                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando
                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 31 'CMD: DISPENSER - ENABLE

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 40 'CMD: RACCOLTA - ESEGUI

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    ' _codiceOperatoreINTERO is concatenated without quotes. Its text must
                    ' therefore already be a valid JSON literal, such as a number, or the request
                    ' body is not valid JSON.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """opName"":" & _codiceOperatoreINTERO & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Guarded like the other state-changing commands, and the request carries only the
                ' code.
                Case Is = 41 'CMD: MODALITA SPECIALE 1

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Reset sends only the code. Its reply is ignored, like that of every command
                ' except 3 and 20.
                Case Is = 50 'CMD: RESET

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 51 'CMD: FLUSH - CASH

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 55 'CMD: FLUSH - PULSANTE ANNULLAMENTO

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    ' wait_timeout is fixed at 0 in the request.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """wait_timeout"":" & 0 & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 60 'CMD: CASSA

                    If _codicePagamentoInCorso.Trim <> "" Or _codiceErogazioneInCorso.Trim <> "" Then
                        Msg.Info("Transazione in corso.", True, 0)
                        Exit Sub
                    End If

                    ' Same request shape as command 40: the code plus the unquoted operator value.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """opName"":" & _codiceOperatoreINTERO & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                ' Reads the id from the pending-payment box, like command 2, and is not guarded by
                ' the transaction check.
                Case Is = 65 'CMD: ANNULLAMENTO - SELECT
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """id"":" & CLng(_txtPagamentoPendente.Text) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 70 'CMD: GESTIONE - CONTABILITA BANCONOTE

                    ' Both pickers are turned into whole seconds since the fixed reference
                    ' DateTime in the code, with no time-zone conversion. A picker value one day
                    ' after the reference gives 86400. CLng rounds any fractional second.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """start_date"":" & CLng((_dtpDAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & "," & _
                                 """end_date"":" & CLng((_dtpAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 71 'CMD: GESTIONE - CONTABILITA MONETE

                    ' Same date window and conversion as command 70; only the code differs.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """start_date"":" & CLng((_dtpDAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & "," & _
                                 """end_date"":" & CLng((_dtpAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

                Case Is = 72 'CMD: GESTIONE - CONTABILITA AUTOMATE

                    ' Same date window and conversion as commands 70 and 71.
                    outputJSON = "{" & _
                                 """tipo"":" & CInt(codiceCMD) & "," & _
                                 """start_date"":" & CLng((_dtpDAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & "," & _
                                 """end_date"":" & CLng((_dtpAL.Value - New DateTime(1970, 1, 1)).TotalSeconds) & _
                                 "}"

                    'Esecuzione del comando

                    EseguiCMD(outputJSON, outputStatus, outputBody, False)

            End Select

        Catch ex As Exception
            ' Every failure in the handler ends here: conversion errors from names or text boxes,
            ' missing reply keys, and exceptions from EseguiCMD. Each is reported through
            ' GestioneErrori.TraceErr with the global error root and mode.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
