' Drives a form that turns a selected order into a transport document: it collects the order rows,
' discount, notes and merchant, books the document, then clears itself for the next one. Loading
' checks that at least one visible merchant exists and fetches the next document number for it.
' The print button calls createddt, which keeps one SQL transaction open across a dry run of the
' stored procedure, a PDF preview and user confirmation, and commits only after a second run
' succeeds. The key-press helpers filter numeric input on the form's text boxes, and
' svuotaVariabili resets shared state after each document.
Imports System.Data.SqlClient
Imports System.IO


Partial Public Class A187_MultiAzOrdiniRicevuti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Vertical and horizontal MDI offsets added to the rescaler's title and border sizes; forced
    ''' to 0 when the form has no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0
    Private _offsetMDIY As Decimal = 0
    ''' <summary>
    ''' Gate read by FormClosing; only _bnEsci_Click sets it, so every other close attempt is
    ''' cancelled.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Set by createddt only after the commit, and read by the print button to decide whether to
    ''' reload the grid and clear the form.
    ''' </summary>
    Private _ddtRegistrato As Boolean = False

    ''' <summary>
    ''' Builds the grids, stores the caller and the MDI container, sizes the form to 939x652 and
    ''' creates the rescaler with the settled offsets, so the offsets must be fixed before that
    ''' call.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form,
                   ByVal contenitoreMDI As Form,
                   ByVal offsetMDIX As Decimal,
                   ByVal offsetMDIY As Decimal)

        MyBase.New()

        Try
            InitializeComponent()
            ' Both grids are formatted before _TABELLA is bound further down, so the bound grid's
            ' columns already exist.
            formattaGriglia()
            formattagrigliaOrdini()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            With Me
                .Width = 939
                .Height = 652

                Dim _newapplicationFontSize As Decimal = 8.25D

                .Font = New System.Drawing.Font(.Font.FontFamily, _newapplicationFontSize, .Font.Style)

                Me.Location = New Point(0, 0)
                ' Without a container the form is top-level, so the offsets are dropped and the
                ' rescaler receives only the base title and border sizes.
                If Not IsNothing(Me._contenitoreMDI) Then
                    Me.MdiParent = Me._contenitoreMDI
                Else
                    Me._offsetMDIX = 0
                    Me._offsetMDIY = 0
                End If

            End With


            'startup
            Me._CLSrescaleForm = New RidimensionamentoForm(Me,
                                                           1024, 768,
                                                           _VG_SCALING_titoloHeightFTW + Me._offsetMDIY,
                                                           _VG_SCALING_bordoWidthFTW + Me._offsetMDIX,
                                                           _VG_SCALING_bordoHeightFTW,
                                                           _VG_SCALING_offsetFonts,
                                                           _VG_SCALING_antisbordo,
                                                           939, 652)
            CaricaImmagini()
            CaricaTesti()

            _dgv_lista.DataSource = _TABELLA

            ' Cleared only after images, texts and the grid binding are in place, so anything
            ' reading this flag sees initialisation as finished from here on.
            Me._inizializzazioneIncorso = False

            'ordine
            _lst_codici.Visible = False
            _lst_descrizione.Visible = False

            ' Sorting is disabled on every column, so the grid keeps the row order of _TABELLA.
            For Each col As DataGridViewColumn In Me._dgv_lista.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            'Datepicker
            Dim _Now As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            ' Start date is midnight today minus seven days; on the 10th at 15:30 it becomes the
            ' 3rd at 00:00.
            _dtp_dallaData.Value = _Now.AddDays(-7)

            _bn_lottiScadenze.Visible = _VG_LOTTI_SCADENZE_Attiva

            Me.ActiveControl = _txt_barcode

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    Private Sub CaricaImmagini()

        Try
            With Me


            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CaricaTesti()

    End Sub

    ''' <summary>
    ''' Cancels the close unless _chiudi is True, so the window can only be left through the exit
    ''' button.
    ''' </summary>
    Private Sub A187_MultiAzOrdiniRicevuti_FormClosing(sender As Object,
                                                       e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Not _chiudi Then
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Releases the rescaler and runs the application's GC cleanup; a False result is turned into
    ''' an exception so it reaches the same error report as any other failure.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' CLS resize
            Me._CLSrescaleForm.Dispose()

            ' CLS resize
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the "SI" configuration flags (compared in upper case), makes sure a visible merchant
    ''' exists, fills the merchant and VAT combos, then asks for the next document number.
    ''' </summary>
    Private Sub A187_MultiAzOrdiniRicevuti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            '---Default per tutte le aziende---'
            If _VG_MULTIAZ_MANUALEXP_ORDINI.ToUpper = "SI" Then
                _bn_evadiOrdinePeriferico.Visible = False
                _bn_CaricaOrdineExt.Visible = True
            End If

            ' carica cmb causali
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" Then
                _cmbCausali.Visible = True
                _cmbCausali.Enabled = True
                _lblCausali.Visible = True
            End If

            ' evadi_all_rows
            If _VG_MULTIAZ_ORDINIINTERNI_EVADI_ALL_ROWS.ToUpper = "SI" Then
                _chk_EvadiAllRows.Visible = True
            End If

            '-- FatturaElettronica
            Using Listaesercenti As New listOfEsercenti

                With Listaesercenti
                    _VG_Esercenti_LISTA = ._lista_
                    ' With no visible merchant the user may add one; declining, or still having
                    ' none afterwards, closes the form through the exit handler and skips the rest
                    ' of the setup.
                    If _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0 Then
                        If Msg.Question("Nuove funzioni di Fatturazione Elettronica:" & vbCrLf & "Dati necessari mancanti." & vbCrLf & vbCrLf & "Inserirli ora?", True, 0) Then
                            .InserisciEsercente()
                            _VG_Esercenti_LISTA = ._lista_
                            If _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible).Count = 0 Then
                                Me._bnEsci_Click(Nothing, Nothing)
                                Return
                            End If
                        Else
                            Me._bnEsci_Click(Nothing, Nothing)
                            Return
                        End If
                    End If
                End With
            End Using

            '-- FatturaElettronica
            _Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)
            ' The merchant returned by the default search is preselected; if none is found the
            ' combo shows a placeholder entry instead.
            gestioneComboListaEsercenti(_Esercente)
            gestioneComboListaEsigibilitaIVA(AdE.EsigibilitaIVAType.I)
            ' The handler is attached only after the combo is filled, so the selection changes
            ' made during binding do not reach it.
            AddHandler _cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged

            ' Must follow the merchant selection, because the numbering stored procedure is keyed
            ' on _Esercente; on failure the field shows 0.
            _txt_nDdt.Text = GetNumDocumentoNew()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the order import dialog modally, and only when manual order export is configured.
    ''' </summary>
    Private Sub _bn_CaricaOrdineExt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_CaricaOrdineExt.Click

        Try

            If _VG_MULTIAZ_MANUALEXP_ORDINI.ToUpper() = "SI" Then
                Using ordini As New A199_New_Ordini_ImportExport(Me, Nothing, Decimal.Zero, Decimal.Zero, Nothing, 0, String.Empty, 0, Nothing, 0, 0, False, False, True)
                    ordini.ShowDialog(Me)
                End Using
            End If
            Exit Sub

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' _chiudi is raised before Close so FormClosing lets the close through; Dispose then releases
    ''' the form.
    ''' </summary>
    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        _chiudi = True
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Clears the request fields and hides both lookup lists, then hands the rest of the reset to
    ''' svuotaVariabili.
    ''' </summary>
    Private Sub _bn_ripulisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_ripulisci.Click
        Try
            ' pulisco richiesta ordine 
            _txt_barcode.Text = ""
            _txt_codice.Text = ""
            _txt_descrizione.Text = ""

            _txt_destinazione.Text = ""
            _txt_note.Text = ""
            _txt_aliqSconto.Text = 0

            ' nascondo lst_codici
            _lst_codici.Visible = False
            _lst_descrizione.Visible = False

            svuotaVariabili()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Empties the row table, forgets the current order, customer and reason code, and resets
    ''' quantities to 0 and texts to empty so the next document starts from a blank state.
    ''' </summary>
    Private Sub svuotaVariabili()

        Try
            _TABELLA.Rows.Clear()
            _codici = Nothing
            _codiciOrdiniSelezionati = Nothing
            _codiceOrdine = String.Empty
            _codCliente = String.Empty
            _clienteCorrente = Nothing
            penultimaRigaModificata = Nothing

            _txt_aliqSconto.Text = 0
            _txt_colli.Text = 0
            _txt_peso.Text = 0
            _txt_destinazione.Text = String.Empty
            _txt_note.Text = String.Empty

            _codCausale = String.Empty

            _cmbCausali.Text = String.Empty

            ' The handler is detached while the checkbox is reset, so unchecking it here does not
            ' run the checkbox logic, then attached again.
            RemoveHandler _chk_EvadiAllRows.CheckedChanged, AddressOf _chk_EvadiAllRows_CheckedChanged

            _chk_EvadiAllRows.Enabled = True
            _chk_EvadiAllRows.Checked = False

            AddHandler _chk_EvadiAllRows.CheckedChanged, AddressOf _chk_EvadiAllRows_CheckedChanged

            _txt_Ordine.Text = String.Empty
            _txt_Ordine.BackColor = Color.White

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Filters one key press for an integer box and returns True when the key is kept; a rejected
    ''' key is rewritten as character code 0 and a beep sounds.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object,
                                              ByVal e As System.Windows.Forms.KeyPressEventArgs,
                                              ByVal limiteImmissioneCaratteri As Int16,
                                              ByVal segno As Boolean,
                                              ByVal consentiZeroFirstchar As Boolean) As Boolean

        consentiSoloNumeriInteri = False

        Try
            Dim AsciiChar As Int16
            Dim Input As TextBox = sender

            AsciiChar = Asc(e.KeyChar)
            ' Below "0" only codes 8 and 24 and the minus sign pass; anything above "9" is
            ' rejected.
            If AsciiChar < 48 And AsciiChar <> 24 And AsciiChar <> 8 And e.KeyChar <> "-" Then AsciiChar = 0
            If AsciiChar > 57 Then AsciiChar = 0

            If AsciiChar = 45 And segno = False Then AsciiChar = 0

            If Input.SelectionStart <> 0 And AsciiChar = 45 Then AsciiChar = 0
            ' A minus is refused if the text already holds one that the selection does not cover:
            ' text "-5" with nothing selected gives IndexOf 0 >= 0, rejected; with the "-"
            ' selected, 0 >= 1 is false, accepted.
            If AsciiChar = 45 And Input.Text.IndexOf("-") >= Input.SelectionLength Then AsciiChar = 0

            ' A leading zero is refused unless consentiZeroFirstchar is set.
            If Input.SelectionStart = 0 And AsciiChar = 48 And consentiZeroFirstchar = False Then
                AsciiChar = 0
            End If

            ' Blocks a second zero right after a leading zero, so "00" cannot be typed.
            If Input.SelectionStart = 1 And AsciiChar = 48 And Input.Text.IndexOf("0") = 0 Then
                AsciiChar = 0
            End If

            'CONTROLLO CARATTERI IMMESSI
            If limiteImmissioneCaratteri <> -1 And Input.SelectionLength = 0 Then

                Call controlloNumeroCaratteriTotali(AsciiChar, Input, limiteImmissioneCaratteri)

            End If

            'EMetto un BEEP
            If AsciiChar = 0 Then
                Beep()
            End If

            If AsciiChar <> 0 Then
                consentiSoloNumeriInteri = True
            End If

            e.KeyChar = Chr(AsciiChar)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Same filtering as the integer version plus one decimal separator and a limit on decimal
    ''' digits; "." is accepted and turned into ",".
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object,
                                                ByVal e As System.Windows.Forms.KeyPressEventArgs,
                                                ByVal limiteImmissioneCaratteri As Int16,
                                                ByVal limiteImmissioneDecimali As Int16,
                                                ByVal segno As Boolean,
                                                ByVal consentiZeroFirstchar As Boolean) As Boolean

        consentiSoloNumeriDecimali = False

        Try
            Dim AsciiChar As Int16
            Dim Input As TextBox = sender
            AsciiChar = Asc(e.KeyChar)
            If AsciiChar < 48 And AsciiChar <> 24 And AsciiChar <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then AsciiChar = 0
            If AsciiChar > 57 Then AsciiChar = 0
            'conversione "."=",", anche se punto non lo permette per settaggio macchina
            If e.KeyChar = "." Then AsciiChar = 44
            ' The comma may not be the first character and may appear only once.
            If AsciiChar = 44 And Input.SelectionStart = 0 Then AsciiChar = 0
            If AsciiChar = 44 And Input.Text.IndexOf(",") > 0 Then AsciiChar = 0

            If AsciiChar = 45 And segno = False Then AsciiChar = 0
            If Input.SelectionStart <> 0 And AsciiChar = 45 Then AsciiChar = 0
            If AsciiChar = 45 And Input.Text.IndexOf("-") >= Input.SelectionLength Then AsciiChar = 0

            If Input.SelectionStart = 0 And AsciiChar = 48 And consentiZeroFirstchar = False Then
                AsciiChar = 0
            End If

            If Input.SelectionStart = 1 And AsciiChar = 48 And Input.Text.IndexOf("0") = 0 Then
                AsciiChar = 0
            End If

            'CONTROLLO CARATTERI IMMESSI
            If limiteImmissioneCaratteri <> -1 And Input.SelectionLength = 0 Then

                Call controlloNumeroCaratteriTotali(AsciiChar, Input, limiteImmissioneCaratteri)

            End If

            'CONTROLLO CIFRE DECIMALI
            If limiteImmissioneDecimali <> -1 And Input.SelectionLength = 0 Then
                Call controlloCifreDecimali(AsciiChar, Input, limiteImmissioneDecimali)
            End If

            If AsciiChar = 0 Then
                Beep()
            End If

            If AsciiChar <> 0 Then
                consentiSoloNumeriDecimali = True
            End If

            e.KeyChar = Chr(AsciiChar) 'ricostruisce il carattere

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rejects the key when one more character would pass the limit, except codes 8 and 24; with
    ''' limit 5 and text "12345", 5+1 &gt; 5 rejects. The code is changed through ByRef, and callers
    ''' ignore the return value.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Int16) As Int16

        Try
            With t
                If (.Text.Length + 1) > limiteImmissioneCaratteri Then
                    If (KeyAscii <> 24 And KeyAscii <> 8) Then
                        KeyAscii = 0
                    End If
                End If
            End With

        Catch ex As Exception
            Throw ex
        End Try
        Return KeyAscii
    End Function

    ''' <summary>
    ''' Limits the digits after the comma; the counted substring includes the comma itself, so with
    ''' limit 2 and text "12,5" the count ",5" is 2 and a digit is accepted, while with "12,55" the
    ''' count is 3 and is refused.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Int16) As Int16

        Try
            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > (limiteImmissioneDecimali) Then
                            If (KeyAscii <> 24 And KeyAscii <> 8) Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    ' With no comma yet, a comma is refused when more than the limit of characters
                    ' follow the caret: text "1234", caret at 1, limit 2 leaves "234", 3 > 2,
                    ' refused.
                    If KeyAscii = 44 Then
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

