' Builds and drives the header grid of the documents form and keeps the selected row's values in
' form-level fields. formattaGrigliaIntestazione defines the columns, and the other handlers look
' those columns up by name. Picking a customer or changing a date picker resets the document
' variables and reloads the headers through caricaIntestazioni. Editing a number or date cell runs
' in a fixed order: CellBeginEdit copies the row into snapshot fields, KeyPress filters what is
' typed, and CellEndEdit validates the date and calls aggiornaRigaIntestazione. That
' stored-procedure update refreshes the snapshot only on success, and CellEndEdit then writes the
' snapshot back into the row and reloads the body. The customer codes in _listaClienti stay
' index-aligned with the combo items.
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class A135_Documentistica
    Inherits System.Windows.Forms.Form

    '   Variabili per la procedura di validazione dell'intestazione in modalità variazione

    '   Variabili per la ricerca dei clienti

    '   RIFERIMENTO CLASSE ESERCENTE ATTUALE

#Region "PROCEDURE"

    '   ***************************************************************************
    '   FORMATTAZIONE GRIGLIA INTESTAZIONI
    '   ***************************************************************************
    Private Sub formattaGrigliaIntestazione()
        ' Rebuilds the header grid from nothing on every call: it clears any existing columns and
        ' then creates ten bound columns whose DataPropertyName values must match the fields
        ' returned by the header query.
        Try

            '   ***************************************************************************
            '   PRIMA FORMATTAZIONE IN VISUALIZZAZIONE
            '   ***************************************************************************
            With _dgv_intestazioni

                '   ***************************************************************************
                '   FROMATTAZIONE GENERALE INTESTAZIONI
                '   ***************************************************************************
                .Columns.Clear()
                ' The DarkGray default is the background against which the Gold row and LightGreen
                ' cell highlights set in CellEndEditIntestazioni stand out.
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With


            '   ***************************************************************************
            '   Codice (nella griglia delle intestazioni è OPPOSTO al campo codice ad uso interno)
            '   ***************************************************************************
            Dim colCodice As New DataGridViewTextBoxColumn()
            With colCodice
                ' CODICE is hidden but essential. Its value is the document code passed to
                ' aggiornaRigaIntestazione and copied into _codDocumento, and its cell is
                ' remembered to recolour the previously modified row.
                .Visible = False
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = True
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.String)
            End With

            '   ***************************************************************************
            '   PAGATO
            '   ***************************************************************************
            Dim colPagato As New DataGridViewCheckBoxColumn
            With colPagato
                ' PAGATO is editable even though it starts hidden. A content click on it is routed
                ' to gestionePagamentiDocumenti by _dgv_intestazioni_CellContentClick.
                .Visible = False
                .HeaderText = "Pag"
                .DataPropertyName = "PAGATO"
                .Name = "PAGATO"
                .Width = 25

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                '       BLOCCO
                .ReadOnly = False
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Boolean)
            End With

            '   ***************************************************************************
            '   Numero documento
            '   ***************************************************************************
            Dim colNumero As New DataGridViewTextBoxColumn()
            ' NUMERO, GG, MM and AA are the editable text columns. Their Name strings are looked
            ' up by CellbeginEditIntestazioni, CellEndEditIntestazioni and the KeyPress filter, so
            ' renaming any of them breaks those handlers.
            With colNumero
                .HeaderText = "Numero"
                .DataPropertyName = "NUMERO"
                .Name = "NUMERO"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = False
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Int32)
            End With

            '   ***************************************************************************
            '   Sezionale documento
            '   ***************************************************************************
            Dim colSezionale As New DataGridViewTextBoxColumn()
            ' SEZIONALE cannot be edited, yet its value is captured when an edit starts and
            ' written back when it ends, together with the date fields.
            With colSezionale
                .HeaderText = "Sezionale"
                .DataPropertyName = "SEZIONALE"
                .Name = "SEZIONALE"
                .Width = 50

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = True
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.String)
            End With

            '   ***************************************************************************
            '   Giorno Documento
            '   ***************************************************************************
            Dim colGG As New DataGridViewTextBoxColumn()
            With colGG
                .HeaderText = "Gg"
                .DataPropertyName = "GG"
                .Name = "GG"
                .Width = 25

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = False
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Int32)
            End With

            '   ***************************************************************************
            '   MESE DOCUMENTO
            '   ***************************************************************************
            Dim colMM As New DataGridViewTextBoxColumn()
            With colMM
                .HeaderText = "Mm"
                .DataPropertyName = "MM"
                .Name = "MM"
                .Width = 25

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = False
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Int32)
            End With

            '   ***************************************************************************
            '   ANNO DOCUMENTO
            '   ***************************************************************************
            Dim colAA As New DataGridViewTextBoxColumn()
            With colAA
                .HeaderText = "Aa"
                .DataPropertyName = "AA"
                .Name = "AA"
                .Width = 40

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = False
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Int32)
            End With


            '   ***************************************************************************
            '   Ragione Sociale / RIFERIMENTO
            '   ***************************************************************************
            Dim colCliente As New DataGridViewTextBoxColumn()
            With colCliente
                .HeaderText = "Cliente"
                .DataPropertyName = "CLIENTE"
                .Name = "CLIENTE"
                .Width = 230

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       FONT
                .DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                '       BLOCCO
                .ReadOnly = True
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.String)
            End With

            '   ***************************************************************************
            '   Codice cliente
            '   ***************************************************************************
            Dim colCodCliente As New DataGridViewTextBoxColumn()
            With colCodCliente
                ' The hidden customer code is copied into _codCliente at the end of every header
                ' edit that reaches the Finally block.
                .Visible = False
                .HeaderText = "codiceCLI"
                .DataPropertyName = "codiceCLI"
                .Name = "codiceCLI"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = True
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.String)
            End With

            '   ***************************************************************************
            '   Sezionale documento (Per sapere se il campo sezionale fosse varchar oppure
            '   integer relativo all'anno)
            '   ***************************************************************************
            Dim colTipoSezionale As New DataGridViewTextBoxColumn()
            ' TIPOSEZIONALE holds a Boolean flag that is captured into _tipoSezionale at edit
            ' start and restored at edit end, like SEZIONALE.
            With colTipoSezionale
                .Visible = False
                .HeaderText = "tipoSezionale"
                .DataPropertyName = "TIPOSEZIONALE"
                .Name = "TIPOSEZIONALE"
                .Width = .MinimumWidth

                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter

                '       FORMAT STRING
                .CellTemplate.Style.Format = ""
                '       BLOCCO
                .ReadOnly = True
                '       IMPORTANTISSIMO
                .ValueType = GetType(System.Boolean)
            End With

            ' The order of these Add calls sets the left-to-right column order. Hidden columns
            ' still take a position and an index.
            _dgv_intestazioni.Columns.Add(colCodice)
            _dgv_intestazioni.Columns.Add(colPagato)
            _dgv_intestazioni.Columns.Add(colNumero)
            _dgv_intestazioni.Columns.Add(colSezionale)
            _dgv_intestazioni.Columns.Add(colGG)
            _dgv_intestazioni.Columns.Add(colMM)
            _dgv_intestazioni.Columns.Add(colAA)
            _dgv_intestazioni.Columns.Add(colCliente)
            _dgv_intestazioni.Columns.Add(colCodCliente)
            _dgv_intestazioni.Columns.Add(colTipoSezionale)

            '   ***************************************************************************
            '   DISABILITO GLI ORDINAMENTI DA INTESTAZIONE COLONNA
            '   ***************************************************************************
            For Each column As DataGridViewColumn In _dgv_intestazioni.Columns
                ' Every column is made non-sortable, so clicking a header never reorders the rows;
                ' they stay in the order in which they were loaded.
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Errors are shown through Msg.Err with the trace built by TraceErr instead of being
            ' thrown on. Each event handler in this class follows the same pattern.
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '   ***************************************************************************
    '   RICERCA CLIENTI
    '   ***************************************************************************
    Private Sub _cmb_clienti_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_clienti.DropDown

        '   Dichiarazione oggetti di tipo database
        Dim cn = New SqlConnection
        ' Re-reads the customer list from the database every time the drop-down opens, so the
        ' combo always reflects the current archive.
        Dim rd As SqlDataReader = Nothing
        ' Setting the array to Nothing lets aggiungiElementoMatriceStringhe start again from a
        ' one-element array.
        _listaClienti = Nothing
        _cmb_clienti.Items.Clear()
        '   PREPARO LA RIGA VUOTA PER TUTTI QUELLI PARZIALMENTE CENSIBLILI
        _cmb_clienti.Items.Add("")
        ' Slot 0 holds "" to pair with the blank combo item, so combo index N maps to
        ' _listaClienti(N). For example, the third customer read appears at combo index 3, and its
        ' code sits in _listaClienti(3).
        aggiungiElementoMatriceStringhe(_listaClienti)
        _listaClienti(0) = ""
        Try
            '   Apro la connessione con il database a partita IVA
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()

            '   Prelevo i clienti attualmente in archibio
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_SELECT_CLIENTI", Nothing, rd)

            ' Each reader row adds column 0 (the code) to the array and the trimmed column 1 (the
            ' display text) to the combo in the same pass, which keeps the two lists aligned.
            While rd.Read
                aggiungiElementoMatriceStringhe(_listaClienti)
                _listaClienti(UBound(_listaClienti)) = rd(0)
                _cmb_clienti.Items.Add(rd(1).trim)
            End While

            '   Chiudo il lettore
            rd.Close() : rd = Nothing

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The connection is released in Finally, so it is closed whether the read succeeds or
            ' fails.
            GestioneDB.KillConn(cn)
        End Try

    End Sub

    '   ***************************************************************************
    '   RICERCA CLIENTI – SELEZIONE CLIENTE
    '   ***************************************************************************
    Private Sub _cmb_clienti_selected(sender As Object, e As EventArgs) Handles _cmb_clienti.SelectedIndexChanged

        Try

            ' When nothing is selected (index -1), _codClienteForFiltro keeps its previous value,
            ' yet the headers are still reloaded below. Choosing the blank item at index 0 sets
            ' the filter code to "".
            If _cmb_clienti.SelectedIndex > -1 Then ' NORMALMENTE VALORE SELEZIONATO
                _codClienteForFiltro = _listaClienti(_cmb_clienti.SelectedIndex)
            End If

            '   FACCIO LA SELEZIONE
            AzzeraVarGestioneDocumenti()
            ' The document variables are reset before the headers are reloaded, so no state from a
            ' previously selected document survives the new selection.
            caricaIntestazioni("")


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub


    '   ***************************************************************************
    '   ORDINAMENTO DATI
    '   ***************************************************************************
    Private Sub _dtps_ValueChanged(sender As Object, e As EventArgs) Handles _dtp_dal.ValueChanged, _dtp_al.ValueChanged
        Try

            ' Both pickers share this gate. While _aperturaForm is below 1, a change only
            ' increments the counter and returns. Starting from 0, the first ValueChanged from
            ' either picker is ignored, and every later change reloads the headers.
            If _aperturaForm < 1 Then
                _aperturaForm += 1
                Exit Sub
            End If

            AzzeraVarGestioneDocumenti()
            ' Any change to either the start or the end date discards the current document state
            ' and reloads the header list.
            caricaIntestazioni("")


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub


    '   ***************************************************************************
    '   AGGIUNGERE UNA CELLA ALLA MATRICE DI STRINGHE
    '   ***************************************************************************
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        ' Grows the array by exactly one slot. Nothing becomes a one-element array (upper bound
        ' 0), and an array with upper bound 2 becomes upper bound 3, i.e. four elements.
        Dim numElementi As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            numElementi = UBound(matriceStringhe) + 1
        End If
        ' ReDim Preserve keeps the existing values, and the new last slot starts as Nothing, so
        ' the caller fills it by UBound right after.
        ReDim Preserve matriceStringhe(numElementi)
    End Sub

    '   ***************************************************************************
    '   RICERCARE UN ELEMENTO NELLA MATRICE DI STRINGHE
    '   ***************************************************************************
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String,
                                               ByVal elementoDaCercare As String) As Integer

        ' A linear scan that returns the index of the first match, or -1 when there is no match or
        ' the array is Nothing. VB string "=" treats Nothing and "" as equal, so searching for ""
        ' also matches an unfilled slot.
        Dim posizioneElemento As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For indice As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(indice) = elementoDaCercare Then
                    posizioneElemento = indice
                    Exit For
                End If
            Next
        End If

        Return posizioneElemento

    End Function

    '   ***************************************************************************
    '   INIZIO MODIFICA DI UNA CELLA DELLA GRIGLIA INTESTAZIONI
    '   ***************************************************************************
    Private Sub CellbeginEditIntestazioni(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_intestazioni.CellBeginEdit

        '   DISBATTIMENTO o DDT
        If _lngClick Then
            ' With _lngClick set, DISBATTI and DDT headers take no snapshot.
            ' CellEndEditIntestazioni exits on the same condition, so the pair stays consistent.
            If _bnAttivo = TipoDoc.DISBATTI Then Exit Sub
            If _bnAttivo = TipoDoc.DDT Then Exit Sub
        End If

        Try

            'Prelevo il valore del numero documento attuale prima di modificare la sua proprietà. Se il numero documento è uguale non aggiorno il database
            '---------------
            '   _numDocumento
            '       -Numero

            _numDocumento = _dgv_intestazioni("NUMERO", e.RowIndex).Value
            ' These snapshot values are what CellEndEditIntestazioni compares against to skip
            ' unchanged edits and what it writes back into the row afterwards. A DBNull cell makes
            ' the assignment fail, which is reported by the Catch below.
            _gg = _dgv_intestazioni("GG", e.RowIndex).Value
            _mm = _dgv_intestazioni("MM", e.RowIndex).Value
            _aa = _dgv_intestazioni("AA", e.RowIndex).Value
            ' SEZIONALE and TIPOSEZIONALE are captured even though they are read-only, only so
            ' that they can be restored at edit end.
            _sezionale = _dgv_intestazioni("SEZIONALE", e.RowIndex).Value
            _tipoSezionale = _dgv_intestazioni("TIPOSEZIONALE", e.RowIndex).Value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub


    '   ***************************************************************************
    '   EVENTO CLICK SU UNA RIGA SPECIFICA DELLA GRIGLIA intestazioni
    '   ***************************************************************************
    Private Sub CellEndEditIntestazioni(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_intestazioni.CellEndEdit

        '   DISBATTIMENTO - Non valido tutto
        If _lngClick Then
            ' This exit is outside the Try, so for DISBATTI or DDT with _lngClick set, neither the
            ' restore of the row values nor caricaCorpo runs.
            If _bnAttivo = TipoDoc.DISBATTI Then Exit Sub
            If _bnAttivo = TipoDoc.DDT Then Exit Sub
        End If


        Try

            ' The handler is detached here and re-attached in Finally. Every later exit, including
            ' each Exit Sub inside the Try, passes through Finally, so the handler is always
            ' restored.
            RemoveHandler _dgv_intestazioni.CellEndEdit, AddressOf CellEndEditIntestazioni

            '   MODIFICO TUTTA IL NUMERO DEL DOCUMENTO SENZA AGGIORNARE I RECORD (Caso di emissione DDT o Prefattura)
            Select Case _dgv_intestazioni.Columns(_dgv_intestazioni.CurrentCell.ColumnIndex).DataPropertyName

                ' Only the number and date columns are validated and saved. Edits to any other
                ' column go straight to Finally, which still restores the snapshot and reloads the
                ' body.
                Case "NUMERO", "GG", "MM", "AA"

                    ' A cleared (DBNull) cell is not saved. Finally then writes the snapshot back,
                    ' so the cell shows its old value again.
                    If IsDBNull(_dgv_intestazioni.CurrentCell.Value) Then Exit Sub
                    ' If all four values equal the snapshot, no database call is made. For
                    ' example, retyping the same number exits here.
                    If _numDocumento = CInt(_dgv_intestazioni("NUMERO", _dgv_intestazioni.CurrentCell.RowIndex).Value) And
                       _gg = CInt(_dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value) And
                       _mm = CInt(_dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value) And
                       _aa = CInt(_dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value) Then
                        Exit Sub
                    End If

                    '   Se i giorni sono minori di 1 o maggiori di 31 esco
                    If CInt(_dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value) < 1 Or CInt(_dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value) > 31 Then
                        ' The checks run in this order: day 1..31, month 1..12, year 2000..2049,
                        ' and finally the day against the real length of the month. The first
                        ' failure shows a message and abandons the save.
                        Msg.Info("GIORNI NON CORRETTI", True)
                        Exit Sub
                    Else
                        '   Se il mese è minore di 1 o maggiore di 12 esco
                        If CInt(_dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value) < 1 Or CInt(_dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value) > 12 Then
                            ' The month must be known to be in 1..12 before Date.DaysInMonth is
                            ' called below, because that method throws for a month outside that
                            ' range.
                            Msg.Info("MESE NON CORRETTO", True)
                            Exit Sub
                        Else
                            '   Se l'anno è meniore del 2000 o maggiore del 2049 esco
                            If CInt(_dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value) < 2000 Or CInt(_dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value) > 2049 Then
                                ' Years are accepted only from 2000 to 2049 inclusive, so 1999 or
                                ' 2050 is rejected before the day-of-month check.
                                Msg.Info("ANNO NON CORRETTO", True)
                                Exit Sub

                            Else
                                '   Se i giorni superano quelli del mese esco
                                If CInt(_dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value) > Date.DaysInMonth(CInt(_dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value), CInt(_dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value)) Then
                                    ' Checks the day against the actual month length. For example,
                                    ' 31/04/2025 fails because DaysInMonth(2025, 4) is 30.
                                    ' 29/02/2024 passes (29 days), while 29/02/2025 fails (28
                                    ' days).
                                    Msg.Info("GIORNI NON CORRETTI", True)
                                    Exit Sub
                                End If
                                ' Sends the row's CODICE together with the edited number and date.
                                ' On success the function also overwrites the snapshot fields, so
                                ' Finally writes the new values back rather than the old ones.
                                If aggiornaRigaIntestazione(_dgv_intestazioni("CODICE", _dgv_intestazioni.CurrentCell.RowIndex).Value,
                                                        _dgv_intestazioni("NUMERO", _dgv_intestazioni.CurrentCell.RowIndex).Value,
                                                        _dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value,
                                                        _dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value,
                                                        _dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value) Then
                                    '   Se è stata modificata una nuova riga annullo il colore della precedente
                                    If Not IsNothing(penultimaRigaModificataIntestazione) Then
                                        ' The last successfully edited row's CODICE cell gets a
                                        ' copy of its style with a Gold background. Assigning a
                                        ' copy first means the colour is set on that cell's own
                                        ' style object.
                                        penultimaRigaModificataIntestazione.Style = New DataGridViewCellStyle(penultimaRigaModificataIntestazione.Style)
                                        penultimaRigaModificataIntestazione.Style.BackColor = Color.Gold
                                    End If

                                    '   Coloro la cella della stessa colonna
                                    _dgv_intestazioni.CurrentCell.Style = New DataGridViewCellStyle(_dgv_intestazioni.CurrentCell.Style)
                                    ' The edited cell is marked LightGreen. Cell-level styles take
                                    ' precedence over the row default set just below, so it stays
                                    ' green inside the Gold row.
                                    _dgv_intestazioni.CurrentCell.Style.BackColor = Color.LightGreen

                                    '   Creo un nuovo oggetto CellStyle e ne imposto la proprietà BackColor su Gold
                                    Dim orangeStyle As New DataGridViewCellStyle()
                                    ' The whole row is coloured Gold through its DefaultCellStyle,
                                    ' marking it as saved.
                                    orangeStyle.BackColor = Color.Gold
                                    '   Colora tutta la riga
                                    _dgv_intestazioni.Rows(_dgv_intestazioni.CurrentCell.RowIndex).DefaultCellStyle = orangeStyle

                                    '   TENGO CONSERVO LE CELLE COL CODICE
                                    penultimaRigaModificataIntestazione = _dgv_intestazioni.Rows(_dgv_intestazioni.CurrentCell.RowIndex).Cells("CODICE")

                                End If
                            End If
                        End If
                    End If

            End Select

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)

        Finally
            '   Ripristino i vecchi valori di numero, gg, mm, aa (altrimenti continuo ad impostare delle variazioni sulla proprietà modificata)
            _codCliente = _dgv_intestazioni("codiceCLI", _dgv_intestazioni.CurrentCell.RowIndex).Value

            ' Finally writes the snapshot back into the row. For example, if NUMERO is changed
            ' from 12 to 15 and the procedure reports failure, the snapshot is still 12 and the
            ' cell reverts to 12. On success the snapshot already holds 15.
            _codDocumento = _dgv_intestazioni("CODICE", _dgv_intestazioni.CurrentCell.RowIndex).Value
            _dgv_intestazioni("NUMERO", _dgv_intestazioni.CurrentCell.RowIndex).Value = _numDocumento
            _dgv_intestazioni("SEZIONALE", _dgv_intestazioni.CurrentCell.RowIndex).Value = _sezionale
            _dgv_intestazioni("TIPOSEZIONALE", _dgv_intestazioni.CurrentCell.RowIndex).Value = _tipoSezionale
            ' GG and MM are written back padded to two digits; for example, 5 becomes "05".
            _dgv_intestazioni("GG", _dgv_intestazioni.CurrentCell.RowIndex).Value = Format(_gg, "00")
            _dgv_intestazioni("MM", _dgv_intestazioni.CurrentCell.RowIndex).Value = Format(_mm, "00")
            _dgv_intestazioni("AA", _dgv_intestazioni.CurrentCell.RowIndex).Value = _aa
            ' _dataDocumento is rebuilt by joining the snapshot day, month and year with slashes.
            _dataDocumento = _gg & "/" & _mm & "/" & _aa
            ' The body is reloaded after every edit that reaches this point, including unchanged
            ' or rejected ones.
            caricaCorpo()

            '   Riconfiguro il routing per il cambio delle righe della griglia
            AddHandler _dgv_intestazioni.CellEndEdit, AddressOf CellEndEditIntestazioni

        End Try

    End Sub

    '   ***************************************************************************
    '   LIMITAZIONI INPUT DATIGRIDVIEW
    '   ***************************************************************************
    Private Sub IntestazioniDataGridView_EditingControlShowing(
            ByVal sender As Object,
            ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) _
            Handles _dgv_intestazioni.EditingControlShowing

        Try

            ' Only text editing controls get the filter. The checkbox column's control is not a
            ' TextBox, so TryCast returns Nothing and nothing is attached.
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            If tb IsNot Nothing Then

                ' The DataGridView reuses its editing control, so the handlers are added for each
                ' edit session and removed on Leave. Without the removal, repeated edits would
                ' attach duplicate handlers.
                AddHandler tb.KeyPress, AddressOf EditingControl_KeyPress_Intestazioni
                AddHandler tb.Leave, AddressOf EditingControl_Leave_Intestazioni
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    '   ***************************************************************************
    '   LIMITAZIONI SULLE COLONNE IMPLEMENTABILE ANCHE CON MATRICE DI VALIDAZIONI
    '   ***************************************************************************
    Private Sub EditingControl_KeyPress_Intestazioni(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        Try
            ' Picks the filter by the column being edited: NUMERO passes -1, GG and MM pass 2 with
            ' the last flag True, and AA passes 4. Any other column gets no key filtering.
            Select Case (_dgv_intestazioni.Columns(_dgv_intestazioni.CurrentCell.ColumnIndex).DataPropertyName)
                Case "NUMERO"
                    consentiSoloNumeriInteri(sender, e, -1, False, False)
                Case "GG", "MM"
                    consentiSoloNumeriInteri(sender, e, 2, False, True)
                Case "AA"
                    consentiSoloNumeriInteri(sender, e, 4, False, False)
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '   ***************************************************************************
    '   TOLGO EVENTI GESTIONE COLONNE
    '   ***************************************************************************
    Private Sub EditingControl_Leave_Intestazioni(sender As Object, e As System.EventArgs)
        Try
            Dim tb As TextBox = CType(sender, TextBox)
            ' RemoveHandler with AddressOf the same method matches the delegates added in
            ' IntestazioniDataGridView_EditingControlShowing, so both handlers are detached.
            RemoveHandler tb.KeyPress, AddressOf EditingControl_KeyPress_Intestazioni
            RemoveHandler tb.Leave, AddressOf EditingControl_Leave_Intestazioni
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    '   ***************************************************************************
    '   GESTIONE PAGAMENTI DOCUMENTI
    '   ***************************************************************************
    Private Sub _dgv_intestazioni_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_intestazioni.CellContentClick

        Try
            ' The column is taken from CurrentCell, and only PAGATO triggers payment handling.
            Select Case (_dgv_intestazioni.Columns(_dgv_intestazioni.CurrentCell.ColumnIndex).DataPropertyName)
                Case "PAGATO"
                    '   Chiudo l'editing della cella
                    _dgv_intestazioni.EndEdit()
                    ' EndEdit commits the checkbox click first, because a DataGridView checkbox
                    ' change is not committed when CellContentClick fires. Without it,
                    ' gestionePagamentiDocumenti would see the value from before the click.
                    gestionePagamentiDocumenti()
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    '   ***************************************************************************
    '   AGGIORNO UNA RIGA SPECIFICA DELL'INTESTAZIONE
    '   ***************************************************************************
    Private Function aggiornaRigaIntestazione(ByVal codDoc As String,
                                              ByVal numero As Integer,
                                              ByVal gg As Integer,
                                              ByVal mm As Integer,
                                              ByVal aa As Integer) As Boolean

        ' rit starts as False and becomes True only if the stored procedure's @esito output
        ' returns True.
        Dim rit As Boolean
        Dim cn = New SqlConnection


        Try


            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()

            ''RITORNA OUT DATA

            Dim cmd(9) As SqlParameter
            ' Ten parameters are built (indexes 0 to 9). The document type comes from _bnAttivo,
            ' the click flag from _lngClick and the operator code from _EsercenteAttuale; index 7
            ' is the output bit @esito.
            cmd(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            cmd(1) = GestioneDB.GetPar__IN("@codDoc", codDoc, SqlDbType.NChar, 16)
            cmd(2) = GestioneDB.GetPar__IN("@tipoDoc", _bnAttivo, SqlDbType.TinyInt)
            cmd(3) = GestioneDB.GetPar__IN("@numero", numero, SqlDbType.Int)
            cmd(4) = GestioneDB.GetPar__IN("@gg", gg, SqlDbType.Int)
            cmd(5) = GestioneDB.GetPar__IN("@mm", mm, SqlDbType.Int)
            cmd(6) = GestioneDB.GetPar__IN("@aa", aa, SqlDbType.Int)
            cmd(7) = GestioneDB.GetPar_OUT("@esito", 0, SqlDbType.Bit)
            cmd(8) = GestioneDB.GetPar__IN("@lngClick", _lngClick, SqlDbType.Bit)
            cmd(9) = GestioneDB.GetPar__IN("@codEsercente", _EsercenteAttuale._codice, SqlDbType.NChar, 16)


            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_UPDATE_INTESTAZIONE_DOCUMENTO", cmd, 0)
            ' The result is read from the @esito output parameter after the procedure has run.
            rit = cmd(7).Value

            'aggiorno le variabili globali solo se la modifica ha avuto buon fine
            If rit = True Then
                ' The snapshot fields change only on success, which is why
                ' CellEndEditIntestazioni's Finally keeps the new values after a good update and
                ' reverts to the old ones otherwise.
                _numDocumento = numero
                _gg = gg
                _mm = mm
                _aa = aa
            End If


        Catch ex As Exception
            ' The exception is rethrown so that the caller's Catch reports it. Finally still
            ' closes the connection first.
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return rit

    End Function


#End Region
End Class
