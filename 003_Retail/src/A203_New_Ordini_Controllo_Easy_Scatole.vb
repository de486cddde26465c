' Lets an operator record a box (container) against an order: the operator types or picks a
' container code with article and package quantities, saves it through a stored procedure, and
' sees the article rows and package rows the database reports as passed into that container. The
' constructor defines both grids' columns and binds them to two DataTables. The dropdown fills the
' combo box and a parallel array with the order's container codes. Picking a code, a preset
' scatola on Load, or a successful insert calls selezionaContenitore, which refills both tables
' and the quantity boxes and switches the form to update mode. Elimina deletes inside a
' transaction and resets the form, while _chiudi decides whether a user close is allowed.
Imports System.Windows.Forms

Public Class A203_New_Ordini_Controllo_Easy_Scatole
    'oggetto per ridimensionamento form
    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Const NOMEFORM As String = "A203_New_Ordini_Controllo_Easy_Scatole"
    'COSTANTE USATA PER PREFISSO ID LABEL MESSAGGI
    Const MSGPREFX As String = "XXXX"
    'form su cui va caricato questa maschera
    Dim _contenitoreMDI As Form = Nothing
    'form chiamante
    Dim _chiamante As Object = Nothing
    'dimensioni spazi nel contenitore
    Dim _offsetMDIX As Decimal = Nothing
    ''' <summary>
    ''' The offsets are added to the title height and border width passed to RidimensionamentoForm,
    ''' so the resizer accounts for the space the MDI container takes.
    ''' </summary>
    Dim _offsetMDIY As Decimal = Nothing

    '######
    Dim TABELLARIGHEART As New DataTable("TABELLARIGHE")
    Dim TABELLARIGHECONF As New DataTable("TABELLARIGHE")

    ''' <summary>
    ''' Read by the FormClosing handler; set only immediately before a Me.Close that is meant to
    ''' succeed.
    ''' </summary>
    Dim _chiudi As Boolean = False
    ''' <summary>
    ''' Code of the container being shown; empty means none is loaded. It is set by scatola, the
    ''' combo selection or an insert, and cleared by svuotaControlli. Load calls
    ''' selezionaContenitore only when it is non-empty.
    ''' </summary>
    Dim _codContenitore As String = String.Empty
    Dim _nConf As Decimal = 0
    Dim _nArt As Decimal = 0
    ''' <summary>
    ''' Order code sent as NChar(16) to every stored procedure this form calls.
    ''' </summary>
    Dim _codOrdine As String = String.Empty

    Dim _decimaliPrz As Integer
    Dim _decimaliQta As Integer

    ''' <summary>
    ''' Parallel to _cmb_contenitori.Items: index i of the combo is element i here. The array keeps
    ''' the raw database value while the combo shows the trimmed text.
    ''' </summary>
    Dim _lista_codContenitori() As String = Nothing
    ''' <summary>
    ''' Order matters: InitializeComponent creates the controls, formattagriglie defines the grid
    ''' columns, and only then are the tables bound. Any exception is shown through Msg.Err and the
    ''' form object is still returned.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String)

        ' Chiamata richiesta da Progettazione Windows Form.
        Try
            InitializeComponent()
            formattagriglie()

            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata InitializeComponent().

            'salvo in glocali le variabili passate
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' 946x566 is the design size, the same pair passed as the last two arguments to
            ' RidimensionamentoForm.
            Me.Width = (946)
            Me.Height = (566)

            'setto le proporzioni del font
            Dim dimensioneCaratteriPrincipali As Decimal = CType(8.25, Decimal)
            'carattere base
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, System.Convert.ToSingle(dimensioneCaratteriPrincipali), Me.Font.Style)

            'setto la posizione del form
            If Not IsNothing(_contenitoreMDI) Then
                ' Inside an MDI container the form sits at the top-left corner of the parent's
                ' client area.
                Me.Location = New Drawing.Point(0, 0)
            Else
                Me.Location = New Drawing.Point(20, 100)
            End If

            'setto il form sul contenitore MDI
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' Standalone forms have no MDI spacing, so the offsets are zeroed before they
                ' reach the resizer.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If


            'setto l'oggetto che si occupa del ridimensionamento della form
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _VG_SCALING_bordoWidthFTW + Me._offsetMDIX,
                                                           _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo,
                                                           946, 566)

            'carica le immagini sui bottoni
            CaricaImmagini()
            'carica le variabili nelle caption e nei tooltip
            CaricaTesti()

            _codOrdine = codOrdine

            ' The tables are still empty here, so both grids show only headers until
            ' selezionaContenitore fills them.
            _dgw_Articoli_Passati.DataSource = (TABELLARIGHEART)
            _dgw_Conf_Passate.DataSource = (TABELLARIGHECONF)

            ' Load runs later and moves the cursor to the article quantity box with Select.
            _bnInserisci.Focus()


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub CaricaImmagini()
        'carica immagini sui bottoni
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub 'fine CaricaImmagini()
    Private Sub CaricaTesti()
        'carica tutte le caption e i tooltip
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub 'fine CaricaTesti()
    ''' <summary>
    ''' Setting _chiudi before Close lets the FormClosing handler allow this close.
    ''' </summary>
    Private Sub esci_Click(sender As Object, e As EventArgs) Handles _bnEsci.Click

        Try
            _chiudi = True
            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' A user close request is cancelled unless _chiudi is True. Only ESCI and a successful insert set
    ''' it, so the window's own close box leaves the form open.
    ''' </summary>
    Private Sub Controllo_Easy(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closes for any other reason, such as the MDI parent closing or application exit, are
        ' never cancelled here.
        If _chiudi = False And e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub 'fine form_closing()
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' After this the field is Nothing, so nothing should use the resizer once the form has
            ' closed.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' A False result from Clean_GC becomes an exception, which is reported through Msg.Err
            ' like any other failure here.
            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the form to entry mode. It clears the container code and quantities and empties both
    ''' bound tables, which also empties the grids without rebinding them. It unlocks the code box
    ''' and restores the INSERISCI caption. It leaves _codOrdine and the combo's list as they are.
    ''' </summary>
    Private Sub svuotaControlli()
        Try
            _codContenitore = String.Empty
            _nConf = 0
            _nArt = 0

            ' The quantity boxes get "0" rather than empty text, which keeps the CDec conversions
            ' in InserisciContenitore parseable: CDec on an empty string throws.
            _txt_qtaConf.Text = 0
            _txt_qtArt.Text = 0
            _txt_codicescatola.Text = String.Empty
            _txt_qtaConf.Text = 0
            _txt_qtArt.Text = 0
            _cmb_contenitori.Text = String.Empty
            _txt_art.Text = 0
            _txt_conf.Text = 0
            TABELLARIGHEART.Rows.Clear()
            TABELLARIGHECONF.Rows.Clear()
            ' selezionaContenitore locks the code box; unlocking it here lets the operator type a
            ' new code.
            _txt_codicescatola.ReadOnly = False
            _bnInserisci.Text = "INSERISCI"

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' If the caller set scatola before showing the form, that container is loaded as soon as the
    ''' form loads. Errors from selezionaContenitore are caught and reported here.
    ''' </summary>
    Private Sub A203_New_Ordini_Controllo_Easy_Scatole_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            If _codContenitore <> String.Empty Then
                selezionaContenitore()
            End If

            _txt_qtArt.Select()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "controllo e normalizzazione textbox"


    ''' <summary>
    ''' KeyPress filter for integers. It works on a copy of the key code, sets it to 0 for every
    ''' rule that rejects the key, and at the end beeps, writes Chr(0) back into e.KeyChar and
    ''' returns False; accepted keys return True. A limit of -1 disables the length check.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object,
                                      ByVal e As System.Windows.Forms.KeyPressEventArgs,
                                      ByVal limiteImmissioneCaratteri As Short,
                                      ByVal segno As Boolean,
                                      ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try

            '### return value
            consentiSoloNumeriInteri = False

            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)

            KeyAscii = CType(Asc(e.KeyChar), Short)
            ' In this method the variable holds "-", so the first test below lets the minus sign
            ' through together with digits, backspace (8) and code 24.
            Dim carattereDecimale As String = "-"

            ' Codes below 48 are rejected except 8, 24 and "-"; codes above 57 are rejected. For
            ' example, "a" (97) is rejected and "5" (53) passes.
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> carattereDecimale Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            'segno (solo segno negativo)
            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            'segno (unica occorrenza presente)
            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            'segno (unica occorrenza digitabile)
            If KeyAscii = 45 And t.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If


            'se su prima cifra siginificativa è zero e consentiZeroFirstchar è falso allora scarto
            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If
            'se in seconda cifra e la prima è uno zero allora scarto
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            'controllo che il numero complessivo di posizioni numerichje, comprensive di segno, punto decimale e zeri intermedi sia rispettato
            'attivo il controllo solo se caratteriTotaliMax diverso da -1 e se la stringa non è selezionata
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            If KeyAscii = 0 Then Beep()
            If KeyAscii <> 0 Then consentiSoloNumeriInteri = True
            ' Rejected keys leave here as Chr(0), so the handler's caller sees the key replaced
            ' rather than the original character.
            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Same scheme as the integer filter, plus decimal separator handling: both "," and "." are
    ''' accepted, and "." is rewritten as a comma, code 44. A limit of -1 disables the matching
    ''' check.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object,
                                          ByVal e As System.Windows.Forms.KeyPressEventArgs,
                                          ByVal limiteImmissioneCaratteri As Short,
                                          ByVal limiteImmissioneDecimali As Short,
                                          ByVal segno As Boolean,
                                          ByVal consentiZeroFirstchar As Boolean) As Boolean
        Try


            '### return value
            consentiSoloNumeriDecimali = False

            Dim KeyAscii As Short
            Dim t As TextBox = CType(sender, TextBox)

            KeyAscii = CType(Asc(e.KeyChar), Short)
            Dim carattereDecimale As String = ","

            ' Here the minus has its own exemption, and both separator characters pass the
            ' below-48 test.
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> carattereDecimale And e.KeyChar <> "-" Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            ' After this, the later checks and the character that reaches the box treat "." as
            ' ","; for example, typing "12." produces "12,".
            If e.KeyChar = "." Then KeyAscii = 44
            '-------------------verifica substringa separatore decimali-------------------
            'impedisce che un separatore decimali possa essere digitato al primo carattere
            If KeyAscii = 44 And t.SelectionStart = 0 Then
                KeyAscii = 0
            End If

            'impedisce che il separatore decimali possa essere digitato più di una volta
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If
            '-------------------verifica substringa segno-------------------
            'segno (solo segno negativo)
            If KeyAscii = 45 And segno = False Then
                KeyAscii = 0
            End If

            'segno (unica occorrenza presente)
            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            'segno (unica occorrenza digitabile)
            If KeyAscii = 45 And t.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If

            'se su prima cifra siginificativa è zero e consentiZeroFirstchar è falso allora scarto
            If t.SelectionStart = 0 And KeyAscii = 48 And consentiZeroFirstchar = False Then
                KeyAscii = 0
            End If
            'se in seconda cifra e la prima è uno zero allora scarto
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If

            'controllo che il numero complessivo di posizioni numeriche, comprensive di segno, punto decimale e zeri intermedi sia rispettato
            'attivo il controllo solo se caratteriTotaliMax diverso da -1 e se la stringa non è selezionata
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)
            End If

            'controllo che il numero di cifre decimali sia rispettato
            'attivo il controllo solo se limiteImmissioneDecimali diverso da -1 e se la stringa non è selezionata
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)
            End If

            If KeyAscii = 0 Then Beep()
            If KeyAscii <> 0 Then consentiSoloNumeriDecimali = True
            e.KeyChar = Chr(KeyAscii)

        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Rejects any key except 8 and 24 once the text is already at the limit. KeyAscii is ByRef, so
    ''' the caller's variable changes, and the return value repeats it. Example: with a limit of 5
    ''' and text "12345", 5 + 1 &gt; 5 rejects a sixth digit, but backspace still passes.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        Try

            With t
                If .Text.Length + 1 > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then
                        KeyAscii = 0
                    End If
                End If
            End With

            Return KeyAscii

        Catch ex As Exception
            Throw ex

        End Try

    End Function

    ''' <summary>
    ''' Enforces the maximum number of decimals; like the length check, it changes the caller's
    ''' KeyAscii through ByRef.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        Try

            With t
                ' With a comma present and the caret after it, the measured substring runs from
                ' the comma to the end and includes the comma. With limit 2, "3,4" gives ",4" of
                ' length 2 and accepts a digit, while "3,45" gives ",45" of length 3 and refuses
                ' one. Without a comma, a typed comma is refused if more than limit characters
                ' follow the caret. With "1234" and the caret at 1, "234" has 3 characters and the
                ' comma is refused; with the caret at 2, "34" is accepted and gives "12,34".
                If .Text.IndexOf(",") > 0 Then
                    'se sussiste substringa interpunzione ,

                    If .SelectionStart > .Text.IndexOf(",") Then
                        'se cursore è dopo , (interpunzione)
                        If .Text.Substring(.Text.LastIndexOf(","), (.TextLength - .Text.LastIndexOf(","))).Length > limiteImmissioneDecimali Then
                            'numero cifre dopo (,) esclusa > limiteImmissioneDecimali

                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                'backdelete o canc
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    'se non esiste alcuna , (interpunzione) settata
                    If KeyAscii = 44 Then
                        'se keypressoèuna , (interpunzione)
                        If .Text.Substring(.SelectionStart, (.TextLength - .SelectionStart)).Length > limiteImmissioneDecimali Then
                            'numero cifre dopo (,) > limiteImmissioneDecimali

                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                'backdelete o canc
                                KeyAscii = 0
                            End If
                        End If
                    End If
                End If
            End With

            Return KeyAscii

        Catch ex As Exception
            Throw ex

        End Try

    End Function

#End Region


#Region "Gestione Max"

    ''' <summary>
    ''' The setter only stores the code and shows it. The rows are loaded when Load or a combo
    ''' selection calls selezionaContenitore.
    ''' </summary>
    Public Property scatola As String
        Get
            Return _codContenitore
        End Get
        Set(value As String)
            _codContenitore = value

            _txt_codicescatola.Text = _codContenitore

        End Set
    End Property

    Public Property nConf As Decimal
        Get
            Return _nConf
        End Get
        Set(value As Decimal)
            _nConf = value
            ' The format shows up to nine decimals, matching decimal(18,9), and drops trailing
            ' zeros, so 2.500000000 appears as 2.5 with the current culture's decimal separator.
            _txt_qtaConf.Text = Format(_nConf, "0.#########")
        End Set
    End Property
    Public Property nArt As Decimal
        Get
            Return _nArt
        End Get
        Set(value As Decimal)
            _nArt = value
            _txt_qtArt.Text = Format(_nArt, "0.#########")
        End Set
    End Property
    ''' <summary>
    ''' Write-only; the value is read only when building the delete procedure's parameters.
    ''' </summary>
    Public WriteOnly Property decimaliPrz As Integer
        Set(value As Integer)
            _decimaliPrz = value
        End Set
    End Property
    Public WriteOnly Property decimaliQta As Integer
        Set(value As Integer)
            _decimaliQta = value
        End Set
    End Property


    ''' <summary>
    ''' Gives each grid four read-only columns bound by DataPropertyName. Each grid is configured in
    ''' its own Try, and a failure on the package grid exits before the article grid is configured.
    ''' </summary>
    Private Sub formattagriglie()
        Try

            'con rule
            With Me._dgw_Conf_Passate

                '####################
                '###################################################
                'select contenitore conf
                '@codContenitore varchar(400),
                '@qtaArt decimal(18,9) OUTPUT,
                '@qtaConf decimal(18,9) OUTPUT,
                '@codOrdine nchar(16),                    
                '@tipo tinyint,                                               --0 articolo 1 conf
                '@qtaArtSum decimal(18,9) = -1 OUTPUT,    --corrisponde a -1 (rappresenta che il parametro non è stato valorizzato) che corrisponde alla @qtaArt "Da ordinare"
                '@qtaConfSum decimal(18,9) = -1 OUTPUT   --corrisponde a -1 (rappresenta che il parametro non è stato valorizzato) che corrisponde alla @qtaConf "Da ordinare"


                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False

                Dim _colqta As New DataGridViewTextBoxColumn
                With _colqta
                    .Visible = True
                    .HeaderText = "Qta Passata"
                    ' The package grid reads its passed quantity from a field named QTA and
                    ' formats it to nine optional decimals; the article grid uses qta and no
                    ' format.
                    .DataPropertyName = "QTA"
                    .Name = "QTA"
                    .Width = 60
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .ReadOnly = True
                    .ValueType = GetType(Decimal)
                    .DefaultCellStyle.Format = "0.#########"
                    .CellTemplate.Style.BackColor = Color.LightGreen

                End With

                Dim _colcodice As New DataGridViewTextBoxColumn
                With _colcodice
                    .Visible = True
                    .HeaderText = "Codice"
                    .DataPropertyName = "CODFORN"
                    .Name = "CODFORN"
                    .Width = 100
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(String)
                End With

                Dim _coldescrizione As New DataGridViewTextBoxColumn
                With _coldescrizione
                    .Visible = True
                    .HeaderText = "Descrizione"
                    .DataPropertyName = "DESCRIZIONE"
                    .Name = "DESCRIZIONE"
                    .Width = 240
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(String)

                End With
                Dim _colqtaddsc As New DataGridViewTextBoxColumn
                With _colqtaddsc
                    .Visible = True
                    .HeaderText = "Qta Richiesta"
                    .DataPropertyName = "QTARICHIESTA"
                    .Name = "QTARICHIESTA"
                    .Width = 60
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(Decimal)
                    .CellTemplate.Style.BackColor = Color.Gold

                End With

                ' The order of Add sets the display order: Qta Richiesta, Qta Passata, Codice,
                ' Descrizione, not the order the columns are declared in.
                Me._dgw_Conf_Passate.Columns.Add(_colqtaddsc)
                Me._dgw_Conf_Passate.Columns.Add(_colqta)
                Me._dgw_Conf_Passate.Columns.Add(_colcodice)
                Me._dgw_Conf_Passate.Columns.Add(_coldescrizione)

                ' Turning off header-click sorting keeps the rows in the order the procedure
                ' returns them.
                For Each C As DataGridViewColumn In Me._dgw_Conf_Passate.Columns
                    C.SortMode = DataGridViewColumnSortMode.NotSortable

                Next

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            ' Exit Sub here leaves the article grid without columns.
            Exit Sub
        End Try
        Try


            'con rule
            With Me._dgw_Articoli_Passati

                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False


                ' Mirrors the package grid's passed quantity column, but binds to qta and sets no
                ' display format.
                Dim C_qta As New DataGridViewTextBoxColumn
                With C_qta
                    .Visible = True
                    .HeaderText = "Qta Passata"
                    .DataPropertyName = "qta"
                    .Name = "qta"
                    .Width = 60
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .ReadOnly = True
                    .ValueType = GetType(Decimal)
                    .CellTemplate.Style.BackColor = Color.LightGreen

                End With

                Dim C_codice As New DataGridViewTextBoxColumn
                With C_codice
                    .Visible = True
                    .HeaderText = "Codice"
                    .DataPropertyName = "CODFORN"
                    .Name = "CODFORN"
                    .Width = 100
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(String)

                End With

                Dim C_descrizione As New DataGridViewTextBoxColumn
                With C_descrizione
                    .Visible = True
                    .HeaderText = "Descrizione"
                    .DataPropertyName = "DESCRIZIONE"
                    .Name = "DESCRIZIONE"
                    .Width = 240
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(String)

                End With

                Dim C_qtaddsc As New DataGridViewTextBoxColumn
                With C_qtaddsc
                    .Visible = True
                    .HeaderText = "Qta Richiesta"
                    .DataPropertyName = "QTARICHIESTA"
                    .Name = "QTARICHIESTA"
                    .Width = 60
                    .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                    .CellTemplate.Style.Format = ""
                    .ReadOnly = True
                    .ValueType = GetType(Decimal)
                    .CellTemplate.Style.BackColor = Color.Gold

                End With

                ' Same display order as the package grid.
                Me._dgw_Articoli_Passati.Columns.Add(C_qtaddsc)
                Me._dgw_Articoli_Passati.Columns.Add(C_qta)
                Me._dgw_Articoli_Passati.Columns.Add(C_codice)
                Me._dgw_Articoli_Passati.Columns.Add(C_descrizione)

                For Each C As DataGridViewColumn In Me._dgw_Articoli_Passati.Columns
                    C.SortMode = DataGridViewColumnSortMode.NotSortable

                Next

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Exit Sub
        End Try


    End Sub

