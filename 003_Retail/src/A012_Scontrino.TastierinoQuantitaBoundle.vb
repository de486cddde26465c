' Builds and sends kitchen-printer notices for a bill, drives the on-screen quantity keypad of the
' receipt, and sells bundles picked from touch buttons. Each STAMPA_MSG_* method reads the bill
' description through REG_getDescrizioneConto, lays out a fixed multi-line text and passes it with
' a category code to InviaMessaggioComande. The keypad handlers share the _txtTastierinoOutput
' text and stringaDisplayGeneral, then hand focus back to _txtCodArticolo through REFOCUS; the OK
' button parses that text into a quantity for the current grid row. The bundle path runs
' CheckIsInBoundle, then PopolaTabellaBoundle, then SellBoundle, which checks expiry through
' CheckIsNotExpired, and falls back to normal article entry when no bundle applies.
Imports System.Data.SqlClient

Partial Public Class A012_Scontrino
    Inherits System.Windows.Forms.UserControl

#Region " STAMPA MESSAGGI SU STAMPANTE COMANDE "

    ''' <summary>
    ''' Sends a bill-reset notice unless the removed-product setting is the text FALSE; case and
    ''' surrounding spaces are ignored, so " false " also skips it. Any error is shown through
    ''' Msg.Err and not passed to the caller.
    ''' </summary>
    Private Sub STAMPA_MSG_CONTO_AZZERATO(ByVal codiceCategoria As String, ByVal numeroConto As Long, ByVal nomeUtente As String)
        Try

            If (Libreria_Impostazioni._VG_SCONTRINO_MsgProdRimossoSuComanda.Trim.ToUpper = "FALSE") Then
                Exit Sub
            End If

            ' The same lookup with the same flags is used by every notice in this region, so all
            ' notices name the bill the same way.
            Dim descConto As String = REG_getDescrizioneConto(numeroConto, True, False)
            Dim descrizioneMsg As String = "§ CONTO AZZERATO " & vbCrLf & "   " & vbCrLf & _
         "ç" & descConto & vbCrLf & _
         "   " & vbCrLf & _
         "   " & vbCrLf & _
         "Cameriere: " & nomeUtente & vbCrLf & _
         "   " & vbCrLf & _
         "   " & Now.ToString & vbCrLf
            InviaMessaggioComande(codiceCategoria, descrizioneMsg)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a removed-product notice. The heading is the configured removed-product text when that
    ''' setting is not blank, otherwise "PROD. RIMOSSO".
    ''' </summary>
    Private Sub STAMPA_MSG_PRODOTTO_ELIMINATO(ByVal descProdotto As String, ByVal codiceCategoria As String, ByVal quantitaComanda As Decimal, ByVal numeroConto As Long, ByVal nomeUtente As String)
        Try


            Dim descConto As String = REG_getDescrizioneConto(numeroConto, True, False)
            Dim descMsg As String = "PROD. RIMOSSO"
            If (Libreria_Impostazioni._VG_SCONTRINO_MsgProdRimossoSuComanda.Trim <> "") Then
                descMsg = Libreria_Impostazioni._VG_SCONTRINO_MsgProdRimossoSuComanda
            End If
            Dim descrizioneMsg As String = "§ " & descMsg & " " & vbCrLf & _
            "   " & vbCrLf & _
            "ç" & descConto & vbCrLf & _
            "   " & vbCrLf & _
            "   " & vbCrLf & _
            "Cameriere: " & nomeUtente & vbCrLf & _
            "   " & vbCrLf & _
         "   " & vbCrLf & _
            "ç-" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdotto, vbCrLf, vbCrLf & "§") & vbCrLf & _
             "   " & vbCrLf & _
          "   " & vbCrLf & _
          "   " & Now.ToString & vbCrLf
            InviaMessaggioComande(codiceCategoria, descrizioneMsg)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a notice that a product moved from one course or output to another, naming both the
    ''' previous and the new value, followed by the quantity and the description.
    ''' </summary>
    Private Sub STAMPA_MSG_USCITA_CAMBIATA(ByVal descProdotto As String, ByVal codiceCategoria As String, ByVal quantitaComanda As Decimal, ByVal numeroConto As Long, ByVal uscitaPrecedente As String, ByVal uscitaAttuale As String, ByVal nomeUtente As String)
        Try

            Dim descConto As String = REG_getDescrizioneConto(numeroConto, True, False)

            Dim descrizioneMsg As String = "§ USCITA CAMBIATA " & vbCrLf & _
            "§ DA " & uscitaPrecedente & " A " & uscitaAttuale & vbCrLf & _
                "   " & vbCrLf & _
             "ç" & descConto & vbCrLf & _
             "   " & vbCrLf & _
             "   " & vbCrLf & _
             "Cameriere: " & nomeUtente & vbCrLf & _
             "   " & vbCrLf & _
          "   " & vbCrLf & _
             "§" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdotto, vbCrLf, vbCrLf & "§") & vbCrLf & _
              "   " & vbCrLf & _
           "   " & vbCrLf & _
           "   " & Now.ToString & vbCrLf
            InviaMessaggioComande(codiceCategoria, descrizioneMsg)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a product-changed notice that shows the old description and then the new one. Both use
    ''' the same quantity, because only the text of the row changed.
    ''' </summary>
    Private Sub STAMPA_MSG_DESCRIZIONE_CAMBIATA(ByVal descProdottoPRIMA As String, ByVal descProdottoDOPO As String, ByVal codiceCategoria As String, ByVal quantitaComanda As Decimal, ByVal numeroConto As Long, ByVal nomeUtente As String)
        Try

            Dim descConto As String = REG_getDescrizioneConto(numeroConto, True, False)

            Dim descrizioneMsg As String = "§PROD. MODIFICATO " & vbCrLf & _
                "   " & vbCrLf & _
             "ç" & descConto & vbCrLf & _
             "   " & vbCrLf & _
             "   " & vbCrLf & _
             "Cameriere: " & nomeUtente & vbCrLf & _
             "   " & vbCrLf & _
             "   " & vbCrLf & _
             "§" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdottoPRIMA, vbCrLf, vbCrLf & "§") & vbCrLf & _
             "   " & vbCrLf & _
             "§CAMBIATO IN..." & vbCrLf & _
             "   " & vbCrLf & _
             "§" & Convert.ToSingle(quantitaComanda) & " " & Replace(descProdottoDOPO, vbCrLf, vbCrLf & "§") & vbCrLf & _
              "   " & vbCrLf & _
              "   " & vbCrLf & _
              "   " & Now.ToString & vbCrLf
            InviaMessaggioComande(codiceCategoria, descrizioneMsg)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a "prepare" notice for a new order line. Unlike the other notices it labels the user
    ''' as Operatore instead of Cameriere.
    ''' </summary>
    Private Sub STAMPA_MSG_ORDINAZIONE(ByVal descProdotto As String, ByVal codiceCategoria As String, ByVal quantitaOrdine As Decimal, ByVal numeroConto As Long, ByVal nomeUtente As String)
        Try

            Dim descConto As String = REG_getDescrizioneConto(numeroConto, True, False)

            Dim descrizioneMsg As String = "§ PREPARARE..." & vbCrLf & _
                "   " & vbCrLf & _
                "ç" & descConto & vbCrLf & _
             "   " & vbCrLf & _
             "   " & vbCrLf & _
             "Operatore: " & nomeUtente & vbCrLf & _
             "   " & vbCrLf & _
             "   " & vbCrLf & _
             "ç" & Convert.ToSingle(quantitaOrdine) & " " & Replace(descProdotto, vbCrLf, vbCrLf & "§") & vbCrLf & _
              "   " & vbCrLf & _
              "   " & vbCrLf & _
              "   " & Now.ToString & vbCrLf
            InviaMessaggioComande(codiceCategoria, descrizioneMsg)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds the closing block of an order ticket from the ComandaPersonalizzata setting. Any
    ''' value other than 0, 100 or 200, or any error, leaves the default "---".
    ''' </summary>
    Private Function REG_getCodaComanda(ByVal CG As Long, ByVal CS As Long, ByVal stampaNumeroOrdinazione As Boolean, ByVal numOrdG As Long, ByVal descrizioneOrdine As String) As String
        REG_getCodaComanda = "---"
        Try
            Select Case Libreria_Impostazioni._VG_SCONTRINO_ComandaPersonalizzata
                Case 0
                    If (Libreria_Impostazioni._VG_SCONTRINO_EvidenziaNumeroComande = False) Then
                        ' With CG = 12 and CS = 3 this gives "Numero comande: 12", the current
                        ' date and time, then "Comanda: 3", each on its own line.
                        REG_getCodaComanda = "Numero comande: " & CG & vbCrLf & Now.ToString & vbCrLf & "Comanda: " & CS
                    Else
                        ' In the highlighted layout the count moves to its own line behind a "§"
                        ' prefix, and the rest of the block stays the same.
                        REG_getCodaComanda = "Numero comande: " & vbCrLf & "§" & CG & vbCrLf & Now.ToString & vbCrLf & "Comanda: " & CS
                    End If
                    If stampaNumeroOrdinazione Then
                        ' The order number is added only when descrizioneOrdine is blank. A
                        ' non-blank description leaves the block unchanged, and a Nothing
                        ' description raises an error that falls through to "---".
                        If descrizioneOrdine.Trim <> "" Then
                        Else
                            REG_getCodaComanda = REG_getCodaComanda & vbCrLf & vbCrLf & "ORDINAZIONE : " & numOrdG
                        End If
                    End If
                Case 100
                    ' The prefix string is written out exactly as it stands, followed by the
                    ' count, a blank line and the timestamp.
                    REG_getCodaComanda = "ↄF1030" & CG & vbCrLf & vbCrLf & Now.ToString
                Case 200
                    REG_getCodaComanda = Now.ToString
            End Select
        Catch ex As Exception
            REG_getCodaComanda = "---"
        End Try
    End Function



#Region " F U N Z I O N I LEGATE AL TASTIERINO DI INPUT QUANTITA' RIGHE "

#Region " PULSANTI SWITCH "

    ' RESET FOCUS 
    ' ------------------------------------------------------------------------------------------
    Sub REFOCUS(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtCodOperatore.GotFocus, _txtArticoliNumber.GotFocus, _txtConto.GotFocus, _txtCodCliente.GotFocus, _gridDataNEW.GotFocus
        ' Whenever any of the listed inputs or the grid gets focus, focus moves back to the
        ' article code box, so scanner and keyboard input always lands there.
        Try

            Me._txtCodArticolo.Focus()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPULS_FN01_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_FN01.Click
        Try

            ' *** Se ho aperto i reparti allora li chiudo e riporto il focus sulla txtcodiceart nella sub
            If (Me._gridArticoli.Visible = True) Then
                Me._gridArticoli.Visible = False
                Me._txtCodArticolo.Text = ""
            Else
                ' *** Altrimenti simulo la pressione del tasto spazio
                SendKeys.Send(" ")
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPULS_FN02_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_FN02.Click
        Try


            ' Changing variants is allowed only when the restaurant module is on. Otherwise a
            ' localized message is shown and nothing else happens.
            If (Not Guardian._Mod_RISTORANTE) Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & _
                Localizzazione._DG("88880603") & vbCrLf & _
                Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If (_gridDataNEW.Rows.Count = 0) Then
                Exit Sub
            End If
            ' The grid row index is used directly as an index into _tbScontrino, so grid rows and
            ' table rows must stay in the same order.
            Dim numero_riga As Integer = Me._gridDataNEW.CurrentRow.Index
            If (numero_riga < 0) Then
                Exit Sub
            Else
                Dim righeScontrino As DataRowCollection = Me._tbScontrino.Rows

                Dim idRigaArticolo As Long = righeScontrino(numero_riga)("IDRIGA")
                Dim codiceProdotto As String = righeScontrino(numero_riga)("CODARTICOLO")
                Dim descProdottoCorrente As String = righeScontrino(numero_riga)("DESCRIZIONE")

                ' Beach and hotel products are left alone: no variant dialog is opened for them
                ' and no notice is sent.
                If (SELRILIA_IS_PRODOTTO_SPIAGGIA(codiceProdotto) = True) Then
                    Exit Sub
                End If

                If (EXCELSIOR_IS_PRODOTTO_HOTEL(codiceProdotto)) Then
                    Exit Sub
                End If

                ' The dialog works on the row by product code and description. It is disposed
                ' right after it closes, and the new state of the row is then read back from
                ' storage by IDRIGA.
                Dim formSelezioneVariante As B020_SelezioneVariante = New B020_SelezioneVariante(Me, Nothing, 0, 0, codiceProdotto, descProdottoCorrente)
                With formSelezioneVariante
                    .ShowDialog(Me)
                    .Dispose()
                End With
                formSelezioneVariante = Nothing

                Dim quantitaComanda As Decimal = 0
                Dim categoriaComanda As String = ""
                Dim descProdottoNuovo As String = ""
                Dim numeroConto As Long = -1
                GetQuantitaComanda_byRiga(idRigaArticolo, quantitaComanda, categoriaComanda, descProdottoNuovo, numeroConto)
                ' A notice goes to the printer only when part of the row was already sent as an
                ' order (quantity above 0) and the description actually changed. A row not yet
                ' sent needs no correction notice.
                If ((quantitaComanda > 0) AndAlso (descProdottoCorrente <> descProdottoNuovo)) Then
                    STAMPA_MSG_DESCRIZIONE_CAMBIATA(GetDescrizioneVisualizzata(descProdottoCorrente, False), GetDescrizioneVisualizzata(descProdottoNuovo, False), categoriaComanda, quantitaComanda, numeroConto, Operatore._nome)
                End If

                Me.REFOCUS(Nothing, Nothing)

            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Clears both the keypad text and its display copy, then returns focus to the article code
    ''' box. The OK button calls it at the end of every run that gets past the permission checks.
    ''' </summary>
    Private Sub RESET_TASTIERINO_QUANTITA()
        Try
            Me._txtTastierinoOutput.Text = ""
            stringaDisplayGeneral = ""
            REFOCUS(Nothing, Nothing)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPULS_NUMERO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_2.Click, _btnPULS_1.DoubleClick, _btnPULS_6.DoubleClick, _btnPULS_1.Click, _btnPULS_6.Click, _btnPULS_2.DoubleClick, _btnPULS_3.DoubleClick, _btnPULS_3.Click, _btnPULS_7.DoubleClick, _btnPULS_7.Click, _btnPULS_8.DoubleClick, _btnPULS_8.Click, _btnPULS_9.DoubleClick, _btnPULS_9.Click, _btnPULS_0.DoubleClick, _btnPULS_0.Click, _btnPULS_5.DoubleClick, _btnPULS_5.Click, _btnPULS_4.DoubleClick, _btnPULS_4.Click
        Try

            ' A lone "0" is replaced instead of extended, so pressing 0 then 5 gives "5" and not
            ' "05". Text such as "0," is kept as it is.
            If (Me._txtTastierinoOutput.Text = "0") Then Me._txtTastierinoOutput.Text = ""
            ' The digit comes from the button name. For "_btnPULS_7", character 10 is "7".
            ' Renaming a button in another pattern would break this. Double clicks are handled as
            ' well, so a fast double tap adds the digit twice.
            Me._txtTastierinoOutput.Text = Me._txtTastierinoOutput.Text & Mid(CType(sender, System.Windows.Forms.Control).Name, 10, 1)
            stringaDisplayGeneral = "x " & Me._txtTastierinoOutput.Text

            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPULS_C_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_C.Click
        Try

            ' Removes the last typed character and rebuilds the display text as "x " followed by
            ' what is left.
            Me._txtTastierinoOutput.Text = RimuoviUltimoCarattere(Me._txtTastierinoOutput.Text)
            stringaDisplayGeneral = "x " & Me._txtTastierinoOutput.Text

            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnPULS_Virgola_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_Virgola.Click
        Try

            ' A comma is added only after at least one digit and only once, so the keypad can
            ' never produce ",5" or "1,2,3".
            If (Me._txtTastierinoOutput.Text <> "") Then
                If (InStr(Me._txtTastierinoOutput.Text, ",") = 0) Then Me._txtTastierinoOutput.Text = Me._txtTastierinoOutput.Text & ","
            End If

            stringaDisplayGeneral = "x " & Me._txtTastierinoOutput.Text

            REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub _btnPULS_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPULS_OK.Click
        Try

            ' Without the set-quantity permission the button does nothing, and the keypad text
            ' stays as typed.
            If Not Operatore._permessi.SCONTRINO_IMPOSTA_QTA Then
                Exit Sub
            End If

            ' Users without the after-order permission cannot change a row whose order state is
            ' above 0, meaning it was already sent. These early exits also leave the keypad text
            ' in place.
            If Not Operatore._permessi.SCONTRINO_IMPOSTA_QTA_DOPO_COMANDA Then
                If (_gridDataNEW.Rows.Count = 0) Then
                    Exit Sub
                End If

                Dim indice As Integer = _gridDataNEW.CurrentRow.Index

                If indice > -1 Then
                    If CInt(_tbScontrino.Rows(indice)("STATOCOMANDA")) > 0 Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If


            ' Fidelity is removed only on a real click. Code that calls this handler with a
            ' Nothing sender sets the quantity without that step.
            If (Not IsNothing(sender)) Then
                rimuoviFidelity()
            End If


            '
            ' Validazione e inserimento quantità
            ' ------------------------------------------------------------------------------
            If (IsNumeric(Me._txtTastierinoOutput.Text)) Then

                ' IsNumeric and Decimal.Parse use the current culture, so the comma added by the
                ' keypad is read as the decimal separator only when that culture uses a comma.
                Dim quantitaScontrino As Decimal = Decimal.Parse(Me._txtTastierinoOutput.Text)

                ' A quantity of 0 is ignored and the row keeps its quantity. The keypad is still
                ' reset below.
                If (quantitaScontrino = 0) Then
                Else
                    ImpostaQuantitaArticoloCorrente(quantitaScontrino, False)

                    If (Me._gridDataNEW.Rows.Count > 0) Then
                        Dim indice As Integer = Me._gridDataNEW.CurrentRow.Index
                        If (indice > -1) Then

                            ' The row id is read after the quantity is set, from the row that is
                            ' current at that moment. It clears the pending quantity-request flag
                            ' before the bill is reloaded and the first row is selected.
                            Dim cles_idRiga_Articolo As Long = Me._tbScontrino.Rows.Item(indice)("IDRIGA")

                            '
                            ' Setto il flag di quantità richiesta a False
                            ' ------------------------------------------------------------------------------
                            ResetFlagRichiestaQuantita(cles_idRiga_Articolo)
                            FillConto(_idCA, False)
                            FirstRowSelected()

                        End If
                    End If

                End If

            End If

            '
            ' Resetto il tastierino
            ' ------------------------------------------------------------------------------
            RESET_TASTIERINO_QUANTITA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try
    End Sub

#End Region

#End Region

#Region "BOUNDLE"

    ''' <summary>
    ''' Entry point for a touch article button. Bundle sales end the method early. Anything else
    ''' puts the code into the article box and fires Enter, just like typing it.
    ''' </summary>
    Public Sub RICEZIONE_TOUCH_PULSANTE_CLICK(ByVal codice As String)
        Try

            Dim isInBoundle As Boolean = CheckIsInBoundle(codice)
            If isInBoundle Then

                ' With exactly one matching bundle it is sold directly. With more than one, the
                ' user picks from the table filled here, and an empty choice is ignored by
                ' SellBoundle.
                Dim numBoundle As Integer = PopolaTabellaBoundle(codice)
                If numBoundle > 0 Then
                    Dim codBoundle As String = ""
                    If numBoundle = 1 Then
                        codBoundle = _tabellaAnaarticoliBounded.Rows.Item(0)("CODICE").ToString()
                        SellBoundle(codBoundle)
                    Else
                        Dim form As A056_EdicolaBundleSelezione = _
                        New A056_EdicolaBundleSelezione(Me, Nothing, 0, 0, _tabellaAnaarticoliBounded)

                        form.ShowDialog(Me)
                        codBoundle = form.CodiceBoundle
                        form.Dispose()
                        SellBoundle(codBoundle)
                    End If
                    Exit Sub
                End If
            End If
            ' The leading space and the simulated Enter reuse the normal key-press handling of the
            ' article box. This runs when the article is in no bundle or when no bundle rows were
            ' found.
            _txtCodArticolo.Text = " " & codice
            Me._txtCodArticolo_KeyPress(Me, New KeyPressEventArgs(CChar(vbCr)))

        Catch ex As Exception
            Msg.Err(TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Asks a stored procedure whether the article belongs to a bundle for this workstation. A
    ''' DBNull output counts as False, and errors are rethrown to the caller.
    ''' </summary>
    Private Function CheckIsInBoundle(ByVal codiceArticolo As String) As Boolean

        Dim dbConnLocal As SqlConnection = Nothing
        Dim dbCommLocal As SqlCommand = Nothing
        Dim IsInBoundle As SqlParameter = Nothing

        Try

            If IsNothing(dbConnLocal) Then dbConnLocal = New SqlConnection
            dbConnLocal.ConnectionString = GestioneDB.CNS(0)

            dbConnLocal.Open()
            dbCommLocal = dbConnLocal.CreateCommand

            With dbCommLocal
                .CommandText = "SP_CHECK_ARTICOLO_IN_BOUNDLE_FOR_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(dbCommLocal, "@codarticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(dbCommLocal, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                IsInBoundle = OLD_FUNCTION.AddParameter(dbCommLocal, "@isInBoundle", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                .ExecuteNonQuery()
            End With
            ' The output parameter is compared by type name with DBNull before it is parsed, so a
            ' procedure that never sets it returns False instead of failing in Boolean.Parse.
            If Not IsInBoundle.Value.GetType().ToString().Equals("System.DBNull") Then
                Return Boolean.Parse(IsInBoundle.Value.ToString())
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released in Finally, so it is closed even when the procedure or
            ' the parse fails.
            GestioneDB.KillConn(dbConnLocal)
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds _tabellaAnaarticoliBounded with one row per bundle that contains the article and
    ''' returns how many rows it holds. 0 means no bundle to sell.
    ''' </summary>
    Private Function PopolaTabellaBoundle(ByVal codiceArticolo As String) As Integer
        Dim dbConnLocal As SqlConnection = Nothing
        Dim dbCommLocal As SqlCommand = Nothing

        Dim returnValue As Integer = 0

        Try

            ' A fresh table replaces the earlier one on each call, so the selection form never
            ' sees bundles left from a previous article.
            _tabellaAnaarticoliBounded = New DataTable("ANAARTICOLI_BOUNDED")
            With _tabellaAnaarticoliBounded
                .Columns.Add(New DataColumn("CODICE", Type.GetType("System.String")))
                .Columns.Add(New DataColumn("TITOLO", Type.GetType("System.String")))
                .Columns.Add(New DataColumn("PERPETUA", Type.GetType("System.Boolean")))
                .Columns.Add(New DataColumn("DATAFINE", Type.GetType("System.String")))
            End With

            If IsNothing(dbConnLocal) Then dbConnLocal = New SqlConnection
            dbConnLocal.ConnectionString = GestioneDB.CNS(0)

            dbConnLocal.Open()
            dbCommLocal = dbConnLocal.CreateCommand

            With dbCommLocal
                .CommandType = CommandType.StoredProcedure
                .CommandText = "SP_SELECT_ANAARTICOLI_BOUNDED_BYCODEARTICOLO"
                OLD_FUNCTION.AddParameter(dbCommLocal, "@codarticolo", ParameterDirection.Input, codiceArticolo, SqlDbType.NChar, 16)
                OLD_FUNCTION.AddParameter(dbCommLocal, "@codpostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            End With
            Dim dbDataReader As SqlDataReader = dbCommLocal.ExecuteReader

            Dim row As DataRow = Nothing
            Dim bundle As String = ""
            Dim primo As Boolean = True

            With dbDataReader
                While .Read
                    ' Reader rows are grouped by bundle code, and a group ends whenever the code
                    ' changes. Rows of the same bundle must therefore arrive next to each other,
                    ' or the bundle appears twice.
                    If .Item("CODICEBOUNDLE").ToString() <> bundle Then
                        If primo Then
                            primo = False
                        Else
                            _tabellaAnaarticoliBounded.Rows.Add(row)
                        End If
                        bundle = .Item("CODICEBOUNDLE").ToString()
                        row = _tabellaAnaarticoliBounded.NewRow
                        row("CODICE") = bundle
                        row("TITOLO") = .Item("TITOLO").ToString()
                        row("PERPETUA") = Boolean.Parse(.Item("PERPETUA").ToString())
                        ' PERPETUA and DATAFINE are taken from the first reader row of each
                        ' bundle. DATAFINE is parsed as a date and stored in a string column.
                        row("DATAFINE") = DateTime.Parse(.Item("DATAFINE").ToString())
                    Else
                        ' For reader rows (B1, A), (B1, B), (B2, C) the table ends with B1 titled
                        ' "A - B" and B2 titled "C".
                        row("TITOLO") = row("TITOLO").ToString() & " - " & .Item("TITOLO").ToString()
                    End If
                End While

                ' The last group is still pending when the loop ends, so it is added here. When
                ' the reader returned no rows, primo is still True and nothing is added.
                If Not primo Then _tabellaAnaarticoliBounded.Rows.Add(row)
            End With

            dbDataReader.Close()

            returnValue = _tabellaAnaarticoliBounded.Rows.Count

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(dbConnLocal)
        End Try

        Return returnValue

    End Function

    ''' <summary>
    ''' Sells a chosen bundle. A blank code, for example from a selection with no choice, does
    ''' nothing, and errors are passed back to RICEZIONE_TOUCH_PULSANTE_CLICK.
    ''' </summary>
    Private Sub SellBoundle(ByVal codiceBoundle As String)
        Try

            If codiceBoundle.Trim = "" Then Exit Sub

            ' This variable holds the not-expired result, not bundle membership.
            Dim isInBoundle As Boolean = CheckIsNotExpired(codiceBoundle)
            If isInBoundle Then
                GetArticlesByCodBoundle(codiceBoundle)
            Else
                ' For an expired bundle the user chooses between renewing it and removing it.
                ' Answering no calls DeleteBounded.
                Dim domanda As Boolean = Msg.Question("Boundle Scaduto." & vbCrLf & _
                                           "Rinnovare?", True, 0)
                If domanda Then
                    Dim form As A055_EdicolaBundleDati = _
                        New A055_EdicolaBundleDati(Me, Nothing, 0, 0, codiceBoundle)
                    form.ShowDialog(Me)
                    form.Dispose()

                    ' Articles are added once the renewal form closes, only if the bundle is
                    ' no longer expired.
                    If CheckIsNotExpired(codiceBoundle) Then GetArticlesByCodBoundle(codiceBoundle)
                Else
                    DeleteBounded(codiceBoundle)
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Asks a stored procedure whether the bundle is still valid. A DBNull output counts as expired
    ''' (False), and the connection is released in Finally.
    ''' </summary>
    Private Function CheckIsNotExpired(ByVal codiceBoundle As String) As Boolean

        Dim dbConnLocal As SqlConnection = Nothing
        Dim dbCommLocal As SqlCommand = Nothing
        Dim IsNotExpired As SqlParameter = Nothing

        Try

            If IsNothing(dbConnLocal) Then dbConnLocal = New SqlConnection
            dbConnLocal.ConnectionString = GestioneDB.CNS(0)

            dbConnLocal.Open()
            dbCommLocal = dbConnLocal.CreateCommand

            With dbCommLocal
                .CommandText = "SP_GET_IF_IS_NOT_EXPIRED"
                .CommandType = CommandType.StoredProcedure
                OLD_FUNCTION.AddParameter(dbCommLocal, "@codBoundle", ParameterDirection.Input, codiceBoundle, SqlDbType.NChar, 16)
                IsNotExpired = OLD_FUNCTION.AddParameter(dbCommLocal, "@isNotExpired", ParameterDirection.Output, False, SqlDbType.Bit, 1)
                .ExecuteNonQuery()
            End With
            If Not IsNotExpired.Value.GetType().ToString().Equals("System.DBNull") Then
                Return Boolean.Parse(IsNotExpired.Value.ToString())
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(dbConnLocal)
        End Try

    End Function

#End Region


End Class
