' Validates the new-product form, inserts the product through a stored procedure and closes the
' form when the insert succeeds. Tobacco products can then be exported as a fixed-width ASCII file
' and posted over HTTP. A central-supplier purchase entry can also be generated after
' confirmation. The category combo reloads codes and names on every drop-down and keeps them in a
' parallel array, so the selected index gives `_codCategoria`. Choosing a category then fetches
' VAT and agio values that enable or disable the insert button. Typing in the combo fills
' TABELLARICERCA by prefix into a search grid, and Down moves focus there.
Imports System.Data.SqlClient

Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

#Region "BUTTONS"
    ''' <summary>
    ''' Checks run in order and stop at the first failure with a message, so nothing reaches the
    ''' database until all pass. `_codCategoria` is set only by the category combo, so a category
    ''' must be chosen there first.
    ''' </summary>
    Private Sub _bnInserisci_Click(sender As System.Object, e As System.EventArgs) Handles _bnInserisci.Click
        If _codCategoria = "" Then
            Msg.Info("Selezionare la Categoria!")
            Exit Sub
        End If

        ' Unit-of-measure combos may be left blank only when `_prodottoTabacchi` is True; tobacco
        ' products instead must have a code, checked below.
        If (_cmb_umr.Text = "" Or _cmb_uma.Text = "") And _prodottoTabacchi = False Then
            Msg.Info("Le unità di Misura NON possono essere Vuote!")
            Exit Sub
        End If

        If Trim(_txt_descrizione.Text) = "" Then
            Msg.Info("La Descrizione del Prodotto NON può essere vuota!")
            Exit Sub
        End If


        If _prodottoTabacchi = True Then
            If Trim(_txt_codice.Text) = "" Then
                Msg.Info("Il Codice di un Prodotto del Monopolio NON può essere vuoto!")
                Exit Sub
            End If
        End If

        'controlli codice e barcode
        If Trim(_txt_barcode.Text) = Trim(_txt_Bc_Conf.Text) And Trim(_txt_barcode.Text) <> "" And Trim(_txt_Bc_Conf.Text) <> "" Then
            ' Two empty barcode fields pass this check; only two equal non-empty values are
            ' refused.
            Msg.Info("Il Barcode del Prodotto e quello della Confezione NON possono Coincidere!")
            Exit Sub
        End If

        ' The check compares text, so only an empty field or exactly "0" is refused when the
        ' retail unit is CONF.
        If _cmb_umr.Text = "CONF" And (_txt_qtaInConf.Text = String.Empty Or _txt_qtaInConf.Text = "0") Then
            Msg.Info("Inserire la Quantità per gli articoli in Confezione!")
            Exit Sub
        End If

        'validazione barcode
        _strBcSingolo = String.Empty
        ' Both strings are rebuilt on every click, so a new attempt after a refused insert does
        ' not append codes twice.
        _strBcConfezione = String.Empty


        ' Each grid row's first cell is appended with a trailing "§", then the text box value
        ' last; rows "A" and "B" plus text "C" give "A§B§C§". An empty grid and blank text box
        ' leave the string empty.
        For i As Integer = 0 To _dgv_MultiBcSingolo.Rows.Count - 1
            _strBcSingolo += CType(_dgv_MultiBcSingolo.Rows(i).Cells(0).Value, String) & "§"
        Next
        If Trim(_txt_barcode.Text) <> String.Empty Then _strBcSingolo += _txt_barcode.Text & "§"

        For i As Integer = 0 To _dgv_MultiBcConfezione.Rows.Count - 1
            _strBcConfezione += CType(_dgv_MultiBcConfezione.Rows(i).Cells(0).Value, String) & "§"
        Next
        If Trim(_txt_Bc_Conf.Text) <> String.Empty Then _strBcConfezione += _txt_Bc_Conf.Text & "§"

        Dim cn As New SqlConnection
        Try
            ' Blank prices and quantity become 0 here, so the CDec and CDbl conversions below and
            ' in the file export succeed; the boxes keep showing 0 afterwards. Weight gets no
            ' default, so its text must convert or the Catch reports the error.
            If _prz_Ven.Text = "" Then _prz_Ven.Text = 0
            If _txt_przacq.Text = "" Then _txt_przacq.Text = 0

            If _txt_qtaInConf.Text = "" Then _txt_qtaInConf.Text = 0

            cn.ConnectionString = GestioneDB.CNS

            cn.Open()

            ' Holds 21 parameters, indexes 0 to 20; outputs 14, 15 and 16 are read back by
            ' position after execution, so any reordering must keep those reads in step.
            Dim prmArr(20) As SqlParameter
            prmArr(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            prmArr(1) = GestioneDB.GetPar__IN("@CodCategoria", _codCategoria, SqlDbType.NChar, 16)
            prmArr(2) = GestioneDB.GetPar__IN("@peso", CDbl(_txtPeso.Text), SqlDbType.Float)
            prmArr(3) = GestioneDB.GetPar__IN("@tabacchi", _prodottoTabacchi, SqlDbType.Bit)

            prmArr(4) = GestioneDB.GetParDecimal__IN("@przVendita", CDec(_prz_Ven.Text), 18, 9)
            prmArr(5) = GestioneDB.GetParDecimal__IN("@przAcquisto", CDec(_txt_przacq.Text), 18, 9)

            ' Single barcodes and package barcodes travel as one "§"-separated list each, up to
            ' 4000 characters.
            prmArr(6) = GestioneDB.GetPar__IN("@barcode", Trim(_strBcSingolo), SqlDbType.VarChar, 4000)
            prmArr(7) = GestioneDB.GetPar__IN("@descrizione", _txt_descrizione.Text.Trim, SqlDbType.VarChar, 100)
            prmArr(8) = GestioneDB.GetPar__IN("@codartfornitore", _txt_codice.Text, SqlDbType.NChar, 16)
            prmArr(9) = GestioneDB.GetPar__IN("@barcodeConf", Trim(_strBcConfezione), SqlDbType.VarChar, 4000)
            prmArr(10) = GestioneDB.GetPar__IN("@qtaArtInConf", CDbl(_txt_qtaInConf.Text), SqlDbType.Float)
            prmArr(11) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Int)
            prmArr(12) = GestioneDB.GetPar__IN("@key", Radice.ToUpper, SqlDbType.NChar, 3)
            prmArr(13) = GestioneDB.GetPar__IN("@codazienda", Azienda, SqlDbType.NChar, 3)
            prmArr(14) = GestioneDB.GetPar_OUT("@msg", "", SqlDbType.VarChar, 100)
            prmArr(15) = GestioneDB.GetPar_OUT("@codProdotto", "", SqlDbType.NChar, 16)
            prmArr(16) = GestioneDB.GetPar_OUT("@codartfornitoreOUT", "", SqlDbType.NChar, 16)
            ' These are the numeric `_uma` and `_umr` values, not the combo text checked above.
            prmArr(17) = GestioneDB.GetPar__IN("@uma", _uma, SqlDbType.TinyInt)
            prmArr(18) = GestioneDB.GetPar__IN("@umr", _umr, SqlDbType.TinyInt)
            prmArr(19) = GestioneDB.GetPar__IN("@livelloGiacenza", System.Convert.ToDouble(_VG_scartaConfezioni_livelloGiacenzaPerScarto), SqlDbType.Float)
            prmArr(20) = GestioneDB.GetPar__IN("@nConfDaScartare", System.Convert.ToDouble(_VG_scartaConfezioni_confezioniDaScartare), SqlDbType.Float)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_INSERT_PRODOTTO_ONFLY", prmArr, 0)

            ' The output values are copied into fields before `@msg` is checked, so they are set
            ' even when the form stays open. They are trimmed because NChar values come back
            ' space-padded.
            _codiceProdotto = CType(prmArr(15).Value, String).Trim
            _przAcquisto = CDec(_txt_przacq.Text)
            _codiceProdottoFornitore = CType(prmArr(16).Value, String).Trim
            _descrizione = _txt_descrizione.Text
            ' A non-empty `@msg` is shown and the method returns, leaving the form open and
            ' `_chiudi` unchanged.
            If CType(prmArr(14).Value, String) <> "" Then
                Msg.Info(CType(prmArr(14).Value, String))
                Exit Sub
            Else
                ' controllo parametro e funzione multiazienda
                If _VG_MULTIAZ_GEN_DATI = True Then
                    ' Runs after the insert because it needs `_codiceProdotto` from the procedure
                    ' output.
                    Call generaFornitoreMultiazienda()
                End If


                'invio automatico newprodottitabacchi
                '0 no send
                '1 send after question
                '2 send directly
                Select Case _invioNewProdottiTabacchi
                    Case "1"
                        If _prodottoTabacchi Then
                            If Msg.Question("Il Prodotto è stato Inserito, Vuoi aiutare i tuoi colleghi inviandolo a BELNEZA ?") Then

                                ' The upload's Boolean result is not checked, so "Grazie!" is
                                ' shown whenever the file was written, whatever the server
                                ' answered.
                                If creaFileNewProdottiTabacchi() Then
                                    UploadFileThroughPhp()
                                    Msg.Info("Grazie!")
                                End If

                            Else
                                Msg.Info("Grazie lo stesso!")
                            End If


                        End If
                    ' Any value other than "1" or "2" skips the export entirely.
                    Case "2"
                        If _prodottoTabacchi Then
                            If creaFileNewProdottiTabacchi() Then
                                UploadFileThroughPhp()
                            End If
                        End If
                End Select

                ' `_chiudi` is set only on this success path, just before Close.
                _chiudi = True
                Me.Close()
            End If
        Catch ex As Exception
            ' Conversion, connection and procedure errors are traced and shown, and the form stays
            ' open for correction.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            ' Runs on every exit from the Try, including the early Exit Sub after a procedure
            ' message.
            GestioneDB.KillConn(cn)
        End Try
    End Sub


    ''' <summary>
    ''' Returns True unless an exception is caught, in which case it shows the error and returns
    ''' False. The name joins the owner's VAT number with the current time in "yyyy-M-d Hms" format,
    ''' where 9:05:03 renders as "953". An existing file with the same name is deleted first. The
    ''' file receives one line of eight fields, passed through UniformaStringa with widths 16, 20,
    ''' 100, 20, 10, 9, 4 and 5.
    ''' </summary>
    Private Function creaFileNewProdottiTabacchi() As Boolean

        Dim wr As System.IO.StreamWriter = Nothing

        creaFileNewProdottiTabacchi = True

        Try

            _fileProdottoTabacchi = "NewProdotti_" & ProprietarioPIVA.ToString & " -- " & Now.ToString("yyyy-M-d Hms") & ".BELNEZA"

            If System.IO.File.Exists("C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi) Then System.IO.File.Delete("C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi)
            wr = New System.IO.StreamWriter("C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi, False, System.Text.Encoding.ASCII)

            Using wr

                With wr
                    ' Fields are read again from the text boxes, which the insert step has already
                    ' defaulted to 0 when blank, and the supplier code comes from the procedure
                    ' output.
                    .WriteLine(GestioneStringhe.UniformaStringa(_codiceProdottoFornitore, 16, True) _
                             & GestioneStringhe.UniformaStringa(Trim(_txt_barcode.Text), 20, True) _
                             & GestioneStringhe.UniformaStringa(_txt_descrizione.Text, 100, True) _
                             & GestioneStringhe.UniformaStringa(Trim(_txt_Bc_Conf.Text), 20, True) _
                             & GestioneStringhe.UniformaStringa(CStr(CDec(_txt_przacq.Text)), 10, True) _
                             & GestioneStringhe.UniformaStringa(CStr(CDec(_prz_Ven.Text)), 9, True) _
                             & GestioneStringhe.UniformaStringa(CStr(CDbl(_txtPeso.Text)), 4, True) _
                             & GestioneStringhe.UniformaStringa(CStr(CDbl(_txt_qtaInConf.Text)), 5, True))
                    ' Closing here flushes the line to disk before the upload reads the file.
                    wr.Close()
                    wr.Dispose()
                    wr = Nothing

                End With

            End Using

        Catch ex As Exception
            creaFileNewProdottiTabacchi = False
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Function

    ''' <summary>
    ''' Posts the file with WebClient.UploadFile to `_VG_NEW_ORDINI_Address_Send_New_Product` and
    ''' decodes the reply as ASCII. Only an exact "OK" returns True and deletes the local file, so
    ''' any other reply leaves the file on disk and returns False.
    ''' </summary>
    Private Function UploadFileThroughPhp() As Boolean


        UploadFileThroughPhp = False

        Try


            Dim wcToSend As New System.Net.WebClient
            wcToSend.Headers.Add("Content-Type", "binary/octet-stream")
            Dim returnBytes As Byte() = wcToSend.UploadFile(_VG_NEW_ORDINI_Address_Send_New_Product, "C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi)
            Dim responseString As String = System.Text.Encoding.ASCII.GetString(returnBytes, 0, returnBytes.Length)

            If responseString = "OK" Then
                UploadFileThroughPhp = True
                If System.IO.File.Exists("C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi) Then System.IO.File.Delete("C:\PROGETTI_RETAIL\" & _fileProdottoTabacchi)
            End If




        Catch ex As Exception
            ' The error is traced but not shown, so the user gets no message when the upload
            ' throws.
            TraceErr(ex, _VG_errRoot, , , _VG_errMode)
        End Try


    End Function

    ''' <summary>
    ''' Does nothing when the product's supplier, with NChar padding trimmed, already is the central
    ''' supplier. Otherwise, after confirmation, it adds an alternate-supplier entry for the new
    ''' product. That entry uses the central supplier, the configured prefix joined to the typed
    ''' code, and a purchase price of 0.
    ''' </summary>
    Private Sub generaFornitoreMultiazienda()
        Try
            If _VG_MULTIAZ_GEN_DATI_CODFORNITORE = _codFornitore.TrimEnd Then Exit Sub

            If Msg.Question("Si desidera generare Automaticamente i dati di acquisto per il fornitore Centrale MultiAzienda?") Then

                Using g As New A031_Multifornitori(Me, Nothing, Nothing, Nothing)
                    With g
                        ._codArticolo_ = _codiceProdotto
                        ._codFornitore_ = _VG_MULTIAZ_GEN_DATI_CODFORNITORE
                        ._codArticoloFornitore_ = _VG_MULTIAZ_GEN_DATI_PREFIXCODE & _txt_codice.Text.Trim
                        ._prezzoAcq_ = 0
                        .addFornitoreAlternativo()
                    End With

                End Using

            End If
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

#End Region

#Region "FORMATTAZIONI GRIGLIE"
    ''' <summary>
    ''' Disabled in both Catch and Finally, so it runs once. A missing column name throws and skips
    ''' the remaining lines before the error is reported.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try
            'Nascondi le Colonne di tipo ID nei Datagrid View

            _dgv_unita.Columns("ID").Visible = False
            _dgv_unita2.Columns("ID").Visible = False
            _dgv_ListaXDescrizione.Columns("CODICE").Visible = False
            _dgv_ListaFornitori.Columns("CODICE").Visible = False

        Catch ex As Exception
            TimerInvisibleColumnsOnStart.Enabled = False
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            TimerInvisibleColumnsOnStart.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the search grid from scratch with a hidden CODICE column and a visible
    ''' DENOMINAZIONE column. Both are bound by DataPropertyName to source columns of those names.
    ''' Headers are hidden, selection is a single full row and sorting is turned off.
    ''' </summary>
    Private Sub formattagrigliaRicercaXDescrizione()
        Try

            With _dgv_ListaXDescrizione

                .RowHeadersVisible = False
                .ColumnHeadersVisible = False

                .Columns.Clear()

                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black

                .MultiSelect = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            End With

            Dim _codice As New DataGridViewTextBoxColumn
            With _codice
                .Visible = False
                .HeaderText = "CODICE"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.ForeColor = Color.SteelBlue

                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            Dim _denominazione As New DataGridViewTextBoxColumn
            With _denominazione
                .Visible = True
                .HeaderText = "Descrizione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 230


                .HeaderCell.Style.ForeColor = Color.SteelBlue

                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            _dgv_ListaXDescrizione.Columns.Add(_codice)
            _dgv_ListaXDescrizione.Columns.Add(_denominazione)

            For Each colonna As DataGridViewColumn In _dgv_ListaXDescrizione.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub
#End Region

#Region "COMBOBOXES"
    ''' <summary>
    ''' Each drop-down hides the search grid and reloads categories. Code from column 0 goes into
    ''' `_listaCategorie` and the trimmed name from column 1 into the combo items. Both lists grow
    ''' in the same order, so combo index i matches `_listaCategorie(i)`.
    ''' </summary>
    Private Sub _cmb_Categoria_DropDown(sender As System.Object, e As System.EventArgs) Handles _cmb_Categoria.DropDown
        If _dgv_ListaXDescrizione.Visible Then
            _dgv_ListaXDescrizione.Visible = False
            TABELLARICERCA.Rows.Clear()
        End If

        Dim cn As New SqlConnection
        Dim rd As SqlDataReader = Nothing
        _listaCategorie = Nothing

        _cmb_Categoria.Items.Clear()
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()

            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_CATEGORIE", Nothing, rd)
            While rd.Read
                aggiungiElementoMatriceStringhe(_listaCategorie)
                ' `aggiungiElementoMatriceStringhe` is called before this, so UBound points at the
                ' newly added last slot.
                _listaCategorie(UBound(_listaCategorie)) = CType(rd.Item(0), String)
                _cmb_Categoria.Items.Add(rd.Item(1).trim)
            End While
            rd.Close()
            rd = Nothing
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' An index of -1 leaves `_codCategoria` unchanged. VAT and agio are fetched only when
    ''' `_calcoloPrezzi` is non-zero; otherwise the values from the previous category are kept.
    ''' </summary>
    Private Sub _cmb_Categoria_selected(sender As System.Object, e As System.EventArgs) Handles _cmb_Categoria.SelectedIndexChanged
        Try
            If _cmb_Categoria.SelectedIndex > -1 Then
                _codCategoria = _listaCategorie(_cmb_Categoria.SelectedIndex)
            End If


            Select Case _calcoloPrezzi
                Case Is <> 0
                    Call recuperaValoreIvaAgioFromCategoria()

            End Select

            ' A value of -1 in either `_valoreIva` or `_agio` disables insertion. Only when both
            ' are usable are the button and price fields enabled and focus moved on.
            If _valoreIva = -1 Then
                Msg.Err("Aliquota Iva non trovata per la Categoria Selezionata !")
                _bnInserisci.Enabled = False
            ElseIf _agio = -1 Then
                Msg.Err("Agio Vuoto per la Categoria Selezionata !")
                _bnInserisci.Enabled = False
            Else
                _bnInserisci.Enabled = True
                _prz_Ven.Enabled = True
                _txt_przacq.Enabled = True
                Me.SelectNextControl(sender, True, True, False, True)
            End If


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try

    End Sub


    ''' <summary>
    ''' Sends the category code and reads three outputs into `_valoreIva`, `_agio` and `_tipoAgio`.
    ''' If an exception occurs, the previous values stay in place, and the caller's -1 checks then
    ''' test those old values.
    ''' </summary>
    Private Sub recuperaValoreIvaAgioFromCategoria()
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS
            cn.Open()
            Dim prmArr(3) As SqlParameter
            prmArr(0) = GestioneDB.GetPar__IN("@codCategoria", _codCategoria, SqlDbType.NChar, 16)
            prmArr(1) = GestioneDB.GetParDecimal_OUT("@valoreIva", 0, 18, 9)
            prmArr(2) = GestioneDB.GetParDecimal_OUT("@valoreAgio", 0, 18, 9)
            prmArr(3) = GestioneDB.GetPar_OUT("@TIPOAGIO", 0, SqlDbType.TinyInt)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_VALORE_IVA_AGIO_FROM_CATEGORIA", prmArr, 0)

            _valoreIva = CDec(prmArr(1).Value)
            _agio = CDec(prmArr(2).Value)
            _tipoAgio = CByte(prmArr(3).Value)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Sub
#End Region

#Region "TEXTS"

#Region "Per Categoria"
    ''' <summary>
    ''' Every key release closes the drop-down and reloads the search. Down instead moves into the
    ''' grid when it already shows results.
    ''' </summary>
    Private Sub _cmb_Categoria_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles _cmb_Categoria.KeyUp
        Try
            _cmb_Categoria.DroppedDown = False

            Dim spostaSuGriglia As Boolean = False

            If e.KeyData = Keys.Down Then spostaSuGriglia = True


            LoadGridRicerca(_cmb_Categoria, spostaSuGriglia)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
        End Try
    End Sub

    ''' <summary>
    ''' Has two modes. With `spostaSuGriglia` set and a visible grid holding rows, it selects the
    ''' first cell and focuses the grid without querying. Otherwise it clears TABELLARICERCA and
    ''' reloads it by prefix from the control's text, hiding the grid when nothing matches.
    ''' </summary>
    Private Sub LoadGridRicerca(c As System.Windows.Forms.Control, spostaSuGriglia As Boolean)


        Dim cn As New SqlConnection

        Dim gridRicerca As DataGridView = Nothing

        With cn

            Try
                gridRicerca = _dgv_ListaXDescrizione
                ' The grid can stay visible after a search with no matches, so row 0 is checked
                ' here.
                If spostaSuGriglia And gridRicerca.Visible AndAlso gridRicerca.Rows.Count > 0 Then
                    gridRicerca.ClearSelection()
                    gridRicerca.Rows(0).Cells(0).Selected = True
                    gridRicerca.Select()
                    Exit Sub
                End If

                ' Cleared before the query, so an empty prefix or a failed query also leaves the
                ' table empty.
                TABELLARICERCA.Rows.Clear()

                .ConnectionString = GestioneDB.CNS
                .Open()

                ' Empty text skips the query and just hides the grid; the connection opened above
                ' is still released in Finally.
                If c.Text.Length > 0 And Not c.Text.Equals("") Then

                    'Carica TABELLARICERCA
                    Dim prmArr(0) As SqlParameter
                    prmArr(0) = GestioneDB.GetPar__IN("@prefx", c.Text, SqlDbType.VarChar, 200)
                    GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SELECT_CATEGORIE_WITH_WRITE", prmArr, TABELLARICERCA)

                    If TABELLARICERCA.Rows.Count > 0 Then

                        gridRicerca.Visible = False
                        gridRicerca.DataSource = TABELLARICERCA
                        gridRicerca.Visible = True
                        ' No row is left selected, so Down is needed to pick the first result.
                        gridRicerca.ClearSelection()
                    Else
                        gridRicerca.Visible = False
                    End If
                Else
                    If Not IsNothing(gridRicerca) Then
                        gridRicerca.Visible = False
                        gridRicerca = Nothing
                    End If
                End If
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode))
            Finally
                GestioneDB.KillConn(cn)
            End Try
        End With
    End Sub
#End Region

#End Region

End Class