#End Region

    ''' <summary>
    ''' Only resets the form; nothing is written to the database.
    ''' </summary>
    Private Sub _bn_Ripulisci_Click(sender As Object, e As EventArgs) Handles _bn_Ripulisci.Click

        Try
            svuotaControlli()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless a container is loaded. The code sent to the procedure is read from the
    ''' text box, which selezionaContenitore has filled with _codContenitore and locked.
    ''' </summary>
    Private Sub _bnElimina_Click(sender As Object, e As EventArgs) Handles _bnElimina.Click

        If _codContenitore = String.Empty Then Exit Sub

        Dim sqlnewconnection As New SqlClient.SqlConnection
        Dim sqlnewtransaction As SqlClient.SqlTransaction = Nothing

        Try
            sqlnewconnection.ConnectionString = GestioneDB.CNS(0)
            sqlnewconnection.Open()
            ' The delete runs in a RepeatableRead transaction that is committed only after @msg
            ' comes back empty.
            sqlnewtransaction = sqlnewconnection.BeginTransaction(IsolationLevel.RepeatableRead)
            '######################################################################################

            Dim params(6) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            params(1) = GestioneDB.GetPar__IN("@codContenitore", _txt_codicescatola.Text.Trim, SqlDbType.VarChar, 400)
            params(2) = GestioneDB.GetPar__IN("@decimali", _decimaliPrz, SqlDbType.Int, 0)
            params(3) = GestioneDB.GetPar__IN("@decimaliQta", _decimaliQta, SqlDbType.Int, 0)
            params(4) = GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.VarChar, 400)
            ' The question is shown at this point, with the connection and transaction already
            ' open; the answer is passed as the bit @ripristinaQta.
            params(5) = GestioneDB.GetPar__IN("@ripristinaQta", Msg.Question("Vuoi Ripristinare le Qta passate nel contenitore anche nell'ordine ?", True, 0), SqlDbType.Bit, 0)
            params(6) = GestioneDB.GetPar__IN("@codiceOperatore", Operatore._codice, SqlDbType.NChar, 16)

            GestioneDB.EseguiSPInTransazione(sqlnewconnection,
                                             sqlnewtransaction,
                                             "SP_NEW_ORDINI_DELETE_ANAGRAFICA_CONTENITORI",
                                             params,
                                             0)

            ' A non-empty @msg from the procedure is turned into an exception, so the Catch rolls
            ' back and shows that text; an empty @msg means success.
            If CStr(params(4).Value) <> String.Empty Then
                Throw New Exception(CType(params(4).Value, String))
            End If

            sqlnewtransaction.Commit()

            ' After the commit the form returns to entry mode.
            svuotaControlli()

        Catch ex As Exception
            ' A failure before BeginTransaction leaves the transaction Nothing, so there is
            ' nothing to roll back.
            If Not IsNothing(sqlnewtransaction) Then sqlnewtransaction.Rollback()
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            sqlnewtransaction = Nothing
            ' The connection is released on both the success and failure paths.
            GestioneDB.KillConn(sqlnewconnection)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the container, reloads it from the database and closes. The same insert procedure
    ''' runs whether the caption reads INSERISCI or AGGIORNA. If InserisciContenitore throws, the
    ''' reload and close are skipped and the form stays open with the error shown.
    ''' </summary>
    Private Sub _bnInserisci_Click(sender As Object, e As EventArgs) Handles _bnInserisci.Click

        Try
            If _txt_codicescatola.Text.Trim = String.Empty Then Exit Sub

            InserisciContenitore()
            ' selezionaContenitore reads _codContenitore, so it must be set from the trimmed code
            ' before the call.
            _codContenitore = _txt_codicescatola.Text.Trim
            selezionaContenitore()

            If _codContenitore <> String.Empty Then
                ' The public properties then hold the values just reloaded from the database.
                _chiudi = True
                Me.Close()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Sends the order, the trimmed code and both quantity boxes to the insert procedure without a
    ''' transaction. CDec throws on text that is not numeric in the current culture, and the
    ''' exception is rethrown for _bnInserisci_Click to report.
    ''' </summary>
    Private Sub InserisciContenitore()
        Dim SQLnewConnection As New SqlClient.SqlConnection

        Try

            SQLnewConnection.ConnectionString = GestioneDB.CNS(0)
            SQLnewConnection.Open()

            Dim parametriSP(3) As SqlClient.SqlParameter
            parametriSP(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            parametriSP(1) = GestioneDB.GetPar__IN("@codContenitore", _txt_codicescatola.Text.Trim, SqlDbType.VarChar, 400)
            parametriSP(2) = GestioneDB.GetParDecimal__IN("@qtaContenitoreArt", CDec(_txt_qtArt.Text), 18, 9, 0)
            parametriSP(3) = GestioneDB.GetParDecimal__IN("@qtaContenitoreConf", CDec(_txt_qtaConf.Text), 18, 9, 0)

            GestioneDB.EseguiSPInTransazione(SQLnewConnection,
                                                          Nothing,
                                                          "SP_NEW_ORDINI_INSERT_ANAGRAFICA_CONTENITORI",
                                                          parametriSP,
                                                          0)

            ' On the insert path, selezionaContenitore sets the caption to AGGIORNA again right
            ' after this.
            _bnInserisci.Text = "INSERISCI"
        Catch ex As Exception
            Throw ex
        Finally
            ' The connection is released whether the insert succeeded or not.
            GestioneDB.KillConn(SQLnewConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the code box runs the same path as clicking Inserisci; that handler does not use
    ''' its sender or event arguments.
    ''' </summary>
    Private Sub _txt_codicescatola_KeyDown(sender As Object, e As KeyEventArgs) Handles _txt_codicescatola.KeyDown

        Try
            If e.KeyCode = Keys.Enter Then
                _bnInserisci_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the list each time the list opens. The array and the items are cleared together so
    ''' their indexes stay aligned.
    ''' </summary>
    Private Sub _cmb_contenitori_DropDown(sender As Object, e As EventArgs) Handles _cmb_contenitori.DropDown
        Dim newSQLConnection As New SqlClient.SqlConnection
        Dim SQLreader As SqlClient.SqlDataReader = Nothing
        _lista_codContenitori = Nothing
        Me._cmb_contenitori.Items.Clear()

        Try

            newSQLConnection.ConnectionString = GestioneDB.CNS(0)
            newSQLConnection.Open()
            '######################################################################################

            Dim params(0) As SqlClient.SqlParameter
            params(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)

            GestioneDB.FillReaderBySPInTransazione(newSQLConnection,
                                                      Nothing,
                                                      "SP_NEW_ORDINI_SELECT_CONTENITORI",
                                                      params,
                                                      SQLreader)

            ' Each row grows the array by one and fills the new last slot from column 0. The combo
            ' gets the trimmed value and the array keeps the raw one.
            While SQLreader.Read
                aggiungiElementoMatriceStringhe(_lista_codContenitori)
                _lista_codContenitori(UBound(_lista_codContenitori)) = CType(SQLreader(0), String)
                Me._cmb_contenitori.Items.Add(Trim(CType(SQLreader(0), String)))
            End While


            ' The reader is closed explicitly only on success; the Finally block closes the
            ' connection in every case.
            SQLreader.Close()
            SQLreader = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(newSQLConnection)
        End Try

    End Sub

    ''' <summary>
    ''' SelectedIndex indexes straight into _lista_codContenitori, which works because the DropDown
    ''' handler filled both lists in the same loop.
    ''' </summary>
    Private Sub _cmb_contenitori_selected(sender As Object, e As EventArgs) Handles _cmb_contenitori.SelectedIndexChanged

        Try

            If Me._cmb_contenitori.SelectedIndex > -1 Then
                _codContenitore = _lista_codContenitori(Me._cmb_contenitori.SelectedIndex)

                If _codContenitore <> String.Empty Then
                    ' Exceptions rethrown by selezionaContenitore are reported here.
                    selezionaContenitore()
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub selezionaContenitore()
        Dim SQLnewConnection As New SqlClient.SqlConnection

        Try
            TABELLARIGHEART.Rows.Clear()

            SQLnewConnection.ConnectionString = GestioneDB.CNS(0)
            SQLnewConnection.Open()

            Dim parametriSP(6) As SqlClient.SqlParameter
            parametriSP(0) = GestioneDB.GetPar__IN("@codContenitore", _codContenitore, SqlDbType.VarChar, 400)
            parametriSP(1) = GestioneDB.GetParDecimal_OUT("@qtaArt", 0D, 18, 9, 0)
            parametriSP(2) = GestioneDB.GetParDecimal_OUT("@qtaConf", 0D, 18, 9, 0)
            parametriSP(3) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            parametriSP(4) = GestioneDB.GetPar__IN("@tipo", 0, SqlDbType.TinyInt, 0)
            parametriSP(5) = GestioneDB.GetParDecimal_OUT("@qtaArtSum", 0D, 18, 9, 0)
            parametriSP(6) = GestioneDB.GetParDecimal_OUT("@qtaConfSum", 0D, 18, 9, 0)

            GestioneDB.FillDataTableBySPInTransazione(SQLnewConnection,
                                       Nothing,
                                       "SP_NEW_ORDINI_SELECT_CONTENITORE",
                                       parametriSP,
                                       TABELLARIGHEART)
            ' Setting the data source to Nothing and back makes the grid rebind to the refilled
            ' table.
            _dgw_Articoli_Passati.DataSource = Nothing : _dgw_Articoli_Passati.DataSource = TABELLARIGHEART


            TABELLARIGHECONF.Rows.Clear()

            Dim parametriSPC(6) As SqlClient.SqlParameter
            parametriSPC(0) = GestioneDB.GetPar__IN("@codContenitore", _codContenitore, SqlDbType.VarChar, 400)
            parametriSPC(1) = GestioneDB.GetParDecimal_OUT("@qtaArt", 0D, 18, 9, 0)
            parametriSPC(2) = GestioneDB.GetParDecimal_OUT("@qtaConf", 0D, 18, 9, 0)
            parametriSPC(3) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            parametriSPC(4) = GestioneDB.GetPar__IN("@tipo", 1, SqlDbType.TinyInt, 0)
            parametriSPC(5) = GestioneDB.GetParDecimal_OUT("@qtaArtSum", 0D, 18, 9, 0)
            parametriSPC(6) = GestioneDB.GetParDecimal_OUT("@qtaConfSum", 0D, 18, 9, 0)

            GestioneDB.FillDataTableBySPInTransazione(SQLnewConnection,
                                       Nothing,
                                       "SP_NEW_ORDINI_SELECT_CONTENITORE",
                                       parametriSPC,
                                       TABELLARIGHECONF)
            _dgw_Conf_Passate.DataSource = Nothing : _dgw_Conf_Passate.DataSource = TABELLARIGHECONF

            '###########################################################
            _nArt = CDec(parametriSP(1).Value)
            _nConf = CDec(parametriSP(2).Value)
            ' _nArt and _nConf are set from the @tipo 0 call's outputs. The property setters are
            ' not used for this, so the boxes are written explicitly.
            _txt_codicescatola.Text = _codContenitore
            _txt_qtaConf.Text = Format(_nConf, "0.#########")
            _txt_qtArt.Text = Format(_nArt, "0.#########")

            ' The totals come from the second call's sum outputs, formatted to nine optional
            ' decimals like the other quantities.
            _txt_art.Text = Format(CType(parametriSPC(5).Value, Decimal), "0.#########") ' somma qta art cod ordine
            _txt_conf.Text = Format(CType(parametriSPC(6).Value, Decimal), "0.#########") ' somma qta conf cod ordine


            ' From here on an insert rewrites this same container. The locked code box prevents
            ' switching codes until svuotaControlli unlocks it.
            _bnInserisci.Text = "AGGIORNA"
            _txt_codicescatola.ReadOnly = True
            '- deseleziono il corrente

            Me._dgw_Articoli_Passati.ClearSelection()
            Me._dgw_Conf_Passate.ClearSelection()

        Catch ex As Exception
            ' Callers report the error; the Finally still closes the connection.
            Throw ex
        Finally
            GestioneDB.KillConn(SQLnewConnection)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one slot and keeps the existing values; a Nothing array becomes a
    ''' one-element array. Example: three elements have UBound 2, so the array is resized to UBound
    ''' 3 and the new last slot is empty.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim newUbound As Integer = 0
        If Not IsNothing(matriceStringhe) Then
            newUbound = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(newUbound)
    End Sub

    ''' <summary>
    ''' Linear search that returns the index of the first element equal to the value, or -1 when the
    ''' array is Nothing or has no match. Values are compared as stored, so padded codes must match
    ''' their padding.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim posizione As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If matriceStringhe(i) = elementoDaCercare Then
                    posizione = i
                    Exit For
                End If
            Next
        End If

        Return posizione
    End Function

End Class
