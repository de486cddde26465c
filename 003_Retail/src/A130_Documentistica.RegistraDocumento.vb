' Lets the user pick a document type and then registers that document against the active account
' in the database. The radio-button handler is shared by every type button: it restyles them all,
' highlights the checked one and enables the input fields that type uses. The Registra click first
' runs validations, then recalculates the variation, then computes totals and line details. It
' then writes the document, an optional DDT and the payment in one SQL transaction, and finally
' prints the report, deleting the saved document if report or e-invoice generation fails. The IBAN
' and sezionale typed on the form are copied onto the shared _Esercente only for the length of
' that click, and are restored in its Finally.
Imports Retail.Cash_Machine

Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Web
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.Web.Script.Serialization
Imports System.Data.Common
Imports Retail.PayVar_2017
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlTypes

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    '*** Definizione delle variabili private


    ' *******************************************************
    ' Evidenzia il tipo documento selezionato e abilita i campi relativi
    ' ******************************************************
    Private Sub _rb_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _rbAttestatoVendita.CheckedChanged, _
            _rbFattImmediata.CheckedChanged, _rbNonRiscosso.CheckedChanged, _rbCarteValori.CheckedChanged, _
            _rbPatentino.CheckedChanged, _rbRicevuta.CheckedChanged, _rbFattura.CheckedChanged, _rbDDT.CheckedChanged, _
            _rbRica42.CheckedChanged, _rbFattA42.CheckedChanged, _rbDocInt.CheckedChanged, _
            _rbAttestatoVenditaImmediato.CheckedChanged, _rbFatturaACCONTO.CheckedChanged
        ' All thirteen type buttons raise this handler, and WinForms raises CheckedChanged on both
        ' the button losing and the button gaining the check. The body rebuilds the whole visual
        ' state from scratch, so running it twice per switch gives the same result.
        Try
            Dim coloreSfondo As Color = Color.LightSteelBlue
            Dim coloreSfondoSelezionato As Color
            Dim coloreTesto As Color = Color.Blue
            coloreSfondoSelezionato = Color.Yellow
            Dim coloreTestoSelezionato As Color = Color.Black

            ' Every button is reset to the unselected colours first; without this a previously
            ' chosen button would stay yellow next to the new one.
            _rbDDT.BackColor = coloreSfondo
            _rbDDT.ForeColor = coloreTesto
            _rbFattura.BackColor = coloreSfondo
            _rbFattura.ForeColor = coloreTesto
            _rbRicevuta.BackColor = coloreSfondo
            _rbRicevuta.ForeColor = coloreTesto
            _rbNonRiscosso.BackColor = coloreSfondo
            _rbNonRiscosso.ForeColor = coloreTesto
            _rbPatentino.BackColor = coloreSfondo
            _rbPatentino.ForeColor = coloreTesto
            _rbCarteValori.BackColor = coloreSfondo
            _rbCarteValori.ForeColor = coloreTesto
            _rbFattImmediata.BackColor = coloreSfondo
            _rbFattImmediata.ForeColor = coloreTesto
            _rbAttestatoVendita.BackColor = coloreSfondo
            _rbAttestatoVendita.ForeColor = coloreTesto
            _rbFattA42.BackColor = coloreSfondo
            _rbFattA42.ForeColor = coloreTesto
            _rbRica42.BackColor = coloreSfondo
            _rbRica42.ForeColor = coloreTesto
            _rbDocInt.BackColor = coloreSfondo
            _rbDocInt.ForeColor = coloreTesto
            _rbAttestatoVenditaImmediato.BackColor = coloreSfondo
            _rbAttestatoVenditaImmediato.ForeColor = coloreTesto
            _rbFatturaACCONTO.BackColor = coloreSfondo
            _rbFatturaACCONTO.ForeColor = coloreTesto

            ' The document date is reset to now on every change, so a date picked by hand is lost
            ' when the user switches type.
            _dtp_DataDoc.Value = Now

            ' At most one branch applies. If no button is checked, the field enable states are
            ' left as they were. Non riscosso and immediate invoice disable all four fields.
            ' Patentino, carte valori and attestato disable destination and notes but keep number
            ' and date. Attestato immediato also keeps notes. The remaining types enable
            ' everything.
            If _rbDDT.Checked Then
                _rbDDT.BackColor = coloreSfondoSelezionato
                _rbDDT.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbFattura.Checked Then
                _rbFattura.BackColor = coloreSfondoSelezionato
                _rbFattura.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbRicevuta.Checked Then
                _rbRicevuta.BackColor = coloreSfondoSelezionato
                _rbRicevuta.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbNonRiscosso.Checked Then
                _rbNonRiscosso.BackColor = coloreSfondoSelezionato
                _rbNonRiscosso.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = False
                _dtp_DataDoc.Enabled = False
            ElseIf _rbPatentino.Checked Then
                _rbPatentino.BackColor = coloreSfondoSelezionato
                _rbPatentino.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbCarteValori.Checked Then
                _rbCarteValori.BackColor = coloreSfondoSelezionato
                _rbCarteValori.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbFattImmediata.Checked Then
                _rbFattImmediata.BackColor = coloreSfondoSelezionato
                _rbFattImmediata.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = False
                _dtp_DataDoc.Enabled = False
            ElseIf _rbAttestatoVendita.Checked Then
                _rbAttestatoVendita.BackColor = coloreSfondoSelezionato
                _rbAttestatoVendita.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = False
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbAttestatoVenditaImmediato.Checked Then
                _rbAttestatoVenditaImmediato.BackColor = coloreSfondoSelezionato
                _rbAttestatoVenditaImmediato.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = False
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbFattA42.Checked Then
                _rbFattA42.BackColor = coloreSfondoSelezionato
                _rbFattA42.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbRica42.Checked Then
                _rbRica42.BackColor = coloreSfondoSelezionato
                _rbRica42.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbDocInt.Checked Then
                _rbDocInt.BackColor = coloreSfondoSelezionato
                _rbDocInt.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            ElseIf _rbFatturaACCONTO.Checked Then
                _rbFatturaACCONTO.BackColor = coloreSfondoSelezionato
                _rbFatturaACCONTO.ForeColor = coloreTestoSelezionato
                _txt_destinazione.Enabled = True
                _txt_note.Enabled = True
                _txtNumeroDoc.Enabled = True
                _dtp_DataDoc.Enabled = True
            End If

        Catch ex As Exception
            ' Errors here are only traced, not shown to the user.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try
    End Sub

    ' *******************************************************
    ' Registrazione del documento
    ' ******************************************************
    Public Sub _bnRegistra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _bnRegistra.Click
        ' When causali are on demand, a document cannot be registered without one; this runs
        ' before any state is touched.
        If _VG_CAUSALI_ON_DEMAND.ToUpper() = "SI" AndAlso _codCausale.Trim() = String.Empty Then
            Msg.Info("Inserire la Causale per il Documento.", True, 0)
            Exit Sub
        End If

        Dim trans As SqlTransaction
        Dim cmd As SqlCommand
        Dim errCode As Integer
        Dim altroEsercente As Esercente
        Dim riga As DataRow
        Dim daOrdini As Byte

        ' Mid(..., 9) takes the payment code from its ninth character onward, so for a
        ' 12-character code its last four characters are compared with the cash code. The block
        ' applies to every type except non riscosso, and only when the _NoContante_2015 flag is
        ' set.
        If _documentType <> _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso AndAlso _NoContante_2015 AndAlso Mid(CodPagamento.Trim().ToUpper(), 9) = _VG_SCONTRINO_codicePagamentoContanti Then
            Msg.Info("Deposito insufficiente per il pagamento in contanti.", True, 0)
            Exit Sub
        End If

        cmd = Nothing
        trans = Nothing
        errCode = 0

        Try
            ' These values are written onto the shared esercente so later steps see them, and the
            ' Finally below puts back the _TMP_ copies whether the click succeeds or fails.
            _Esercente._DA_Iban = _txtIBan.Text
            _Esercente._FE_sezionale = _txtSezionale.Text

            ' controllo che il sezionale non sia già usato da esercenti con stesso codice o codice fiscale
            For Each altroEsercente In _VG_Esercenti_LISTA
                ' A clash exists only for a different esercente that uses the same sezionale and
                ' also shares either the DA code or the tax code; the same sezionale with an
                ' unrelated identity is allowed.
                If altroEsercente._codice <> _Esercente._codice AndAlso altroEsercente._FE_sezionale = _Esercente._FE_sezionale Then
                    If altroEsercente._DA_codice = _Esercente._DA_codice OrElse altroEsercente._DA_cFiscale = _Esercente._DA_cFiscale Then
                        Msg.Info("Sezionale già presente per Esercenti con stesso Id Codice o C.Fiscale, modificare il sezionale.", True, 0)
                        Exit Sub
                    End If
                End If
            Next

            ' If customer data is incomplete, the user may open the customer registry. The check
            ' is repeated afterwards, and registration stops if data is still missing or the user
            ' declines.
            If Not ADE_CheckCessionario() Then
                If Msg.Question("Dati mancanti per l'eventuale fatturazione Elettronica," & vbCrLf & "Si Desidera aggiornare ora l'anagrafica del Cliente?", True, 0) Then
                    OpenAnaCliente()
                    If Not ADE_CheckCessionario() Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If
            End If

            ' For documents headed to electronic invoicing whose customer has a six-character
            ' destination code, the VAT chargeability combo is forced to S before totals are
            ' computed.
            If isForFE() AndAlso _clienteCorrente.ADE_CodiceDestinatario.Trim().Length = 6 Then
                _cmbListaEsigibilitaIVA.SelectedValue = AdE.EsigibilitaIVAType.S
            End If

            ' Immediate invoices need EmissioneFatturaRegPossibile to pass; other types skip this
            ' check.
            If _documentType = _Enumerazioni.ValueDocumentType.FatturaImmediata AndAlso Not EmissioneFatturaRegPossibile() Then
                Msg.Info(Localizzazione._DG("00230502") & vbCrLf & Localizzazione._DG("00230503"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            ' The variation is recalculated on the active account before the summary and line
            ' calculations below, which query the same account.
            VentilazioneVariazioneSuTotale()

            Select Case _documentType
                ' A Case list matches when any clause matches. Is <> Scontrino matches every type
                ' but Scontrino, so this block runs for all types except Scontrino, the three
                ' listed types included.
                Case Is <> _Enumerazioni.ValueDocumentType.Scontrino, _Enumerazioni.ValueDocumentType.ScontrinoParlante, _Enumerazioni.ValueDocumentType.U88_PAT, _Enumerazioni.ValueDocumentType.VenditaCarteValori
                    ' Attestati, foreign companies and everything else each use their own summary
                    ' routine. All three report failure through errCode.
                    If _documentType = _Enumerazioni.ValueDocumentType.AttestatoVendita OrElse _documentType = _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato Then
                        CalcoloDatiRiepilogoDocATT(errCode)
                    ElseIf isEsteraSocieta() Then
                        CalcoloDatiRiepilogoDocESTERA(errCode)
                    Else
                        CalcoloDatiRiepilogoDoc(errCode)
                    End If

                    ' -2 is the specific split-payment versus reverse-charge conflict; any other
                    ' non-zero code gets the generic message.
                    Select Case errCode
                        Case -2
                            Msg.Info("La Scissione dei pagamenti nell'Esigibilità IVA non è compatibile con la natura Reverse Charge, modificare i dati.", True, 0)
                            Exit Sub
                        Case Is <> 0
                            Msg.Err(Localizzazione._DG("88880575"), True, 0)
                            Exit Sub
                    End Select

                    ' Unless the setting allows it, an attestato is rejected when any rate row has
                    ' a non-zero DENOMINAZIONE value.
                    If Not _VG_DOCUMENTISTICA_ProdottiNONEsentiSuAttestatiEnabled Then
                        If _documentType = _Enumerazioni.ValueDocumentType.AttestatoVendita OrElse _documentType = _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato Then
                            For Each riga In _tabellaAliquote.Rows
                                If CDec(riga("DENOMINAZIONE")) <> 0 Then
                                    Msg.Err(Localizzazione._DG("00230505"), True, 0)
                                    Exit Sub
                                End If
                            Next
                        End If
                    End If
            End Select

            ' Line details use the same three-way split, but run for every type, Scontrino
            ' included.
            If _documentType = _Enumerazioni.ValueDocumentType.AttestatoVendita OrElse _documentType = _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato Then
                GetDatiForATTImmediato(errCode)
            ElseIf isEsteraSocieta() Then
                GetDatiDettaglioLineeDocESTERA(errCode)
            Else
                GetDatiDettaglioLineeDoc(errCode)
            End If

            If errCode <> 0 Then
                Msg.Err("Errore nel calcolo del dettaglio linee del documento", True, 0)
                Exit Sub
            End If

            ' For non riscosso the typed number must not be below the last one issued; with last
            ' "15", typing "15" or "16" is accepted and "14" is refused. Integer.Parse throws on
            ' non-numeric text, which the outer Catch shows. The date is not copied for this type.
            If _documentType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                If Integer.Parse(_txtNumeroDoc.Text) >= Integer.Parse(_DatiGeneraliDoc.Numero) Then
                    _DatiGeneraliDoc.Numero = _txtNumeroDoc.Text.Trim()
                Else
                    Msg.Info("Numero Documento Inferiore all'Ultimo Emesso.", True, 0)
                    Exit Sub
                End If
            ElseIf regDocPossibile() Then
                _DatiGeneraliDoc.Numero = _txtNumeroDoc.Text.Trim()
                _DatiGeneraliDoc.Data = _dtp_DataDoc.Value
            Else
                Msg.Info("Numero Documento già Presente.", True, 0)
                Exit Sub
            End If

            ' Purchase-order handling can veto the registration before anything is written.
            If Not GestioneOrdiniAcquisto() Then
                Exit Sub
            End If

            ' inserimento del documento in transazione
            Try
                ' _conn is a reused field, so its connection string is reset on each click and
                ' KillConn in the Finally closes it on both success and failure.
                If IsNothing(_conn) Then
                    _conn = New SqlConnection()
                End If
                _conn.ConnectionString = GestioneDB.CNS
                _conn.Open()
                ' Document, impegno code, DDT and payment all run on this one command and
                ' transaction, so a failure in any of them undoes the others.
                trans = _conn.BeginTransaction(IsolationLevel.ReadCommitted)
                cmd = _conn.CreateCommand()
                ' A timeout of 0 lets the command wait indefinitely.
                cmd.CommandTimeout = 0

                ' Internal documents pass daOrdini as 1 when the form was opened from orders, and
                ' 0 otherwise.
                If _documentType = _Enumerazioni.ValueDocumentType.DocumentoInterno Then
                    daOrdini = 0
                    If _openFromOrdini Then
                        daOrdini = 1
                    End If
                    InsertDocument(cmd, trans, errCode, daOrdini)
                Else
                    InsertDocument(cmd, trans, errCode)
                    ' When _PLAYAdocType is 2, the impegno code is written right after the
                    ' document, and a failure aborts the transaction at once.
                    If _PLAYAdocType = 2 Then
                        InsertCodImpegnoIxnedor(cmd, trans, errCode)
                        If errCode <> 0 Then
                            Throw New Exception("Errore nell'inserimento del codice Impegno Playa nel documento")
                        End If
                    End If
                End If

                ' This catches a failed InsertDocument on either branch.
                If errCode <> 0 Then
                    Throw New Exception("Errore nell'inserimento del documento")
                End If

                ' A DDT is generated only for non riscosso documents.
                If _documentType = _Enumerazioni.ValueDocumentType.CorrispettivoNonRiscosso Then
                    GeneraDdt(cmd, trans, errCode)
                End If

                If errCode <> 0 Then
                    Throw New Exception(Localizzazione._DG("88880505"))
                End If

                ' A payment row is written only for these nine types; DDT, internal documents,
                ' plain attestati and non riscosso skip it.
                If _documentType = _Enumerazioni.ValueDocumentType.AttestatoVenditaImmediato OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.Fattura OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.FatturaAcconto OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.FatturaDoppia OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.FatturaImmediata OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.Ricevuta OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.RicevutaDoppia OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.U88_PAT OrElse _
                   _documentType = _Enumerazioni.ValueDocumentType.VenditaCarteValori Then
                    ' A payment failure is thrown, so the commit below runs only when the
                    ' payment insert succeeded.
                    gestionePagamentiDocumenti(cmd, trans, errCode)
                    If errCode <> 0 Then
                        Throw New Exception("Errore nella gestione del pagamento")
                    End If
                End If

                ' The commit is reached only when every step above left errCode at 0, since each
                ' failure throws first.
                trans.Commit()

            Catch ex As Exception
                ' The transaction is rolled back, and the exception is rethrown so the outer Catch
                ' shows it to the user.
                If Not IsNothing(trans) Then
                    trans.Rollback()
                    trans = Nothing
                End If
                Throw ex
            Finally
                GestioneDB.KillConn(_conn)
            End Try

            ' The cash-machine descriptor is built only after a successful commit, from the FE
            ' flag, the active type and the new document code.
            If cashMachineEnabled() Then
                _docWithCashMachine = New DocumentiWithCashMachines()
                With _docWithCashMachine
                    ._isForFE_ = isForFE()
                    ._tipoDoc_ = CByte(_rb_Attivo)
                    ._codDocumento_ = _codDocumento
                End With
            End If

            ' The report runs after the commit, so the document already exists. A failure here is
            ' undone by deleting it, and any delete result other than 1 is reported as not
            ' deleted.
            StampaReport(errCode)

            Select Case errCode
                Case -1
                    If eDocumento.eliminaDocumento(_codDocumento, CByte(_rb_Attivo), False, String.Empty, String.Empty, False) <> 1 Then
                        Msg.Err(TraceErr(New Exception("Errore, DOCUMENTO NON ELIMINATO, Contattare l'assistenza."), _VG_errRoot, "", "", _VG_errMode), True, 0)
                    End If
                    Msg.Err("Errore Generazione Fattura Elettronica", True, 0)
                    Exit Sub
                Case -2
                    If eDocumento.eliminaDocumento(_codDocumento, CByte(_rb_Attivo), False, String.Empty, String.Empty, False) <> 1 Then
                        Msg.Err(TraceErr(New Exception("Errore, DOCUMENTO NON ELIMINATO, Contattare l'assistenza."), _VG_errRoot, "", "", _VG_errMode), True, 0)
                    End If
                    Msg.Err("Errore Produzione Report", True, 0)
                    Exit Sub
                Case Else
                    ' When opened from orders, the user gets a final confirmation. Declining
                    ' deletes the stored document and its PDF and closes the form.
                    If _openFromOrdini AndAlso Not Msg.Question("Confermare la registrazione del documento?", True, 0) Then
                        If eDocumento.eliminaDocumento(_codDocumento, CByte(_rb_Attivo), False, String.Empty, String.Empty, False) <> 1 Then
                            Msg.Err(TraceErr(New Exception("Errore, DOCUMENTO NON ELIMINATO, Contattare l'assistenza."), _VG_errRoot, "", "", _VG_errMode), True, 0)
                        End If
                        If File.Exists(_PathPdf) Then
                            File.Delete(_PathPdf)
                        End If
                        ESCI_Click(Nothing, Nothing)
                        Exit Sub
                    End If

                    ' On success, every esercente is cleared as current and only the one used here
                    ' is marked current, then the form closes.
                    _isBeenMakeDocument = True
                    _VG_Esercenti_LISTA.ForEach(AddressOf listOfEsercenti.setNotCorrente)
                    _VG_Esercenti_LISTA(_VG_Esercenti_LISTA.IndexOf(_Esercente))._corrente = True
                    Close()
            End Select

        Catch ex As Exception
            ' Any exception from validation, the transaction or the report ends here as a user
            ' message.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' These restores run on every path through the Try, including early Exit Sub calls
            ' inside it.
            _Esercente._DA_Iban = _Esercente._TMP_iban
            _Esercente._FE_sezionale = _Esercente._TMP_sezionale
            Cursor.Current = Cursors.Default
        End Try
    End Sub


#Region "Funzioni Calcolo variazione prezzo"
    ' *******************************************************
    ' Calcolo della variazione sulla vendita rispetto alla precedente
    ' ******************************************************
    Private Sub VentilazioneVariazioneSuTotale()
        ' The procedure runs on its own connection with no transaction, separate from the
        ' registration transaction.
        Dim conn As New SqlConnection()
        Try
            conn.ConnectionString = GestioneDB.CNS  ' apro la connessione
            conn.Open()

            Dim dp(6) As SqlParameter        ' preparo i parametri 
            dp(0) = GestioneDB.GetPar__IN("@idConto", _contoAttivo, SqlDbType.BigInt, 0)    ' conto attivo
            dp(1) = GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)               ' operatore corrente
            dp(2) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            dp(3) = GetPar__IN("@modalityEsente", _VG_vendita_variazioneArticoliEsenti_DINAMICO(_clienteCorrente.codice), SqlDbType.Bit, 0)                 ' modalita escluso ...
            ' The previous and current variations are summed, e.g. 1.50 plus -0.50 sends 1.00, as
            ' decimal(18,9).
            dp(4) = GetParDecimal__IN("@variazioneTotale", _variazionePrec + _variazione, 18, 9, 0)
            ' Four decimals when price precision is active, two otherwise; the totals routine
            ' below uses the same rule.
            Dim decimali As Integer = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
            dp(5) = GetPar__IN("@decimali", decimali, SqlDbType.TinyInt, 0)
            dp(6) = GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)
            EseguiSPInTransazione(conn, Nothing, "SP_NEWCHIUSURASCONTRINO_RICALCOLO_VENTILAZIONE", dp, 0)

        Catch ex As Exception
            ' Errors are rethrown to _bnRegistra_Click, whose Catch shows them.
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Writes the payment row through the caller's command and transaction. Errors are traced and
    ''' turned into errCode -1 instead of thrown, and the caller then raises its own exception to
    ''' force the rollback.
    ''' </summary>
    Private Sub gestionePagamentiDocumenti(ByVal cmd As SqlClient.SqlCommand, ByRef trans As SqlClient.SqlTransaction, ByRef errCode As Integer)
        Try
            Dim Pagato As Boolean = False

            ' The paid question is asked only when payment tracking is enabled; otherwise the
            ' document is stored as not paid.
            If _VG_GESTIONE_PAGATO_DOC_enabled Then
                Pagato = IIf(Msg.Question("Il Documento è stato pagato?", True, 0), True, False)
            End If

            With cmd
                .CommandText = "SP_NEW_DOCUMENTI_INSERT_PAGAMENTO"
                .CommandType = CommandType.StoredProcedure
                .Transaction = trans
                ' The command is shared with the earlier inserts, so their parameters must be
                ' cleared before these are added.
                .Parameters.Clear()
                .CommandTimeout = 0
                AddParameter(cmd, "@CODDOCUMENTO", ParameterDirection.Input, _codDocumento, SqlDbType.NChar, 16)
                AddParameter(cmd, "@PAGATO", ParameterDirection.Input, Pagato, SqlDbType.Bit, 0)
                AddParameter(cmd, "@CODPAGAMENTO", ParameterDirection.Input, "NOSET", SqlDbType.NChar, 16)
                ' The payment date is the document date from the picker, not the current time.
                AddParameter(cmd, "@DATAPAGAMENTO", ParameterDirection.Input, _dtp_DataDoc.Value, SqlDbType.SmallDateTime, 0)
                AddParameter(cmd, "@CODOPERATORE", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
                AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@CODAZIENDA", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 3)
                .ExecuteNonQuery()

            End With
        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1

        End Try
    End Sub

#Region "Funzione di calcolo totali - variazione"
    ''' <summary>
    ''' Refills _tabellaAliquote with the rate rows for the active account and reads four totals
    ''' from output parameters. A failure becomes errCode -1, which the caller reports with its
    ''' generic message.
    ''' </summary>
    Private Sub CalcoloDatiRiepilogoDocATT(ByRef errCode As Integer)

        Try
            ' Clearing first stops rows from a previous calculation from piling up, since the
            ' table is filled in place.
            _tabellaAliquote.Clear()         ' svuoto la tabella
            Dim params(8) As SqlParameter    ' preparo i parametri

            Using conn As New SqlConnection(GestioneDB.CNS)
                conn.Open()
                params(0) = GestioneDB.GetPar__IN("@contoAttivo", _contoAttivo, SqlDbType.BigInt, 0)
                params(1) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
                params(2) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                Dim decimali As Byte = IIf(_VG_PRECISIONEPREZZI_Attivo, 4, 2)
                params(3) = GestioneDB.GetPar__IN("@decimali", decimali, SqlDbType.TinyInt, 0)

                params(4) = GestioneDB.GetPar__IN("@codGruppoEscluso", _VG_DOCUMENTI_GRUPPO_ESCLUSO, SqlDbType.NChar, 16)

                params(5) = GestioneDB.GetParDecimal_OUT("@totaleImponibile", 0, 18, 9, 0)
                params(6) = GestioneDB.GetParDecimal_OUT("@totaleIva", 0, 18, 9, 0)
                params(7) = GestioneDB.GetParDecimal_OUT("@totaleMerce", 0, 18, 9, 0)
                params(8) = GestioneDB.GetParDecimal_OUT("@totaleVariazione", 0, 18, 9, 0)

                GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_CALCOLO_TOTALI_BY_CONTOATTIVO", params, _tabellaAliquote)  ' eseguo la sp che mi calcola la tabella degli elementi
            End Using

            ' riporto i valori ai totali della struttura
            Dim fmt As String = IIf(_VG_PRECISIONEPREZZI_Attivo, "0.0000", "0.00")

            _totaleImponibile = Format(CDec(params(5).Value), fmt)
            _totaleIva = Format(CDec(params(6).Value), fmt)
            _totaleMerce = Format(CDec(params(7).Value), fmt)
            _totaleVariazione = Format(CDec(params(8).Value), fmt)

        Catch ex As Exception
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Procedura che effettua il controllo se il numero di regdoc inserito e' possibile o meno
    ''' che sia che sia già stato utilizzato o che non rispecchi la sequenzialità della numerazione
    ''' </summary>
    ''' <remarks></remarks>
    Private Function regDocPossibile() As Boolean
        ' Asks the database whether the typed number is usable for this company, the year of the
        ' picked date, the active type and the esercente. It returns the procedure's @esito
        ' output. Any error is shown here and yields False.
        Dim conn As New SqlConnection()
        Dim Esito As Boolean = False
        Try
            conn.ConnectionString = GestioneDB.CNS  ' apro la connessione
            conn.Open()

            Dim pars(5) As SqlParameter
            pars(0) = GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            pars(1) = GetPar__IN("@anno", Year(_dtp_DataDoc.Value), SqlDbType.Int, 0)
            ' Non-numeric text makes Integer.Parse throw, which lands in this Catch and returns
            ' False.
            pars(2) = GetPar__IN("@numero", Integer.Parse(_txtNumeroDoc.Text), SqlDbType.Int, 0)
            pars(3) = GetPar__IN("@tipoDoc", _rb_Attivo, SqlDbType.TinyInt, 0)
            pars(4) = GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            pars(5) = GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)


            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", pars, 0)
            ' The untyped output value is converted implicitly to Boolean.
            Esito = pars(4).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return Esito

    End Function

End Class
