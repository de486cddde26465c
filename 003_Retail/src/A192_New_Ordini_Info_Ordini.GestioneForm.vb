' Shows a read-only summary of one order, chosen by order code, order type and customer:
' discounted and undiscounted totals, a VAT breakdown grid, quantities per unit of measure,
' tobacco kilograms and packs, and the payment method. The constructor builds the grid columns,
' binds them to _TabellaAliquote, stores the order keys and then calls riempicontrolli. That
' method runs three stored procedures over one connection to fill every value;
' selectImpostazioniGenerali then loads the general settings. The payment combo reloads its list
' each time it opens, keeping the payment codes in a parallel array, and a selection writes the
' chosen code back to the order. Closing is cancelled unless the ESCI button has set _chiudi
' first.
Imports Retail.ReportExcel

Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form


#Region "Variabili Form"

    '-------------------------------------------Classe di gestione dei controlli per il ridimensionamento (altezza e larghezza) e riposizionamento (x e y)

    '----------------------------- Indica (se diverso da NOTHING) il Form contenitore in cui deve essere mostrato il Form corrente

    '----------------------------- Indica se è possibile chiudere il Form con l'escape da tastiera o con il pulsante ESCI

    Private _chiudi As Boolean = False

    '--------------------------- Codice dell'ordine

    Private _codOrdine As String = ""

    '--------------------------- Tipo dell'ordine

    Private _tipoOrdine As Byte = 0

    '--------------------------- Fornitore

    Private _fornitore As String = ""

    '--------------------------- Numero dell'ordine

    Private _numeroOrdine As Long = 0


    '--------------------------- Lista dei pagamenti

    '--------------------------- Valori presi da TIPO_ORDINI_IMPOSTAZIONI

    Private _cartellaPDF As String = ""

    ''' <summary>
    ''' Both fields are filled by selectImpostazioniGenerali from its first two output parameters,
    ''' and _sitoLogista is trimmed on the way in.
    ''' </summary>
    Private _catTabacchi As String = ""
    Private _sitoLogista As String = ""
    '--------------------------- Valori per quadrato Aliquote

    '--------------------------- Valore cliente selezionato

    Private _codCliente As String = "TUTTI"


    '--------------------------- Lista dei clienti associati all'ordine

    Private _escludiValoriAZero As Boolean = False

    Dim _totOrdineGenericoArrotondato As String = String.Empty


