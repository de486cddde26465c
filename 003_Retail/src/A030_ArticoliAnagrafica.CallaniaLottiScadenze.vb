' Loads and saves a per-article parameter set kept in the _parCALLANIA field, checks and stores an
' article's lot and expiry date, prints a movement-history report, and supports editing helpers
' for automatic EAN codes, extra media data and multi-company supplier data. _parCALLANIA_SELECT
' fills the field on its own connection, the button handler copies the sales price into it before
' opening a dialog, and _parCALLANIA_INSERT_UPDATE writes it back inside a connection and
' transaction owned by the caller. Lot and expiry follow the same read, check and write path. A
' year of 1900 stands for "no expiry" both when storing and when showing the date. Most handlers
' report exceptions through Msg.Err, while the barcode and media helpers rethrow them.
Imports System.Drawing.Printing
Imports System.Data.SqlClient

Partial Public Class A030_ArticoliAnagrafica
    Inherits System.Windows.Forms.Form

    'VARIABILI MODULO

#Region "CALLANIA"

    ''' <summary>
    ''' Only CODARTICOLO is set unconditionally. The other fields are overwritten only when the
    ''' procedure returns exactly one row, so zero or several rows leave them holding whatever an
    ''' earlier article put there.
    ''' </summary>
    Private Sub _parCALLANIA_SELECT(ByVal codArticolo As String)
        Dim dt As New DataTable("RESULT")
        Dim conn As New SqlClient.SqlConnection
        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@CODARTICOLO", codArticolo, SqlDbType.NChar, 16)

            Call GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "CALLANIA_ARTICOLI_SELECT", par, dt)

            _parCALLANIA.CODARTICOLO = codArticolo
            If Not IsNothing(dt) AndAlso dt.Rows.Count = 1 Then
                ' Each column is assigned straight into a typed field, so a DBNull fails the
                ' conversion and lands in the Catch, leaving the fields partly filled.
                _parCALLANIA.ISCALLANIA = dt.Rows(0).Item("ISCALLANIA")
                _parCALLANIA.ANNO = dt.Rows(0).Item("ANNO")
                _parCALLANIA.TIPOLOGIA = dt.Rows(0).Item("TIPOLOGIA")
                _parCALLANIA.VOLUMEBOTTIGLIA = dt.Rows(0).Item("VOLUMEBOTTIGLIA")
                _parCALLANIA.RISERVA = dt.Rows(0).Item("RISERVA")
                _parCALLANIA.ABILITATO = dt.Rows(0).Item("ABILITATO")
                _parCALLANIA.PREZZO1 = dt.Rows(0).Item("PREZZO1")
                _parCALLANIA.VOLUME1 = dt.Rows(0).Item("VOLUME1")
                _parCALLANIA.PREZZO2 = dt.Rows(0).Item("PREZZO2")
                _parCALLANIA.VOLUME2 = dt.Rows(0).Item("VOLUME2")
                _parCALLANIA.PREZZO3 = dt.Rows(0).Item("PREZZO3")
                _parCALLANIA.VOLUME3 = dt.Rows(0).Item("VOLUME3")
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            ' Runs in Finally so the connection opened above is released even when the query
            ' throws.
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Does not open, commit or roll back anything: conn and tran belong to the caller, and the
    ''' procedure runs inside that transaction. An exception is shown here and not rethrown, so the
    ''' caller carries on as if the write had succeeded.
    ''' </summary>
    Private Sub _parCALLANIA_INSERT_UPDATE(ByRef conn As System.Data.SqlClient.SqlConnection, ByRef tran As System.Data.SqlClient.SqlTransaction, ByVal codArticolo As String, denominazioneArticolo As String)

        Try

            Dim par(15) As System.Data.SqlClient.SqlParameter

            ' Sixteen parameters fill indices 0 to 15. The first ten come from _parCALLANIA, and
            ' the last three carry the prices.
            par(0) = GestioneDB.GetPar__IN("@CODARTICOLO", codArticolo, System.Data.SqlDbType.NVarChar, 16)
            par(1) = GestioneDB.GetPar__IN("@ISCALLANIA", _parCALLANIA.ISCALLANIA, System.Data.SqlDbType.Bit, 0)

            par(2) = GestioneDB.GetPar__IN("@ANNO", _parCALLANIA.ANNO, System.Data.SqlDbType.Char, 4)
            par(3) = GestioneDB.GetPar__IN("@TIPOLOGIA", _parCALLANIA.TIPOLOGIA, System.Data.SqlDbType.Char, 1)
            par(4) = GestioneDB.GetPar__IN("@VOLUMEBOTTIGLIA", _parCALLANIA.VOLUMEBOTTIGLIA, System.Data.SqlDbType.Char, 3)
            par(5) = GestioneDB.GetPar__IN("@RISERVA", _parCALLANIA.RISERVA, System.Data.SqlDbType.Char, 3)
            par(6) = GestioneDB.GetPar__IN("@ABILITATO", _parCALLANIA.ABILITATO, System.Data.SqlDbType.Bit, 0)
            par(7) = GestioneDB.GetPar__IN("@VOLUME1", _parCALLANIA.VOLUME1, System.Data.SqlDbType.Int, 0)
            par(8) = GestioneDB.GetPar__IN("@VOLUME2", _parCALLANIA.VOLUME2, System.Data.SqlDbType.Int, 0)
            par(9) = GestioneDB.GetPar__IN("@VOLUME3", _parCALLANIA.VOLUME3, System.Data.SqlDbType.Int, 0)
            ' The root and company codes come from application settings, not from _parCALLANIA.
            par(10) = GestioneDB.GetPar__IN("@key", AppParameters.Radice, SqlDbType.NChar, 3)
            par(11) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)

            par(12) = GestioneDB.GetPar__IN("@denominazione", denominazioneArticolo, SqlDbType.VarChar, 100)

            ' Prices are held as Decimal in the structure but sent as Float.
            par(13) = GestioneDB.GetPar__IN("@PREZZO1", _parCALLANIA.PREZZO1, System.Data.SqlDbType.Float, 0)
            par(14) = GestioneDB.GetPar__IN("@PREZZO2", _parCALLANIA.PREZZO2, System.Data.SqlDbType.Float, 0)
            par(15) = GestioneDB.GetPar__IN("@PREZZO3", _parCALLANIA.PREZZO3, System.Data.SqlDbType.Float, 0)

            GestioneDB.EseguiSPInTransazione(conn, tran, "CALLANIA_ARTICOLI_INSERT_UPDATE", par, 0)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Copies the current sales price into PREZZO1 before the dialog opens. Numeric text is
    ''' converted and an empty box becomes 0. Any other text shows a message and clears the box,
    ''' PREZZO1 keeps its previous value, and the dialog still opens.
    ''' </summary>
    Private Sub _btnCALLANIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCALLANIA.Click
        Try

            If IsNumeric(_txtPrezzoVendita.Text) Then
                _parCALLANIA.PREZZO1 = _txtPrezzoVendita.Text
            ElseIf _txtPrezzoVendita.Text = String.Empty Then
                _parCALLANIA.PREZZO1 = 0
            Else
                Call Msg.Info(Localizzazione._DG("00050534"), True)
                Call Clear(_txtPrezzoVendita, False)
            End If

            ' Receives the form itself and the current description. The dialog is modal, so this
            ' handler resumes only after it closes.
            Using frm As New A047_ParametriArticoloCallania(Me, Nothing, Nothing, Nothing, _txtDenominazione.Text)
                frm.ShowDialog()
            End Using

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Being public, this lets another form holding a reference to this one write a price back into
    ''' the sales-price box.
    ''' </summary>
    Public Sub CALLANIA_ImpostaPrezzoDaREMOTO(ByVal prezzo As Decimal)
        Try
            ' Formats with the current culture. The result is checked again by IsNumeric on the
            ' next click of the button.
            _txtPrezzoVendita.Text = prezzo.ToString
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' controlla se la data di scadenza è valida 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function controllo_validitaScadenza() As Boolean
        ' Starts as False, so any early return or exception counts as invalid.
        Dim esito As Boolean = False

        Try
            ' The untouched mask means no date was entered, and that is accepted.
            If _mTb_scadenza.Text = "__/__/____" Then
                esito = True
                Return esito
            End If

            Dim daT As DateTime = Nothing
            If Not DateTime.TryParse(_mTb_scadenza.Text, daT) Then
                Call Msg.Info("Data di scadenza non valida.", True)
                Return esito
            End If

            ' Past dates are refused unless their year is 1900, the value InsertLottoScadenza
            ' stores for "no expiry".
            If daT < Date.Today AndAlso Year(daT) <> 1900 Then
                Call Msg.Info("Impossibile inserire una Data di scadenza Inferiore ad Oggi.", True)
                Return esito
            End If

            ' A date more than ten years ahead needs confirmation; for example, today plus eleven
            ' years with the answer No returns False. The comparison uses Now, so it includes the
            ' time of day.
            If (daT > Now.AddYears(10)) AndAlso Not Msg.Question("Inserire una data di scadenza maggiore di 10 Anni?", True) Then
                Return esito
            End If

            esito = True

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return esito
    End Function

    ''' <summary>
    ''' Inserisce od Aggiorna il lotto ed Scadenza 
    ''' </summary>
    ''' <param name="tran"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function InsertLottoScadenza(ByRef tran As SqlClient.SqlTransaction) As Boolean
        ' Uses the form's _conn with the caller's transaction. Any failure returns False after a
        ' message, so the caller decides whether to roll back.
        Dim esito As Boolean = False

        Try

            '*** Se la data di Scadenza è Vuota gli Assegno una data non Valida per poter eseguire Correttamente L'insert della Stored Procedure 
            If _mTb_scadenza.Text = "__/__/____" Then _mTb_scadenza.Text = #1/1/1900#

            ' The line above may have written the 1900 date into the masked box, and that value
            ' stays visible after the save.
            Dim par(4) As SqlClient.SqlParameter

            par(0) = GestioneDB.GetPar__IN("@codProdotto", _codArticolo, SqlDbType.NChar, 16)
            ' DateTime.Parse throws on text it cannot read. Running controllo_validitaScadenza
            ' first avoids that.
            par(1) = GestioneDB.GetPar__IN("@scadenza", DateTime.Parse(_mTb_scadenza.Text), SqlDbType.SmallDateTime)
            par(2) = GestioneDB.GetPar__IN("@lotto", _txt_lotto.Text, SqlDbType.VarChar, 4000)
            par(3) = GestioneDB.GetPar__IN("@codoperatore", Operatore._codice, SqlDbType.NChar, 16)
            ' The output starts as False, so it reads False unless the procedure reports success.
            par(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)

            '*** Inserisce o Aggiorna il Lotto e Data di Scadenza
            GestioneDB.EseguiSPInTransazione(_conn, tran, "SP_INSERT_LOTTOSCADENZA", par)
            ' A False result is turned into an exception so it goes through the same message path
            ' as other errors, and esito stays False.
            If CType(par(4).Value, Boolean) = False Then Throw New Exception("Errore nella gestione dei lotti e delle scadenze")

            esito = CType(par(4).Value, Boolean)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

        Return esito
    End Function

    ''' <summary>
    ''' Reads lot and expiry into the text boxes on a separate connection that is closed in Finally.
    ''' </summary>
    Private Sub _parLOTTI_SCADENZE_SELECT(ByVal codArticolo As String)

        Dim conn As New SqlClient.SqlConnection
        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim par(3) As SqlClient.SqlParameter

            par(0) = GestioneDB.GetPar__IN("@CODPRODOTTO", codArticolo, SqlDbType.NChar, 16)
            ' The lot is read back with a length of 400, while InsertLottoScadenza sends up to
            ' 4000.
            par(1) = GestioneDB.GetPar_OUT("@LOTTO", String.Empty, SqlDbType.VarChar, 400)
            par(2) = GestioneDB.GetPar_OUT("@SCADENZA", String.Empty, SqlDbType.SmallDateTime)
            par(3) = GestioneDB.GetPar_OUT("@esito", Nothing, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_SELECT_LOTTOSCADENZA", par, 0)

            ' Stops before touching the text boxes when the procedure reports failure.
            If CType(par(3).Value, Boolean) = False Then
                Throw New Exception("Errore nel recupero dei lotti e delle scadenze")
            End If

            _txt_lotto.Text = CType(par(1).Value, String)
            ' Assigning a Date to the masked box converts it to text in the current culture's date
            ' format.
            _mTb_scadenza.Text = CType(par(2).Value, Date) 'formatta data

            ' Reverses the 1900 value used for "no expiry". A DBNull in @SCADENZA would fail the
            ' cast above and reach the Catch instead.
            If Year(CType(par(2).Value, Date)) = 1900 Then _mTb_scadenza.Text = String.Empty

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call GestioneDB.KillConn(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Consente la stampa dello storico movimenti
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _bn_storico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_storico.Click
        Try
            ' Without an article code there is nothing to query, so no report is built.
            If _codArticolo = String.Empty Then Exit Sub
            generazioneReport()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Builds five named report fields. The stock value in the fifth is known only after
    ''' GetDatiForReportStorico fills giacenza through ByRef, so the table must be loaded before
    ''' params(4) is set.
    ''' </summary>
    Private Sub generazioneReport()
        Try
            Dim rptPath As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\REPORT_MOVIMENTI_ANAGRAFICA.rpt"
            Dim params(4) As _Strutture.ParametroReport

            params(0).NomeCampo = "nomeRagioneSociale"
            params(0).Valore = AppParameters.Proprietario

            params(1).NomeCampo = "prodotto"
            params(1).Valore = _txtDenominazione.Text.TrimEnd

            params(2).NomeCampo = "przVen"
            params(2).Valore = _txtPrezzoVendita.Text

            params(3).NomeCampo = "przAcq"
            params(3).Valore = _txtPrezzoAcquisto.Text

            Dim dsReport As New DataSet("NEW_REPORT")
            Dim giacenza As Double = 0

            dsReport.Tables.Add(GetDatiForReportStorico(giacenza))

            params(4).NomeCampo = "giac"
            params(4).Valore = CStr(giacenza)

            ' Shown non-modally with this form as owner, so the user can keep editing while the
            ' report is open.
            Dim f_print As New NuovaReportViewer
            f_print.VisualizzaReport(rptPath, params, dsReport, String.Empty)
            f_print.Show(Me)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Function GetDatiForReportStorico(ByRef giacenza As Double) As DataTable
        '*** Ritorna Tutti i Movimenti Dalla Tabella Movimenti Relativi ad un determinato Articolo Specificato
        Dim myConn As New SqlClient.SqlConnection
        Dim dt As New DataTable("RPT_REPORT_MOVIMENTI_ANAGRAFICA")

        Try

            myConn.ConnectionString = GestioneDB.CNS
            myConn.Open()

            '*** Parametri del Movimento che voglio emettere
            Dim par(2) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codProdotto", _codArticolo, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
            par(2) = GestioneDB.GetPar_OUT("@giac", 0, SqlDbType.Float)

            '*** Recupero i dati 
            GestioneDB.FillDataTableBySPInTransazione(myConn, Nothing, "SP_REPORT_MOVIMENTI_FROM_ANAGRAFICA", par, dt)
            ' A DBNull output would fail this cast and be reported by the Catch, leaving giacenza
            ' at 0.
            giacenza = CType(par(2).Value, Double)

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            Call GestioneDB.KillConn(myConn)
        End Try

        Return dt
    End Function

    ''' <summary>
    ''' genera in automatico il Codice Ean nella forma 2-12-C 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub _txtCodiceABarre_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodiceABarre.KeyUp
        ' Exceptions from generaBarcodeAutomatico arrive here; the barcode box is cleared and the
        ' error is reported.
        Try

            '*** Se non Abilitato Esce
            If _VG_GENERA_EAN_AUTO_ENABLED.ToUpper <> "SI" Then Exit Sub

            '*** Controlla che non ci Siano Campi Denominazione Vuoti
            If _txtDenominazione.Text.Trim = String.Empty Then Exit Sub

            '*** Genera BarCode in Automatico Se Possibile
            generaBarcodeAutomatico(sender, e)

        Catch ex As Exception
            DirectCast(sender, TextBox).Text = String.Empty
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' genera il codice Ean in Automatico se la Condizione è verificata
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub generaBarcodeAutomatico(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Generates only when the box holds at most two characters, the first is not "2", and the
        ' released key is Space. With two characters the first must be a digit. That first
        ' character seeds the EAN, whose length comes from _VG_GENERA_EAN_AUTO_LENGHT, and the
        ' result replaces the text.
        Try

            '*** Controlla la validità del Codice a Barre
            If CType(CType(sender, TextBox).Text.Length, String) > 2 Then Exit Sub
            If Microsoft.VisualBasic.Left(CType(sender, TextBox).Text, 1) = "2" Then Exit Sub

            If e.KeyCode <> Keys.Space Then Exit Sub

            '*** Controlla la Lunghezza
            Dim LengthBarCode As String = CType(sender, TextBox).Text.Length
            If LengthBarCode = CType(2, String) Then
                If Not IsNumeric(Microsoft.VisualBasic.Left(CType(sender, TextBox).Text, 1)) Then Exit Sub
            End If

            e.SuppressKeyPress = True

            '*** Genera il Codice Ean in Automatico
            Using myEan As New GenerazioneEan

                With myEan
                    ._eanFirstChar_ = Microsoft.VisualBasic.Left(CType(sender, TextBox).Text, 1)
                    ._eanType_ = "numerico"
                    ._eanLenght_ = _VG_GENERA_EAN_AUTO_LENGHT
                    .generaEan()
                    CType(sender, TextBox).Text = ._eanResult_
                End With

            End Using

            '*** Passa al Controllo Successivo
            Me.SelectNextControl(sender, True, True, False, True)

        Catch ex As Exception
            ' Rethrown so the KeyUp handler can clear the box and report the error.
            Throw ex
        End Try
    End Sub

    Public Delegate Sub AperturaFormArticoliCompostiEventHandler(ByVal codiceArticoloComposto As String)
    Private Sub _bnAltro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAltro.Click

        Try

            ' The dialog edits the shared _mediaClass instance directly, so its changes are
            ' visible here once it closes.
            Using frm As New A030_ArticoliAnagrafica_Altro(Me, Nothing, Nothing, Nothing, _mediaClass)
                frm.ShowDialog(Me)
            End Using

            ' IsCarica in the current update mode decides whether the dialog data is complete. If
            ' it is not, only a warning is shown and the fields keep their values.
            If Not _mediaClass.IsCarica(_modalitaAggiornamento) Then
                Call Msg.Info("Dati Incompleti, eventuali Aggiunte/Modifiche non verrano salvate!", True)
            Else
                _txtDenominazione.Text = _mediaClass._descrizioneEsterna_.Trim
                ' With a discount the price is gross minus gross × sconto / 100, rounded to two
                ' places away from zero; for example, 19.99 with 15 gives 19.99 − 2.9985 =
                ' 16.9915, which becomes 16.99. Without a discount the gross price is used. IIf
                ' evaluates both branches in either case.
                _txtPrezzoVendita.Text = IIf(_mediaClass._sconto_ <> 0, Double.Parse(GestioneStringhe.SPCV(Math.Round(_mediaClass._przLordo_ - (_mediaClass._przLordo_ / 100 * _mediaClass._sconto_), 2, MidpointRounding.AwayFromZero))), Double.Parse(_mediaClass._przLordo_))
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Sets the product code first so the save or delete targets this article. It acts only when
    ''' IsCarica is true, and a delete runs only when _univoco_ is filled. AzzeraInfo always runs,
    ''' so the next article starts with empty media data. Errors are rethrown so the caller's
    ''' transaction handling sees them.
    ''' </summary>
    Private Sub gestioneMedia(ByVal forDelete As Boolean, ByVal conn As SqlClient.SqlConnection, ByVal trans As SqlClient.SqlTransaction)
        Try
            With _mediaClass
                ._codProdotto_ = _codArticolo
                If .IsCarica(_modalitaAggiornamento) Then
                    If forDelete Then
                        If Not ._univoco_ = String.Empty Then .EliminaInfoInDb(conn, trans)
                    Else
                        .SalvaInfoInDb(conn, trans)
                    End If
                End If

                .AzzeraInfo()
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub generaFornitoreMultiazienda()
        Try
            ' Skips when the article's supplier already is the configured central supplier, then
            ' asks the user before doing anything.
            If _VG_MULTIAZ_GEN_DATI_CODFORNITORE = _codFornitore.TrimEnd Then Exit Sub
            If Not Msg.Question("Si desidera generare Automaticamente i dati di acquisto per il fornitore Centrale MultiAzienda?", True) Then Exit Sub

            Using form = New A031_Multifornitori(Me, Nothing, Nothing, Nothing)
                With form
                    ._codArticolo_ = _codArticolo
                    ._codFornitore_ = _VG_MULTIAZ_GEN_DATI_CODFORNITORE
                    ' The supplier's article code is built as the configured prefix followed by
                    ' the trimmed code typed in the form, with the purchase price set to 0.
                    ._codArticoloFornitore_ = _VG_MULTIAZ_GEN_DATI_PREFIXCODE & _txtCodFornitore.Text.Trim
                    ._prezzoAcq_ = 0
                    .addFornitoreAlternativo()
                End With
            End Using
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub _txtCodFornitore_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txtCodFornitore.KeyUp
        Try

            ' Ignores Enter, so the button state changes only from other key releases.
            If e.KeyData = Keys.Enter Then Exit Sub

            ' Enables the package button only while the supplier code box holds text.
            If DirectCast(sender, TextBox).Text.Length = 0 Then
                _bnConfezione.Enabled = False
            Else
                _bnConfezione.Enabled = True
            End If

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' This is a Structure, so a copy is independent and changes made through it do not reach
    ''' _parCALLANIA. Fields must be set on the form field itself.
    ''' </summary>
    Public Structure _parametriCALLANIA
        ''' <summary>
        ''' Set on every select, even when no row is found.
        ''' </summary>
        Public CODARTICOLO As String
        Public ISCALLANIA As Boolean
        Public ANNO As String
        Public TIPOLOGIA As String
        Public VOLUMEBOTTIGLIA As String
        Public RISERVA As String
        Public ABILITATO As Boolean
        ''' <summary>
        ''' Filled from the sales-price box by the button handler, or set to 0 when that box is
        ''' empty.
        ''' </summary>
        Public PREZZO1 As Decimal
        ''' <summary>
        ''' The three volume fields are sent as Int, while the structure holds them as Decimal.
        ''' </summary>
        Public VOLUME1 As Decimal
        Public PREZZO2 As Decimal
        Public VOLUME2 As Decimal
        Public PREZZO3 As Decimal
        Public VOLUME3 As Decimal
    End Structure

End Class
