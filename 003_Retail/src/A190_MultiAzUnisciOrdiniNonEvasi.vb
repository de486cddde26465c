Imports System

Imports System.Data
Imports System.Data.SqlClient

Imports System.Xml.XPath

Imports System.Windows.Forms

Public Class A190_MultiAzUnisciOrdiniNonEvasi

    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A190_MultiAzUnisciOrdiniNonEvasi" , _
        MSGPREFX As String = "XXXX"	' utilizzare a seconda del form: serve ad identificare il form che ha generato il messaggio d'errore.

    ' gestione del dimensionamento: form contentitore
    Dim _contenitoreMDI As System.Windows.Forms.Form = Nothing, _
        _chiamante As System.Windows.Forms.Form = Nothing, _
        _offsetMDIX, _offsetMDIY As Decimal, _
        _chiudi As Boolean = False
    Dim _codiceOrdine As String = ""
    Private _TABELLA As New DataTable("ORDINE")
    Private _qta As Decimal = Nothing
    Dim penultimaRigaModificata As DataGridViewCell = Nothing

    '---------------------------------------------------------------------------
    '   PROCEDURE E FUNZIONI STANDARD
    '---------------------------------------------------------------------------
    Public Sub New(ByVal chiamante As System.Windows.Forms.Form, _
                        ByVal contenitoreMDI As System.Windows.Forms.Form, _
                        ByVal offsetMDIX As Decimal, _
                        ByVal offsetMDIY As Decimal, _
                        ByVal codiceOrdine As String)
        MyBase.New()
        Try
            ' This call is required by the Windows Form Designer.
            InitializeComponent()
            ' The columns must exist before DataSource is set below, so the grid binds to them by
            ' DataPropertyName.
            formattaGriglia()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                ' dim PREliminari sempre NECESSARIE ***************
                .Width = 733
                ' 733 x 452 is passed again to RidimensionamentoForm below as the form's size;
                ' change both together.
                .Height = 452
                .Font = New System.Drawing.Font(.Font.FontFamily, System.Convert.ToSingle(8.25D), .Font.Style)
                .Location = New System.Drawing.Point(180, 150)
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without an MDI container the offsets are zeroed, so the scaling below uses
                    ' only the base values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
                ' ************************************

            End With
            ' ridimensionamento e riposizionamento degli elementi in maschera
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY , _VG_SCALING_bordoWidthFTW + _offsetMDIX , _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 733, 452)
            ' tentrambi sono forniti dal Dipartimento Produzione
            '###############################################################################################

            CaricaImmagini()
            CaricaTesti()


            If _VG_errMode = enErrorMode.eM_ControlloScaling Then
            End If
            _dgv_lista.DataSource = _TABELLA
            ' Must be set before riempigrigliaOrdini, which passes it to the stored procedure as
            ' @codOrdine.
            _codiceOrdine = codiceOrdine
            For Each colonna As DataGridViewColumn In _dgv_lista.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            riempigrigliaOrdini()
        Catch err As Exception
            ' Errors are shown, not thrown, so the caller still gets a form, possibly with an
            ' empty grid.
            Msg.Err(GestioneErrori.TraceErr(err, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        ' subroutine di caricamento delle immagini
        Try
            With Me
            End With

        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, _VG_errRoot, , , _VG_errMode), True)

        End Try
    End Sub
    Private Sub CaricaTesti()
    End Sub

    Private Sub A190_MultiAzUnisciOrdiniNonEvasi_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' forzatura chiusura
        If _chiudi = False Then
            ' Closing is refused unless _chiudi is True. Only ESCI and a successful merge set it,
            ' so the window's own close box leaves the form open.
            e.Cancel = True ' permette alla chiusura di andare a buon fine
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' questo evento (che di solito si utilizza anzi, ALMENO LO FACCIO IO)
        ' è il più utile, al meno in questo caso: intercetta anche la
        ' pressione del pulsante di chiusura della finestra Window.
        ' hai la possibilità di annullare la chiusura
        ' settando e.Cancel = True
        Try

        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' questo evento e il rilascio di tutte le risorse e referenze
        Try

            ' Releases the scaling object created in the constructor.
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing
            ' Se ci sono riferimenti a XLAPP e non è mai aperta un instanza ne apre una,esegue quit le rilascia e le mette Nothing
            If Not (F_Application.Clean_GC) Then Throw New Exception("Error on cleaning GC.")
        Catch err As Exception
            Msg.Err(GestioneErrori.TraceErr(err, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _bnEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        ' Set before Close, otherwise the FormClosing handler cancels it.
        _chiudi = True
        Me.Close()
        Me.Dispose()
    End Sub



    Private Shadows Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                        ByVal limiteImmissioneCaratteri As Short, _
                        ByVal segno As Boolean, _
                        ByVal consentiZeroFirstchar As Boolean) As Boolean
        ' args:
        '   limiteImmissioneCaratteri  = -1 se deve essere ignorato
        '   segno                      = true se si devono gestire i segni
        Dim OUT, NO As Boolean
        Try
            OUT = False
            NO = False
            With CType(sender, TextBox)
                Dim KeyAscii As Short = Asc(e.KeyChar)

                ' permetto solo l' immissione di numeri 0-9; 24=ctrl+X ; 8=backspace
                If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "-" Then
                    ' se no, forzo la stringa vuota (ignoro il carattere)
                    KeyAscii = 0
                ElseIf KeyAscii > 57 Then
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If KeyAscii = 45 And Not segno Then ' il segno "-" non deve essere immesso
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If .SelectionStart <> 0 And KeyAscii = 45 Then ' il segno "-" deve essere immesso solo per primo
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If KeyAscii = 45 And .Text.IndexOf("-") > 0 Then ' il segno "-" deve essere immesso solo una volta
                    KeyAscii = 0
                End If

                ' gestione degli zeri iniziali: da non accettare
                If .SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then
                    KeyAscii = 0
                End If

                ' gestione degli zeri iniziali: da non accettare
                If .SelectionStart = 1 And KeyAscii = 48 And .Text.IndexOf("0") = 0 Then
                    KeyAscii = 0
                End If

                ' gestione della lunghezza massima della stringa immessa:
                If limiteImmissioneCaratteri <> -1 And .SelectionLength = 0 Then
                    controlloNumeroCaratteriTotali(KeyAscii, CType(sender, TextBox), limiteImmissioneCaratteri)
                End If

                If KeyAscii = 0 Then
                    Beep()
                End If

                If KeyAscii <> 0 Then
                    NO = True
                End If

                e.KeyChar = Chr(KeyAscii)
            End With

            If NO Then
                Return True
            Else
                Return False
            End If


        Catch err As Exception
            Throw err
        End Try
    End Function

    Private Shadows Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                        ByVal limiteImmissioneCaratteri As Short, _
                        ByVal limiteImmissioneDecimali As Short, _
                        ByVal segno As Boolean, _
                        ByVal consentiZeroFirstchar As Boolean) As Boolean
        ' args:
        '   limiteImmissioneCaratteri  = -1 se deve essere ignorato
        '   limiteImmissioneDecimali = -1 se deve essere ignorato
        '   segno                      = true se si devono gestire i segni
        Dim OUT, NO As Boolean
        Try
            OUT = False
            NO = False
            With CType(sender, TextBox)
                Dim KeyAscii As Short = Asc(e.KeyChar)

                ' permetto solo l' immissione di numeri 0-9, virgola e punto; 24=ctrl+X ; 8=backspace
                If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                    ' se no, forzo la stringa vuota (ignoro il carattere)
                    KeyAscii = 0
                ElseIf KeyAscii > 57 Then
                    KeyAscii = 0
                End If

                ' trasformo il punto in virgola:
                If e.KeyChar = "." Then KeyAscii = 44

                ' A point was turned into a comma just above, so the comma is the only separator.
                ' It is refused as the first character.
                If KeyAscii = 44 And .SelectionStart = 0 Then ' non mi devo fare sfuggire la virgola in quell punto
                    KeyAscii = 0
                End If

                ' se c'è la virgola lo devo sapere:
                If KeyAscii = 44 And .Text.IndexOf(",") > 0 Then ' non mi devo fare sfuggire la virgola in quell punto
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If KeyAscii = 45 And Not segno Then ' il segno "-" non deve essere immesso
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If .SelectionStart <> 0 And KeyAscii = 45 Then ' il segno "-" deve essere immesso solo per primo
                    KeyAscii = 0
                End If

                ' gestione dei segni:
                If KeyAscii = 45 And .Text.IndexOf("-") > 0 Then ' il segno "-" deve essere immesso solo una volta
                    KeyAscii = 0
                End If

                ' gestione degli zeri iniziali: da non accettare
                If .SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then
                    KeyAscii = 0
                End If

                ' gestione degli zeri iniziali: da non accettare
                If .SelectionStart = 1 And KeyAscii = 48 And .Text.IndexOf("0") = 0 Then
                    ' Refuses a second zero typed right after a leading zero, as in "00".
                    KeyAscii = 0
                End If


                ' gestione della lunghezza massima della stringa immessa:
                If limiteImmissioneCaratteri <> -1 And .SelectionLength = 0 Then
                    controlloNumeroCaratteriTotali(KeyAscii, CType(sender, TextBox), limiteImmissioneCaratteri)
                End If

                ' gestione della lunghezza delle cifre decimali:
                If limiteImmissioneDecimali <> -1 And .SelectionLength = 0 Then
                    ' Both the length limit and the decimal limit are checked only when no text is
                    ' selected.
                    controlloCifreDecimali(KeyAscii, CType(sender, TextBox), limiteImmissioneDecimali)
                End If

                ' Rejected keys beep and are written back as Chr(0).
                If KeyAscii = 0 Then
                    Beep()
                End If

                If KeyAscii <> 0 Then
                    NO = True
                End If

                e.KeyChar = Chr(KeyAscii)
            End With

            ' True means the key survived every check.
            If NO Then
                Return True
            Else
                Return False
            End If


        Catch err As Exception
            Throw err
        End Try
    End Function
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        ' Scopo della function:
        '   controllare che non vengano immessi caratteri oltre il numero massimo disponibile per il campo; l'eventuale carattere "-" è da tenere in conto.
        Try
            With t
                ' Refuses a key once the text already holds the limit. With limit 5, "1234"
                ' accepts a fifth character and "12345" does not. A minus sign counts toward the
                ' length. KeyAscii is changed for the caller through ByRef.
                If (.Text.Length + 1) > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then ' campo pieno, si può solo backspacciare o simili. (lascio il controllo del delete che non ha key_ascii dedicato)
                        KeyAscii = 0
                    End If
                End If
            End With
        Catch err As Exception
            Throw err
        End Try
        Return KeyAscii
    End Function

    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        ' Scopo della function:
        '   controllare che non venga inserita una virgola (e successivi) quando è già stata immessa e sono state inserirte le cifre decimali massimo previste.
        Try
            With t
                If .Text.IndexOf(",") > 0 Then
                    ' se sulla posizione attuale del cursore ho delle cifre decimali da considerare,
                    ' allora controllo, se no, lascio inserire senza controlli le cifre intere.
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring starts at the comma itself, so its length is the number of
                        ' decimals plus one. With limit 9, ",12345678" (8 decimals, length 9)
                        ' still accepts a digit, while ",123456789" (length 10) refuses it. Only
                        ' keys typed to the right of the comma are checked.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then ' campo pieno, si può solo backspacciare o simili. (lascio il controllo del delete che non ha key_ascii dedicato)
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    ' la virgola non è ancora stata inserita:
                    ' se ho raggiunto il num. massimo di cifre decimali previste, allora devo evitare l'immissione di eventuali altre virgole
                    If KeyAscii = 44 Then
                        ' No comma yet: a comma is refused when more than the limit of characters
                        ' would follow it. With limit 9, a comma typed with 10 digits to its right
                        ' is refused.
                        If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                            KeyAscii = 0
                        End If
                    End If
                End If
            End With
        Catch err As Exception
            Throw err
        End Try
        Return KeyAscii
    End Function
    Private Sub formattaGriglia()
        Try
            With Me._dgv_lista
                ' Clearing first keeps a second call from duplicating the columns.
                .Columns.Clear()
                ' Rows are dark grey with black text.
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With
            Dim colIdRiga As New DataGridViewTextBoxColumn
            With colIdRiga
                .Visible = False
                .HeaderText = "IDRIGA"
                .DataPropertyName = "IDRIGA"
                .Name = "IDRIGA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Long)
            End With
            Dim colCodaz As New DataGridViewTextBoxColumn
            With colCodaz
                .Visible = False
                .HeaderText = "CODAZIENDA"
                .DataPropertyName = "CODAZIENDA"
                .Name = "CODAZIENDA"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colCodProdotto As New DataGridViewTextBoxColumn
            With colCodProdotto
                ' Hidden, but this is the product key sent to every stored procedure.
                .Visible = False
                .HeaderText = "CODPRODOTTO"
                .DataPropertyName = "CODPRODOTTO"
                .Name = "CODPRODOTTO"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colCodice As New DataGridViewTextBoxColumn
            With colCodice
                .HeaderText = "Codice"
                .DataPropertyName = "CODICEF"
                .Name = "CODICEF"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colDenominazione As New DataGridViewTextBoxColumn
            With colDenominazione
                .HeaderText = "Denominazione"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 250
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colUnita As New DataGridViewTextBoxColumn
            With colUnita
                .HeaderText = "Unita"
                .DataPropertyName = "CODUNITA"
                .Name = "CODUNITA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim colQTaRich As New DataGridViewTextBoxColumn
            With colQTaRich
                .HeaderText = "Tot. Richiesta"
                .DataPropertyName = "TOTQTARICHIESTA"
                .Name = "TOTQTARICHIESTA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colQtaInEvasione As New DataGridViewTextBoxColumn
            With colQtaInEvasione
                .HeaderText = "In Evasione"
                .DataPropertyName = "QTAINEVASIONE"
                .Name = "QTAINEVASIONE"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The only editable column: the quantity to bring over into the selected order.
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim colQtaDareEvadere As New DataGridViewTextBoxColumn
            With colQtaDareEvadere
                .HeaderText = "Da Evadere"
                .DataPropertyName = "TOTQTADAEVADERE"
                .Name = "TOTQTADAEVADERE"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colQtaEvasa As New DataGridViewTextBoxColumn
            With colQtaEvasa
                .HeaderText = "Tot. Qta Evasa"
                .DataPropertyName = "TOTQTAEVASA"
                .Name = "TOTQTAEVASA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            Dim colModificato As New DataGridViewTextBoxColumn
            With colModificato
                ' A hidden flag that marks a row for merging. It is set in CellEndEdit and read by
                ' the merge button and after each reload.
                .Visible = False
                .HeaderText = "modificato"
                .DataPropertyName = "UPDATED"
                .Name = "UPDATED"
                .Width = 5
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With
            Dim colGiacenza As New DataGridViewTextBoxColumn
            With colGiacenza
                .HeaderText = "Giac."
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 60
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            ' aggiunta delle colonne alla griglia
            _dgv_lista.Columns.Add(colIdRiga)
            _dgv_lista.Columns.Add(colCodaz)
            _dgv_lista.Columns.Add(colCodProdotto)
            _dgv_lista.Columns.Add(colCodice)
            _dgv_lista.Columns.Add(colDenominazione)
            _dgv_lista.Columns.Add(colUnita)
            _dgv_lista.Columns.Add(colQTaRich)
            _dgv_lista.Columns.Add(colQtaInEvasione)
            _dgv_lista.Columns.Add(colQtaDareEvadere)
            _dgv_lista.Columns.Add(colQtaEvasa)
            _dgv_lista.Columns.Add(colModificato)
            _dgv_lista.Columns.Add(colGiacenza)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles _dgv_lista.CellBeginEdit

        Try
            ' Read at every edit start. QTAINEVASIONE is the only editable column, so this is the
            ' value before its edit.
            _qta = _dgv_lista("QTAINEVASIONE", e.RowIndex).Value
            
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_lista.CellEndEdit

        Try
            ' The handler detaches itself while it writes UPDATED and the cell styles, so those
            ' writes cannot re-enter it. The Finally block re-attaches it, and that block also
            ' runs on every Exit Sub below.
            RemoveHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
            If _dgv_lista.Rows.Count = 0 Then Exit Sub ' nessuna riga nella griglia

            Dim colonnaCorrente As String = _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex).DataPropertyName
            Select Case colonnaCorrente
                Case "QTAINEVASIONE"
                    If IsDBNull(_dgv_lista.CurrentCell.Value) Then
                        _dgv_lista("UPDATED", _dgv_lista.CurrentCell.RowIndex).Value = False
                        Exit Sub 'valore vuoto
                    End If
                    ' _qta holds the value read when editing began. A cell left with the same
                    ' number is not marked as modified and so is not merged.
                    If _qta = CDec(_dgv_lista("QTAINEVASIONE", _dgv_lista.CurrentCell.RowIndex).Value) Then Exit Sub 'valore invariato
                Case Else
                    Exit Sub
            End Select
            _dgv_lista("UPDATED", _dgv_lista.CurrentCell.RowIndex).Value = True
            If penultimaRigaModificata IsNot Nothing Then
                ' The cell edited before this one goes back to gold, leaving only the latest
                ' edited cell green.
                penultimaRigaModificata.Style.BackColor = Color.Gold
            End If
            ' A cell's own Style overrides the row's DefaultCellStyle set just below, so this cell
            ' stays green inside the gold row.
            _dgv_lista.CurrentCell.Style = New DataGridViewCellStyle(_dgv_lista.CurrentCell.Style)
            _dgv_lista.CurrentCell.Style.BackColor = Color.LightGreen
            Dim style As New DataGridViewCellStyle
            style.BackColor = Color.Gold
            _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).DefaultCellStyle = style
            penultimaRigaModificata = _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).Cells("QTAINEVASIONE")


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            AddHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
        End Try
    End Sub

    Private Sub MovimentiDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_lista.EditingControlShowing
        ' Questo evento si scatena quando c'è la cella in modifica, e mi fornisce il controllo usato per eventuale editing
        ' iniziale che viene aperto sulla cella attuale. Mi serve quindi per istanziare degli handler specifici di quel controllo
        ' passato e istanziarlì solo al momento opportuno, quando cioè l'utente ha veramente iniziato la fase di modifica.

        ' Con questo comando, infatti, creo un eventhandler specifico per gestire il tasto premuto SOLO per il textbox-cella in modifica.

        Try

            If TypeOf e.Control Is TextBox Then
                Dim textBoxNuovo As TextBox = CType(e.Control, TextBox) ' recupero il controllo che è appena stato aperto
                ' istanzio, quindi, dei gestori EVENTI contestuali all'apertura del controllo 'one the fly'.
                AddHandler textBoxNuovo.KeyPress, AddressOf EditingControl_KeyPress
                AddHandler textBoxNuovo.Leave, AddressOf EditingControl_Leave
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' utilizzando il seguente evento, generato specificatamente per la cella in editing
        ' posso controllare l'immissione dei caratteri e agire di conseguenza, facendo eventuali controlli(es. formattazioni dei dati)
        Try
            ' This handler belongs to the editing TextBox, not to the grid, so the column is taken
            ' from CurrentCell.
            Select Case _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex).DataPropertyName
                ' Arguments: no total length limit, at most 9 decimals, no minus sign, a leading
                ' zero allowed. The return value is not used; rejected keys are handled by
                ' rewriting e.KeyChar.
                Case "QTAINEVASIONE"
                    ' Controllo che venga inserito in qty solo un valore positivo
                    consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)
                Case Else
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    Private Sub EditingControl_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' questo evento lo uso come appoggio per rimuovere i gestori specifici del controllo EditingControl che viene passato in over-ride
        ' (questo controllo in modalità di modifica mi viene presentato quando stò editando la cella corrispondente alla quale appartiene)
        '
        ' sarebbe complicato, infatti, senza rimuovere anche i gestori con le seguenti 2 righe:
        ' l'evento Leave verrebbe richiamato anche quando invece non è stata aperta la cella per la sua modifica.
        Try
            With CType(sender, TextBox)
                ' The grid can hand back the same TextBox on the next edit, so both handlers are
                ' removed here. Otherwise each edit would add another copy, and each key would be
                ' filtered more than once.
                RemoveHandler .KeyPress, AddressOf EditingControl_KeyPress ' rimuovo il gestore evento
                RemoveHandler .Leave, AddressOf EditingControl_Leave ' rimuovo il gestore dell'evento leave
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub
    Private Sub _dgv_lista_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _dgv_lista.MouseDoubleClick
        Try
            If Msg.Question("Eliminare il prodotto Selezionato, in modo Permanente dagli Ordini Precedenti?") Then
                ' The question comes before the hit test, so a double click outside a cell still
                ' asks it and then does nothing.
                Dim hti As DataGridView.HitTestInfo = _dgv_lista.HitTest(e.X, e.Y)
                ' verifico se il click è stato eseguito sulla cella
                If hti.Type = DataGridViewHitTestType.Cell Then
                    If Not eliminarigaOrdine(CStr(_dgv_lista.Rows(hti.RowIndex).Cells("CODPRODOTTO").Value)) Then
                        Msg.Err("Prodotto NON eliminato!")
                    Else
                        ' The reload clears the bound table and refills it from the database, so
                        ' quantities edited in other rows and not yet merged are discarded.
                        riempigrigliaOrdini()
                    End If
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Function eliminarigaOrdine(ByVal codProdotto As String) As Boolean
        Dim CN As New SqlConnection
        Dim esito As Boolean = False
        Try
            CN.ConnectionString = GestioneDB.CNS()
            CN.Open()
            'definisco array parametri da passare alla store
            Dim PARAMETRI(2) As SqlParameter
            PARAMETRI(0) = GestioneDB.GetPar__IN("@codProdotto", codProdotto, SqlDbType.NChar)
            PARAMETRI(1) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar)
            PARAMETRI(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_MULTIAZ_DELETE_PRODOTTI_INEVASI", PARAMETRI)
            ' The outcome comes back through the @esito output parameter at index 2; keep this
            ' index in step with the array.
            esito = PARAMETRI(2).Value
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released here on success and on error. Errors go on to the caller,
            ' which shows them.
            GestioneDB.KillConn(CN)
        End Try
        Return esito
    End Function


    Private Sub riempigrigliaOrdini()
        Dim CN As New SqlConnection
        ' Only the rows are cleared; the columns created by the first fill stay on the table.
        _TABELLA.Rows.Clear()
        Try
            CN.ConnectionString = GestioneDB.CNS()
            CN.Open()
            ' Lancio la store procedure per estrarre gli ordini precedenti all'ordine selezionato inevasi/parzialmente inevasi prima di eseguire il passaggio
            Dim PARAMETRI(0) As SqlParameter
            PARAMETRI(0) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar)
            GestioneDB.FillDataTableBySPInTransazione(CN, Nothing, "SP_MULTIAZ_SELECT_ORDINI_DA_UNIRE", PARAMETRI, _TABELLA)
            'impedisco il sort automatico cliccando sulle intestazioni di colonne
            For Each colonna As DataGridViewColumn In _dgv_lista.Columns
                colonna.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            'chiarisco eventuali prodotti modificati
            For Each row As DataGridViewRow In _dgv_lista.Rows
                Dim riga As New DataGridViewCellStyle
                ' UPDATED comes back with the refilled rows. Modified rows are painted gold and
                ' the others get gray and black, which also clears colours left by earlier edits.
                If _dgv_lista("UPDATED", row.Index).Value Then
                    riga.BackColor = Color.Gold
                Else
                    riga.BackColor = Color.DarkGray
                    riga.ForeColor = Color.Black
                End If
                _dgv_lista.Rows(row.Index).DefaultCellStyle = riga
            Next
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(CN)
        End Try
    End Sub


    Private Sub _bn_unisci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_unisci.Click
        Try
            If Not Msg.Question("Unire i prodotti modificati all' Ordine Selezionato ? " & ControlChars.NewLine & "OPERAZIONE NON REVERSIBILE") Then Exit Sub
            Dim UNIONE_EFFETTUATA As Integer = 0
            ' Each modified row is sent in a separate call with its own connection. The first
            ' failure stops the loop, and rows already sent before it are not undone here.
            For Each row As DataGridViewRow In _dgv_lista.Rows
                If _dgv_lista.Rows(row.Index).Cells("UPDATED").Value Then
                    'intervengo solo sulle row modificate
                    If Not unisciProdotti(CStr(_dgv_lista.Rows(row.Index).Cells("CODPRODOTTO").Value), _
                                          CDec(_dgv_lista.Rows(row.Index).Cells("QTAINEVASIONE").Value)) Then Throw New Exception("Errore Unione Prodotti, UNIONE INTERROTTA!!!!")
                    _dgv_lista.Rows(row.Index).Cells("UPDATED").Value = False
                    UNIONE_EFFETTUATA += 1
                End If
            Next
            ' The form closes only after at least one row was merged. With none, it stays open and
            ' keeps its edits.
            If UNIONE_EFFETTUATA = 0 Then
                Msg.Info("Nessun Prodotto Unito.")
            Else
                Msg.Info("Unione Prodotti Avvenuta con Successo!")
                ' Set before Close, otherwise the FormClosing handler cancels it.
                _chiudi = True
                Me.Close()
                Me.Dispose()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub


    Private Function unisciProdotti(ByVal codprodotto As String, ByVal qtaInEvasione As Decimal) As Boolean
        Dim CN As New SqlConnection
        Dim esito As Boolean = False
        Try
            CN.ConnectionString = GestioneDB.CNS()
            CN.Open()
            'definisco array parametri da passare alla store
            Dim PARAMETRI(4) As SqlParameter
            PARAMETRI(0) = GestioneDB.GetPar__IN("@codProdotto", codprodotto, SqlDbType.NChar)
            PARAMETRI(1) = GestioneDB.GetPar__IN("@codOrdine", _codiceOrdine, SqlDbType.NChar)
            ' Rounded to 9 decimals, the same precision the cell allows while typing and shows
            ' with "0.#########". For example, 1.0000000005 becomes 1.000000001.
            PARAMETRI(2) = GestioneDB.GetParDecimal__IN("@qtainEvasione", Math.Round(qtaInEvasione, 9, MidpointRounding.AwayFromZero))
            PARAMETRI(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            ' The company code from AppParameters.Azienda is sent as @codAzCentrale.
            PARAMETRI(4) = GestioneDB.GetPar__IN("@codAzCentrale", AppParameters.Azienda, SqlDbType.NChar)
            GestioneDB.EseguiSPInTransazione(CN, Nothing, "SP_MULTIAZ_UNISCI_PRODOTTI_INEVASI", PARAMETRI)
            ' The outcome comes back through @esito at index 3; keep this index in step with the
            ' array.
            esito = PARAMETRI(3).Value
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(CN)
        End Try

        Return esito
    End Function

  
End Class
