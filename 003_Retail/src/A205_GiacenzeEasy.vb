''' <summary>
''' A barcode-driven stock adjustment window for one inventory. Each scanned code is resolved to a
''' product code by a stored procedure, and that product's stock goes up or down by one according to
''' the checkbox. The grid of inventory rows is then reloaded from the database and positioned on
''' the product. The stock change is delegated to a temporary A037_GiacenzeProdotto, which reads
''' prices and stock and writes the new value, and to the calling form, which must be an
''' A020_SituazioneArticoli: its fields are updated and it records the inventory movement. The form
''' closes only through the exit button, and TABELLARIGHE is the one table shared by every refresh.
''' </summary>
Public Class A205_GiacenzeEasy

    ''' <summary>
    ''' Rows come from the stored procedure; the grid columns bind to its fields through
    ''' DataPropertyName, so column names returned by the procedure must match the ones set in
    ''' formattagrigliaRighe.
    ''' </summary>
    Dim TABELLARIGHE As New DataTable("TABELLARIGHE")
    ''' <summary>
    ''' Gate read by the FormClosing handler: while False, every attempt to close the window is
    ''' cancelled.
    ''' </summary>
    Dim _chiudi As Boolean = False
    '-------------------------------------------------------------------------------------------------------------------------
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing                  'FORM DA RIDIMENSIONARE FORM

    ' VARIABILI DI LAVORO-------------------------------------------------------------------------------------------------
    Private Const NOMEFORM As String = "A205_GiacenzeEasy"                   'NOME DELLA FORM X I MESSAGGI
    Private Const MSGPREFX As String = "XXXX"                               'PREFISSO UNIVOCO X CERCARE L'ERRORE NEL CODICE
    '-------------------------------------------------------------------------------------------------------------------------
    Dim _contenitoreMDI As Form = Nothing      'nome della classe che contiene la form
    ''' <summary>
    ''' Later cast to A020_SituazioneArticoli in aggiornaGiacenza; a caller of any other type makes
    ''' each successful scan fail with a cast error, which is shown by the KeyDown handler.
    ''' </summary>
    Dim _chiamante As Object = Nothing
    ''' <summary>
    ''' Both offsets are added to the title height and border width handed to RidimensionamentoForm,
    ''' and they are reset to zero when there is no MDI container.
    ''' </summary>
    Dim _offsetMDIX As Decimal = 0          'offset x form se il contenitore è MDI
    Dim _offsetMDIY As Decimal = 0
    ' DATI "CONDIVISI"----------------------------------------------------------------------------------------------------
    Dim _inventario As Long = 0

    ''' <summary>
    ''' Order matters: the grid columns are built before the table is bound, and the scaler is
    ''' created after the base size and font are set, so it measures the 728x528 layout.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal inventario As Long)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
            'FORMATTAZIONE GRIGLIA RIGHE
            FormattaGrigliaRighe()
            _chiamante = chiamante                          'Form Chiamante
            _contenitoreMDI = contenitoreMDI                'se la form è aperta dentro un form (MDI), contiene il nome del form contenitore,cioè FrmMain
            _offsetMDIX = offsetMDIX                        'eventuale offset sulla x rispetto al FORM MDI
            _offsetMDIY = offsetMDIY                        'eventuale offset sulla y rispetto al FORM MDI
            '----------------------------------------------------------------------------------------------------------------------------
            '---------------------------------------RIDIMENSIONAMENTO FORM____________________________________________________
            With Me
                ' The same 728x528 size is passed as the last two arguments of
                ' RidimensionamentoForm, together with the 1024x768 reference resolution.
                .Width = 728
                .Height = 528

                Dim dimensioneFont As Decimal = 8.25
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(dimensioneFont), .Font.Style)
                ' Inside an MDI parent the window sits at the parent's origin; standalone, it
                ' opens at a fixed screen position.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New Point(0, 0)
                Else
                    .Location = New Point(100, 150)
                End If
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the caller's offsets are discarded, so scaling adds no
                    ' MDI shift.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With
            '----------------------------------------------------------------------------------------------------------------------
            '---------------------------------------GESTIONE RISOLUZIONE SCHERMO,TITOLO, FONT, ECC...__________________________________________________
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _
            (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY), (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX) _
            , Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo _
            , 728, 528)
            '---------------------------------------------------------------------------------
            'A questo punto tutto pronto:
            'impostazione varie


            '---------------------------------------------------------------------------------
            CaricaImmagini()  ' CARICA COMPONENTI STRUTTURA VISIVA E GESTIONE EVENTI
            '---------------------------------------------------------------------------------
            CaricaTesti()     ' CARICA ETICHETTE & CO. 
            '---------------------------------------------------------------------------------
            AddHandler _chk_Positivo.CheckedChanged, AddressOf _chk_Positivo_CheckedChanged
            ' Stored here but first read in the Load handler, which runs after the constructor, so
            ' the stored procedure receives this number.
            _inventario = inventario
            _dgv_righe.DataSource = Me.TABELLARIGHE

        Catch ex As Exception
            ' A failure is only reported; the form object still exists and can be shown
            ' half-initialised.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '******************************************************************************************************************
    ' CARICA_IMMAGINI
    ' CARICAMENTO IMMAGINI SULLE VARIE COMPONENTI FORM (BUTTON,LBL...) + gestione aggiustamento bordi,colori (mouse enter e mouse esit...) 
    '******************************************************************************************************************
    Private Sub CaricaImmagini()
        Try
            '-------------------------------------------------------------------------------------------------------------
            With Me

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '******************************************************************************************************************
    ' CARICA_TESTI
    ' CARICAMENTO DI TUTTE LE LABELS ED ETICHETTE ECC...
    '******************************************************************************************************************
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            ' The flag must be set before Close, otherwise Controllo_Easy cancels the close.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close, such as the title-bar close box, unless esci_Click set _chiudi first.
    ''' </summary>
    Private Sub Controllo_Easy(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not _chiudi Then
            e.Cancel = True
        End If
    End Sub


#Region " GESTIONE DELLE CHUSURE CORRETTE DELLA FORM   Me_Closing______________________________________________________________________"
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
            'NON TOCCARE!!! 
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    '    '--------------------------------------------------------------------------------------------------------------------------------------
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Releases the scaler and asks the application to collect garbage; a False result from
        ' Clean_GC is turned into an exception so it reaches the error message.
        Try
            'RIARGANIZZAZIONE FORM________________________________
            ' NON TOCCARE!!!
            '----------------------------------
            _CLSrescaleForm.Dispose() : _CLSrescaleForm = Nothing
            '-----------------------------------------
            'IMPOSTAZIONI DI STATO CLOSE FORM
            '-------------------------------------------------------------------------------------------------------------------
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region
    Private Sub A205_GiacenzeEasy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Focus goes to the barcode box so scanner input lands there straight away, before the
            ' grid is filled and the title shows the inventory number.
            _txt_barcode.Select()
            Me.riempiGrigliaRighe()
            Me.Text = "     Inventario N° " & _inventario
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Builds seven columns in a fixed order: five visible ones (code, description, initial, added
    ''' and current quantity) and two hidden ones, CODICETGS and IDRIGA. Each Name equals its
    ''' DataPropertyName, so cells can be addressed by field name, as findProdottoInGriglia does.
    ''' Columns.Clear first stops a second call from duplicating columns.
    ''' </summary>
    Private Sub formattagrigliaRighe()

        Try
            With _dgv_righe
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With
            Dim dgvC1 As New DataGridViewTextBoxColumn
            With dgvC1
                .Visible = True
                .HeaderText = "Codice" : .DataPropertyName = "CODPRODOTTO" : .Name = "CODPRODOTTO"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True : .ValueType = GetType(String)
            End With
            Dim dgvC2 As New DataGridViewTextBoxColumn
            With dgvC2
                .Visible = True
                .HeaderText = "Denominazione" : .DataPropertyName = "DESCRIZIONE" : .Name = "DESCRIZIONE"
                .Width = 340
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True : .ValueType = GetType(String)
            End With

            Dim dgvC7 As New DataGridViewTextBoxColumn
            With dgvC7
                .Visible = True
                .HeaderText = "Qta Iniziale" : .DataPropertyName = "QTAINIZIALE" : .Name = "QTAINIZIALE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True : .ValueType = GetType(Decimal)
                ' Shows up to nine decimals without trailing zeros: 12.500 displays as 12.5, and 3
                ' displays as 3.
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv2_C1 As New DataGridViewTextBoxColumn
            With dgv2_C1
                .Visible = True
                .HeaderText = "In Aggiunta" : .DataPropertyName = "QTA" : .Name = "QTA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True : .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgvC6 As New DataGridViewTextBoxColumn
            With dgvC6
                .Visible = True
                .HeaderText = "Qta Attuale" : .DataPropertyName = "DIFF" : .Name = "DIFF"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True : .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgvC51 As New DataGridViewTextBoxColumn
            With dgvC51
                ' Hidden key column used only by findProdottoInGriglia to locate the scanned
                ' product.
                .Visible = False
                .HeaderText = "" : .DataPropertyName = "CODICETGS" : .Name = "CODICETGS"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True : .ValueType = GetType(String)
            End With
            Dim dgvC5 As New DataGridViewTextBoxColumn
            With dgvC5
                .Visible = False
                .HeaderText = "" : .DataPropertyName = "IDRIGA" : .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True : .ValueType = GetType(System.Int64)
            End With
            _dgv_righe.Columns.Add(dgvC1)
            _dgv_righe.Columns.Add(dgvC2)

            _dgv_righe.Columns.Add(dgvC7)

            _dgv_righe.Columns.Add(dgv2_C1)

            _dgv_righe.Columns.Add(dgvC6)
            'aggiunto hidden


            _dgv_righe.Columns.Add(dgvC51)
            _dgv_righe.Columns.Add(dgvC5)


            ' Sorting is disabled, so rows stay in the order returned by the stored procedure.
            For Each colonna As DataGridViewColumn In _dgv_righe.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the inventory rows in place, filtered by inventory number and workstation. On
    ''' failure the error is shown and the table is left empty, because the rows were cleared first.
    ''' </summary>
    Private Sub riempiGrigliaRighe()
        Dim CNS As New SqlClient.SqlConnection
        Try
            ' Only the rows are cleared; the table keeps its columns between reloads.
            Me.TABELLARIGHE.Rows.Clear()
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()
            '( @inventario bigint,@codpostazione nchar(10) )
            Dim PARS(1) As SqlClient.SqlParameter
            PARS(0) = GestioneDB.GetPar__IN("@inventario", Me._inventario, SqlDbType.BigInt, 0)
            ' The workstation code is sent as a fixed-length NChar of 10.
            PARS(1) = GestioneDB.GetPar__IN("@codpostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
            GestioneDB.FillDataTableBySPInTransazione(CNS, Nothing, "SP_STORICO_INVENTARI_SELECT", PARS, Me.TABELLARIGHE)
            ' Detaching and reattaching the source makes the grid rebind to the refilled table.
            _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = Me.TABELLARIGHE
            ' No row stays highlighted until findProdottoInGriglia selects the scanned product.
            _dgv_righe.ClearSelection()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The connection is released whether or not the fill succeeded.
            GestioneDB.KillConn(CNS)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the barcode box loses focus and empties it, so a partly typed code is discarded.
    ''' </summary>
    Private Sub _txt_barcode_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles _txt_barcode.LostFocus
        Try
            _txt_barcode.Text = String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Any key on an empty box, Enter included, does nothing. Only Enter triggers the lookup. The
    ''' box is emptied after both the not-found and the found path, but not when aggiornaGiacenza
    ''' throws; in that case the outer Catch shows the error and the grid is not reloaded.
    ''' </summary>
    Private Sub _txt_barcode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _txt_barcode.KeyDown
        Try
            If _txt_barcode.Text.Trim = String.Empty Then
                Exit Sub
            End If
            If e.KeyCode = Keys.Enter Then
                Dim str_codProdotto As String = Me.returnProdottoWithBarcode
                ' Trimmed only for this test, so a blank-padded result counts as not found. The
                ' untrimmed code is what gets passed on to aggiornaGiacenza and
                ' findProdottoInGriglia.
                Select Case str_codProdotto.Trim
                    Case String.Empty
                        Dim sp As Media.SoundPlayer
                        _lbl_ProdNonTrovato.Text = "Nessun Prodotto Trovato !!"
                        _lbl_ProdNonTrovato.Visible = True
                        ' The sound plays only when the wave file exists at that fixed path;
                        ' otherwise only the label is shown.
                        If IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                            sp = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                            sp.Play()

                        End If



                    Case Else
                        ' The global setting is compared in upper case, so "si" also counts. It is
                        ' switched to "NO" just for the stock update, and the Finally block
                        ' restores it as "SI" even when the update throws.
                        Dim causali_on_demand As Boolean = IIf(_VG_CAUSALI_ON_DEMAND.ToUpper = "SI", True, False)
                        If causali_on_demand Then _VG_CAUSALI_ON_DEMAND = "NO"
                        Try
                            Me.aggiornaGiacenza(str_codProdotto)
                        Finally
                            If causali_on_demand Then _VG_CAUSALI_ON_DEMAND = "SI"
                        End Try
                        ' The reload happens after the update, so the added and current quantities
                        ' include the scan just made.
                        Me.riempiGrigliaRighe()
                        Me.findProdottoInGriglia(str_codProdotto)
                        Dim sp As Media.SoundPlayer

                        _lbl_ProdNonTrovato.Visible = False
                        If IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                            sp = New Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                            sp.Play()
                        End If

                End Select
                _txt_barcode.Text = (String.Empty)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the product code for the text in the barcode box, or an empty string when nothing
    ''' matches or the call fails. If reading the output value fails, the error is shown and the
    ''' empty default is returned, which the caller treats as not found.
    ''' </summary>
    Private Function returnProdottoWithBarcode() As String
        Dim str_codProdotto As String = String.Empty
        Dim CNS As New SqlClient.SqlConnection
        Try
            CNS.ConnectionString = GestioneDB.CNS(0)
            CNS.Open()
            Dim PARS(1) As SqlClient.SqlParameter
            ' Only trailing spaces are removed from the barcode; leading spaces are sent as typed,
            ' in a VarChar of 20.
            PARS(0) = GestioneDB.GetPar__IN("@barCode", _txt_barcode.Text.TrimEnd, SqlDbType.VarChar, 20)
            PARS(1) = GestioneDB.GetPar_OUT("@codProdotto", String.Empty, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(CNS, Nothing, "SP_STORICO_INVENTARI_SELECT_PRODOTTO_BY_BARCODE", PARS, 0)
            str_codProdotto = PARS(1).Value
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(CNS)
        End Try
        Return str_codProdotto
    End Function
    ''' <summary>
    ''' Linear scan of the hidden CODICETGS column with an exact string comparison; the first match
    ''' becomes the current cell in the QTA column. When nothing matches, the selection stays
    ''' cleared. Errors propagate to the KeyDown handler.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal codiceProdotto As String)
        Try
            Dim i As Integer
            For i = 0 To _dgv_righe.RowCount - 1
                If CStr(_dgv_righe.Item("CODICETGS", i).Value) = codiceProdotto Then
                    _dgv_righe.CurrentCell = _dgv_righe.Item("QTA", i)
                    _dgv_righe.CurrentCell.Selected = True
                    Exit For
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Switches the sign of the next scans between +1 and -1, empties the barcode box and gives it
    ''' focus again, and hides any not-found message.
    ''' </summary>
    Private Sub _chk_Positivo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Try
            _txt_barcode.Text = String.Empty
            _txt_barcode.Select()
            If _chk_Positivo.Checked Then
                _chk_Positivo.ForeColor = Color.Chartreuse
                _chk_Positivo.Text = "AUMENTA QTA"
                _lbl_ProdNonTrovato.Visible = False
            Else
                _chk_Positivo.ForeColor = Color.OrangeRed
                _chk_Positivo.Text = "DIMINUISCI QTA"
                _lbl_ProdNonTrovato.Visible = False
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Changes the stock of one product by one unit. If the caller's grid has no row for the code,
    ''' it exits before anything is written. Codes starting with "1O" are handled as confezione
    ''' through the package getters; all others go through the article getters. Worked example:
    ''' stock 5 with the checkbox unchecked gives 5 + (-1) = 4. Nothing stops the result from going
    ''' below zero, so 0 becomes -1. The loose (sfuso) stock is written back unchanged.
    ''' </summary>
    Private Sub aggiornaGiacenza(ByVal codiceProdotto As String)
        Dim frm As A037_GiacenzeProdotto = Nothing
        Dim articolo As _Strutture.Article
        Dim confezione As _Strutture.Confezione
        confezione = Nothing
        articolo = Nothing
        Try
            Dim id_current_row As Integer = 0
            ' The caller reports the row index through the ByRef argument; -1 means the product is
            ' not in its grid.
            CType(_chiamante, A020_SituazioneArticoli).ExtractCurrenRowFromGridByCode(codiceProdotto, id_current_row)
            If id_current_row = -1 Then
                Exit Sub
            End If
            Dim nCounter As Decimal = 1
            If Not _chk_Positivo.Checked Then nCounter = -1
            Dim giaIniziale As Decimal = 0
            Dim giaSfusoIniziale As Decimal = 0
            Dim prezzoAcq As Decimal = 0
            Dim PrezzoVen As Decimal = 0
            Dim unitiesMode As String = String.Empty
            ' The form is created only to use its data methods and is never shown; the Finally
            ' block disposes it.
            frm = New A037_GiacenzeProdotto(Me, Nothing, 0, 0, False, Date.MinValue)
            With frm
                'GIA INIZIALE GIAC PER STAMPA ORDINE (parziale ordine)--------------------------------------------
                If Microsoft.VisualBasic.Left(codiceProdotto, 2) = "1O" Then
                    confezione = .GetFullConfezioneByCode(codiceProdotto)
                    prezzoAcq = confezione.Prezzoacq
                    PrezzoVen = confezione.PrezzoVen
                    unitiesMode = confezione.ModeAcquisto
                    giaIniziale = .GetGiacenzaConfezioni(codiceProdotto)
                Else
                    articolo = .GetArticoloFromCode(codiceProdotto)
                    prezzoAcq = articolo.PrezzoAcquisto
                    PrezzoVen = articolo.PrezzoVendita
                    unitiesMode = articolo.UnitiesInAcquisto
                    giaIniziale = .GetGiacenzaArticolo(codiceProdotto)
                End If
                giaSfusoIniziale = .GetGiacenzaSfusoProdotto(codiceProdotto)
                ' The last argument tells SetGiacenzaWithoutDate whether the code is a package,
                ' using the same "1O" prefix test.
                .SetGiacenzaWithoutDate(codiceProdotto, giaIniziale + nCounter, giaSfusoIniziale, IIf(Microsoft.VisualBasic.Left(codiceProdotto, 2) = "1O", True, False))
            End With
            With CType(_chiamante, A020_SituazioneArticoli)
                If Microsoft.VisualBasic.Left(codiceProdotto, 2) = "1O" Then
                    ' For packages only the stock is pushed to the caller; the prices and loose
                    ' stock are read but not passed on.
                    .GiacenzaConfezioni = giaIniziale + nCounter
                Else
                    .GiacenzaArticolo = giaIniziale + nCounter
                    ' The loose stock is shown as text followed by the unit, for example 2.5 with
                    ' unit U gives "2.5 U". CStr uses the current culture, so the decimal
                    ' separator may be a comma.
                    .GiacenzaSfusoArticolo = CStr(giaSfusoIniziale) + " " + unitiesMode
                    .PrezzoAcquisto = prezzoAcq
                    .PrezzoVendita = PrezzoVen
                End If


                ' The caller's current row is selected and refreshed before aggiornaInventario
                ' runs.
                .SelectCurrentRowOnGrid()
                .UpdateCurrentRow()

                ' The starting values are set on the caller before aggiornaInventario, which
                ' receives the signed change nCounter.
                ._giacIniziale_ = giaIniziale
                ._giacSfusoIniziale_ = giaSfusoIniziale
                .aggiornaInventario(True, codiceProdotto, nCounter, giaSfusoIniziale, unitiesMode)
            End With
        Catch ex As Exception
            Throw ex
        Finally
            ' All cleanup depends on the temporary form having been created; when the early row
            ' check exits, none of it runs.
            If Not IsNothing(frm) Then
                frm.Dispose()
                frm = Nothing
                confezione = Nothing
                articolo = Nothing
            End If
        End Try

    End Sub

End Class
