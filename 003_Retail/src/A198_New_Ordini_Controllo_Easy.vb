Imports System.Data.SqlClient

Public Class A198_New_Ordini_Controllo_Easy

#Region "  Data  "
    'Form e Ridimensionamento
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    'Form MDI Padre
    Private Const NOMEFORM As String = "A198_New_Ordini_Controllo_Easy"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form = Nothing
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D

    'DataTable che popola la griglia/e
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")

    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only the ESCI button sets it. The
    ''' title bar close box and any other Close call are refused.
    ''' </summary>
    Private _chiudi As Boolean = False

    Private _codOrdine As String = String.Empty
    Private _decimaliQta As Integer = 0
    Private _decimaliPrz As Integer = 0
    Private _codFornitore As String = String.Empty

    Private _listaClienti As String() = Nothing
    Private _codCliente As String = String.Empty

    Dim _qtaArrivata As Decimal = 0
    'Modalità di selezione della tabella  (0)=TUTTE, (1)=CON_DIFFERENZE, (2)=ELABORATE,  (3)=NON_ELABORATE
    Dim _selectionMode As Byte = 0
    ''' <summary>
    ''' Holds three kinds of value. -2 means no scan to undo: it is the start value and is set again
    ''' on entering manual mode. -1 means the last scan was already undone. A value of 0 or more is
    ''' the row id of the last automatic scan.
    ''' </summary>
    Dim _ultimoIdRiga As Long = -2
    ''' <summary>
    ''' Signed amount applied by the last automatic scan. Undo sends it with the opposite sign.
    ''' </summary>
    Dim _ultimaQta As Decimal = 0

    ''' <summary>
    ''' A non-empty code makes every successful row update also update this container. The code and
    ''' both counts come back from the container dialog.
    ''' </summary>
    Dim _codScatola As String = String.Empty
    Dim _nConf As Decimal = 0
    Dim _nArt As Decimal = 0

    Dim _indexRowForBackColorCell As Integer = -1
    Dim _indexColumnForBackColorCell As Integer = -1