#Region "Gestione DDT Permessa"

    ''' <summary>
    ''' Checks the discount and reason code, runs createddt, and reloads the order grid and clears
    ''' the form only when the document was committed.
    ''' </summary>
    Private Sub _bn_stampa_Evasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa_Evasi.Click

        Try
            ' Decimal.Parse throws on non-numeric text; the exception is reported by the Catch
            ' below and nothing is created.
            If Decimal.Parse(_txt_aliqSconto.Text.Trim()) > 100 Then
                Msg.Info("Lo sconto percentuale non può superare il valore 100", True, 0)
                Exit Sub
            End If
            If _VG_CAUSALI_ON_DEMAND.ToUpper() = "SI" Then
                If _codCausale.Trim() = String.Empty Then
                    Msg.Info("Inserire la Causale per il Documento.", True, 0)
                    Exit Sub
                End If
            End If

            ' An early return from createddt after a rollback does not throw, so the grid reload
            ' and the clearing below are skipped unless the document was committed.
            Me.createddt()
            If Not _ddtRegistrato Then
                Exit Sub
            End If

            ' riempio per comulo 
            Me.riempigrigliaOrdini()

            ' pulisco richiesta ordine 
            Me.svuotaVariabili()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Books the document in one RepeatableRead transaction that stays open through the preview and
    ''' both questions; every abandon path rolls back before returning, and any exception rolls back
    ''' and is re-thrown to the caller.
    ''' </summary>
    Private Sub createddt()
        'DDT permessa 
        Dim conn As SqlConnection = Nothing
        Dim totRigheInModEvase As Int32
        Dim result As Int32
        Dim transazione As SqlClient.SqlTransaction = Nothing
        _ddtRegistrato = False
        Try
            conn = New SqlConnection
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()
            transazione = conn.BeginTransaction(IsolationLevel.RepeatableRead)

            ' ordine
            Dim codDoc As String
            totRigheInModEvase = -1
            ' First run of the stored procedure as a check: 0 means no order row was changed and
            ' -1 means the document number already exists.
            totRigheInModEvase = Me.stampaDdtPermessa(conn, transazione)

            If totRigheInModEvase = 0 Then
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Msg.Info("Nessun Riga dell'Ordine Modificata !", True, 0)
                Return
            End If

            If totRigheInModEvase = -1 Then
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Msg.Info("Numero DDT già presente !", True, 0)
                Return
            End If

            ' A number of 0 is what GetNumDocumentoNew returns after a failure, so the run stops
            ' quietly.
            If CInt(_txt_nDdt.Text) = 0 Then
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Return
            End If

            result = 0
            ' result starts at 0 and is then tested: -2 and -3 abort quietly, 0 continues, any
            ' other value aborts with a localised error.
            CalcoloDatiRiepilogoDoc(conn, transazione, result)

            '-- AdE_CheckDatiNecessari
            If Not ADE_CheckCessionario() Then
                If Msg.Question("Dati mancanti per l'eventuale fatturazione Elettronica," & vbCrLf & "Si Desidera aggiornare ora l'anagrafica del Cliente?", True, 0) Then
                    Me.OpenAnaCliente()
                Else
                    If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                    Return
                End If
            End If

            Select Case result
                Case Is = -2, -3
                    If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                    Return
                Case 0
                Case Else
                    If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                    Msg.Err(Localizzazione._DG("88880575"), True, 0)
                    Exit Sub
            End Select

            ' Builds the PDF preview from the merchant, the current customer and the row details
            ' before asking whether to register.
            GeneraReportDDT(_Esercente, _clienteCorrente, GetDatiDettaglioLineeDoc(), True)

            If Not Msg.Question("Registrare il Documento? ", True, 0) Then
                ' On refusal the preview PDF is deleted so no file is left for a document that was
                ' never booked.
                If File.Exists(_PathPdf) Then : File.Delete(_PathPdf) : End If
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Return
            End If

            ' Second run of the stored procedure after the user has confirmed; here -1 means
            ' another workstation took the number, so the field gets a fresh one and the user must
            ' press print again.
            totRigheInModEvase = Me.stampaDdtPermessa(conn, transazione)
            If totRigheInModEvase = 0 Then
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Msg.Info("Nessun Riga dell'Ordine Modificata !", True, 0)
                Return
            End If

            If totRigheInModEvase = -1 Then
                If Not IsNothing(transazione) Then : transazione.Rollback() : End If
                Msg.Info("Il numero del DDT in anteprima nel frattempo è stato utilizzato da un'altra postazione" & vbCrLf &
                         "Cliccare di nuovo sul pulsante 'STAMPA DDT' per recuperare il nuovo Numero.", True, 0)
                _txt_nDdt.Text = GetNumDocumentoNew()
                Return
            End If


            '--- DDT Permessa
            _txt_note.Text = ""
            codDoc = ""
            ' codDoc starts empty and is then handed to the receipt simulation, which uses the
            ' same connection and transaction.
            Me.InsertDocument(conn, transazione, codDoc)


            ' ordine
            ' simulazione inserimento scontrino retail
            If _VG_CAUSALI_ON_DEMAND.ToUpper() = "SI" Then
                Me.simulazioneInsertScontriniForDdt_CausaliOnDemand(conn, transazione, codDoc)
            Else
                Me.simulazioneInsertScontriniForDdt(conn, transazione, codDoc)
            End If

            ' Commit comes only after the document and the receipt simulation; _ddtRegistrato is
            ' raised afterwards so the caller resets the form only for committed work.
            transazione.Commit()
            _ddtRegistrato = True

            ' Without manual export the peripheral dispatch runs as if its button had been
            ' pressed, after the commit.
            If _VG_MULTIAZ_MANUALEXP_ORDINI.ToUpper <> "SI" Then
                ' simulo che il pulsante 'EVADI ORDINE  PERIFERICO'' sia stato premuto
                _bn_evadiOrdinePeriferico_Click(Nothing, Nothing)
            End If

            _txt_nDdt.Text = GetNumDocumentoNew()

        Catch ex As Exception
            If Not IsNothing(transazione) Then : transazione.Rollback() : End If
            Throw ex
        Finally
            transazione = Nothing
            ' Runs on every path, early returns included, so the connection is always released.
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    Private Function stampaDdtPermessa(ByRef conn As SqlClient.SqlConnection,
                                       ByRef transazione As SqlClient.SqlTransaction) As Int32

        Try
            Dim p_(4) As SqlClient.SqlParameter
            p_(0) = GestioneDB.GetPar__IN("@codordine", _codiceOrdine, SqlDbType.NChar, 16)
            p_(1) = GestioneDB.GetPar__IN("@nddt", CInt(_txt_nDdt.Text), SqlDbType.Int, 0)
            p_(2) = GestioneDB.GetPar__IN("@keyaz", AppParameters.Azienda.ToUpper, System.Data.SqlDbType.NChar, 16)
            p_(3) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int, 0)

            p_(4) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(conn, transazione, "SP_MULTIAZ_STAMPA_DDT_PERMESSA", p_, 0)

            Return p_(3).Value

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Asks the stored procedure for the next document number of the company and the current
    ''' merchant, outside any transaction; any error is reported and 0 is returned.
    ''' </summary>
    Private Function GetNumDocumentoNew() As Integer

        GetNumDocumentoNew = 0

        Dim conn As New SqlClient.SqlConnection
        Try

            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim p(2) As SqlClient.SqlParameter

            p(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            p(1) = GestioneDB.GetPar_OUT("@nextId", 0, SqlDbType.Int, 0)
            ' se durante la 'Pre Fatturazione' qualcuno rimuove o aggiunge un ESERCENTE... in mezzo tra l'inizio dell'evasione del DDT e l'evasioen delle Fatture, la sequenza viene alterata,
            ' e anche rimuovendo 'FORZA_SEQUENZA_CONTINUA'...
            p(2) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)

            ' Nothing is passed as the transaction, so the number is read independently of a
            ' document that may be open, which is why createddt checks it again before committing.
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_SELECT_NEXT_ID_FOR_DDT", p, 0)

            GetNumDocumentoNew = p(1).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Function

#End Region

    ''' <summary>
    ''' Binds the merchant combo to a dictionary keyed by the merchant object, shown by name; when
    ''' no merchant is given, a blank placeholder entry is added and selected.
    ''' </summary>
    Private Sub gestioneComboListaEsercenti(Optional selectedValue As Esercente = Nothing)

        Try

            Dim sourceEsercenti As New Dictionary(Of Esercente, String)

            If IsNothing(selectedValue) Then
                Dim newEsercente As New Esercente
                sourceEsercenti.Add(newEsercente, "....Selezionare l'esercente dalla lista....")
                selectedValue = newEsercente
            End If

            For Each t As Esercente In _VG_Esercenti_LISTA.FindAll(AddressOf listOfEsercenti.esercenteVisible)

                ' The label is the company name, or "surname name" when the company name is blank.
                sourceEsercenti.Add(t, IIf(t._DA_denominazione.Trim() = String.Empty,
                                           t._DA_cognome.Trim() & " " & t._DA_nome.Trim(),
                                           t._DA_denominazione.Trim())
                                   )
            Next

            With _cmbListaEsercenti
                .DisplayMember = "Value"
                .ValueMember = "Key"
                ' The BindingSource over the dictionary shows each pair's Value and returns its
                ' Key, so SelectedValue is the merchant object itself.
                .DataSource = New BindingSource(sourceEsercenti, Nothing)
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

End Class
