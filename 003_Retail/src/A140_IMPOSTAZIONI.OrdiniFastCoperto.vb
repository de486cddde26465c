' Manages two areas of the A140_Impostazioni settings form: the fast-order templates listed in
' _dgv_ordini_fast, and the article code used for coperto handling. A click on a template row
' stores its id in _rigaSelezionata and select_riga fills the editing controls from
' SP_SELECT_RIGA_ORDINI_FAST output parameters, while a double-click deletes the row through
' SP_DELETE_ORDINI_FAST and resets the controls. Typing in _txt_CopertoCodprodotto searches
' articles with SP_SELECT_ARTICOLI into TABELLARICERCADESC, which is shown in
' _dgv_ListaXDescrizione. Choosing a result by click or Enter writes its CODICE to
' Impostazioni.xml and to _VG_GESTIONE_COPERTI_CodiceArticolo, and LoadInfoProdottoCoperto then
' replaces the typed text with that article's DENOMINAZIONE. select_riga, delete_riga and
' LoadInfoProdottoCoperto share the _conn field, and most methods report exceptions through
' Msg.Err instead of rethrowing them.
Imports System.IO
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic
Imports System.Xml

Partial Public Class A140_Impostazioni
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' One handler serves both MouseClick and MouseDoubleClick and branches on e.Clicks: a count of
    ''' 1 reloads the row, any other count deletes it. HitTest turns the mouse position into a row
    ''' index, so clicks on headers or empty grid space do nothing.
    ''' </summary>
    Private Sub _dgv_ordini_fast_Mouse_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_ordini_fast.MouseClick, _dgv_ordini_fast.MouseDoubleClick
        Dim cella As DataGridViewCell = Nothing

        Dim hti As DataGridView.HitTestInfo = _dgv_ordini_fast.HitTest(e.X, e.Y)

        Try
            If hti.Type = DataGridViewHitTestType.Cell Then

                'cella selezionata
                cella = _dgv_ordini_fast.Rows(hti.RowIndex).Cells("id")

                'acquisisco ID della riga selezionata                        
                _rigaSelezionata = cella.Value

                ' The id must be stored in _rigaSelezionata before this call, because select_riga
                ' and delete_riga both read their key from that field.
                If e.Clicks = 1 Then
                    'rieseguo la select in modo che i
                    'dati della riga siano sempre aggiornati
                    select_riga()

                Else
                    'cancellazione fisica
                    delete_riga()

                    ' After the delete, the controls go back to the blank state used for a new
                    ' template, and the button caption returns to the insert label.
                    inizializza_griglia_fornitori()

                    _txt_nomePulsante.Text = ""
                    _txt_immagine.Text = ""
                    _cmb_fornitore.Text = ""
                    _cmb_tiporiordino.Text = ""

                    _cmb_documenti.Text = ""


                    ' The integer 0 becomes the text "0" through VB implicit conversion.
                    _txt_ggStatistica.Text = 0
                    _txt_ggFabbisogno.Text = 0
                    _txt_ggArrivo.Text = 0

                    ' F2 formatting of 0 gives two decimals, e.g. 0.00 or 0,00 depending on the
                    ' current culture.
                    _txt_castelletto.Text = String.Format("{0:F2}", 0)

                    _txtPLUS_AumentoPercentuale.Text = String.Format("{0:F2}", 0)

                    _chk_reintegro.Checked = False

                    _bn_inserisci.Text = "INSERISCI MODELLO ORDINE FAST"
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds _dgv_ordini_fast with four read-only bound text columns: a hidden id, then
    ''' denominazione, tiporiordino and pulsante. Each DataPropertyName must match a column of the
    ''' bound data for the cells to fill.
    ''' </summary>
    Private Sub formattaGriglia()

        Try

            With _dgv_ordini_fast

                ' Clearing the columns first lets this method run repeatedly without adding
                ' duplicate columns.
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.DarkGray
                .RowHeadersVisible = False

            End With

            'colonna id
            Dim id As New DataGridViewTextBoxColumn
            With id
                ' The id column stays hidden but must exist, because the mouse handler reads
                ' Cells("id") to get the row key.
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"

                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            'colonna denominazione
            Dim denominazione As New DataGridViewTextBoxColumn
            With denominazione
                .HeaderText = "denominazione"
                .DataPropertyName = "denominazione"
                .Name = "denominazione"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            'colonna tiporiordino
            Dim tiporiordino As New DataGridViewTextBoxColumn
            With tiporiordino
                .HeaderText = "tiporiordino"
                .DataPropertyName = "tiporiordino"
                .Name = "tiporiordino"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With

            'colonna pulsante
            Dim pulsante As New DataGridViewTextBoxColumn
            With pulsante
                .HeaderText = "pulsante"
                .DataPropertyName = "pulsante"
                .Name = "pulsante"
                .Width = 150
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
            End With


            ' The order of the Add calls sets the left-to-right display order.
            _dgv_ordini_fast.Columns.Add(id)
            _dgv_ordini_fast.Columns.Add(denominazione)
            _dgv_ordini_fast.Columns.Add(tiporiordino)
            _dgv_ordini_fast.Columns.Add(pulsante)


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Deletes the template whose id is in _rigaSelezionata through SP_DELETE_ORDINI_FAST with a
    ''' single BigInt input. A failure is reported but not rethrown, so the calling handler still
    ''' resets the controls afterwards.
    ''' </summary>
    Private Sub delete_riga()
        Dim command As SqlCommand = Nothing

        Try


            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            ' Setting ConnectionString throws while a connection is open, so _conn must already be
            ' closed from its previous use when this runs.
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            command = _conn.CreateCommand

            With command
                .CommandText = "SP_DELETE_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                'id
                OLD_FUNCTION.AddParameter(command, "@id", ParameterDirection.Input, _rigaSelezionata, SqlDbType.BigInt, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)


        Finally
            ' _conn is handed to KillConn in Finally, so it reaches KillConn whether or not the
            ' delete succeeded.
            GestioneDB.KillConn(_conn)

        End Try
    End Sub

    ''' <summary>
    ''' Reads one template by _rigaSelezionata through SP_SELECT_RIGA_ORDINI_FAST, which returns
    ''' every field as an output parameter instead of as a result set. After ExecuteNonQuery the
    ''' parameter values are copied into the form controls, and the button caption switches to the
    ''' modify label.
    ''' </summary>
    Private Sub select_riga()
        Dim command As SqlCommand = Nothing

        Try


            If IsNothing(_conn) Then
                _conn = New SqlConnection
            End If
            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            Dim par_denominazione As SqlParameter = Nothing

            Dim par_tiporiordino As SqlParameter = Nothing
            Dim par_nomePulsante As SqlParameter = Nothing
            Dim par_immagine As SqlParameter = Nothing
            Dim par_ggFabbisogno As SqlParameter = Nothing

            Dim par_ggStatistica As SqlParameter = Nothing
            Dim par_ggArrivo As SqlParameter = Nothing

            Dim par_castelletto As SqlParameter = Nothing
            Dim par_reintegro As SqlParameter = Nothing
            Dim par_tipodocumentoStampa As SqlParameter = Nothing
            Dim abilitaStatVendite As SqlParameter = Nothing

            Dim tipoStatVendite As SqlParameter = Nothing

            Dim par_aumentoPerc As SqlParameter = Nothing

            Dim par_soloCodiciNumerici As SqlParameter = Nothing
            Dim par_codFornitore As SqlParameter = Nothing

            command = _conn.CreateCommand


            With command
                .CommandText = "SP_SELECT_RIGA_ORDINI_FAST"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()

                'id
                OLD_FUNCTION.AddParameter(command, "@id", ParameterDirection.Input, _rigaSelezionata, SqlDbType.BigInt, 0)

                ' AddParameter receives the command itself, and its return value is kept so that
                ' Value can be read after execution.
                par_denominazione = OLD_FUNCTION.AddParameter(command, "@denominazione", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                par_tiporiordino = OLD_FUNCTION.AddParameter(command, "@tiporiordino", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

                par_nomePulsante = OLD_FUNCTION.AddParameter(command, "@nomePulsante", ParameterDirection.Output, "", SqlDbType.VarChar, 30)

                par_ggFabbisogno = OLD_FUNCTION.AddParameter(command, "@ggFabbisogno", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                par_ggStatistica = OLD_FUNCTION.AddParameter(command, "@ggStatistica", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                par_ggArrivo = OLD_FUNCTION.AddParameter(command, "@ggArrivo", ParameterDirection.Output, 0, SqlDbType.Int, 0)

                par_reintegro = OLD_FUNCTION.AddParameter(command, "@reintegro", ParameterDirection.Output, False, SqlDbType.Bit, 0)

                ' Parameters built by GestioneDB.GetPar_OUT and GetParDecimal_OUT take no command,
                ' so they are attached explicitly further down.
                par_castelletto = GestioneDB.GetParDecimal_OUT("@castelletto", 0D, 18, 9, 0)

                par_immagine = OLD_FUNCTION.AddParameter(command, "@immagine", ParameterDirection.Output, "", SqlDbType.VarChar, 200)

                par_tipodocumentoStampa = OLD_FUNCTION.AddParameter(command, "@tipodocumentoStampa", ParameterDirection.Output, "", SqlDbType.VarChar, 100)

                abilitaStatVendite = GestioneDB.GetPar_OUT("@abilitaStatVendite", False, SqlDbType.Bit, 0)
                tipoStatVendite = GestioneDB.GetPar_OUT("@tipoStatVendite", False, SqlDbType.Bit, 0)
                par_aumentoPerc = GestioneDB.GetParDecimal_OUT("@aumentoPerc", 0D, 18, 9, 0)

                par_soloCodiciNumerici = GestioneDB.GetPar_OUT("@soloCodiciNumerici", False, SqlDbType.Bit, 0)
                par_codFornitore = GestioneDB.GetPar_OUT("@codfornitore", "", SqlDbType.NChar, 16)


                ' These six parameters must be added here, or their values are never returned.
                ' Stored procedure parameters bind by name, so the order of these Add calls does
                ' not matter.
                .Parameters.Add(par_castelletto)
                .Parameters.Add(tipoStatVendite)
                .Parameters.Add(par_aumentoPerc)
                .Parameters.Add(par_soloCodiciNumerici)
                .Parameters.Add(abilitaStatVendite)
                .Parameters.Add(par_codFornitore)

                .ExecuteNonQuery()
            End With

            'imposto le textbox

            _txt_nomePulsante.Text = par_nomePulsante.Value
            ' The supplier combo shows the returned denominazione; the supplier code is kept
            ' separately in _codfornitore.
            _cmb_fornitore.Text = par_denominazione.Value
            _cmb_tiporiordino.Text = par_tiporiordino.Value

            ' Integer outputs reach Text by implicit conversion. A DBNull in any of them throws,
            ' and the catch below then leaves the remaining controls unchanged.
            _txt_ggStatistica.Text = par_ggStatistica.Value
            _txt_ggFabbisogno.Text = par_ggFabbisogno.Value
            _txt_ggArrivo.Text = par_ggArrivo.Value



            ' A castelletto value of 12.5 is shown as 12.50, using the current culture's decimal
            ' separator.
            _txt_castelletto.Text = String.Format("{0:F2}", par_castelletto.Value)
            _chk_reintegro.Checked = par_reintegro.Value
            _txt_immagine.Text = par_immagine.Value

            _cmb_documenti.Text = par_tipodocumentoStampa.Value
            _chk_AbilitaStatVendite.Checked = abilitaStatVendite.Value

            _chk_tipoStatVendite.Checked = tipoStatVendite.Value

            _txtPLUS_AumentoPercentuale.Text = String.Format("{0:F2}", par_aumentoPerc.Value)
            _chk_codiciTabacchiSoloNumerici.Checked = par_soloCodiciNumerici.Value

            ' @codfornitore is NChar(16), so the value may carry trailing padding spaces.
            _codfornitore = par_codFornitore.Value

            _bn_inserisci.Text = "MODIFICA MODELLO ORDINE FAST"


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(_conn)

        End Try


    End Sub

    ''' <summary>
    ''' Clears the box, then opens OpenFile for a single PNG, BMP or JPEG file. The chosen full path
    ''' is written back, and the box stays empty if the dialog is cancelled.
    ''' </summary>
    Private Sub _txt_immagine_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _txt_immagine.MouseClick
        Dim cartellaCorrente As String

        Try

            _txt_immagine.Text = ""
            ' The current directory is saved because a file dialog can change it. Relative paths
            ' such as ..\..\Configs\Impostazioni.xml, used elsewhere in this form, depend on it.
            cartellaCorrente = Directory.GetCurrentDirectory
            With OpenFile
                .Filter = "PNG(*.png)|*.png|BMP(.bmp)|*.bmp|JPEG(*.jpg)|*.jpg"
                .InitialDirectory = "C:\PROGETTI_RETAIL\MASTER\IMMAGINI\Img_Ordini_Fast\"
                .Multiselect = False


                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    _txt_immagine.Text = .FileName
                End If
            End With

            Directory.SetCurrentDirectory(cartellaCorrente)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Grows the array by one empty slot and keeps the existing items. Nothing becomes a
    ''' one-element array (n = 0, ReDim to index 0); a three-element array (UBound 2) becomes four
    ''' elements, with the new slot at index 3.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim n As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            n = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(n)
    End Sub

    ''' <summary>
    ''' Linear search that returns the first index whose element equals elementoDaCercare, or -1
    ''' when there is no match or the array is Nothing. For example, {"a","b","b"} searched for "b"
    ''' gives 1. VB string equality treats a Nothing element as equal to "".
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim indice As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            Dim ix As Integer

            For ix = 0 To UBound(matriceStringhe)
                If matriceStringhe(ix) = elementoDaCercare Then
                    indice = ix
                    Exit For
                End If
            Next
        End If

        Return indice

    End Function

    ''' <summary>
    ''' The default esercente is applied before SelectedValueChanged is attached, so the handler is
    ''' not wired while that initial selection is being made.
    ''' </summary>
    Private Sub A140_Impostazioni_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'caricamento della lista esercenti
        Try
            _txtPLUS_AumentoPercentuale.Text = String.Format("{0:F2}", 0)
            _txt_castelletto.Text = String.Format("{0:F2}", 0)

            'forzatura iniziale default
            Dim esercenteDefault As Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteDefault)
            gestioneComboListaEsercenti(esercenteDefault)

            'Forzatura combobox lista esercenti
            AddHandler _cmbListaEsercenti.SelectedValueChanged, AddressOf _cmbListaEsercenti_SelectedValueChanged
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub


    ''' <summary>
    ''' Sets up _dgv_ListaXDescrizione as a lookup list with single, full-row selection and four
    ''' string columns bound to DENOMINAZIONE, CODFOR, BARCODE and the hidden CODICE. CODICE is
    ''' hidden but required, because both selection handlers read it as the article code to save.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()

        Try

#Region "Griglia"

            With _dgv_ListaXDescrizione

                .RowHeadersVisible = False
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With
#End Region

#Region "Colonne"


            'colonna Descrizione
            Dim desc As New DataGridViewTextBoxColumn
            With desc
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 230
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)

            End With


            'colonna codice
            Dim cod As New DataGridViewTextBoxColumn
            With cod
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODFOR"
                .Name = "CODFOR"
                .Width = 100
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim codEan As New DataGridViewTextBoxColumn
            With codEan
                .Visible = True
                .HeaderText = "Ean"
                .DataPropertyName = "BARCODE"
                .Name = "BARCODE"
                .Width = 70
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            Dim CODICE As New DataGridViewTextBoxColumn
            With CODICE
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth
                .HeaderCell.Style.ForeColor = Color.SteelBlue
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(System.String)
            End With

            _dgv_ListaXDescrizione.Columns.Add(desc)
            _dgv_ListaXDescrizione.Columns.Add(cod)
            _dgv_ListaXDescrizione.Columns.Add(codEan)
            _dgv_ListaXDescrizione.Columns.Add(CODICE)

            ' Sorting is turned off on every column, so row 0 stays the first row returned by the
            ' procedure, which the Down-key path selects.
            For Each col As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

#End Region

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Every key release reruns the search except Down, which moves into the result grid instead.
    ''' KeyData includes modifiers, so Shift+Down counts as an ordinary key and reruns the search.
    ''' </summary>
    Private Sub _txt_codprodottoForCoperto_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _txt_CopertoCodprodotto.KeyUp
        Try

            LoadGridRicercaForDesc(VB.IIf(e.KeyData = Keys.Down, True, False))
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub LoadGridRicercaForDesc(ByVal spostaSuGriglia As Boolean)

        Dim conn As New SqlConnection

        Try

            'spostamento su griglia ricerca
            If spostaSuGriglia And _dgv_ListaXDescrizione.Visible Then

                _dgv_ListaXDescrizione.ClearSelection()

                ' This needs at least one row in the grid; this method makes the grid visible only
                ' after a search that returned rows.
                _dgv_ListaXDescrizione.Rows(0).Cells("DENOMINAZIONE").Selected = True

                _dgv_ListaXDescrizione.Select()


            Else

                ' Clearing before each search makes a new search replace the previous results
                ' rather than add to them.
                TABELLARICERCADESC.Rows.Clear()

                If _txt_CopertoCodprodotto.Text.Trim.Length > 0 Then


                    conn.ConnectionString = GestioneDB.CNS
                    conn.Open()

                    Dim pars(0) As SqlParameter

                    pars(0) = GestioneDB.GetPar__IN("@prefx", _txt_CopertoCodprodotto.Text.Trim, SqlDbType.NVarChar, 100)

                    Dim myTrans As SqlTransaction = Nothing

                    GestioneDB.FillDataTableBySPInTransazione(conn, myTrans, "SP_SELECT_ARTICOLI", pars, TABELLARICERCADESC)

                    If TABELLARICERCADESC.Rows.Count > 0 Then
                        _dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC
                        _dgv_ListaXDescrizione.Visible = True
                        _dgv_ListaXDescrizione.ClearSelection()

                    Else
                        ' With no match the typed text is erased. Setting Text starts no new
                        ' search here, because searches run on KeyUp, not on text changes.
                        _dgv_ListaXDescrizione.Visible = False

                        'azzeramento del codice articolo settato se non trovato nulla con la codifica settata
                        _txt_CopertoCodprodotto.Text = String.Empty

                    End If

                Else

                    ' Blank text hides the result list without querying.
                    If Not IsNothing(_dgv_ListaXDescrizione) Then
                        _dgv_ListaXDescrizione.Visible = False
                    End If

                End If

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' conn is a local connection, unlike the shared _conn, and it goes to KillConn even on
            ' paths that never opened it.
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    ''' <summary>
    ''' A click on a data row saves that row's CODICE to the GESTIONE_COPERTI_CodiceArticolo node of
    ''' Impostazioni.xml and to _VG_GESTIONE_COPERTI_CodiceArticolo, then shows the article's
    ''' DENOMINAZIONE in the search box. RowIndex -1 is the header row.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_CellMouseClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_ListaXDescrizione.CellMouseClick
        If e.RowIndex = -1 Then Exit Sub

        Dim grid As DataGridView = Nothing

        Try
            grid = New DataGridView

            grid = sender

            'salvataggio su xml
            Dim xmlConfig As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
            ' The row comes from CurrentCell, which the click has moved to the clicked row, and
            ' the code is trimmed before it is stored.
            xmlConfig.SetValue("//GESTIONE_COPERTI_CodiceArticolo/text()", CStr(grid.Item("CODICE", grid.CurrentCell.RowIndex).Value).Trim)

            _VG_GESTIONE_COPERTI_CodiceArticolo = CStr(grid.Item("CODICE", grid.CurrentCell.RowIndex).Value).Trim
            xmlConfig = Nothing

            ' This must run after the global is updated, because LoadInfoProdottoCoperto looks the
            ' article up by that global.
            _txt_CopertoCodprodotto.Text = LoadInfoProdottoCoperto()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally

            If Not IsNothing(grid) Then
                grid.Visible = False
                grid = Nothing
                ' BeginInvoke defers clearing the table until the grid has finished handling the
                ' current mouse event, instead of removing rows during the click.
                BeginInvoke(New MethodInvoker(AddressOf TABELLARICERCADESC.Rows.Clear))

            End If
        End Try

    End Sub

    ''' <summary>
    ''' Enter does the same as a mouse click on the current row: it saves CODICE to the XML file and
    ''' the global, then shows the description.
    ''' </summary>
    Private Sub _dgv_ListaXDescrizione_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles _dgv_ListaXDescrizione.KeyDown

        Dim grid As DataGridView = Nothing

        Try

            If e.KeyData = Keys.Enter Then


                grid = New DataGridView

                grid = sender

                'salvataggio su xml
                Dim xmlConfig As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                xmlConfig.SetValue("//GESTIONE_COPERTI_CodiceArticolo/text()", CStr(grid.Item("CODICE", grid.CurrentCell.RowIndex).Value).Trim)

                _VG_GESTIONE_COPERTI_CodiceArticolo = CStr(grid.Item("CODICE", grid.CurrentCell.RowIndex).Value).Trim
                xmlConfig = Nothing
                _txt_CopertoCodprodotto.Text = LoadInfoProdottoCoperto()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally

            ' Cleanup runs only for Enter, so other keys keep normal grid navigation. Here the
            ' table is cleared at once, not deferred as in the mouse handler.
            If e.KeyData = Keys.Enter AndAlso Not IsNothing(grid) Then
                grid.Visible = False
                grid = Nothing
                TABELLARICERCADESC.Rows.Clear()

            End If

        End Try

    End Sub

    ''' <summary>
    ''' caricamento descrizione del prodotto coperto
    ''' </summary>
    Private Function LoadInfoProdottoCoperto() As String

        ' Looks up the article coded _VG_GESTIONE_COPERTI_CodiceArticolo through
        ' SP_SELECT_ARTICOLI_BYCODE and returns its trimmed DENOMINAZIONE. If several rows come
        ' back the last one wins, and no rows or an error give String.Empty.
        Dim command As SqlCommand = Nothing
        Dim dataReader As SqlDataReader = Nothing

        Dim result As String = String.Empty

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.CNS
            _conn.Open()

            command = _conn.CreateCommand


            With command
                .CommandText = "SP_SELECT_ARTICOLI_BYCODE"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
                ' A CommandTimeout of 0 lets the query wait with no time limit.
                .CommandTimeout = 0

                'Codice articolo coperto
                OLD_FUNCTION.AddParameter(command, "@code", ParameterDirection.Input, _VG_GESTIONE_COPERTI_CodiceArticolo, SqlDbType.NChar, 16)
            End With

            dataReader = command.ExecuteReader()

            While dataReader.Read
                result = dataReader("DENOMINAZIONE").trim

            End While


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' dataReader is still Nothing when the failure happened before ExecuteReader, hence
            ' the check before Close.
            If Not IsNothing(dataReader) Then dataReader.Close()
            GestioneDB.KillConn(_conn)

        End Try

        Return result

    End Function

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is attached with AddHandler. It copies the
    ''' check state to _VG_GESTIONE_COPERTI_Attivo, shows the code box only while that flag is on,
    ''' and refreshes the box from the saved article when enabled.
    ''' </summary>
    Private Sub _chkCopertoState_CheckedChanged(sender As System.Object, e As System.EventArgs)
        Try

            _VG_GESTIONE_COPERTI_Attivo = _chkCopertoState.Checked

            _txt_CopertoCodprodotto.Visible = _VG_GESTIONE_COPERTI_Attivo

            If _VG_GESTIONE_COPERTI_Attivo Then
                _txt_CopertoCodprodotto.Text = LoadInfoProdottoCoperto()
            End If

            Dim xmlConfig As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
            ' The flag is stored in the XML as the text "True" or "False".
            xmlConfig.SetValue("//GESTIONE_COPERTI_Attivo/text()", VB.IIf(_VG_GESTIONE_COPERTI_Attivo, "True", "False"))
            xmlConfig = Nothing


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


End Class