#End Region


    ''' <summary>
    ''' Columns are defined before DataSource is assigned so the bound table fills them through
    ''' DataPropertyName. numeroOrdine is only displayed; codOrdine is the key passed to every
    ''' procedure.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String, ByVal CodFornitore As String, ByVal numeroOrdine As Long, ByVal decimaliQta As Integer, ByVal decimaliPrz As Integer)
        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            'Formattazione griglia
            formattagrigliaRighe()

            'Gestione Form MDI COMMENTARE PER FORM NON MDI
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' The same 868 x 542 is passed to RidimensionamentoForm below; change both together.
            Me.Width = 868
            Me.Height = 542

            With Me
                .Font = New Font(.Font.FontFamily, 8.25D, .Font.Style)
            End With

            'Setting delle coordinate Background MDI
            If Not IsNothing(_contenitoreMDI) Then
                Me.Location = New Point(0, 0)
            Else
                Me.Location = New Point(100, 150)
            End If

            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' Without an MDI parent the offsets are zeroed so the rescaling does not add them.
                _offsetMDIX = 0D
                _offsetMDIY = 0D
            End If

            'Mando nella funzione di Rescaling passando anche Me che non è nella collection degli oggetti
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 868, 542)

            ' Inizializzo le varie immagini della Form
            CaricaImmagini()

            ' Inizializzo i vari testi di Titoli, Labels, Bottoni
            CaricaTesti()

            ' These handlers are attached only after InitializeComponent. The designer's Checked =
            ' True on both toggles therefore does not run them at construction.
            AddHandler _chkAutomatico.CheckedChanged, AddressOf _chkAutomatico_CheckedChanged
            AddHandler _chk_Positivo.CheckedChanged, AddressOf _chk_Negativo_CheckedChanged

            'Impostazioni Grigli
            _dgv_righe.DataSource = TABELLARIGHE
            'Carico il numero ordine cliccato
            Me._txt_numeroOrdine.Text = numeroOrdine
            _codOrdine = codOrdine
            _decimaliQta = decimaliQta
            _decimaliPrz = decimaliPrz
            _codFornitore = CodFornitore
            _selectionMode = 0
            riempiGrigliaRigheOrdine()

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#Region " Carichi Iniziali"
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()

        Try
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub esci_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the form open unless the close came from ESCI.
    ''' </summary>
    Private Sub Controllo_Easy(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not _chiudi Then
            e.Cancel = True
        End If
    End Sub


    Private Sub Me_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            ' A False from Clean_GC is turned into an exception so it shows as an error.
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Focus starts on the barcode box so scanner input lands there.
    ''' </summary>
    Private Sub A198_New_Ordini_Controllo_Easy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            _txt_barcode.Select()
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "FUNZIONI DI GESTIONE INSERIMENTO DATI"
    ''' <summary>
    ''' Filters a KeyPress to whole numbers. A refused key is replaced by Chr(0) and beeps, and the
    ''' return is True only if the key was kept. Only digits, "-", backspace (8) and Ctrl+X (24)
    ''' pass the first test. Other control characters such as Ctrl+C or Ctrl+V are dropped.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean

        Try
            consentiSoloNumeriInteri = False

            Dim KeyAscii As Int16
            Dim t As TextBox = sender
            KeyAscii = Asc(e.KeyChar)

            'Inserito per consentire di editare con i tasti freccia e con il tasto backspace
            If KeyAscii < 48 _
                And KeyAscii <> 24 _
                And KeyAscii <> 8 And e.KeyChar <> "-" Then
                KeyAscii = 0

            ElseIf KeyAscii > 57 Then
                KeyAscii = 0

            End If

            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            ' A minus is accepted only at the start and only when segno is True.
            If (t.SelectionStart <> 0) And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And t.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            ' Stops a second leading zero, so "00" cannot be typed.
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            ' The length limit is applied only without a selection, since typing over a selection
            ' replaces characters.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            If KeyAscii = 0 Then
                Beep()
            End If

            If KeyAscii <> 0 Then
                consentiSoloNumeriInteri = True
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Same rules as consentiSoloNumeriInteri plus a decimal separator. "." is turned into "," so
    ''' both keys give a comma. A comma cannot come first, and only one is allowed.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal limiteImmissioneDecimali As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean

        Try
            consentiSoloNumeriDecimali = False

            Dim KeyAscii As Int16
            Dim t As TextBox = sender
            KeyAscii = Asc(e.KeyChar)

            'Inserito per consentire di editare con i tasti freccia e con il tasto backspace
            If KeyAscii < 48 _
                And KeyAscii <> 24 _
                And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                KeyAscii = 0

            ElseIf KeyAscii > 57 Then
                KeyAscii = 0

            End If

            If e.KeyChar = "." Then
                KeyAscii = 44
            End If

            If KeyAscii = 44 And t.SelectionStart = 0 Then
                KeyAscii = 0
            End If

            ' A comma at position 0 is always refused, so any comma already present is past 0 and
            ' this blocks a second one.
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            If (t.SelectionStart <> 0) And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And t.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If

            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If


            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)
            End If

            If KeyAscii = 0 Then
                Beep()
            End If

            If KeyAscii <> 0 Then
                consentiSoloNumeriDecimali = True
            End If

            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Refuses the key once the text is already at the limit, and keeps backspace and Ctrl+X.
    ''' Example: limit 5 with "12345" drops the next digit. KeyAscii is changed ByRef; callers
    ''' ignore the return value.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Int16) As Int16

        Try
            With t

                If .Text.Length + 1 > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 _
                    And KeyAscii <> 8 Then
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
    ''' The length checked includes the comma. Example: limit 2 with "3,45" gives ",45", length 3,
    ''' so a further decimal is refused; "3,4" still takes one more.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Int16) As Int16

        Try
            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 _
                            And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                ElseIf KeyAscii = 44 Then
                    ' A new comma turns everything right of the caret into decimals. Example:
                    ' limit 2 with "1234" refuses a comma after "1" ("234") but accepts one after
                    ' "12" ("34").
                    If .Text.Substring(.SelectionStart, .TextLength - .SelectionStart).Length > limiteImmissioneDecimali Then
                        KeyAscii = 0
                    End If
                End If

            End With
        Catch ex As Exception
            Throw ex
        End Try

        Return KeyAscii

    End Function

#End Region


#Region "GRIGLIA RIGHE ORDINI "

    Private Sub formattagrigliaRighe()
        Try
            With _dgv_righe
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With
            '*****************************************************************************

            'Configuro colonne griglia
            Dim colcodprodotto As New DataGridViewTextBoxColumn()
            With colcodprodotto
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "codProdottoFornitore"
                .Name = "codProdottoFornitore"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra i dati nelle righe della griglia
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            Dim coldescrizione As New DataGridViewTextBoxColumn()
            With coldescrizione
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "descrizione"
                .Name = "descrizione"
                .Width = 240
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra i dati nelle righe della griglia
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            'Configuro colonne griglia
            Dim colQtaRic As New DataGridViewTextBoxColumn()
            With colQtaRic
                .Visible = True
                .HeaderText = "Qta Richiesta"
                .DataPropertyName = "qtaRic"
                .Name = "qtaRic"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            'Configuro colonne griglia
            Dim colQtaArr As New DataGridViewTextBoxColumn()
            With colQtaArr
                .Visible = True
                .HeaderText = "Qta Controllata"
                .DataPropertyName = "qtaArr"
                ' Read-only except while a manual edit is open; CellEndEdit sets it back.
                .Name = "qtaArr"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim colDifferenza As New DataGridViewTextBoxColumn()
            With colDifferenza
                .Visible = True
                .HeaderText = "Differenza"
                .DataPropertyName = "differenza"
                .Name = "differenza"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            'Configuro colonne griglia
            Dim colUdm As New DataGridViewTextBoxColumn()
            With colUdm
                .Visible = True
                .HeaderText = "Udm"
                .DataPropertyName = "udm"
                .Name = "udm"
                .Width = 40
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            ' KeyDown recognises this column by its DataPropertyName, and every row shows the same
            ' text.
            Dim colBtn As New DataGridViewButtonColumn
            With colBtn
                .HeaderText = ""
                .Text = "     PRODOTTO NON ARRIVATO     "
                .DataPropertyName = "btnNonArrivato"
                .Name = "btnNonArrivato"
                .UseColumnTextForButtonValue = True
                .AutoSizeMode = DataGridViewAutoSizeColumnMode.DisplayedCells
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.Honeydew

            End With


            Dim colconv As New DataGridViewTextBoxColumn()
            With colconv
                .Visible = True
                .HeaderText = "Conversione"
                .DataPropertyName = "conv"
                .Name = "conv"
                .Width = 142
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With


            Dim cold_eliminato As New DataGridViewTextBoxColumn()
            With cold_eliminato
                .Visible = False
                .HeaderText = "eliminato"
                .DataPropertyName = "eliminato_logico"
                .Name = "eliminato_logico"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter ' allinea al centro i dati nelle righe della griglia
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            Dim colCliente As New DataGridViewTextBoxColumn()
            With colCliente
                .Visible = False
                .HeaderText = "Cliente"
                .DataPropertyName = "Cliente"
                .Name = "Cliente"
                .Width = 95
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim colIdriga As New DataGridViewTextBoxColumn()
            With colIdriga
                .Visible = False
                .HeaderText = "id"
                .DataPropertyName = "id"
                .Name = "id"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Int64)
            End With


            Dim colModificato As New DataGridViewTextBoxColumn()
            With colModificato
                .Visible = False
                .HeaderText = "modificato"
                .DataPropertyName = "modificato"
                .Name = "modificato"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft ' allinea a sinistra il testo delle intestazioni di colonna
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With

            _dgv_righe.Columns.Add(colcodprodotto)
            _dgv_righe.Columns.Add(coldescrizione)
            _dgv_righe.Columns.Add(colQtaRic)
            _dgv_righe.Columns.Add(colQtaArr)
            _dgv_righe.Columns.Add(colDifferenza)
            _dgv_righe.Columns.Add(colUdm)

            _dgv_righe.Columns.Add(colBtn)
            _dgv_righe.Columns.Add(colconv)
            _dgv_righe.Columns.Add(cold_eliminato)
            _dgv_righe.Columns.Add(colCliente)
            _dgv_righe.Columns.Add(colIdriga)
            _dgv_righe.Columns.Add(colModificato)
            '*****************************************************************************
            'setto ordinamento per colonne
            For Each c As DataGridViewColumn In _dgv_righe.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads the grid using the current client and filter. It also refreshes supplier, client and
    ''' the totals in the title bar, then repaints rows flagged modificato. Every row is rebuilt, so
    ''' colours and selection from before the reload are lost.
    ''' </summary>
    Private Sub riempiGrigliaRigheOrdine()

        Dim conn As New System.Data.SqlClient.SqlConnection
        Try
            ' Pulisco la tabella
            TABELLARIGHE.Rows.Clear()
            ' È necessario resettare la tabella TABELLARIGHE poichè la griglia le aggiunge le righe dinamicamente e quindi non è consentito fare l'assegnazione di massa del datatable

            '' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' Preparo i parametri
            Dim param(11) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9, 0)
            param(2) = GestioneDB.GetPar_OUT("@totaleRighe", 0, SqlDbType.Int, 0)
            param(3) = GestioneDB.GetPar__IN("@decimali", _decimaliQta, SqlDbType.Int, 0)
            param(4) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            param(5) = GestioneDB.GetPar_OUT("@denFornitore", "", SqlDbType.VarChar, 200)
            param(6) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            param(7) = GestioneDB.GetPar_OUT("@codClienteOUT", "", SqlDbType.NChar, 16)
            param(8) = GestioneDB.GetPar_OUT("@denCliente", "", SqlDbType.VarChar, 100)
            param(9) = GestioneDB.GetPar__IN("@tipoSelezione", _selectionMode, SqlDbType.TinyInt, 0)   'decodificare che tipo di selezione mandare in base al tasto radio attivo
            param(10) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9, 0)
            param(11) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9, 0)

            Dim trans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(conn, trans, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EASY_CONTROL", param, TABELLARIGHE)

            _txt_Fornitore.Text = param(5).Value
            ' The procedure hands back the client it used. An empty _codCliente on the first load
            ' is thus replaced, and later calls send this code.
            _codCliente = param(7).Value
            _cmb_cliente.Text = param(8).Value

            Dim myCurrentRow As DataGridViewRow

            For Each myCurrentRow In _dgv_righe.Rows
                If CBool(_dgv_righe.Item("modificato", myCurrentRow.Index).Value) Then
                    coloraRigheGriglia(_dgv_righe, Color.PaleGoldenrod, myCurrentRow.Index)
                End If
            Next

            ' aggiorno il box del totale
            Me.Text = "         Totale Ordine Acquisto : €. " & Format(Math.Round(CDec(param(1).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Ordine Vendita : €. " & Format(Math.Round(CDec(param(11).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Righe : " & CInt(param(2).Value) & "     Totale Kg : " & Format(Math.Round(CDec(param(10).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

            'Cancello l'evidenziazione della riga
            _dgv_righe.ClearSelection()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try
    End Sub


    Private Sub _dgv_righe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_righe.KeyDown

        Try
            If (e.KeyData = Keys.Enter AndAlso _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName = "btnNonArrivato") Then
                ' Evento tastiera per la cella bottone attraverso Enter
                e.SuppressKeyPress = True


                ' rigaModificata False also forces @modificaAutomatica to False. The grid cells
                ' are then set here directly, without reloading: arrived becomes 0 and the
                ' difference becomes -qtaRic. Example: 12 requested gives -12. Column 4 is
                ' differenza by the order in which columns are added.
                aggiornaRigaOrdine(_dgv_righe.Item("id", _dgv_righe.CurrentCell.RowIndex).Value, 0, False)
                _dgv_righe.Item("qtaArr", _dgv_righe.CurrentCell.RowIndex).Value = 0
                _dgv_righe.Item("differenza", _dgv_righe.CurrentCell.RowIndex).Value = Math.Round(0 - CDec(_dgv_righe.Item("qtaRic", _dgv_righe.CurrentCell.RowIndex).Value), _decimaliQta, MidpointRounding.AwayFromZero)
                coloraRigaGrigliaModificata(_dgv_righe, _dgv_righe.CurrentCell.RowIndex, 4)
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    Private Sub _dgv_righe_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellContentClick
        Try

            If (TypeOf _dgv_righe.Columns(e.ColumnIndex) Is DataGridViewButtonColumn And e.RowIndex <> -1) Then
                aggiornaRigaOrdine(_dgv_righe.Item("id", _dgv_righe.CurrentCell.RowIndex).Value, 0, False)
                _dgv_righe.Item("qtaArr", _dgv_righe.CurrentCell.RowIndex).Value = 0
                _dgv_righe.Item("differenza", _dgv_righe.CurrentCell.RowIndex).Value = Math.Round(0 - CDec(_dgv_righe.Item("qtaRic", _dgv_righe.CurrentCell.RowIndex).Value), _decimaliQta, MidpointRounding.AwayFromZero)
                coloraRigaGrigliaModificata(_dgv_righe, _dgv_righe.CurrentCell.RowIndex, 4)
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Keeps the old quantity so CellEndEdit can detect no change and restore the cell.
    ''' </summary>
    Private Sub _dgv_righe_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_righe.CellBeginEdit

        Try
            _qtaArrivata = _dgv_righe.Item("qtaArr", e.RowIndex).Value
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Every path, the Exit Sub branches included, runs the Finally block, which writes
    ''' _qtaArrivata back into the cell. After a successful update the cell therefore shows the
    ''' quantity returned by the procedure, not the typed text. When the entry is DBNull, unchanged
    ''' or refused, it shows the value from before the edit. The handler is detached first because
    ''' EndEdit and the cell writes in Finally can raise CellEndEdit again; Finally attaches it
    ''' back.
    ''' </summary>
    Private Sub _dgv_righe_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellEndEdit
        Try
            RemoveHandler _dgv_righe.CellEndEdit, AddressOf _dgv_righe_CellEndEdit

            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qtaArr"
                    'controllo che venga valorizzata la cella contenete il valore della squadratura con un numero decimale valido
                    If IsDBNull(_dgv_righe.CurrentCell.Value) Then
                        ' Se il contenuto della cella è DBNull sicuramente non è una qtaArrivata valida
                        Exit Sub
                    End If

                    ' An unchanged value makes no database call.
                    If _qtaArrivata = _dgv_righe.Item("qtaArr", _dgv_righe.CurrentCell.RowIndex).Value Then
                        ' Se è uguale non faccio nulla lascio tutto come prima --> non faccio uscire perchè anche se non rieffettuo
                        ' l'associazione con lo stesso valore mi pulisce la selezione delle righe che faccio la coloritura della
                        ' associata è ridotta inoltre se il valore non é cambiato è inutile ricoloare stesso valore
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select

            If Not aggiornaRigaOrdine(_dgv_righe.Item("id", _dgv_righe.CurrentCell.RowIndex).Value, _dgv_righe.Item("qtaArr", _dgv_righe.CurrentCell.RowIndex).Value, True) Then
                Exit Sub
            End If

            _dgv_righe.ClearSelection()
            coloraRigaGrigliaModificata(_dgv_righe, _dgv_righe.CurrentCell.RowIndex, _dgv_righe.CurrentCell.ColumnIndex)
            ' _qtaArrivata now holds the server's quantity, so the difference follows that figure
            ' rather than the typed one. Example: the server returns 8 against a requested 10 with
            ' two quantity decimals, so the difference is -2.
            _dgv_righe.Item("differenza", _dgv_righe.CurrentCell.RowIndex).Value = Math.Round(_qtaArrivata - CDec(_dgv_righe.Item("qtaRic", _dgv_righe.CurrentCell.RowIndex).Value), _decimaliQta, MidpointRounding.AwayFromZero)

            If _chkAutomatico.Checked And Not _bn_annullaUltimaAzione.Visible Then
                _bn_annullaUltimaAzione.Visible = True
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Altre operazioni da effettuare in qualsiasi caso sia andata la conversione
            _dgv_righe.Item("qtaArr", _dgv_righe.CurrentCell.RowIndex).Value = _qtaArrivata
            ' qtaArr goes back to read-only so scans cannot type into the grid.
            _dgv_righe.Columns.Item("qtaArr").ReadOnly = True
            _dgv_righe.EndEdit()
            _txt_barcode.Select()


            AddHandler _dgv_righe.CellEndEdit, AddressOf _dgv_righe_CellEndEdit
        End Try


    End Sub


    ''' <summary>
    ''' The grid reuses its editing TextBox from one edit to the next. So these handlers are added
    ''' on each edit and must be removed again in txtBox_Leave. Otherwise each edit would add
    ''' another copy and every key would be filtered once per copy.
    ''' </summary>
    Private Sub _dgv_righeDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgv_righe.EditingControlShowing
        Try
            ' Proseguo con le mie inizializzazioni solo se ho trovato una Grid
            If TypeOf _dgv_righe.EditingControl Is TextBox And e.Control IsNot Nothing Then

                Dim textBox As TextBox = CType(e.Control, TextBox)
                AddHandler textBox.KeyPress, AddressOf txtBox_Keypress
                AddHandler textBox.Leave, AddressOf txtBox_Leave
                AddHandler textBox.TextChanged, AddressOf txtBox_TextChanged

            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Try
            'consento solo numeri decimali nella colonna della quantità
            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qtaArr"
                    ' qtaArr has no length limit, is capped at _decimaliQta decimals, allows no
                    ' minus sign and allows a leading zero.
                    consentiSoloNumeriDecimali(sender, e, -1, _decimaliQta, False, True)
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    Private Sub txtBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'coloro di rosso i valori negativi
        Try
            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qtaArr"
                    Dim textbox As TextBox = sender
                    With textbox
                        If .Text.StartsWith("-") Then
                            .ForeColor = Color.Red
                        Else
                            .ForeColor = Color.Black
                        End If
                    End With
                Case Else
                    Exit Sub
            End Select
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Tidies an unfinished entry before it is committed. A trailing "-" or a lone comma clears the
    ''' text, and "12," becomes "12,0". The key handlers are then detached.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim textbox As TextBox = sender

            Select Case _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
                Case "qtaArr"

                    If textbox.Text.EndsWith("-") Then
                        textbox.Text = Nothing
                    End If


                    'Nel caso il valore sia solo una virgola, l'azzero
                    If textbox.Text.EndsWith(",") And textbox.Text.Length = 1 Then
                        textbox.Text = Nothing
                    End If

                    'Nel caso il valore finisca per virgola, aggiungo 0
                    If textbox.Text.EndsWith(",") And textbox.Text.Length > 1 Then
                        textbox.Text &= "0"
                    End If
                Case Else
            End Select
            RemoveHandler textbox.KeyPress, AddressOf txtBox_Keypress
            RemoveHandler textbox.Leave, AddressOf txtBox_Leave
            RemoveHandler textbox.TextChanged, AddressOf txtBox_TextChanged

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Button cells are handled by CellContentClick. In manual mode a click on qtaArr opens it for
    ''' editing; any other click returns focus to the barcode box.
    ''' </summary>
    Private Sub _dgv_righe_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgv_righe.CellMouseClick

        Try

            If TypeOf _dgv_righe.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
                ' Non lo gestisco poichè è il classico automatismo standard che già faccio in KeyDown
                Exit Sub
            ElseIf Not _chkAutomatico.Checked And _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName = "qtaArr" Then
                'solo da griglia - una volta cliccato sulla cella della qua arrivata si può iniziare a modificare il campo col mouse
                'o tastiera
                _dgv_righe.Columns.Item("qtaArr").ReadOnly = False
                _dgv_righe.BeginEdit(True)
                ' Clears any partial scan before manual typing.
                _txt_barcode.Text = String.Empty
            Else
                _txt_barcode.Select()
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Function aggiornaRigaOrdine(ByVal idRiga As Long, ByVal qtamodificata As Decimal, Optional ByVal rigaModificata As Boolean = True) As Boolean

        Dim conn As New System.Data.SqlClient.SqlConnection


        aggiornaRigaOrdine = False

        Try
            '' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' Preparo i parametri
            '@idRiga, @qtamodificata, @qtamodificataOUT, @codiceOperatore, @msg
            Dim param(14) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            param(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata, 18, 9, 0)
            param(2) = GestioneDB.GetParDecimal_OUT("@qtamodificataOUT", 0, 18, 9, 0)
            param(3) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)
            param(4) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 400)
            param(5) = GestioneDB.GetParDecimal_OUT("@totaleOrdine", 0, 18, 9, 0)
            param(6) = GestioneDB.GetPar_OUT("@totaleRighe", 0, SqlDbType.Int, 0)
            param(7) = GestioneDB.GetParDecimal_OUT("@conf", 0, 18, 9, 0)
            param(8) = GestioneDB.GetParDecimal_OUT("@kg", 0, 18, 9, 0)
            ' Here @decimali carries the price decimals and @decimaliQta the quantity decimals.
            ' The select procedures of this form send the quantity decimals as @decimali.
            param(9) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int, 0)
            param(10) = GestioneDB.GetPar__IN("@modificato", rigaModificata, SqlDbType.Bit, 0)
            param(11) = GestioneDB.GetPar__IN("@decimaliQta", _decimaliQta, SqlDbType.Int, 0)
            ' IIf evaluates both branches and returns Object. When rigaModificata is False, as for
            ' PRODOTTO NON ARRIVATO, False is sent whatever the state of the automatic toggle.
            param(12) = GestioneDB.GetPar__IN("@modificaAutomatica", IIf(rigaModificata, _chkAutomatico.Checked, False), SqlDbType.Bit, 0) ' Verifico lo stato della modifica automatica e nel caso risalgono le quantità arrivate in modifica
            param(13) = GestioneDB.GetParDecimal_OUT("@totaleKG", 0, 18, 9, 0)
            param(14) = GestioneDB.GetParDecimal_OUT("@totaleOrdineVendita", 0, 18, 9, 0)
            Dim trans As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(conn, trans, "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_FOR_EASY_CONTROL", param, 0)

            If param(4).Value <> String.Empty Then
                If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                    Dim myplayer As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                    myplayer.Play()
                End If
                _lbl_ProdNonTrovato.Text = param(4).Value
                _lbl_ProdNonTrovato.Visible = True
                Exit Function

            Else

                ' aggiorno il box del totale
                Me.Text = "         Totale Ordine Acquisto : €. " & Format(Math.Round(CDec(param(5).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Ordine Vendita : €. " & Format(Math.Round(CDec(param(14).Value), 9, MidpointRounding.AwayFromZero), "0.#########") & "     Totale Righe : " & CInt(param(6).Value) & "     Totale Kg : " & Format(Math.Round(CDec(param(13).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

                ' se aggiorno la singola riga aggiorno anche la variabile globale _qtaArrivata
                ' Ad ogni modifca da parte del retail aggiorno le qta arrivate in modo automatico
                _qtaArrivata = param(2).Value

                ' The container is updated only after the row update succeeded, and with the same
                ' qtamodificata. That is the typed cell value for a manual edit and the signed
                ' scan amount in automatic mode. gestioneContenitori catches its own errors, so a
                ' container failure does not change this function's True result.
                If _codScatola <> String.Empty Then
                    gestioneContenitori(idRiga, qtamodificata)
                End If

                Return True
            End If

        Catch ex As Exception
            ' Rilancio di nuovo la gestione all'esterno della routine!
            Throw ex
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Function

    ''' <summary>
    ''' Handles attaches this as soon as InitializeComponent creates the buttons. The designer's
    ''' Checked = True on _rb_tutte therefore already runs it, before the constructor has set
    ''' _codOrdine. The sender's Checked state is not tested, so the button being unchecked also
    ''' sets its own mode and reloads. Each switch loads the grid twice.
    ''' </summary>
    Private Sub _rb_tutte_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rb_ConDifferenze.CheckedChanged, _rb_tutte.CheckedChanged, _rb_nonElaborate.CheckedChanged, _rb_elaborate.CheckedChanged
        Try

            Select Case CType(sender, RadioButton).Name
                Case "_rb_tutte"
                    _selectionMode = 0
                Case "_rb_ConDifferenze"
                    _selectionMode = 1
                Case "_rb_elaborate"
                    _selectionMode = 2
                Case "_rb_nonElaborate"
                    _selectionMode = 3
            End Select
            riempiGrigliaRigheOrdine()
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _txt_barcode.Select()
        End Try
    End Sub

#End Region

#Region "Gestione Combo Clienti"

    ''' <summary>
    ''' The list is rebuilt each time the combo opens. _listaClienti grows in step with Items, so
    ''' the combo index i maps to client code i; the two must stay aligned.
    ''' </summary>
    Private Sub _cmb_cliente_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_cliente.DropDown

        Dim conn As New System.Data.SqlClient.SqlConnection
        Dim reader As System.Data.SqlClient.SqlDataReader = Nothing
        _listaClienti = Nothing
        _cmb_cliente.Items.Clear()

        Try
            Dim param(0) As SqlParameter

            ' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            param(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            Dim trans As SqlTransaction = Nothing
            GestioneDB.FillReaderBySPInTransazione(conn, trans, "SP_NEW_ORDINI_SELECT_CLIENTI_FOR_EASY_CONTROL", param, reader)

            While reader.Read
                'aggiungo codici in CmbItem.Value
                aggiungiElementoMatriceStringhe(_listaClienti)
                _listaClienti(UBound(_listaClienti)) = reader(0)

                'aggiungo descrizioni in CmbItem.Text
                _cmb_cliente.Items.Add(reader(1).trim)

            End While
            reader.Close()
            reader = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    Private Sub _cmb_cliente_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_cliente.SelectedIndexChanged
        Try
            _txt_barcode.Select()
            ' Clearing Items on drop-down sets the index to -1, and that case is skipped.
            If _cmb_cliente.SelectedIndex > -1 Then
                _codCliente = _listaClienti(_cmb_cliente.SelectedIndex)

                riempiGrigliaRigheOrdine()


            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#Region "GESTIONE MATRICI"
    ''' <summary>
    ''' Grows the array by one empty slot, and turns Nothing into a one-element array. Example:
    ''' UBound 2, three items, becomes UBound 3, four items.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim numeroRighe As Integer = 0
        If IsNothing(matriceStringhe) = False Then numeroRighe = UBound(matriceStringhe) + 1
        ReDim Preserve matriceStringhe(numeroRighe)

    End Sub

    ''' <summary>
    ''' Returns the first matching index, or -1 when the array is Nothing or has no match.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim valoriDiRitorno As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For c As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(c) = elementoDaCercare Then
                    valoriDiRitorno = c
                    Exit For
                End If
            Next
        End If

        Return valoriDiRitorno

    End Function

#End Region

#Region "GRIDGLIA: Barcode Scanner "

    ''' <summary>
    ''' Returns the order row id, or -1 when nothing matches or the call fails. On failure qtaInconf
    ''' keeps the value it came with.
    ''' </summary>
    Private Function returnProdottoWithBarcode(ByRef qtaInconf As Double) As Long

        Dim ID As Long = -1 'di default il prodotto risulta non trovato

        Dim conn As New System.Data.SqlClient.SqlConnection
        Try
            Dim param(7) As SqlParameter

            ' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()


            param(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            param(2) = GestioneDB.GetPar__IN("@barCode", _txt_barcode.Text.TrimEnd, SqlDbType.VarChar, 20)
            param(3) = GestioneDB.GetPar_OUT("@idResult", 0, SqlDbType.BigInt, 0)
            'PARAMETRO BIT NON OBBLIGATORIO CHE MI CONSENTE DI USARE IL BARCODE DEL SINGOLO ARTICOLO PER LA RICERCA DELLA CONF
            If _chk_ConfFromArt.Checked Then
                param(4) = GestioneDB.GetPar__IN("@usaConf", 2, SqlDbType.TinyInt, 0)
            Else
                If _chk_artFromConf.Checked Then
                    param(4) = GestioneDB.GetPar__IN("@usaConf", 1, SqlDbType.TinyInt, 0)
                Else
                    param(4) = GestioneDB.GetPar__IN("@usaConf", 0, SqlDbType.TinyInt, 0)
                End If
            End If
            param(5) = GestioneDB.GetPar_OUT("@qtainConf", 1, SqlDbType.Float, 0)
            param(6) = GestioneDB.GetPar__IN("@decimali", _decimaliQta, SqlDbType.Int, 0)
            param(7) = GestioneDB.GetPar__IN("@tipoSelezione", _selectionMode, SqlDbType.TinyInt, 0)  'decodificare che tipo di selezione mandare in base al tasto radio attivo

            Dim trans As SqlTransaction = Nothing
            GestioneDB.EseguiSPInTransazione(conn, trans, "SP_NEW_ORDINI_SELECT_PRODOTTO_FOR_EASY_CONTROL", param, 0)
            'SE è STATO SEMPLICEMENTE INSERITO IL BARCODE DEL SINGOLO PRODOTTO 'QTAINCONF' VIENE SETTATO A 1 NELLA SP E RESTREBBE SEMPRE 1!
            'IN CASO DI INSERIMENTO IN BARCODE DELLA CONF QTAINCONF RESTITUIRà LE PEZZATURA DELLA CONF STESSA, FINALIZZATA A MODIFICARE LA QTAARRIVATA 
            'DELLA RIGA DEL PRODOTTO ASSOCIATO 
            ID = param(3).Value
            qtaInconf = param(5).Value

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return ID
    End Function

    ''' <summary>
    ''' Scans the grid for the row whose hidden "id" equals IDRIGA and makes its qtaArr cell
    ''' current. IDRIGA = -1 means the barcode lookup found nothing and only shows a message. If no
    ''' grid row carries the id, indexRow keeps the value it came with and nothing is selected.
    ''' </summary>
    Private Sub findProdottoInGriglia(ByVal IDRIGA As Long, ByRef indexRow As Integer)
        Dim i, w As Integer

        Try

            If IDRIGA = -1 Then
                Msg.Info("Prodotto NON presente nell'Ordine per questo Cliente", True, 0)
                Exit Sub
            End If


            '*******************************
            w = 0
            w = _dgv_righe.RowCount


            For i = 0 To w - 1
                If _dgv_righe.Item("id", i).Value = IDRIGA Then

                    indexRow = i
                    _dgv_righe.CurrentCell = _dgv_righe.Item("qtaArr", i)
                    _dgv_righe.CurrentCell.Selected = True
                    ' imposto lo stato editing della cella
                    If Not _chkAutomatico.Checked Then
                        _dgv_righe.Columns.Item("qtaArr").ReadOnly = False
                        _dgv_righe.BeginEdit(True)
                    End If
                    ' Once a row matches, no later row can compare equal, so only the first match
                    ' is selected.
                    IDRIGA = -1
                End If
            Next

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Gestione checkbox Modifica Manu/Automatica e checkbox Negativo/Positivo"

    ''' <summary>
    ''' Entering automatic mode resets the direction to increase. Leaving it hides undo and sets
    ''' _ultimoIdRiga to -2, so a scan made before leaving can no longer be undone.
    ''' </summary>
    Private Sub _chkAutomatico_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If _chkAutomatico.Checked Then
                'SI PASSA AUTOMATICAMENTE IN MODALITA AUTOMATICA 
                _txt_barcode.Text = String.Empty
                _txt_barcode.Select()

                _lbl_msg.ForeColor = Color.Yellow
                _chkAutomatico.ForeColor = Color.Yellow

                _chkAutomatico.Text = "MODIFICA AUTOMATICA"
                _lbl_msg.Text = "GRIGLIA BLOCCATA, ad ogni passaggio del Barcode,  aumenta di '1'  la colonna Qta Arrivata."

                _chk_Positivo.Visible = True
                ' Changing Checked here also runs _chk_Negativo_CheckedChanged, which clears the
                ' barcode box.
                _chk_Positivo.Checked = True
                _chk_Positivo.ForeColor = Color.Chartreuse
                _chk_Positivo.Text = "AUMENTA QTA"

                _lbl_ProdNonTrovato.Visible = False


                'mi ricordo il tasto som in automatico i valori non sono mai negativi!! 
                If _ultimoIdRiga >= 0 Then
                    _bn_annullaUltimaAzione.Visible = True
                End If

            Else

                _lbl_msg.ForeColor = Color.OrangeRed
                _chkAutomatico.ForeColor = Color.OrangeRed
                _chkAutomatico.Text = "MODIFICA MANUALE"
                _lbl_msg.Text = "GRIGLIA SBLOCCATA, Modifica Manuale della Quantità del Prodotto."

                _chk_Positivo.Visible = False
                _chk_Positivo.Checked = True
                _chk_Positivo.ForeColor = Color.Chartreuse
                _chk_Positivo.Text = "AUMENTA QTA"
                _lbl_ProdNonTrovato.Visible = False

                _bn_annullaUltimaAzione.Visible = False
                _ultimoIdRiga = -2
            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Checked means scans add and unchecked means scans subtract. The sign itself is applied in
    ''' _txt_barcode_KeyDown.
    ''' </summary>
    Private Sub _chk_Negativo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            _txt_barcode.Text = String.Empty
            _txt_barcode.Select()

            If _chk_Positivo.Checked Then
                _chk_Positivo.ForeColor = Color.Chartreuse
                'MODIFICA LA QUANTITA IN POSITIVO
                _chk_Positivo.Text = "AUMENTA QTA"

                _lbl_ProdNonTrovato.Visible = False


            Else
                _chk_Positivo.ForeColor = Color.OrangeRed
                ' MODIFICA LA QUANTITA IN NEGATIVO
                _chk_Positivo.Text = "DIMINUISCI QTA"

                _lbl_ProdNonTrovato.Visible = False
            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "TASTO ANNULLA ULTIMA AZIONE"
    ''' <summary>
    ''' Undo sends the negated amount of the last automatic scan to the same update procedure.
    ''' Example: a pack of 6 was added, so -6 is sent. After a successful undo _ultimoIdRiga becomes
    ''' -1, so a second click only shows "Azione Già Effettuata". A failed update leaves it
    ''' unchanged, so the undo can be tried again.
    ''' </summary>
    Private Sub _bn_annullaUltimaAzione_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_annullaUltimaAzione.Click
        Try
            '**************************

            Select Case _ultimoIdRiga
                Case -1
                    Msg.Info("Azione Già Effettuata.", True, 0)
                    Exit Sub
                Case Else

                    If Not aggiornaRigaOrdine(_ultimoIdRiga, _ultimaQta * -1, True) Then
                        Exit Sub
                    End If

                    riempiGrigliaRigheOrdine()
                    findProdottoInGriglia(_ultimoIdRiga, -1)


                    _ultimoIdRiga = -1
                    _ultimaQta = 0
            End Select

            '**************************

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _txt_barcode.Select()
        End Try

    End Sub

#End Region

#Region "Tasto Stampa"

    Private Sub _bn_stampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_stampa.Click
        Try
            generazioneReport()

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            _txt_barcode.Select()
        End Try
    End Sub

    ''' <summary>
    ''' An empty result prints nothing and shows no message. The NomeCampo names and the path must
    ''' match the report template. The data follows the current client and filter.
    ''' </summary>
    Private Sub generazioneReport()

        Dim f As NuovaReportViewer = Nothing
        Try


            '(3) preparo il dataSet
            Dim myDs As New DataSet("SETDATI")
            myDs.Tables.Add(GetDati())

            If myDs.Tables("RPT_NEW_ORDINI_EASY").Rows.Count = 0 Then
                Exit Sub
            End If

            Dim pv(3) As _Strutture.ParametroReport
            pv(0).NomeCampo = "nomeRagioneSociale"
            pv(0).Valore = AppParameters.Proprietario


            pv(1).NomeCampo = "nOrdine"
            pv(1).Valore = _txt_numeroOrdine.Text.Trim

            pv(2).NomeCampo = "fornitore"
            pv(2).Valore = _txt_Fornitore.Text.Trim

            pv(3).NomeCampo = "cliente"
            pv(3).Valore = _cmb_cliente.Text.Trim

            '(4)apro la ReportViewer
            f = New NuovaReportViewer
            Dim path As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_REPORT_EASY.rpt"
            f.VisualizzaReport(path, pv, myDs, "")
            f.ShowDialog(Me)


        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(f) Then
                f.Dispose()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' On error the message is shown and the empty table is returned, so generazioneReport just
    ''' exits. The table name must stay "RPT_NEW_ORDINI_EASY" to match the lookup there.
    ''' </summary>
    Private Function GetDati() As DataTable

        Dim dt As New DataTable("RPT_NEW_ORDINI_EASY")

        Dim conn As New System.Data.SqlClient.SqlConnection

        Try
            ' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim param(3) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            param(1) = GestioneDB.GetPar__IN("@decimali", _decimaliQta, SqlDbType.Int, 0)
            param(2) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            param(3) = GestioneDB.GetPar__IN("@tipoSelezione", _selectionMode, SqlDbType.TinyInt, 0)   'decodificare che tipo di selezione mandare in base al tasto radio attivo
            Dim trans As SqlTransaction = Nothing
            GestioneDB.FillDataTableBySPInTransazione(conn, trans, "SP_NEW_ORDINI_SELECT_RIGHE_ORDINE_FOR_EASY_CONTROL_FOR_REPORT", param, dt)

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

        Return dt


    End Function

#End Region

#Region "FUNZIONI DI STILE CELLA O RIGA"

    'funzione generica che setta lo stile a un determinato numero di riga
    Private Sub coloraRigheGriglia(ByVal griglia As DataGridView, ByVal colore As System.Drawing.Color, ByVal nRiga As Integer)

        Dim cellStyle As New DataGridViewCellStyle()
        Dim gridRow As DataGridViewRow

        Try
            ' nRiga = -1 colours every row, and all rows then share one style object.
            If nRiga = -1 Then
                For Each gridRow In (griglia.Rows)
                    cellStyle.BackColor = colore
                    griglia.Rows(gridRow.Index).DefaultCellStyle = cellStyle
                Next
            Else
                cellStyle.BackColor = colore
                griglia.Rows(nRiga).DefaultCellStyle = cellStyle
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            cellStyle = Nothing
        End Try

    End Sub

    'funzione generica che setta lo stile a una determinata cella
    Private Sub stileCellaGriglia(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer, ByVal carattere As String, ByVal altezza As Single, ByVal bold As System.Drawing.FontStyle, ByVal red As Byte, ByVal green As Byte, ByVal blue As Byte, ByVal backcolor As Boolean)

        Try


            griglia.Item(ncol, nRiga).Style = New DataGridViewCellStyle(griglia.Item(ncol, nRiga).Style)
            If backcolor Then
                griglia.Item(ncol, nRiga).Style.BackColor = System.Drawing.Color.FromArgb(red, green, blue)
            Else
                griglia.Item(ncol, nRiga).Style.Font = New System.Drawing.Font(carattere, altezza, bold)
                griglia.Item(ncol, nRiga).Style.ForeColor = System.Drawing.Color.FromArgb(red, green, blue)
            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    ''' <summary>
    ''' Only one cell at a time is teal, which is 0,192,192. The previous one is set back to
    ''' 238,232,170, the same colour as PaleGoldenrod used for the row. The stored indexes are grid
    ''' positions, not row ids, so after a reload they point at whatever row now sits there.
    ''' </summary>
    Private Sub coloraRigaGrigliaModificata(ByVal griglia As DataGridView, ByVal nRiga As Integer, ByVal ncol As Integer)

        Try

            If Me._indexRowForBackColorCell <> -1 Then
                Me.stileCellaGriglia(griglia, Me._indexRowForBackColorCell, Me._indexColumnForBackColorCell, String.Empty, 0.0F, FontStyle.Regular, 238, 232, 170, True)
            End If

            ' Coloro l'intera riga
            Me.coloraRigheGriglia(griglia, System.Drawing.Color.PaleGoldenrod, nRiga)

            ' Coloro la celle della colonna che hanno generato la modifica della riga
            stileCellaGriglia(griglia, nRiga, ncol, String.Empty, 0.0F, FontStyle.Regular, 0, 192, 192, True)
            Me._indexRowForBackColorCell = nRiga
            Me._indexColumnForBackColorCell = ncol

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


    Private Sub decoloraRowsGrid(ByVal griglia As DataGridView, ByVal colore As System.Drawing.Color, ByVal nRiga As Integer)

        Try
            griglia.ClearSelection()
            coloraRigheGriglia(griglia, colore, nRiga)
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Runs once and then disables itself in Finally. The designer enables the timer with the
    ''' default 100 ms interval. The first load happens in the constructor, before the grid is on
    ''' screen; this tick repaints the rows flagged modificato once the form is up.
    ''' </summary>
    Private Sub TimerInvisibleColumnsOnStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerInvisibleColumnsOnStart.Tick
        Try


            'Colora di giallo le righe con articoli controllati
            Dim myCurrentRow As DataGridViewRow
            For Each myCurrentRow In _dgv_righe.Rows
                If CBool(_dgv_righe.Item("modificato", myCurrentRow.Index).Value) Then
                    coloraRigheGriglia(_dgv_righe, Color.PaleGoldenrod, myCurrentRow.Index)
                End If

            Next
        Catch ex As Exception
            ' Disattivo il Timer
            TimerInvisibleColumnsOnStart.Enabled = False
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' Disattivo il Timer
            TimerInvisibleColumnsOnStart.Enabled = False
        End Try

    End Sub

    ''' <summary>
    ''' Passes the current container state to the dialog and reads it back after the dialog closes.
    ''' The button and message are reset, and the container status is shown only when a code is set.
    ''' The grid reloads either way.
    ''' </summary>
    Private Sub _bn_conteggioPassaggi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_conteggioPassaggi.Click
        Dim form As A203_New_Ordini_Controllo_Easy_Scatole = Nothing
        Try
            form = New A203_New_Ordini_Controllo_Easy_Scatole(Me, Nothing, 0, 0, _codOrdine)
            form.scatola = _codScatola
            form.nConf = _nConf
            form.nArt = _nArt
            form.decimaliPrz = _decimaliPrz
            form.decimaliQta = _decimaliQta
            form.ShowDialog(Me)

            _codScatola = form.scatola
            _nConf = form.nConf
            _nArt = form.nArt

            'Reimposto il bottone dopo la maschera e il forecolor del messaggio errore
            _bn_conteggioPassaggi.Text = "GESTIONE CONTENITORI"
            _bn_conteggioPassaggi.BackColor = Color.DimGray
            _lbl_ProdNonTrovato.Text = String.Empty
            _lbl_ProdNonTrovato.Visible = False

            If _codScatola <> String.Empty Then situazioneContenitore()

            riempiGrigliaRigheOrdine()

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            If Not IsNothing(form) Then
                form.Dispose()
            End If
            _txt_barcode.Select()
        End Try
    End Sub

    Private Sub gestioneContenitori(ByVal idRiga As Long, ByVal qtamodificata As Decimal)

        ' Questo aggiornamento lo farò solo su Easy Control sarà uno Split/A-A2 punto! 
        Dim conn As New System.Data.SqlClient.SqlConnection
        Try
            '' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            ' Preparo i parametri
            Dim param(9) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codContenitore", _codScatola, SqlDbType.VarChar, 400)
            param(1) = GestioneDB.GetParDecimal__IN("@qtaContenitoreConf", _nConf, 18, 9, 0)
            param(2) = GestioneDB.GetParDecimal__IN("@qtaContenitoreArt", _nArt, 18, 9, 0)
            param(3) = GestioneDB.GetPar__IN("@idRiga", idRiga, SqlDbType.BigInt, 0)
            param(4) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata, 18, 9, 0)
            param(5) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 400)
            param(6) = GestioneDB.GetParDecimal_OUT("@qtamodificataOUT", 0, 18, 9, 0)
            param(7) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            param(8) = GestioneDB.GetPar_OUT("@codProdotto", String.Empty, SqlDbType.NChar, 16)
            param(9) = GestioneDB.GetPar__IN("@modificaManuale", Not _chkAutomatico.Checked, SqlDbType.Bit, 0)

            Dim trans As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(conn, trans, "SP_NEW_ORDINI_UPDATE_RIGA_ORDINE_GEST_CONTENITORI", param, 0)

            'Gestione Stato Scatola in funzione del parametro ritornato
            If param(5).Value <> String.Empty Then
                If param(5).Value = "Controllo Contenitore Completato." Then
                    _bn_conteggioPassaggi.BackColor = Color.Green
                Else
                    _bn_conteggioPassaggi.BackColor = Color.Red
                    'Testo di errore
                End If
                _lbl_ProdNonTrovato.Text = param(5).Value
                _lbl_ProdNonTrovato.Visible = True
            Else
                'Reimposto il bottone dopo la maschera e il forecolor del messaggio errore
                _bn_conteggioPassaggi.BackColor = Color.DimGray
                _lbl_ProdNonTrovato.Text = String.Empty
            End If

            ' Product codes starting with "1A" show the article count; every other code shows the
            ' pack count.
            Select Case Strings.Left(param(8).Value, 2)
                Case "1A"
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim & vbCrLf & vbCrLf & "Art. N° " & Format(CDec(param(6).Value), "0.#########").ToString
                Case Else
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim & vbCrLf & vbCrLf & "Conf. N° " & Format(CDec(param(6).Value), "0.#########").ToString
            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    Private Sub situazioneContenitore()

        ' Questo aggiornamento lo farò solo su Easy Control sarà uno Split/A-A2 punto! 
        Dim conn As New System.Data.SqlClient.SqlConnection
        Try
            '' Preparo la connessione
            conn.ConnectionString = GestioneDB.CNS(0)
            conn.Open()

            Dim param(7) As SqlParameter
            param(0) = GestioneDB.GetPar__IN("@codContenitore", _codScatola, SqlDbType.VarChar, 400)
            param(1) = GestioneDB.GetParDecimal__IN("@qtaContenitoreConf", _nConf, 18, 9, 0)
            param(2) = GestioneDB.GetParDecimal__IN("@qtaContenitoreArt", _nArt, 18, 9, 0)
            param(3) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            param(4) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 400)
            param(5) = GestioneDB.GetParDecimal_OUT("@qtaTOT", 0, 18, 9, 0)
            param(6) = GestioneDB.GetParDecimal_OUT("@qtaConfTOT", 0, 18, 9, 0)
            param(7) = GestioneDB.GetPar_OUT("@tipo", 0, SqlDbType.TinyInt, 0)

            Dim trans As SqlTransaction = Nothing

            GestioneDB.EseguiSPInTransazione(conn, trans, "SP_NEW_ORDINI_SELECT_SIT_CONTENITORE", param, 0)

            If param(4).Value <> String.Empty Then
                _bn_conteggioPassaggi.BackColor = Color.Red

                If CByte(param(7).Value) = 1 Then
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim & vbCrLf & vbCrLf & "Conf. N° " & Format(CDec(param(6).Value), "0.#########").ToString
                    _lbl_ProdNonTrovato.Text = param(4).Value
                ElseIf CByte(param(7).Value) = 2 Then
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim & vbCrLf & vbCrLf & "Art. N° " & Format(CDec(param(5).Value), "0.#########").ToString
                    _lbl_ProdNonTrovato.Text = param(4).Value
                ElseIf CByte(param(7).Value) = 3 Then
                    _bn_conteggioPassaggi.BackColor = Color.Green
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim

                    _lbl_ProdNonTrovato.Text = param(4).Value
                Else
                    _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim
                    _lbl_ProdNonTrovato.Text = "Superato Limite Contenitore sia per Art. che per Conf."
                End If
                _lbl_ProdNonTrovato.Visible = True
            Else
                'Reimposto il bottone dopo la maschera e il forecolor del messaggio errore
                _bn_conteggioPassaggi.BackColor = Color.DimGray
                _bn_conteggioPassaggi.Text = "Cod. Contenitore: " & vbCrLf & _codScatola.Trim & vbCrLf & vbCrLf & "Art. N° " & Format(CDec(param(5).Value), "0.#########").ToString & vbCrLf & "Conf. N° " & Format(CDec(param(6).Value), "0.#########").ToString
                _lbl_ProdNonTrovato.Text = String.Empty
                _lbl_ProdNonTrovato.Visible = False
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(conn)
        End Try

    End Sub

    ''' <summary>
    ''' Despite its name this runs on LostFocus; leaving the box discards a partial scan.
    ''' </summary>
    Private Sub _txt_barcode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt_barcode.LostFocus
        Try
            _txt_barcode.Text = String.Empty
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Empty text is ignored even on Enter. Enter ends a scan.
    ''' </summary>
    Private Sub _txt_barcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _txt_barcode.KeyDown
        Try

            'Esci dalla funzione se la textbox è vuota 
            If _txt_barcode.Text.Trim = String.Empty Then
                Exit Sub
            End If

            'tasto Invio dopo la lettura del codice a barre 
            If e.KeyCode = Keys.Enter Then
                ' Starts at 1 and is overwritten by @qtainConf. The procedure returns 1 for a
                ' single article barcode and the pack size for a pack barcode.
                Dim qtaModifica As Double = 1 ' Se non è una conf la modifica la faccio in +1, se no in -1 * numero pezzi
                Dim idProdotto As Long = returnProdottoWithBarcode(qtaModifica)
                Select Case idProdotto
                    Case -1
                        '' sbagliato il prodotto non lo trova irprodotto è inesistente restituisce -1 nel campo idRiga
                        If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                            Dim myplayer As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                            myplayer.Play()
                        End If
                        _lbl_ProdNonTrovato.Text = "Nessun Prodotto Trovato !!"
                        _lbl_ProdNonTrovato.Visible = True

                    Case Else     ' altrimenti cerco il record del prodotto nella griglia e lo evidenzio
                        Dim qta As Decimal = 0
                        ' In automatic mode the amount is added as it is, or negated while
                        ' DIMINUISCI QTA is active. Example: a pack of 12 scanned while decreasing
                        ' sends -12. In manual mode _chk_Positivo is forced checked and hidden, so
                        ' qta stays 0 and the scan only locates the row.
                        If _chkAutomatico.Checked Then
                            qta = qtaModifica
                        End If
                        If _chk_Positivo.Checked = False Then
                            qta = -1 * qtaModifica
                        End If

                        If Not _chkAutomatico.Checked Then
                            findProdottoInGriglia(idProdotto, -1)
                        Else

                            'Aggiorno il prodotto trovato in automatico
                            If aggiornaRigaOrdine(idProdotto, qta, True) Then

                                'ricarico la griglia
                                riempiGrigliaRigheOrdine()

                                ' Stays -1 if no row in the reloaded grid has this id.
                                Dim rigaInGriglia As Integer = -1
                                Me.findProdottoInGriglia(idProdotto, rigaInGriglia)

                                ' Column 3 is qtaArr by the order in which formattagrigliaRighe
                                ' adds the columns.
                                If rigaInGriglia <> -1 Then coloraRigaGrigliaModificata(_dgv_righe, rigaInGriglia, 3)


                                ' The scan is remembered for undo only after a successful update.
                                ' The difference checked next is read from the reloaded row, where
                                ' a positive value means more arrived than was requested. Example:
                                ' 13 counted against 12 gives 1 and plays the warning sound.
                                _bn_annullaUltimaAzione.Visible = True
                                _ultimoIdRiga = idProdotto
                                _ultimaQta = qta

                                'All'interno di differenza verifico lo sforamento delle quantità 
                                If rigaInGriglia = -1 Then
                                    ' La riga non è visibile con il filtro corrente
                                ElseIf _dgv_righe.Item("differenza", rigaInGriglia).Value > 0 Then
                                    'Creare un SUONO quando la qtaArrivata è superiore alla qtaRichiesta
                                    If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav") Then
                                        Dim myplayer As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\notArticleFound.wav")
                                        myplayer.Play()
                                    End If
                                    _lbl_ProdNonTrovato.Text = "Qta Arrivata Maggiore della Richiesta!"
                                    _lbl_ProdNonTrovato.Visible = True
                                Else
                                    'SUONO QUANDO LA QTAARRIVATA è MINORE O UGUALE DELLA QTARICHIESTA
                                    If System.IO.File.Exists("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav") Then
                                        Dim myplayer As New System.Media.SoundPlayer("C:\PROGETTI_RETAIL\MASTER\SUONI\closeBill.wav")
                                        myplayer.Play()
                                    End If
                                    _lbl_ProdNonTrovato.Visible = False
                                End If

                            End If

                        End If

                End Select
                ' Cleared after every Enter, whether or not the product was found.
                _txt_barcode.Text = String.Empty
            End If
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Checking one lookup option unchecks the other, and that one's handler then runs too.
    ''' </summary>
    Private Sub _chk_ConfFromArt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _chk_ConfFromArt.CheckedChanged
        Try
            If _chk_ConfFromArt.Checked Then
                _chk_artFromConf.Checked = False
                _lnKlbl_ConfFromArt.LinkColor = Color.Black
            Else
                _lnKlbl_ConfFromArt.LinkColor = Color.White
            End If
            _txt_barcode.Select()
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub


    Private Sub _chk_artFromConf_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chk_artFromConf.CheckedChanged
        Try
            If _chk_artFromConf.Checked Then
                _chk_ConfFromArt.Checked = False
                _lnKlbl_ArtFromConf.LinkColor = Color.Black
            Else
                _lnKlbl_ArtFromConf.LinkColor = Color.White
            End If
            _txt_barcode.Select()
        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    ''' <summary>
    ''' The link toggles its checkbox, whose handler also sets the colour.
    ''' </summary>
    Private Sub _lnKlbl_ConfFromArt_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _lnKlbl_ConfFromArt.LinkClicked
        Try
            If _chk_ConfFromArt.Checked Then
                _chk_ConfFromArt.Checked = False
                _lnKlbl_ConfFromArt.LinkColor = Color.White
            Else
                _chk_ConfFromArt.Checked = True
                _lnKlbl_ConfFromArt.LinkColor = Color.Black
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub _lnKlbl_ArtFromConf_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _lnKlbl_ArtFromConf.LinkClicked
        Try
            If _chk_artFromConf.Checked Then
                _chk_artFromConf.Checked = False
                _lnKlbl_ArtFromConf.LinkColor = Color.White
            Else
                _chk_artFromConf.Checked = True
                _lnKlbl_ArtFromConf.LinkColor = Color.Black
            End If

        Catch ex As Exception
            ' Se si è attivato anche solo un errore ferma tutto
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub
End Class
