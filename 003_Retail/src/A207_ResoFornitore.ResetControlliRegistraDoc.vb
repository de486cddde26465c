' Handles the return-to-supplier form: it fills the reason and history combos from stored
' procedures, switches the controls between three modes, colours the product grid, and checks,
' inserts and registers documents through stored procedures. Each combo is paired with a string
' array (_listaCausali, _listaDocStorici) that it fills in the same order, so that a selected
' index maps straight to a code; index 0 on both sides is a blank entry. Selections write shared
' fields (_codCausale, _codDoc, _codFornitore) that the database calls later send as parameters.
' Registration runs in a set order: reprint shortcut, number check, reason check, report,
' confirmation, registraDoc, then reset to mode 0 and load the next number.
Imports System.Data.SqlClient
Imports System.Data

Partial Public Class A207_ResoFornitore
    Inherits System.Windows.Forms.Form

#Region "Variabili"

#End Region

#Region "SelezionaCausale"
    ''' <summary>
    ''' Rebuilds the combo items and _listaCausali together on every drop-down, so that combo item i
    ''' and array element i always describe the same reason. Column 0 of the reader is the text
    ''' shown and column 1 is the code stored. If the query fails, only the blank entry remains on
    ''' both sides.
    ''' </summary>
    Private Sub _cmbCausali_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCausali.DropDown
        Dim conn As SqlConnection = New SqlConnection
        Dim dr As SqlDataReader = Nothing

        ' Clearing the array first means the next call leaves exactly one slot, index 0, which
        ' receives the blank entry that matches the blank combo item.
        _listaCausali = Nothing
        '++++++++++ Metto dentro il combo X Localizzare
        _cmbCausali.Items.Clear()
        _cmbCausali.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaCausali)
        _listaCausali(0) = String.Empty
        '---------------------
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ' The procedure takes no parameters. The reader and connection are released in Finally
            ' whether or not the read succeeds.
            GestioneDB.FillReaderBySPInTransazione(conn, Nothing, "SP_CAUSALI_ON_DEMAND_SELECT", Nothing, dr)

            While dr.Read = True
                aggiungiElementoMatriceStringhe(_listaCausali)
                _listaCausali(UBound(_listaCausali)) = dr(1)
                _cmbCausali.Items.Add(dr(0).trim)
            End While

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If dr IsNot Nothing Then dr.Close()
            dr = Nothing
            GestioneDB.killConn(conn)
        End Try

    End Sub
    ''' <summary>
    ''' SelectedIndex &lt;= 0 covers both the blank item (0) and no selection (-1), so _codCausale
    ''' stays empty in both cases. For example, picking item 3 copies _listaCausali(3).
    ''' </summary>
    Private Sub _cmbCausali_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbCausali.SelectedIndexChanged
        Try

            _codCausale = String.Empty

            If _cmbCausali.SelectedIndex <= 0 Then Exit Sub

            _codCausale = _listaCausali(_cmbCausali.SelectedIndex)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
#End Region