#End Region 'Variabili Form

    ''' <summary>
    ''' Bound to _dgv_Dettaglio in the constructor and refilled by riempicontrolli. Because the grid
    ''' does not generate its own columns, only the DENOMINAZIONE, IMPONIBILE, IVA and LORDO columns
    ''' of this table appear.
    ''' </summary>
    Private _TabellaAliquote As New DataTable("ALIQUOTE")
    Friend dataConsegna As Date = Now.Date
    ''' <summary>
    ''' Set after the notes dialog closes, from its causaleOnDemand value.
    ''' </summary>
    Private _codCausale As String = String.Empty
    Private _nomePDF As String = String.Empty

    ''' <summary>
    ''' The order of steps matters. The grid is formatted before it is bound, and the order keys are
    ''' stored before riempicontrolli reads them. An exception at any step is shown as a message,
    ''' and the form is still created with whatever was loaded up to that point.
    ''' </summary>
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String, ByVal tipoOrdine As Byte, ByVal numeroOrdine As Long, ByVal fornitore As String, ByVal visibleKG As Boolean, ByVal visibleConf As Boolean, ByVal cartellaPDF As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()
            ' Runs before the DataSource assignment so that AutoGenerateColumns is already False
            ' when the table is bound.
            Me.formattagriglia()
            ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            '-------------------------------------------------------------------------------------------Aggancio il Form al contenitore
            With Me
                ' These 732 x 702 values match the design size passed as the last two arguments to
                ' RidimensionamentoForm.
                .Width = 732
                .Height = 702
            End With
            '----------------------------------------------------Setto il font e le dimensioni del form e lo centro sullo schermo
            Me.Font = New Font(Me.Font.FontFamily, 8.25D, Me.Font.Style)

            '-----------------------------------------Aggiunto-----------------------------------------
            Me.Location = New Point(150, 50)

            '-------------------------------------------------------------------------------------------Aggancio il Form al contenitore
            If Not IsNothing(_contenitoreMDI) Then
                ' With a container the form becomes an MDI child and keeps the given offsets.
                ' Without one, the offsets are forced to zero so the rescaler adds nothing to the
                ' title and border sizes.
                Me.MdiParent = Me._contenitoreMDI
            Else
                _offsetMDIX = 0
                _offsetMDIY = 0
            End If

            '-------------------------------------------------------------------------------------------Inizializzazione della classe che gestisce il Ridimensionamento delle form
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 732, 702)

            '----------------------------------------------------------------------------Recupero ed assegno le immagini dei BUTTON al quale hanno accesso solo alcuni utenti abilitati
            Call CaricaImmagini()

            '-------------------------------------------------------------------------------------------Carico tutti i testi visualizzabili delle form per poter ricercare un ritorno a capo ed incrementare l'altezza del controllo label contenitore
            Call CaricaTesti()

            '-------------------------------------------------------------------------------------------Verifica se bisogna attivare la modalità DEBUG e quindi visualizzare o meno le istruzioni che tracciano l'applicazione
            If _VG_errMode = enErrorMode.eM_Debug Then

            End If

            ' Binding happens once here, and later refills only change the rows of the same table,
            ' so the grid follows them without being rebound.
            _dgv_Dettaglio.DataSource = _TabellaAliquote

            ' These fields, together with _codCliente (default "TUTTI"), are the inputs of every
            ' stored procedure called by riempicontrolli and by the payment handlers.
            _codOrdine = codOrdine
            _tipoOrdine = tipoOrdine
            _fornitore = fornitore
            _numeroOrdine = numeroOrdine
            _cartellaPDF = cartellaPDF
            'Riempimento campi principali 
            riempicontrolli()
            ' Runs after riempicontrolli, and none of the values it sets are used while the
            ' controls are being filled.
            selectImpostazioniGenerali()
            GetFullFornitoreByCode()
            gestioneCombofiltriOrdinamentoReport(filtriOrdinamentoReport.S05)




            ' Hides only the controls. riempicontrolli has already computed the kilogram value,
            ' and the value stays in the text box.
            If Not visibleKG Then

                _txt_TABACCHI_KG.Visible = False
                Label8.Visible = False
            End If

            If Not visibleConf Then

                _txt_TABACCHI_totConf.Visible = False
                Label9.Visible = False
            End If


        Catch ex As Exception

            ' Any failure in construction ends here; the remaining steps of the constructor are
            ' skipped.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try


    End Sub


#Region "Gestione Form"

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception

            '-------------------------------------------------------------------------------------------Mostro messaggio di errore.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
    End Sub

    ''' <summary>
    ''' Cancels every close request, including the window's close box and closes from code, until
    ''' _chiudi is True, which only _bn_esci_Click sets.
    ''' </summary>
    Private Sub A192_New_Ordini_Info_Ordini_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        If Not _chiudi Then
            e.Cancel = True
        End If

    End Sub


    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
        Catch ex As Exception

            '-------------------------------------------------------------------------------------------Mostro messaggio di errore
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler once the form has closed. A False result from Clean_GC is turned into
    ''' an exception so it reaches the same error message as other failures.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try

            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            '-------------------------------------------------------------------------------------------Pulisco il Garbage Collector
            If Not Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception

            '-------------------------------------------------------------------------------------------Mostro messaggio di errore
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' _chiudi must be set before Close, otherwise the FormClosing handler cancels the close.
    ''' </summary>
    Private Sub _bn_esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_esci.Click
        Try
            '--------------------------------------------------------------------------------------------------------
            'Procedura che permette di uscire dal report utile a visualizzare le statistiche dettagliate degli ordini, attraverso la pressione del pulsante ESCI
            '---------------------------------------------------------------------------------------------------------
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Sets the customer combo text to "TUTTI", the same value as the default _codCliente used for
    ''' the initial load, and clears the grid selection so no row is highlighted when the form
    ''' opens.
    ''' </summary>
    Private Sub A192_New_Ordini_Info_Ordini_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            '============================================================================================================================================CHIAMO LE ROUTINE OCCORRONTI ALL'AVVIO DELLA FORM


            _cmb_cliente.Text = "TUTTI"
            _dgv_Dettaglio.ClearSelection()
            gestioneCombofiltriOrdinamentoReport(filtriOrdinamentoReport.S05)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


