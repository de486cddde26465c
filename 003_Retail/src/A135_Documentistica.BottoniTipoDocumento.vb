Imports System.Data.SqlClient

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    'bottone utilizzando la medesima percentuale o sconto

    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal limiteImmissioneDecimali As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try
            Dim flag As Boolean = False

            'variabile che serve ad intercettare un evento di inserimento
            Dim KeyAscii As Short
            ' The sender must be a TextBox, since every check reads its text, caret and selection.
            Dim t As TextBox = sender
            KeyAscii = Asc(e.KeyChar)
            ''''''''''''''LIMITAZIONI CHE RENDONO 0 (annullano il carattere) LA VARIABILE KEYASKII E QUINDI NON LO COMPONGONO NELLA DITTA

            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                KeyAscii = 0   'verifica se il carattere non rientra tra quelli accettati (cancella, +-)
            Else
                If KeyAscii > 57 Then
                    KeyAscii = 0  'verifica se il carattere non rientra tra quelli accettati (numeri)
                End If
            End If

            'trasformo in virgola i key press se punto
            If e.KeyChar = "." Then
                KeyAscii = 44 'Chr(44)
            End If

            'Evita vi si inseriscano virgole in testa ( se è la prima cifra da immettere)
            If KeyAscii = 44 And t.SelectionStart = 0 Then
                KeyAscii = 0
            End If
            'evita vi si inseriscano più di una virgola
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If

            'evita vi si inseriscano segni meno quando non accettati
            If KeyAscii = 45 And Not segno Then
                KeyAscii = 0
            End If

            'Evita vi si inseriscano segni meno in mezzo al numero
            If Not t.SelectionStart = 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If


            'Evita vi si inseriscano più di un meno in testa
            If KeyAscii = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then
                KeyAscii = 0
            End If

            'Evita vi si inseriscano 0 in testa SE IL PARAMETRO consentizeroFirstchar SIA FALSE
            If t.SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then
                KeyAscii = 0
            End If

            'Evita vi si inseriscano 00 in testa
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            'Controllo lunghezza massima char
            If Not limiteImmissioneCaratteri = -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            'Controllo decimali immessi
            If Not limiteImmissioneDecimali = -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)
            End If

            If KeyAscii = 0 Then
                Beep()
            End If

            ' True tells the caller the key was accepted; every refusal has already set KeyAscii
            ' to 0 and beeped.
            If KeyAscii <> 0 Then
                flag = True
            End If

            e.KeyChar = Chr(KeyAscii)
            Return flag

        Catch ex As Exception

            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' KeyAscii is ByRef, so the change reaches the caller directly; the return value is not read
    ''' by the caller.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Int16) As Int16

        Try
            With t
                ' The new key must still fit: with limit 6 and six characters already present,
                ' every key except Backspace (8), Ctrl+C (3) and Ctrl+X (24) is refused.
                If Not (.Text.Length + 1 <= limiteImmissioneCaratteri) Then
                    If Not KeyAscii = 24 And Not KeyAscii = 3 And Not KeyAscii = 8 Then
                        KeyAscii = 0
                    End If

                End If
            End With
        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function

    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Int16) As Int16

        'Controllo decimali immessi
        '1)NEL CASO SIA POSSIBILE MODIFICARE IL NUMERO (Cursor è prima della virgola)
        ' Se il numero immesso possiede già delle cifre decimali(virgola) verrà verificato se la posizione 
        ' del cursore sia dopo la virgola
        ' se la posizione del cursore è dopo la virgola verrà verificato se come risultato del nuovo inserimento
        ' verranno superate le cifre decimali immesse
        ' se il cursore è prima della virgola verrà verificato se come risultato del nuovo inserimento non 
        ' verranno superate le cifre decimali immissibili
        ' Se il numero immesso non possiede delle decimali (virgola ), verrà verificato se immettendo la virgola
        ' non si superi il limite delle cifre decimali possibili.

        Try
            With t

                If .Text.IndexOf(",") > 0 Then

                    ' Only a caret after the comma is checked, because typing in the integer part
                    ' does not change how many decimals there are.
                    If .SelectionStart > .Text.IndexOf(",") Then

                        ' The substring runs from the comma to the end, so its length counts the
                        ' comma too. Comparing it with the limit therefore caps the decimals
                        ' exactly: with limit 2, "12,3" gives ",3" (length 2) and a third digit is
                        ' still allowed, while "12,34" gives ",34" (length 3) and any further
                        ' digit after the comma is refused.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then

                            If Not KeyAscii = 24 And Not KeyAscii = 8 Then
                                KeyAscii = 0
                            End If

                        End If
                    End If
                Else ' se la stringa non possiede le decimali allora 
                    If KeyAscii = 44 Then
                        ' With no comma yet, the characters after the caret would become decimals
                        ' once a comma is typed there. With limit 2 in "12345", a comma at caret 2
                        ' would leave "345" (3 digits) and is refused, but at caret 3 it leaves
                        ' "45" and is accepted.
                        If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                            KeyAscii = 0
                        End If
                    End If

                End If


            End With

        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function
#Region "Definizione RadioButon e variabile d'appoggio"
    ''''''''''''''''RADIO BUTTON XCAMBIO TIPO DOCUMENTAZIONE''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub _rbS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _rbRicevuta.CheckedChanged, _rbFattura.CheckedChanged, _rbDDT.CheckedChanged, _rbAttestatoVendita.CheckedChanged, _rbCarteValori.CheckedChanged, _rbPatentino.CheckedChanged, _rbDocInt.CheckedChanged

        Try
            Dim rb As RadioButton
            rb = sender

            ' Unchecking a radio button also raises CheckedChanged; only the button being checked
            ' goes on.
            If rb.Checked = False Then

                Exit Sub

            Else

                ' The reset disables every number box and clears _rb_attivo, so the case below
                ' turns on just the box that belongs to the chosen type.
                AzzeraVarGestioneDocumenti()

                Select Case rb.Name

                    Case "_rbDDT"
                        _txt_ddt.Enabled = True
                        _txt_ddt.ForeColor = Color.Red
                        _rb_attivo = 1
                    Case "_rbFattura"
                        _txt_fattura.Enabled = True
                        _txt_fattura.ForeColor = Color.Red
                        _rb_attivo = 2
                    Case "_rbRicevuta"
                        _txt_ricevuta.Enabled = True
                        _txt_ricevuta.ForeColor = Color.Red
                        _rb_attivo = 3
                    Case "_rbPatentino"
                        _txt_u88.Enabled = True
                        _txt_u88.ForeColor = Color.Red
                        _rb_attivo = 4
                    Case "_rbCarteValori"
                        _txt_valori.Enabled = True
                        _txt_valori.ForeColor = Color.Red
                        _rb_attivo = 5
                    Case "_rbAttestatoVendita"
                        _txt_AttVendita.Enabled = True
                        _txt_AttVendita.ForeColor = Color.Red
                        _rb_attivo = 6

                    Case "_rbDocInt"
                        _txt_docInt.Enabled = True
                        _txt_docInt.ForeColor = Color.Red
                        _rb_attivo = 11

                End Select
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub recuperoProxNumeri()
        Dim CONNECTION As New SqlConnection
        Dim r As DataRow
        Dim t As New DataTable("NUMERI")
        Try
            CONNECTION.ConnectionString = GestioneDB.CNS
            CONNECTION.Open()
            'Salvo i valori correnti
            Dim parameters(1) As SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@codAzienda", Azienda, SqlDbType.NChar, 16)
            parameters(1) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(CONNECTION, Nothing, "SP_NEWDOCUMENTI_SELECT_NEXT_IDS", parameters, t)
            For Each r In t.Rows
                Select Case r(0)
                    Case "DDT"
                        _txt_ddt.Text = r(1).ToString
                    Case "ATT"
                        ' ATT and ATTR both go into _txt_AttVendita; _lngClick decides which of
                        ' the two counters is shown. Codes not listed here are ignored.
                        If Not _lngClick Then
                            _txt_AttVendita.Text = r(1).ToString
                        End If
                    Case "ATTR" 'Attestati riepilogativi
                        If _lngClick Then
                            _txt_AttVendita.Text = r(1).ToString
                        End If
                    Case "FTT"
                        _txt_fattura.Text = r(1).ToString
                    Case "RIC"
                        _txt_ricevuta.Text = r(1).ToString
                    Case "U88"
                        _txt_u88.Text = r(1).ToString
                    Case "VAL"
                        _txt_valori.Text = r(1).ToString
                    Case "DOC"
                        _txt_docInt.Text = r(1).ToString
                End Select
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CONNECTION)
        End Try

    End Sub
    Private Sub _bn_aggiornaNumero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_aggiornaNumero.Click


        Dim CONNECTION As New SqlConnection

        Try
            CONNECTION.ConnectionString = GestioneDB.CNS
            CONNECTION.Open()

            'Salvo i valori correnti
            Dim parameters(4) As SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@codAzienda", Azienda, SqlDbType.NChar, 16)
            Select Case _rb_attivo
                ' With no document type selected nothing is saved, but Finally still runs, so the
                ' numbers are reloaded and the screen is reset anyway.
                Case 0
                    Exit Sub
                Case 1
                    ' CInt throws on text that is not a whole number; the error is shown and
                    ' Finally reloads the stored number into the text box.
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_ddt.Text), SqlDbType.Int)
                Case 2
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_fattura.Text), SqlDbType.Int)
                Case 3
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_ricevuta.Text), SqlDbType.Int)
                Case 4
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_u88.Text), SqlDbType.Int)
                Case 5
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_valori.Text), SqlDbType.Int)
                Case 6
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_AttVendita.Text), SqlDbType.Int)
                Case 11
                    parameters(1) = GestioneDB.GetPar__IN("@proxNumero", CInt(_txt_docInt.Text), SqlDbType.Int)
            End Select
            parameters(2) = GestioneDB.GetPar__IN("@rbAttivo", _rb_attivo, SqlDbType.TinyInt)
            parameters(3) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit)
            parameters(4) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(CONNECTION, Nothing, "SP_NEWDOCUMENTI_UPDATE_NEXT_ID", parameters)
            Msg.Info("Cambio Numero Prossimo Documento OK!")


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            GestioneDB.KillConn(CONNECTION)
            ' Reloading and resetting in Finally means the boxes always show what the database
            ' holds, and the user has to select the document type again before the next change.
            recuperoProxNumeri()
            AzzeraVarGestioneDocumenti()
        End Try


    End Sub

    ''''''BUTTON''''''
    Private Sub _bnS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _bn_ddt.ClickPlus, _bn_attestati.ClickPlus, _bn_u88Pat.ClickPlus, _bn_carteValori.ClickPlus, _bn_ricevuta.ClickPlus, _bn_fattura.ClickPlus, _bn_DocInterno.ClickPlus, _bn_attestatiImmediati.ClickPlus, _bn_notaCredito.ClickPlus, _bn_fatturaDifferita.ClickPlus, _bn_fatturaAcconto.ClickPlus

        Try
            ' The header grid edit handler is detached while the document is reset and the headers
            ' reloaded, and reattached in Finally so it comes back even after an error.
            RemoveHandler _dgv_intestazioni.CellEndEdit, AddressOf CellEndEditIntestazioni
            'Le uniche condizioni per havere lo sblocco del prezzo o sconto (di default bloccati) sono sullo start della Fattura/Attestati/Fattura differita
            If CType(sender, Button).Name <> "_bn_attestati" AndAlso CType(sender, Button).Name <> "_bn_fatturaDifferita" AndAlso CType(sender, Button).Name <> "_bn_fattura" Then
                longClick = False
            End If

            AttivaControlli(longClick)

            ' The cast requires every button sender to be a Button.
            Select Case CType(sender, Button).Name
                Case "_bn_ddt"
                    _bnAttivo = 1
                Case "_bn_fattura"
                    _bnAttivo = 2
                    bloccoControlliFattura()
                Case "_bn_ricevuta"
                    _bnAttivo = 3
                Case "_bn_u88Pat"
                    _bnAttivo = 4
                Case "_bn_carteValori"
                    _bnAttivo = 5
                Case "_bn_attestati"
                    _bnAttivo = 6
                    gestioneControlliAttestatiRiepilogativi()
                Case "_bn_DocInterno"
                    _bnAttivo = 11
                Case "_bn_attestatiImmediati"
                    _bnAttivo = 12
                Case "_bn_notaCredito"
                    _bnAttivo = 13
                    bloccoControlliNotaDiCredito()
                Case "_bn_fatturaDifferita"
                    _bnAttivo = 14
                    bloccoControlliFattura() 'Riutilizzo la gestione del blocco delle righe applicata alla fattura
                Case "_bn_fatturaAcconto"
                    _bnAttivo = 15
                    bloccoControlliFattura() 'Riutilizzo la gestione del blocco delle righe applicata alla fattura
            End Select


            ' The reset comes after _bnAttivo is set because it clears _rb_attivo but leaves
            ' _bnAttivo as it is.
            AzzeraVarGestioneDocumenti()
            caricaIntestazioni("")
            'Dipendendo dallo spazio non voglio fare uno script che potrebbe essere anche pericoloso
            'di modificare la tabella newdocumenti
            _dgv_corpo.Columns("DENOMINAZIONE").ReadOnly = IIf(_VG_EDIT_ATTESTATI.ToUpper = "SI", False, True)
            _dgv_corpo.Columns("CODICE").ReadOnly = True
            _dgv_corpo.Columns("PREZZOVENDITA").ReadOnly = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            AddHandler _dgv_intestazioni.CellEndEdit, AddressOf CellEndEditIntestazioni
        End Try


    End Sub
    Private Sub AzzeraVarGestioneDocumenti()
        Dim c As Control

        Try

            'Azzera variabili globali gestione documenti
            TABELLA.Rows.Clear()
            TABELLACORPO.Rows.Clear()
            _codDocumento = ""
            _numDocumento = 0
            _sezionale = ""
            _tipoSezionale = False
            _gg = 0
            _mm = 0
            _aa = 0
            _dataDocumento = ""
            _codCliente = ""
            _clienteCorrente = Nothing
            ' Assigning Nothing to a Decimal sets it to 0.
            _qta = Nothing
            _sconto = Nothing
            _maggiorazione = Nothing
            _variazioneSuTotaleVentilato = Nothing
            penultimaRigaModificataCorpo = Nothing
            penultimaRigaModificataIntestazione = Nothing
            _txt_totLordo.Text = "0"
            _txt_netto.Text = "0"
            _txt_scontoTotale.Text = "0"
            _txt_Sconto.Text = "0"
            _rb_attivo = 0

            'azzera i radiobutton checked
            For Each c In _gbNumeriDocumento.Controls

                ' The type name must match exactly, so controls derived from RadioButton or
                ' TextBox, and controls inside nested containers, are not touched.
                If c.GetType.ToString.Equals("System.Windows.Forms.RadioButton") Then
                    ' Unchecking raises CheckedChanged, which the radio button handler ignores for
                    ' unchecked buttons.
                    CType(c, RadioButton).Checked = False
                End If

            Next
            'azzera le textbox disable
            For Each c In _gbNumeriDocumento.Controls
                If c.GetType.ToString.Equals("System.Windows.Forms.TextBox") Then
                    c.Enabled = False
                    c.ForeColor = Color.Black
                End If
            Next


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub
    Private Sub gestioneControlliAttestatiRiepilogativi()
        Try

            ' Colours and captions are only changed for the long click and are not restored here.
            If _lngClick Then
                _bn_attestati.BackColor = Color.Coral
                _rbAttestatoVendita.Text = "ATTESTATI R."
                _bn_eliminaRigheCorpo.Visible = False
            End If

            _gb_buttons.Visible = False
            ' In summary certificate mode the body grid cannot be edited; otherwise it stays
            ' editable.
            _dgv_corpo.ReadOnly = _lngClick

            visualizzaContatoreAttestatiRiepilogativi()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub visualizzaContatoreAttestatiRiepilogativi()

        Dim CONNECTION As New SqlConnection

        Try
            CONNECTION.ConnectionString = GestioneDB.CNS
            CONNECTION.Open()

            'Salvo i valori correnti
            Dim parameters(2) As SqlParameter
            parameters(0) = GestioneDB.GetPar__IN("@codAzienda", Azienda, SqlDbType.NChar, 16)
            parameters(1) = GestioneDB.GetPar_OUT("@nextId", True, SqlDbType.Int)
            parameters(2) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)
            ' Long click (summary certificates) and button code 12 read the counter of issued
            ' certificates; every other case reads the single sale certificate counter.
            If _lngClick OrElse _bnAttivo = 12 Then
                GestioneDB.EseguiSPInTransazione(CONNECTION, Nothing, "SP_SELECT_NEXT_ID_FOR_ATTESTATIVENDITA_EMESSI", parameters)
            Else
                GestioneDB.EseguiSPInTransazione(CONNECTION, Nothing, "SP_SELECT_NEXT_ID_FOR_ATTESTATOVENDITA", parameters)
            End If
            ' The number comes back in the @nextId output parameter; a null value there cannot be
            ' converted to Integer and ends up in the catch.
            _txt_AttVendita.Text = CType(parameters(1).Value, Integer)


        Catch ex As Exception
            ' Errors are passed on to the caller, which shows them.
            Throw ex
        Finally
            GestioneDB.KillConn(CONNECTION)
        End Try
    End Sub
#End Region

End Class