#Region "Storico Documenti"

    ''' <summary>
    ''' Same pairing as the reason combo, filtered by company (NChar 3). Column 4 is the document
    ''' code kept in _listaDocStorici, and columns 0 to 3 build the caption. For example, the row
    ''' values A, 5, D and F become "Documento A Num° 5 del D, Fornitore: F".
    ''' </summary>
    Private Sub _cmbStorico_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStorico.DropDown
        Dim conn As SqlConnection = New SqlConnection
        Dim dr As SqlDataReader = Nothing

        _listaDocStorici = Nothing
        _cmbStorico.Items.Clear()
        _cmbStorico.Items.Add(String.Empty)
        aggiungiElementoMatriceStringhe(_listaDocStorici)
        _listaDocStorici(0) = String.Empty
        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim ParArr(0) As SqlParameter
            ParArr(0) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)

            GestioneDB.FillReaderBySPInTransazione(conn, Nothing, "SP_RESI_FORNITORE_SELECT_STORICO", ParArr, dr)

            While dr.Read = True
                aggiungiElementoMatriceStringhe(_listaDocStorici)
                _listaDocStorici(UBound(_listaDocStorici)) = dr(4)
                _cmbStorico.Items.Add("Documento " & dr(0) & " Num° " & dr(1) & " del " & dr(2) & ", Fornitore: " & dr(3))
            End While

            dr.Close()
            dr = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.killConn(conn)
        End Try

    End Sub
    ''' <summary>
    ''' The blank item returns the form to mode 0. Any other item sets _codDoc and loads that
    ''' document with riempiControlli. The mode is then chosen from esito as read after that call:
    ''' True gives mode 2 (view and reprint), anything else gives mode 1 (editable).
    ''' </summary>
    Private Sub _cmbStorico_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmbStorico.SelectedIndexChanged
        Try


            If _cmbStorico.SelectedIndex <= 0 Then
                ' resetControlli detaches this handler while it clears _cmbStorico, so the reset
                ' does not call back into this method.
                resetControlli(0)
                Exit Sub
            Else
                '+++++++++++++++++++++++++++++++++++++++++++++++
                _codDoc = _listaDocStorici(_cmbStorico.SelectedIndex)
                Dim esito As Boolean = False
                riempiControlli(True, esito)
                If esito = True Then
                    resetControlli(2)
                Else
                    resetControlli(1)
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Refreshes the display with the value left in the decimals box once the user leaves it.
    ''' </summary>
    Private Sub _txtDecimali_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txtDecimali.LostFocus
        Try

            riempiControlli(False, False)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Only character codes 50 and 52 (the digits 2 and 4) pass. Every other key, Backspace
    ''' included, is replaced with character 0 and a beep sounds.
    ''' </summary>
    Private Sub _txtDecimali_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtDecimali.KeyPress

        Try
            Dim _cur As Short = Asc(e.KeyChar)

            Select Case _cur
                Case 50, 52
                Case Else
                    _cur = 0
            End Select
            If _cur = 0 Then Beep()

            e.KeyChar = Chr(_cur)

            ' KeyPress fires before the character reaches the text box, so this refresh still sees
            ' the previous text. The LostFocus handler catches the final value.
            riempiControlli(False, False)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#Region "GRID"

    ''' <summary>
    ''' An nRiga of -1 paints every row, and any other value paints only that row. A single style
    ''' object is shared by all the painted rows. An index outside the grid raises an exception,
    ''' which is reported here rather than passed up.
    ''' </summary>
    Private Sub coloraRigheGriglia(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Integer)
        Dim myDataGridCellstyle As New DataGridViewCellStyle

        Try
            If nRiga = -1 Then
                'SE NRIGA E' PARI A -1 COLORA TUTTE LE RIGHE
                For Each riga As DataGridViewRow In griglia.Rows
                    myDataGridCellstyle.BackColor = colore
                    griglia.Rows.Item(riga.Index).DefaultCellStyle = myDataGridCellstyle
                Next

            Else
                myDataGridCellstyle.BackColor = colore
                griglia.Rows.Item(nRiga).DefaultCellStyle = myDataGridCellstyle

            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            myDataGridCellstyle = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' The cell's current style is copied into a new one first, so that only this cell changes and
    ''' its other settings survive. When backcolor is True, only the background is set and the font
    ''' arguments are ignored (callers pass "" and 0). When it is False, the font and text colour
    ''' are set instead.
    ''' </summary>
    Private Sub stileCellaGriglia(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer, ByVal carattere As String, ByVal altezza As Single, ByVal bold As FontStyle, ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte, ByVal backcolor As Boolean)
        Try
            '======================================================================
            'SE BACKCOLOR E' TRUE SIGNIFICA CHE STO PASSANDO UN COLORE DI SFONDO CELLA
            'ANZICHE' IL COLORE DEL CARATTERE (CARATTERI VENGONO PASSATI VUOTI
            '======================================================================
            griglia.Item(ncol, nRiga).Style = New DataGridViewCellStyle(griglia.Item(ncol, nRiga).Style)
            If backcolor = True Then
                griglia.Item(ncol, nRiga).Style.BackColor = Color.FromArgb(red, green, blue)
            Else
                griglia.Item(ncol, nRiga).Style.Font = New Font(carattere, altezza, bold)
                griglia.Item(ncol, nRiga).Style.ForeColor = Color.FromArgb(red, green, blue)
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Marks the row being edited and highlights its current cell, then remembers that cell. For
    ''' example, editing row 2, column 3 paints row 2 pale goldenrod and cell (2,3) with RGB
    ''' 0,192,192. A later edit at row 5, column 1 first sets cell (2,3) back to 238,232,170, the
    ''' same value as Color.PaleGoldenrod, so row 2 stays marked as modified but no longer shows a
    ''' highlighted cell.
    ''' </summary>
    Private Sub coloraRigaGrigliaModificata(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer)
        Try
            '-------------------------------------------------------
            'SE _indexRowForBackColorCell  e' diverso da -1
            'vuol dire che cio' c'e' stata almeno una modifica
            'nella griglia all'interno di una (piu') riga
            'Dunque lo sfondo delle (riga e cella) attualmente modificate ora nvaranno
            'decolorate (decoloro solo RIGA ovvero Tutta la ROW + Cella + Lo sfondo
            'della cella attualmente reperita e riporto lo sfondo di questa cella Modificata
            '-------------------------------------------------------

            If _indexRowForBackColorCell <> -1 Then

                'SPOSTO SFONDO CELLA INDIETRO DI UNO - PRIMA LO SFONDO DELLA CELLA
                stileCellaGriglia(griglia, _indexRowForBackColorCell, _indexColumnForBackColorCell, "", 0, FontStyle.Regular, 238, 232, 170, True)

            End If

            coloraRigheGriglia(griglia, Color.PaleGoldenrod, nRiga)
            stileCellaGriglia(griglia, nRiga, ncol, "", 0, FontStyle.Regular, 0, 192, 192, True)

            ' These two fields persist between calls and are the only link to the previously
            ' highlighted cell. The check against -1 above relies on them being -1 before the
            ' first edit.
            _indexRowForBackColorCell = nRiga
            _indexColumnForBackColorCell = ncol
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    ''' <summary>
    ''' Clearing the selection first stops the selection highlight from covering the colour being
    ''' applied. Pass -1 to repaint every row.
    ''' </summary>
    Private Sub decoloraRowsGrid(ByVal griglia As DataGridView, ByVal colore As Color, ByVal nRiga As Integer)
        Try
            griglia.ClearSelection()

            coloraRigheGriglia(griglia, colore, nRiga)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


#End Region

#Region "UTILITY"

    ''' <summary>
    ''' Sets the enabled state and captions of the controls for one of three modes: 0 clears the
    ''' loaded document and returns to choosing one, 1 edits a new document, 2 shows a saved
    ''' document read-only for reprinting. Any other value changes nothing. The selection and date
    ''' handlers are detached around the changes, so that clearing text and values does not trigger
    ''' them again.
    ''' </summary>
    Private Sub resetControlli(ByVal tipo As Byte)
        Try
            '=================================================
            'DISATTIVO HANDLES SU CONTROLLI, PER I RESET DEGLI
            'STESSI PER NON RICHIAMARE UN MILLE VOLTE A VANVERA
            'RIEMPIMENTO DEL GRID PER IL REFRESH DELLO STESSO
            '===================================================
            add_Handler(False)

            Select Case tipo
                '=================================================================
                'TIPO = 0 RESET PER CAMBIO SELEZIONE DA STORICO DOCUMENTI
                '=================================================================
                Case 0

                    ' Mode 0 is the only mode that clears the document, supplier and reason codes,
                    ' so later registration calls cannot send stale values.
                    _codDoc = String.Empty
                    _codFornitore = String.Empty

                    _cmbFornitore.Text = String.Empty
                    _cmbFornitore.Enabled = True
                    _cmbStorico.Text = String.Empty

                    _dtp_DataDoc.Enabled = False
                    _dtp_OraDoc.Enabled = False
                    _dtp_DataDoc.ResetText()
                    _dtp_OraDoc.ResetText()

                    _txtDecimali.Enabled = False
                    _txt_codice.Enabled = False
                    _txt_descrizione.Enabled = False
                    _txt_barcode.Enabled = False
                    _txtNote.Enabled = False
                    _cmbCausali.Enabled = False

                    _cmbCausali.Text = String.Empty
                    _codCausale = String.Empty

                    _bnEliminaDocumento.Enabled = False
                    _bnEliminaRighe.Enabled = False

                    _cmbStorico.Enabled = True
                    _txtNumeroDoc.Enabled = True
                    _bn_ManualDropDoc.Enabled = True
                    _dgv_Prodotti.Enabled = True

                    _txtNote.Text = String.Empty
                    _bnEsci.Text = "Esci"
                    _bnRegistra.Enabled = False
                    _bnRegistra.Text = "Registra Doc. di Reso"

                    ' Removes the product rows held in TABELLAPRODOTTI for the previous document.
                    TABELLAPRODOTTI.Rows.Clear()

                Case 1 'NUOVO DOCUMENTO
                    _cmbFornitore.Enabled = True
                    _dtp_DataDoc.Enabled = True
                    _dtp_OraDoc.Enabled = True
                    _txtDecimali.Enabled = True
                    _txt_codice.Enabled = True
                    _txt_descrizione.Enabled = True
                    _txt_barcode.Enabled = True
                    _txtNote.Enabled = True
                    _cmbCausali.Enabled = True

                    _bnEliminaDocumento.Enabled = True
                    _bnEliminaRighe.Enabled = True

                    _cmbStorico.Enabled = False
                    _txtNumeroDoc.Enabled = True
                    _bn_ManualDropDoc.Enabled = True
                    _dgv_Prodotti.Enabled = True

                    _bnEsci.Text = "Ripulisci"
                    ' Registra is enabled only when the grid already holds at least one product
                    ' row.
                    _bnRegistra.Enabled = IIf(_dgv_Prodotti.RowCount = 0, False, True)
                    _bnRegistra.Text = "Registra Doc. di Reso"

                Case 2 'VISUALIZZA DOCUMENTO DI RESO X STAMPA

                    _cmbFornitore.Enabled = False
                    _dtp_DataDoc.Enabled = False
                    _dtp_OraDoc.Enabled = False
                    ' In view mode the decimals box stays editable, so the display can still be
                    ' refreshed while the rest of the document is locked.
                    _txtDecimali.Enabled = True
                    _txt_codice.Enabled = False
                    _txt_descrizione.Enabled = False
                    _txt_barcode.Enabled = False
                    _txtNote.Enabled = False
                    _cmbCausali.Enabled = False

                    _bnEliminaDocumento.Enabled = True
                    _bnEliminaRighe.Enabled = False

                    _cmbStorico.Enabled = True
                    _txtNumeroDoc.Enabled = False
                    _bn_ManualDropDoc.Enabled = False
                    _dgv_Prodotti.Enabled = False

                    _bnEsci.Text = "Ripulisci"
                    _bnRegistra.Enabled = True
                    ' _bnRegistra_Click compares against this exact caption to choose
                    ' reprint-only, so the two strings must stay identical.
                    _bnRegistra.Text = "Ristampa Documento"

            End Select
            '++++++++++++++++++++++++++++++++++++++++++
            add_Handler(True)
            '++++++++++++++++++++++++++++++++++++++++++

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches the five handlers when aggiungi is True and detaches them when it is False. Calls
    ''' must come in pairs, False then True, because each True call adds another subscription.
    ''' Exceptions are rethrown to the caller, which reports them.
    ''' </summary>
    Private Sub add_Handler(Optional ByVal aggiungi As Boolean = True)
        Try
            If aggiungi = True Then
                AddHandler _cmbCausali.SelectedIndexChanged, AddressOf _cmbCausali_selected
                AddHandler _cmbFornitore.SelectedIndexChanged, AddressOf _cmbFornitore_selected
                AddHandler _cmbStorico.SelectedIndexChanged, AddressOf _cmbStorico_selected

                AddHandler _dtp_DataDoc.ValueChanged, AddressOf _dtp_s_ValueChanged
                AddHandler _dtp_OraDoc.ValueChanged, AddressOf _dtp_s_ValueChanged
            Else
                RemoveHandler _cmbCausali.SelectedIndexChanged, AddressOf _cmbCausali_selected
                RemoveHandler _cmbFornitore.SelectedIndexChanged, AddressOf _cmbFornitore_selected
                RemoveHandler _cmbStorico.SelectedIndexChanged, AddressOf _cmbStorico_selected

                RemoveHandler _dtp_DataDoc.ValueChanged, AddressOf _dtp_s_ValueChanged
                RemoveHandler _dtp_OraDoc.ValueChanged, AddressOf _dtp_s_ValueChanged

            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub caricaNumeroDocumento()
        Dim conn As SqlConnection = Nothing
        Dim mycmd As SqlCommand = Nothing

        Try
            If IsNothing(conn) Then conn = New SqlClient.SqlConnection
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()
            mycmd = conn.CreateCommand
            Dim _out As SqlParameter = Nothing
            With mycmd
                .CommandText = "SP_SELECT_NEXT_ID_FOR_RESI_A_FORNITORE"
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(mycmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda, SqlDbType.NChar, 16)

                _out = OLD_FUNCTION.AddParameter(mycmd, "@nextId", ParameterDirection.Output, Nothing, SqlDbType.Int)

                .ExecuteNonQuery()
            End With
            _txtNumeroDoc.Text = _out.Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.killConn(conn)
        End Try
    End Sub

    Private Function regDocPossibile() As Boolean
        Dim conn As SqlConnection = New SqlClient.SqlConnection
        Dim esito As Boolean = False

        Try

            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim ParArr(5) As SqlParameter
            ParArr(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            ParArr(1) = GestioneDB.GetPar__IN("@anno", Year(_dtp_DataDoc.Value), SqlDbType.Int)
            ParArr(2) = GestioneDB.GetPar__IN("@numero", Integer.Parse(_txtNumeroDoc.Text), SqlDbType.Int)
            ParArr(3) = GestioneDB.GetPar__IN("@tipoDoc", 9, SqlDbType.TinyInt)
            ParArr(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            ParArr(5) = GestioneDB.GetPar__IN("@codEsercente", String.Empty, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", ParArr)

            esito = ParArr(4).Value


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.killConn(conn)
        End Try

        Return esito

    End Function

#End Region

#Region "Reg.Doc."

    ''' <summary>
    ''' In reprint mode only the report is produced. Otherwise the number must be free and, when the
    ''' reason setting is "SI" in any letter case, a reason must be chosen. The report is generated
    ''' before the confirmation question, so it exists even if the user answers no.
    ''' </summary>
    Private Sub _bnRegistra_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnRegistra.Click
        Try
            '=======================================================================================================
            'SE CI SONO MODIFICHE GENERABILI CONSEGNE E FATTURE AI CLIENTI, PROVVEDO A CREARLE QU SE L'OPERATORE
            'CONFERMERA' LA POSSIBILITA' DI VARCARE DOCUMENTO PER EMETTERE ANCHE DOCUM ACCOMPAGNATORIE E FATTURE X INGROSSO
            'ORDINARIO AI CLIENTI
            '========================================================================================================
            'VERIFICO SE IL DOCUMENTO DI RESO E' GIA' PRESENTE SOLO SE STO REGISTRANDO UN NUOVO RESO
            If _bnRegistra.Text = "Ristampa Documento" Then
                generazioneReportDDT()
                Exit Sub
            End If

            If regDocPossibile() = False Then
                Msg.Info("Numero Documento Reso a Fornitore già Presente.", True)
                Exit Sub
            End If

            'VERIFICO SU PARAMETRI SE LE CAUSALI SONO GESTIBILI CON IL DB CONNESSO AD UNA SOLA AZIENDA
            'NEL CASO DI SI, A SECONDA DEL TIPO DOCUMENTO IL SISTEMA STESSO DEDURRA' SE RICHIEDERE O MENO LA CAUSALE
            If _VG_CAUSALI_ON_DEMAND.ToUpper = "SI" AndAlso _codCausale.Trim = String.Empty Then
                Msg.Info("Inserire la Causale per il Documento.", True)
                Exit Sub
            End If

            '==========================================================================================================
            generazioneReportDDT()

            '==================================
            If Msg.Question("Registrare il Documento di Reso con la Data e Ora Visualizzate?", True) = True Then
                registraDoc()
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub registraDoc()
        Dim conn As SqlConnection = New SqlConnection

        Try
            Cursor.Current = Cursors.WaitCursor

            'REGISTRAZIONE PRIMA TESTATA POI RIGHE
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim ParArr(8) As SqlParameter

            ParArr(0) = GestioneDB.GetPar__IN("@CODDOC", _codDoc, SqlDbType.NChar, 16)
            ParArr(1) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            ParArr(2) = GestioneDB.GetPar__IN("@NOTE", _txtNote.Text.TrimEnd, SqlDbType.NVarChar, 4000)
            ParArr(3) = GestioneDB.GetPar__IN("@NUMDOC", CInt(_txtNumeroDoc.Text), SqlDbType.Int)
            ParArr(4) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)
            ParArr(5) = GestioneDB.GetPar__IN("@CODCAUSALE", _codCausale, SqlDbType.NChar, 16)
            ParArr(6) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)

            ' The seconds are subtracted so that the value fits SmallDateTime's whole-minute
            ' precision without rounding. For example, 10:15:42 is sent as 10:15:00.
            ParArr(7) = GestioneDB.GetPar__IN("@DATA", _dtp_DataDoc.Value.AddSeconds(0 - _dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime)
            ParArr(8) = GestioneDB.GetPar__IN("@ORA", _dtp_OraDoc.Value.AddSeconds(0 - _dtp_OraDoc.Value.Second), SqlDbType.SmallDateTime)
            '--------------------------------------------------

            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_RESI_FORNITORE_REGISTRA_DOCUMENTO", ParArr)

            If CStr(ParArr(4).Value) <> String.Empty Then Throw New Exception(CStr(ParArr(4).Value))

            '++++++++++++++++++++++++++++++++
            'RESET CONTROLLI
            resetControlli(0)
            '++++++++++++
            riempiControlli(False, False)

            '+++++++++++++++++++++++++++++++++++++++++++++++
            caricaNumeroDocumento()

            'IMPOSTA PER RIEMPIMENTO GRID CON TUTTI GLI ORDINI EMESSI NELSOLO ANNO CORRENTE
            _VisualizzaOrdiniAnnoCorrente = 0

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.killConn(conn)
            Cursor.Current = Cursors.Default
        End Try

    End Sub
    Private Function inserisceDoc() As Boolean
        Dim conn As SqlConnection
        Dim myreturn As Boolean = True

        conn = New SqlConnection
        Try


            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            Dim ParArr(8) As SqlParameter

            ParArr(0) = GestioneDB.GetPar__IN("@CODDOC", _codDoc, SqlDbType.NChar, 16)
            ParArr(1) = GestioneDB.GetPar__IN("@NUMDOC", CInt(_txtNumeroDoc.Text), SqlDbType.Int)
            ParArr(2) = GestioneDB.GetPar__IN("@CODFORNITORE", _codFornitore, SqlDbType.NChar, 16)
            ParArr(3) = GestioneDB.GetPar__IN("@DATA", _dtp_DataDoc.Value.AddSeconds(0 - _dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime)
            ParArr(4) = GestioneDB.GetPar__IN("@ORA", _dtp_OraDoc.Value.AddSeconds(0 - _dtp_OraDoc.Value.Second), SqlDbType.SmallDateTime)
            ' The company and key parameters are sent as NChar 3 here, and the dates are trimmed
            ' to whole minutes in the same way as in registraDoc.
            ParArr(5) = GestioneDB.GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
            ParArr(6) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
            ParArr(7) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)
            ParArr(8) = GestioneDB.GetPar_OUT("@CODDOCOUT", String.Empty, SqlDbType.NChar, 16)


            GestioneDB.EseguiSPInTransazione(conn, Nothing, "SP_RESI_FORNITORE_INSERT_NEW_DOC", ParArr)

            If CStr(ParArr(7).Value) <> String.Empty Then Throw New Exception(CStr(ParArr(7).Value))

            '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
            _codDoc = ParArr(8).Value

            '++++++++++++++++++++++++++++++++
            'CARICO OGNI CONTROLLI DI NUOVO
            resetControlli(1)
        Catch ex As Exception
            myreturn = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.killConn(conn)
        End Try

        Return myreturn

    End Function

#End Region


End Class