#End Region 'FORM load

    ''' <summary>
    ''' Replaces any designer columns with four fixed, read-only text columns. Headers are hidden,
    ''' so the grid shows only data rows, and the labels are expected to come from surrounding
    ''' controls.
    ''' </summary>
    Private Sub formattagriglia()
        Try
            '=========================================================================================================================================================Formattazione griglia per breakpoint

            With Me._dgv_Dettaglio
                .Columns.Clear()



                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .RowHeadersVisible = False
                .ColumnHeadersVisible = False

                .AutoGenerateColumns = False

            End With

            ' Each DataPropertyName must match a column name returned by
            ' SP_NEW_ORDINI_SELECT_INFO_ORDINE; a mismatch leaves that column empty instead of
            ' raising an error.
            Dim DENOMINAZIONE As New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Visible = True, .Width = 80, .DataPropertyName = "DENOMINAZIONE", .Name = "DENOMINAZIONE"}
            With DENOMINAZIONE
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim Imponibile As New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Visible = True, .Width = 162, .DataPropertyName = "IMPONIBILE", .Name = "IMPONIBILE"}
            With Imponibile
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim IVA As New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Visible = True, .Width = 162, .DataPropertyName = "IVA", .Name = "IVA"}
            With IVA
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim LORDO As New System.Windows.Forms.DataGridViewTextBoxColumn() With {.Visible = True, .Width = 160, .DataPropertyName = "LORDO", .Name = "LORDO"}
            With LORDO
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Me._dgv_Dettaglio.Columns.Add(DENOMINAZIONE)
            Me._dgv_Dettaglio.Columns.Add(Imponibile)
            Me._dgv_Dettaglio.Columns.Add(IVA)
            Me._dgv_Dettaglio.Columns.Add(LORDO)

            ' Sorting is disabled so that clicking a column cannot reorder the VAT rows away from
            ' the order the procedure returns.
            For Each colonna As DataGridViewColumn In Me._dgv_Dettaglio.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        End Try
    End Sub


    ''' <summary>
    ''' Clears the displayed values, then runs three procedures in order on one connection, each
    ''' filtered by _codOrdine and _codCliente. A failure in one skips the later ones, leaving their
    ''' controls empty. The connection is closed in Finally in every case.
    ''' </summary>
    Private Sub riempicontrolli()
        Dim SQLCnn As New SqlClient.SqlConnection()

        Dim TabellaRighe As New DataTable("TABELLA")

        Dim contatore, numeroRighe As Integer

        ' These boxes must be cleared because _txt_tot_In_Qta is built by appending. On a second
        ' call the text would otherwise repeat.
        _txt_tot_In_Qta.Text = String.Empty
        _txt_TABACCHI_KG.Text = String.Empty
        _txt_TABACCHI_totConf.Text = String.Empty
        ' Clear removes the rows but keeps the table's columns and its binding to the grid.
        _TabellaAliquote.Clear()
        _dgv_Dettaglio.ClearSelection()

        Try
            SQLCnn.ConnectionString = CNS(0)
            SQLCnn.Open()

            ' Holds 15 parameters: three inputs followed by twelve string outputs. The procedure
            ' returns its totals as text, and that text is copied into the controls without any
            ' conversion.
            Dim PARAMETRI(14) As SqlClient.SqlParameter
            PARAMETRI(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            PARAMETRI(1) = GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
            PARAMETRI(2) = GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)

            PARAMETRI(3) = GetPar_OUT("@totaleImponibiliNOscontati", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(4) = GetPar_OUT("@totaleRighe", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(5) = GetPar_OUT("@numeroPezzi", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(6) = GetPar_OUT("@numeroConf", String.Empty, SqlDbType.NVarChar, 50)

            PARAMETRI(7) = GetPar_OUT("@descrPagamento", String.Empty, SqlDbType.NVarChar, 100)

            PARAMETRI(8) = GetPar_OUT("@totaleImponibiliScontati", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(9) = GetPar_OUT("@totaleAliquote", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(10) = GetPar_OUT("@totaleLordiAcquistoScontati", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(11) = GetPar_OUT("@totaleLordiAcquistoScontatiArrot", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(12) = GetPar_OUT("@totaliVendita", String.Empty, SqlDbType.NVarChar, 50)

            PARAMETRI(13) = GetPar_OUT("@valoreSconto", String.Empty, SqlDbType.NVarChar, 50)
            PARAMETRI(14) = GetPar_OUT("@aliquotaSconto", String.Empty, SqlDbType.NVarChar, 50)

            FillDataTableBySPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_SELECT_INFO_ORDINE", PARAMETRI, _TabellaAliquote)
            ' Output indexes 3 to 14 map one to one onto the text boxes below, so adding or
            ' reordering a parameter means shifting these indexes as well.
            _txtTotaliTotOrdine.Text = PARAMETRI(3).Value
            _txt_totale_righe.Text = PARAMETRI(4).Value
            _txt_TOTALEPZ.Text = PARAMETRI(5).Value
            _txt_TOTALECONF.Text = PARAMETRI(6).Value
            _cmbPAGAMENTO.Text = PARAMETRI(7).Value

            _txtTotaleImponibile.Text = PARAMETRI(8).Value
            _txtTotaleIva.Text = PARAMETRI(9).Value
            _txtTotaleLordoOrdine.Text = PARAMETRI(10).Value
            _totOrdineGenericoArrotondato = PARAMETRI(11).Value
            _txtTotaliTotOrdineVEN.Text = PARAMETRI(12).Value


            _txt_ScontoFin.Text = PARAMETRI(13).Value
            _txtPlusScontoFin.Text = PARAMETRI(14).Value

            'VECCHIA VERSIONE DESCRIZIONE: -RIPORTO IN BASSO A SINISTRA, IN UN RIQUADRO PIU' PICCOLO E SENZA DENOMINAIZONE, MA SOLO CON LA DESCRIZIONE, I QUATTTRO VALORI PRESENTI NELLA VECCHIA SCHERMATA
            Dim PARAMETRI2(2) As SqlClient.SqlParameter
            PARAMETRI2(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            PARAMETRI2(1) = GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
            PARAMETRI2(2) = GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)

            FillDataTableBySPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_SELECT_INFO2_ORDINE", PARAMETRI2, TabellaRighe)

            ' Joins one "QTA UDM" entry per row, separated by ", " and ending with ";". For
            ' example, rows 12 PZ and 3 CF give "12 PZ, 3 CF;". The format keeps up to nine
            ' decimals and drops trailing zeros. With no rows the text stays empty.
            numeroRighe = TabellaRighe.Rows.Count
            contatore = 1
            For Each riga As DataRow In TabellaRighe.Rows
                If contatore = numeroRighe Then
                    _txt_tot_In_Qta.Text &= Format(riga("QTA"), "0.#########") & " " & riga("UDM") & ";"
                Else
                    _txt_tot_In_Qta.Text &= Format(riga("QTA"), "0.#########") & " " & riga("UDM") & ", "
                End If
                contatore += 1
            Next

            ' Mixes inputs and Decimal(18,9) outputs. The outputs are converted with CDec and
            ' shown using the same trailing-zero format as the quantity list.
            Dim PARAMETRI3(3) As SqlClient.SqlParameter
            PARAMETRI3(0) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            PARAMETRI3(1) = GetParDecimal_OUT("@totKg", 0, 18, 9)
            PARAMETRI3(2) = GetParDecimal_OUT("@totConf", 0, 18, 9)
            PARAMETRI3(3) = GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            EseguiSPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_SELECT_INFO3_ORDINE", PARAMETRI3, 0)
            _txt_TABACCHI_KG.Text = Format(CDec(PARAMETRI3(1).Value), "0.#########")
            _txt_TABACCHI_totConf.Text = Format(CDec(PARAMETRI3(2).Value), "0.#########")

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            KillConn(SQLCnn)

        End Try
    End Sub

    ''' <summary>
    ''' For order type 3 the list is never loaded, so the combo shows only the description set by
    ''' riempicontrolli. For any other type the list is rebuilt on every opening, with column 0 (the
    ''' code) going into _listaPagamenti and the trimmed column 1 going into the combo, so item i
    ''' and array slot i always refer to the same payment.
    ''' </summary>
    Private Sub _cmbPAGAMENTO_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPAGAMENTO.DropDown

        If _tipoOrdine = 3 Then
            Exit Sub
        End If


        Dim SQLCnn As New SqlClient.SqlConnection()

        Dim SQLRd As SqlClient.SqlDataReader = Nothing

        ' Resetting the array to Nothing makes aggiungiElementoMatriceStringhe start again from a
        ' single slot, keeping the array aligned with the cleared combo.
        _listaPagamenti = Nothing
        Me._cmbPAGAMENTO.Items.Clear()

        Try
            SQLCnn.ConnectionString = CNS(0)
            SQLCnn.Open()

            FillReaderBySPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_SELECT_PAGAMENTI", Nothing, SQLRd)

            While SQLRd.Read

                'Popolo la mia matrice con i pagamenti caricati nella tendina
                aggiungiElementoMatriceStringhe(_listaPagamenti)
                ' After the array has grown, UBound is the index of the new last slot, which
                ' matches the index of the combo item added next.
                _listaPagamenti(UBound(_listaPagamenti)) = SQLRd(0)
                Me._cmbPAGAMENTO.Items.Add(SQLRd(1).trim)

            End While
            ' The reader is closed before Finally kills its connection.
            SQLRd.Close()
            SQLRd = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            KillConn(SQLCnn)

        End Try

    End Sub

    ''' <summary>
    ''' Turns the selected combo index into a payment code through the parallel array and saves it
    ''' on the order. With index -1 the code stays empty and the update still runs with that empty
    ''' code.
    ''' </summary>
    Private Sub _cmbPAGAMENTO_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbPAGAMENTO.SelectedIndexChanged
        Dim codPagamento As String = ""
        Dim SQLCnn As New SqlClient.SqlConnection()

        Try

            If Me._cmbPAGAMENTO.SelectedIndex > -1 Then
                codPagamento = _listaPagamenti(Me._cmbPAGAMENTO.SelectedIndex)
            End If


            SQLCnn.ConnectionString = CNS(0)
            SQLCnn.Open()

            Dim PARAMETRI(1) As SqlClient.SqlParameter
            PARAMETRI(0) = GetPar__IN("@codpagamento", codPagamento, SqlDbType.NChar, 16)
            PARAMETRI(1) = GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            EseguiSPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_UPDATE_PAGAMENTO", PARAMETRI, 0)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            KillConn(SQLCnn)

        End Try
    End Sub

    ''' <summary>
    ''' Replaces every typed character with Chr(0), so these boxes cannot be edited by typing but
    ''' still accept focus and text selection.
    ''' </summary>
    Private Sub _txt_disable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txt_totale_righe.KeyPress, _txtTotaliTotOrdine.KeyPress, _txt_TOTALECONF.KeyPress, _txt_TOTALEPZ.KeyPress, _txtTotaliTotOrdineVEN.KeyPress, _txtTotaleLordoOrdine.KeyPress, _txtTotaleIva.KeyPress, _txtTotaleImponibile.KeyPress, _txt_tot_In_Qta.KeyPress, _txt_TABACCHI_totConf.KeyPress, _txt_TABACCHI_KG.KeyPress, _txt_ScontoFin.KeyPress
        Dim Asc_Key As Int16 = Asc((e.KeyChar))
        Asc_Key = 0
        e.KeyChar = Chr(Asc_Key)
    End Sub

    ''' <summary>
    ''' Opens the notes dialog modally for this order and customer, then reads its causale once it
    ''' closes. Finally disposes the dialog and clears the noteExtra reference even when an error
    ''' occurs.
    ''' </summary>
    Private Sub _bn_Note_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bn_Note.Click
        Try

            noteExtra = New A193_New_Ordini_Note(Me, Nothing, 0, 0, _codOrdine, _tipoOrdine, _numeroOrdine, _fornitore, _codCliente, _cmb_cliente.Text.TrimEnd)
            noteExtra.ShowDialog(Me)
            _codCausale = noteExtra.causaleOnDemand

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            If Not IsNothing(noteExtra) Then
                noteExtra.Dispose()
            End If
            noteExtra = Nothing
        End Try
    End Sub


    ''' <summary>
    ''' Reads five output parameters but keeps only the first two: the category and the trimmed
    ''' path.
    ''' </summary>
    Private Sub selectImpostazioniGenerali()
        Dim SQLCnn As New SqlClient.SqlConnection()


        Try
            SQLCnn.ConnectionString = CNS(0)
            SQLCnn.Open()

            Dim PARAMETRI(4) As SqlClient.SqlParameter
            PARAMETRI(0) = GetPar_OUT("@categoria", "", SqlDbType.VarChar, 200)
            PARAMETRI(1) = GetPar_OUT("@percorsoLogista", "", SqlDbType.VarChar, 8000)
            PARAMETRI(2) = GetPar_OUT("@Fornitore", "", SqlDbType.VarChar, 200)
            PARAMETRI(3) = GetPar_OUT("@Articolo", "", SqlDbType.VarChar, 100)
            PARAMETRI(4) = GetPar_OUT("@statoInvioNewProdotti", "", SqlDbType.Char, 1)

            Call EseguiSPInTransazione(SQLCnn, Nothing, "SP_NEW_ORDINI_SELECT_IMPOSTAZIONI_GENERALI", PARAMETRI, 0)
            _catTabacchi = PARAMETRI(0).Value
            _sitoLogista = CStr(PARAMETRI(1).Value).Trim()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally

            KillConn(SQLCnn)

        End Try

    End Sub


#Region "Array"

    ''' <summary>
    ''' Grows the array by one empty slot while keeping its contents. Nothing becomes a one-slot
    ''' array (index 0), and an array with UBound 2 becomes four slots. ByRef is required because
    ''' ReDim Preserve creates a new array that the caller must receive.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim lunghezzaMatrice As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            lunghezzaMatrice = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(lunghezzaMatrice) 'Incremento la dimensione della matrice passata passata per parametro

    End Sub

    ''' <summary>
    ''' Linear search that returns the index of the first element equal to the search value, or -1
    ''' when the array is Nothing or contains no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim cont As Integer
        Dim ritorna As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For cont = 0 To UBound(matriceStringhe)
                If matriceStringhe(cont) = elementoDaCercare Then
                    ritorna = cont
                    Exit For
                End If
            Next
        End If

        Return ritorna

    End Function

#End Region 'Funzioni su array

End Class
