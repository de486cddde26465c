' Prepares a new sales document by letting the user pick its type (invoice, delivery note, receipt
' and others) and filling in merchant, client and order data for it. The constructor sets size,
' position, MDI parent and the rescaler, then enables type buttons by version, active modules and
' insert mode. Load makes sure at least one visible merchant exists, fills the merchant, VAT and
' rate combos, then checks a type and runs its click handler by hand. Each type handler sets
' _rb_Attivo and _documentType and, in insert mode only, loads new document data and then client
' data. Every method reports exceptions through Msg.Err and GestioneErrori.TraceErr instead of
' letting them propagate.
Imports Retail._Enumerazioni
Imports _Impostazioni = Retail.Libreria_Impostazioni

Partial Public Class A130_Documentistica
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared by every instance of the form and starts as an empty string.
    ''' </summary>
    Public Shared _prossimoNumeroScontrino As String = ""
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form,
                     ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal modoInserimento As Boolean)

        ' Inizializzazione della progettazione del modulo.
        Try
            InitializeComponent()

            'setta le variabili globali con quelle ricevute in ingresso
            _chiamante = chiamante
            ' The caller, the MDI container and the offsets are kept in fields so that the
            ' rescaler and later handlers can read them.
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Width and height here match the 874x652 base size passed to the rescaler below.
            With Me
                .Width = 874
                .Height = 652
                ' Only the size is forced to 8.25; the family and style of the current font are
                ' kept.
                .Font = New System.Drawing.Font(.Font.FontFamily, (8.25), .Font.Style)
                ' Inside an MDI container the form sits at the container's origin; as a standalone
                ' window it opens at (75, 59).
                If (Not IsNothing(_contenitoreMDI)) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(75, 59)
                End If
                If (Not IsNothing(._contenitoreMDI)) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' With no container the offsets are zeroed before the rescaler is built,
                    ' because the rescaler adds _offsetMDIX and _offsetMDIY to the border and
                    ' title sizes.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            'Inizializzazione del modulo che gestisce il ridimensionamento dei form

            _CLSrescaleForm = New RidimensionamentoForm(Me,
                                                        1024,
                                                        768,
                                                        _Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY,
                                                        _Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX,
                                                        _Impostazioni._VG_SCALING_bordoHeightFTW,
                                                        _Impostazioni._VG_SCALING_offsetFonts,
                                                        _Impostazioni._VG_SCALING_antisbordo,
                                                        874,
                                                        652
                                                       )

            CaricaImmagini()
            CaricaTesti()

            With Me

                ' Resets per-document state before Load runs; Load looks up a client only when
                ' _codCliente is not empty.
                ._codCliente = ""
                ._isBeenMakeDocument = False
                ._codDocumento = ""
                ._variazione = 0

                ' In the Standard version DDT, invoice, receipt and down-payment invoice cannot be
                ' chosen; any other version enables all four.
                If (_Versione = Versioni.Standard) Then
                    _rbDDT.Enabled = False
                    _rbFattura.Enabled = False
                    _rbRicevuta.Enabled = False
                    _rbFatturaACCONTO.Enabled = False
                Else
                    _rbDDT.Enabled = True
                    _rbFattura.Enabled = True
                    _rbRicevuta.Enabled = True
                    _rbFatturaACCONTO.Enabled = True
                End If

                ' Patentino and Carte Valori depend on the _Mod_TABACCHI module flag; the two
                ' sales-certificate types depend on _Mod_EDICOLA.
                If (_Mod_TABACCHI) Then
                    _rbPatentino.Enabled = True
                    _rbCarteValori.Enabled = True
                Else
                    _rbPatentino.Enabled = False
                    _rbCarteValori.Enabled = False
                End If

                _rbAttestatoVendita.Enabled = _Mod_EDICOLA
                _rbAttestatoVenditaImmediato.Enabled = _Mod_EDICOLA

                ' The type click handlers read this flag and load document and client data only
                ' when it is True.
                _modalitaInserimento = modoInserimento

                ' In insert mode Cancel replaces Exit and Search is off, so the form can be left
                ' only by registering or cancelling. In view mode the Non Riscosso type is also
                ' disabled. Both branches finish with DisabledControls.
                If (_modalitaInserimento = True) Then
                    _bnRegistra.Enabled = True
                    _bnAnnulla.Enabled = True
                    _bnRicerca.Enabled = False
                    _bnEsci.Enabled = False
                    _bnAnnulla.Visible = True
                    _bnEsci.Visible = False

                    DisabledControls()
                Else
                    _bnRegistra.Enabled = False
                    _bnAnnulla.Enabled = False
                    _bnRicerca.Enabled = True
                    _bnEsci.Enabled = True
                    _bnAnnulla.Visible = False
                    _bnEsci.Visible = True
                    _rbNonRiscosso.Enabled = False
                    DisabledControls()
                End If
            End With
        Catch ex As Exception
            ' An exception here is reported, and the form may still be shown with only part of
            ' this setup done.
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler when the form closes. A False result from Clean_GC is turned into an
    ''' exception so that it is reported through the same catch.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try
            'dispose globale degli oggetti del form
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            If (Not F_Application.Clean_GC()) Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles both the Exit and Cancel buttons, and Load also calls it with Nothing arguments to
    ''' abandon the form. When the form was opened from orders, the shared _annullaScontrino flag on
    ''' A201_New_Ordini_ScaricoProdotti is set before closing.
    ''' </summary>
    Private Sub ESCI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click, _bnAnnulla.Click

        Try
            If _openFromOrdini = True Then
                A201_New_Ordini_ScaricoProdotti._annullaScontrino = True
            End If
            Me.Close()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub


    Public Sub Documentistica_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Full client data is loaded only when a client code was set before Load.
            If (Not _codCliente.Equals("")) Then
                _clienteCorrente = getfullclientebycode(_codCliente)
            End If

            Using gestione As New listOfEsercenti
                With gestione
                    _VG_Esercenti_LISTA = ._lista_
                    ' If no merchant passes esercenteVisible, the user is asked to enter one now.
                    ' The list is read again after InserisciEsercente, and the form closes if
                    ' there is still no visible merchant or the user declines. The Return after
                    ' each close stops the rest of Load, which needs a merchant.
                    If (_VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0) Then
                        If (Msg.Question("Nuove funzioni di Fatturazione Elettronica:" & vbCrLf & "Dati necessari mancanti." & vbCrLf & vbCrLf & "Inserirli ora?", True, 0) = True) Then
                            .InserisciEsercente()
                            _VG_Esercenti_LISTA = ._lista_
                            If (_VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0) Then
                                ESCI_Click(Nothing, Nothing)
                                Return
                            End If
                        Else
                            'altrimenti usci dalla funzione:
                            ESCI_Click(Nothing, Nothing)
                            Return
                        End If
                    End If
                End With
            End Using

            ' The merchant matching esercenteDefault selects the combo entry and supplies the IBAN
            ' and sezionale values shown below.
            _Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)


            gestioneComboListaEsercenti(_Esercente)

            gestioneComboListaEsigibilitaIVA(ADE.EsigibilitaIVAType.I)

            _txtIBan.Text = _Esercente._DA_Iban
            _txtSezionale.Text = _Esercente._FE_sezionale


            ' These handlers are attached only after the combos are filled, so the fill above does
            ' not go through them.
            AddHandler _cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged
            AddHandler _chkAbilitaDataScadenza.CheckedChanged, AddressOf _chkAbilitaDataScadenza_CheckedChanged

            Dim documentoScelto As Integer = _VG_documentoDefault

            'Queste condizioni servono ad impedire all'utente di creare subito un documento di un certo tipo 
            If (Me._PLAYAdocType = 1) Then
                documentoScelto = 15
            ElseIf (Me._PLAYAdocType = 2) Then
                documentoScelto = 1
            Else
                documentoScelto = _VG_documentoDefault
            End If

            ' Setting Checked from code does not raise Click, so each matching handler is called
            ' directly to load the data. A value with no Case here, such as 6 or 8, leaves no type
            ' selected and runs no handler.
            Select Case documentoScelto
                Case 1
                    _rbFattura.Checked = True
                    _rbFattura_Click(Nothing, Nothing)
                Case 2
                    _rbDDT.Checked = True
                    _rbDDT_Click(Nothing, Nothing)
                Case 3
                    _rbRicevuta.Checked = True
                    _rbRicevuta_Click(Nothing, Nothing)
                Case 4
                    _rbPatentino.Checked = True
                    _rbPatentino_Click(Nothing, Nothing)
                Case 5
                    _rbCarteValori.Checked = True
                    _rbCarteValori_Click(Nothing, Nothing)
                Case 7
                    _rbNonRiscosso.Checked = True
                    _rbNonRiscosso_Click(Nothing, Nothing)
                Case 9
                    _rbFattImmediata.Checked = True
                    _rbFattImmediata_Click(Nothing, Nothing)
                Case 10
                    _rbRica42.Checked = True
                    _rbRica42_Click(Nothing, Nothing)
                Case 11
                    _rbFattA42.Checked = True
                    _rbFattA42_Click(Nothing, Nothing)
                Case 12
                    _rbAttestatoVendita.Checked = True
                    _rbAttestatoVendita_Click(Nothing, Nothing)
                Case 13
                    _rbDocInt.Checked = True
                    _rbDocInt_Click(Nothing, Nothing)
                Case 14
                    _rbAttestatoVenditaImmediato.Checked = True
                    _rbAttestatoVenditaImmediato_Click(Nothing, Nothing)
                Case 15
                    _rbFatturaACCONTO.Checked = True
                    _rbFatturaACCONTO_Click(Nothing, Nothing)
            End Select

            ' The causal combo and its label are shown only when the setting equals "SI" in any
            ' letter case; nothing here hides them otherwise.
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                _cmbCausali.Visible = True
                _cmbCausali.Enabled = True
                _lblCausale.Visible = True
            End If

            ' When opened from orders, only DDT, Patentino and DocInt stay enabled, and the notes
            ' are copied from the shared _note field of the orders form.
            If _openFromOrdini = True Then
                _rbDDT.Enabled = True
                _rbPatentino.Enabled = True
                _rbDocInt.Enabled = True
                _rbFattura.Enabled = False
                _rbRicevuta.Enabled = False
                _rbCarteValori.Enabled = False
                _rbNonRiscosso.Enabled = False
                _rbFattImmediata.Enabled = False
                _rbRica42.Enabled = False
                _rbFattA42.Enabled = False
                _rbAttestatoVendita.Enabled = False
                _rbAttestatoVenditaImmediato.Enabled = False
                _rbAttestatoVendita.Enabled = False
                _rbFatturaACCONTO.Enabled = False
                _txt_note.Text = A201_New_Ordini_ScaricoProdotti._note

            End If

            ' This block runs after the orders block and can override it. For example, opened from
            ' orders with _PLAYAdocType = 2, DDT is disabled again and only the invoice remains. A
            ' value of 0 only turns off the down-payment invoice; 1 leaves only the down-payment
            ' invoice.
            Select Case Me._PLAYAdocType
                Case 0
                    Me._rbFatturaACCONTO.Enabled = False
                Case 1

                    Me._rbDDT.Enabled = False
                    Me._rbPatentino.Enabled = False
                    Me._rbDocInt.Enabled = False
                    Me._rbFattura.Enabled = False
                    Me._rbRicevuta.Enabled = False
                    Me._rbCarteValori.Enabled = False
                    Me._rbNonRiscosso.Enabled = False
                    Me._rbFattImmediata.Enabled = False
                    Me._rbRica42.Enabled = False
                    Me._rbFattA42.Enabled = False
                    Me._rbAttestatoVendita.Enabled = False
                    Me._rbAttestatoVenditaImmediato.Enabled = False
                    Me._rbAttestatoVendita.Enabled = False
                    Me._rbFatturaACCONTO.Enabled = True
                Case 2
                    Me._rbDDT.Enabled = False
                    Me._rbPatentino.Enabled = False
                    Me._rbDocInt.Enabled = False
                    Me._rbFattura.Enabled = True
                    Me._rbRicevuta.Enabled = False
                    Me._rbCarteValori.Enabled = False
                    Me._rbNonRiscosso.Enabled = False
                    Me._rbFattImmediata.Enabled = False
                    Me._rbRica42.Enabled = False
                    Me._rbFattA42.Enabled = False
                    Me._rbAttestatoVendita.Enabled = False
                    Me._rbAttestatoVenditaImmediato.Enabled = False
                    Me._rbAttestatoVendita.Enabled = False
                    Me._rbFatturaACCONTO.Enabled = False
            End Select

            visualizzaDatiAordineAcquisto()

            ' The rate combo can be edited only when isEsteraSocieta returns True; it is filled
            ' after that check.
            _cmbAliquota.Enabled = isEsteraSocieta()
            gestioneComboListaAliquote(26)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Selects the delivery note: _rb_Attivo becomes 1 and _documentType becomes DDT. In insert
    ''' mode it loads the new document data, then the client data when a code is set. Either failure
    ''' shows the same message and returns before the order data is shown.
    ''' </summary>
    Private Sub _rbDDT_Click(sender As Object, e As EventArgs) Handles _rbDDT.Click
        Dim err As Short

        Try

            _rb_Attivo = 1
            _documentType = ValueDocumentType.DDT

            If (_modalitaInserimento = True) Then
                err = 0

                ' err is set to 0 and read again after the call; any nonzero value is treated as a
                ' failure to get the document data.
                GetAnaDocumentoNew(err)
                Select Case err
                    Case 0
                        ShowAnaDocument()
                    Case Else
                        Msg.Err(_DG("88880505"), True, 0)
                        Return
                End Select


                'richiama schermata anagrafica cliente, recupera i dati
                If (Not _codCliente.Equals("")) Then
                    ShowAnaCliente(err)
                    Select Case err
                        Case Is <> 0
                            Msg.Err(_DG("88880505"), True, 0)
                            Return
                    End Select
                End If
            End If

            visualizzaDatiAordineAcquisto()

            ' For a DDT the payment due date is hidden and its checkbox is cleared, so no due date
            ' stays enabled from a type chosen earlier.
            _Lbl_DataScadenzaPagamento.Visible = False
            _dtp_DataScadenzaPagamento.Visible = False
            _chkAbilitaDataScadenza.Checked = False
            _chkAbilitaDataScadenza.Visible = False


        Catch ex As Exception
            ' When an exception occurs, _rb_Attivo is reset to 0 so that no type counts as active.
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the DDT handler, with _rb_Attivo = 2 and _documentType = Fattura.
    ''' </summary>
    Private Sub _rbFattura_Click(sender As Object, e As EventArgs) Handles _rbFattura.Click
        Dim err As Short

        Try
            _rb_Attivo = 2

            _documentType = ValueDocumentType.Fattura


            If (_modalitaInserimento = True) Then
                err = 0

                GetAnaDocumentoNew(err)
                Select Case err
                    Case 0
                        ShowAnaDocument()
                    Case Else
                        Msg.Err(_DG("88880505"), True, 0)
                        Return
                End Select


                'richiama schermata anagrafica cliente, recupera i dati
                If (Not _codCliente.Equals("")) Then
                    ShowAnaCliente(err)
                    Select Case err
                        Case Is <> 0
                            Msg.Err(_DG("88880505"), True, 0)
                            Return
                    End Select
                End If
            End If

            visualizzaDatiAordineAcquisto()

            ' Instead of hiding the payment due date as DDT does, its visibility is left to
            ' ADE_VisualizzaDataScadenza.
            ADE_VisualizzaDataScadenza()

        Catch ex As Exception
            _rb_Attivo = 0
            Msg.Err(GestioneErrori.TraceErr(ex, _Impostazioni._VG_errRoot, "", "", _Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

End Class
