' Builds the order-entry window for a retail purchase order and wires it to in-memory tables and
' to the database. The constructor first formats each grid, then binds it to its own DataTable. It
' then settles the order parameters, fills the lookup grids and applies the general settings, so
' the fill routines run after the supplier, order type and order fields are set. Closing is gated
' by the _chiudi flag, which only the exit button sets. The keypress helpers filter numeric typing
' in text boxes, and the multi-supplier tooltip is read from a stored procedure each time the
' mouse enters that cell.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Drawing.Printing
Imports System.Security.Cryptography

Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form

#Region " Declare"

#Region " Dichiarazione delle variabili"

    ''' <summary>
    ''' FormClosing cancels every close while this is False, and only esci_Click sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' Stays empty, together with the supplier "TUTTI" and number 0, unless the constructor
    ''' receives a non-empty order code.
    ''' </summary>
    Friend _codOrdine As String = ""
    Private _codFornitore As String = ""
    Private _numeroOrdine As Long = 0

#End Region

#Region " Variabili per il riempimento delle griglie "
    'fornitori
    Dim TABELLAFORNITORI As New DataTable("TABELLAFORNITORI")
    'tipiOrdine
    Dim TABELLATIPOORDINE As New DataTable("TABELLATIPOORDINE")
    'Ordini
    Dim TABELLAORDINE As New DataTable("TABELLAORDINE")
    'Dettaglio Ordini
    Dim TABELLARIGHE As New DataTable("TABELLARIGHE")
    ''' <summary>
    ''' Backs the alternate rows grid, which the constructor and Load both hide, leaving the
    ''' standard rows grid in use at start.
    ''' </summary>
    Dim TABELLARIGHEMAXI As New DataTable("TABELLARIGHEMAXI")
    'UNITA
    Dim TABELLAUNITA As New DataTable("TABELLAUNITA")
    'Selezione cliente
    Dim TABELLACLIENTI As New DataTable("TABELLACLIENTI")
    'Tabellaa ricerca per descrizione
    Dim TABELLARICERCADESC As New DataTable("TABELLARICDESC")
    'Tabellaa ricerca per codice
    Dim TABELLARICERCACOD As New DataTable("TABELLARICCOD")

    'Tabella Layout Griglia Prodotti Nuovo Ordine
    Dim TABELLALAYOUT As New DataTable("TABELLALAYOUT")

#End Region

#Region " Variabili Associate alle Griglie Remote Control"

#End Region

#Region " Dichiarazione delle variabili Pubbliche"
    Private _decimaliPrz As Integer = 0
    Private _decimaliQta As Integer = 0
    Private _ggVenditaStatistica As Integer = 0                      'Imposta dello statitisco vendita
    Private _tipoGgVenditaStatistica As Boolean = False             'Imposta tipologia statistica lavorazione
    Private _cartellaPDF As String = ""
    Private _invioNewProdottiTabacchi As String = ""
    Private _codFornitoreOnlyNumeric As Boolean = False
    Private _nextRigaForFocusBeforeDelete As Long = -1
    Private _focusOnRicercaEnable As Boolean = False 'Indica se dopo l'aggiunta nuovo articolo va selezionata la ricerca automatica
    Private _buttonPressedOnCellGridForFocus As Int32 = Keys.Enter
    Private _aumentoOrdinePerc As Decimal = 0 'Perncetuale selezionata da Libreria_Impostazioni
    Private _rigaMultipla As Integer = -1
    Private _rigaMultiplaGestioneQTA As Integer = 0
    Private _codCliente As String = ""
    Private _indexRowForBackColorCell As Integer = -1
    Private _indexColumnForBackColorCell As Integer = -1
    Private _calcoloPrezzi As Integer = -1
    Private _calcoloPrezziPerc As Decimal = 0
    Private _abilitaMultiFornitori As Boolean = True
    Private _disabilitaRicInsNewProdotti As Boolean = False
    Private _codCausale As String = String.Empty
    Private _scontoAssoluto As Decimal = 0
    Private _scontoperc As Decimal = 0
    Private _przAcqNetto As Decimal = 0
    Private _selezionaConfByEanSingolo As Boolean = False

#End Region

#Region " Prorpieta' private associate alle colonne pubbliche "

    Private _ordinamento As Integer = 0
    Private _ordinamentoCrescente As Boolean = False
    ''' <summary>
    ''' Permette di annullare la Chiusura forzatamente al termine invioTCP verso la Centrale, se non è ricevuta la conferma di ricezione
    ''' </summary>
    ''' <remarks></remarks>
    Private _spedisciOk As Boolean = False
    Private _erroreInRicezione As Boolean = False

#End Region

#Region " Funzione CheckOnlyNumericInTextBoxDecimalSeparator "
    Private _key As String = "<ENCRYPTION_KEY>"
    Private _iv As String = "<ENCRYPTION__IV>"
#End Region



#End Region 'Completata

#Region " Form Designer "

#Region " Identificazione dei Controlli "


#End Region

#End Region 'Completata

#Region " Creazione Form "

    ''' <summary>
    ''' The grids are formatted before any DataSource is assigned. The form is placed and scaled
    ''' before data is loaded, and every error raised here is reported through Msg.Err and not
    ''' rethrown, so a failed step can leave the form only partly set up.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As System.Windows.Forms.Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String, ByVal codFornitore As String, numeroOrdine As Long)
        MyBase.New()
        Try
            Call InitializeComponent() 'E' NECESSARIA PER IL FORM DESIGNER.

            formattagrigliaFornitori()
            formattagrigliatipiOrdine()
            formattagriglianumeriOrdine()
            formattagrigliaRighe()
            formattagrigliaRigheMaxi()
            formattagrigliaClienti()
            formattagrigliaUnita()
            formattagrigliaRicercaXDescrizione()
            formattagrigliaRicercaXCodiceFornitore()

            Me._chiamante = chiamante
            Me._contenitoreMDI = contenitoreMDI
            Me._offsetMDIX = offsetMDIX
            Me._offsetMDIY = offsetMDIY

            ' 1018 x 652 is the design size, and the same pair is passed as the last two arguments
            ' of the rescaler.
            With Me
                .Width = 1018
                .Height = 652
                .Font = New System.Drawing.Font(.Font.FontFamily, Convert.ToSingle(8.25), .Font.Style)
            End With

            ' Inside an MDI container the form sits at the container's origin; standalone it opens
            ' at a fixed offset.
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.Location = New System.Drawing.Point(0, 0)
            Else
                Me.Location = New System.Drawing.Point(88, 55)
            End If
            If Not IsNothing(Me._contenitoreMDI) Then
                Me.MdiParent = Me._contenitoreMDI
            Else
                ' Without a container the MDI offsets are zeroed, so the rescaler below adds
                ' nothing to the title and border sizes.
                Me._offsetMDIX = 0
                Me._offsetMDIY = 0
            End If

            '****** RIDIMENSIONAMENTO FORM
            Me._CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                          1024, _
                                                          768, _
                                                          Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + Me._offsetMDIY, _
                                                          Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + Me._offsetMDIX, _
                                                          Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                          Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                          Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                          1018, _
                                                          652)


            CaricaImmagini()
            CaricaTesti()

            If Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Release Then
            End If

            ' Today at midnight. Example: on 15 August the start date becomes 15 February;
            ' AddMonths clamps the day, so 31 August gives the last day of February.
            Dim dataOggiDateMonth As New Date(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            Me._dtp_dal.Value = dataOggiDateMonth.AddMonths(-6).Date

            ' The handler is attached only after the initial value is set, so that assignment does
            ' not run _dtpDal_ValueChanged.
            AddHandler Me._dtp_dal.ValueChanged, AddressOf _dtpDal_ValueChanged


            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID FORNITORI
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_fornitori.DataSource = TABELLAFORNITORI

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID TIPOORDINE
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_TipoOrdini.DataSource = TABELLATIPOORDINE

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID NUMERI
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_numero.DataSource = TABELLAORDINE

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID RIGHE
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_righe.DataSource = TABELLARIGHE

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID RIGHE MAXI
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_righeMAXI.DataSource = TABELLARIGHEMAXI
            Me._dgv_righeMAXI.Visible = False

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID CLIENTI
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_clienti.DataSource = TABELLACLIENTI

            Me._dgv_unita.DataSource = TABELLAUNITA

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID RICERCA PER DESCRIZIONE
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_ListaXDescrizione.DataSource = TABELLARICERCADESC

            '--------------------------------------------------------------------------------------------------------------------------
            ' GRID RICERCA PER CODICE FORNITORE
            '--------------------------------------------------------------------------------------------------------------------------
            Me._dgv_ListaXCodiceFornitore.DataSource = TABELLARICERCACOD

            '***************
            ' Parametri passati

            ' Fornitore
            Me._codFornitore = "TUTTI"
            ' TipoOrdine
            Me._tipoOrdine = 0
            ' Ordine - null
            Me._codOrdine = ""

            ' Numero Ordine 
            Me._numeroOrdine = 0

            ' AssegnaParamtri
            If codOrdine <> "" Then
                ' Caller values are used only when an order code is given; otherwise codFornitore
                ' and numeroOrdine are ignored. Example: ("", "F01", 7) still opens on supplier
                ' "TUTTI", order 0.
                Me._codFornitore = codFornitore
                Me._codOrdine = codOrdine
                Me._numeroOrdine = numeroOrdine
            End If


            ' These fills run after the order fields above are assigned.
            riempiGrigliaFornitori()
            riempiGrigliaTipoOrdine()
            riempiGrigliaNumeroOrdine()
            riempiGrigliaClienti()
            riempiGrigliaUnita()

            selectImpostazioniGenerali()
            abilitaControlli()

            ' Focus starts on the barcode box, and _lastNameControlFocus records it as the last
            ' focused control.
            Me._txt_barcode.Focus()
            Me._lastNameControlFocus = Me._txt_barcode

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Caricamento Risorse "

    Private Sub CaricaImmagini()
        Try
            With Me

            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Entrata e Uscita Form "

    ''' <summary>
    ''' The flag is set before Close so that FormClosing lets this close through.
    ''' </summary>
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            Me._chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close not started by the exit button, for example the title-bar close box.
    ''' </summary>
    Private Sub A190_New_Ordini_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If Not Me._chiudi Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and then asks F_Application.Clean_GC to collect; a False result is
    ''' turned into an exception so it gets reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Me._CLSrescaleForm.Dispose()
            Me._CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region


#Region " Load "

    ''' <summary>
    ''' Returns True for Nothing or DBNull.Value. Or evaluates both tests, which is harmless here.
    ''' </summary>
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        IsNothingOrIsDBNull = False

        Try
            IsNothingOrIsDBNull = (IsNothing(obj) Or IsDBNull(obj))
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' On load the standard rows grid is shown and enabled, the alternate grid is hidden and
    ''' disabled, and the delete counter box is reset to "0" on white.
    ''' </summary>
    Private Sub A190_New_Ordini_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me._dgv_righe.Visible = True
            Me._dgv_righe.Enabled = True
            Me._dgv_righeMAXI.Visible = False
            Me._dgv_righeMAXI.Enabled = False

            Me._bn_ImportExport.Visible = False
            Me._txt_totalRowForDelete.BackColor = Color.White
            Me._txt_totalRowForDelete.Text = "0"
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " Funzioni Controlli "

#Region " Numeric"
    ''' <summary>
    ''' Filters one KeyPress for integer input. Any rejected key is turned into code 0, a beep is
    ''' sounded, and the function returns False. Otherwise it returns True, and the (possibly
    ''' changed) character is written back into e.KeyChar.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        consentiSoloNumeriInteri = False

        Try
            Dim t As TextBox
            Dim KeyAscii As Short

            t = CType(sender, System.Windows.Forms.TextBox)
            KeyAscii = Microsoft.VisualBasic.Asc(e.KeyChar)

            ' Keeps only digits 48-57, backspace (8), control code 24 and the minus sign; any
            ' other character becomes 0.
            If (KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 _
                And Not e.KeyChar = "-") Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            '' se non consentito immettere segno... blocco il tasto meno ( - )
            If KeyAscii = 45 And Not segno Then KeyAscii = 0

            '' se il segno dev'essere per forza nella prima posizione
            '' (ovvero non sia stato precedentemente digitato)...
            '' blocco il tasto meno ( - )

            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then KeyAscii = 0

            ' A leading zero is refused unless consentiZeroFirstchar is set. A second zero typed
            ' right after a leading zero is also refused. Example: text "0" with the caret at 1,
            ' typing 0 is rejected, so "00" cannot form.
            If t.SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then KeyAscii = 0
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then KeyAscii = 0


            ' The length limit is checked only when nothing is selected, because typing over a
            ' selection replaces characters and does not add one.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)

            If KeyAscii = 0 Then Call Beep()

            If KeyAscii <> 0 Then consentiSoloNumeriInteri = True

            e.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Decimal version of the integer filter, using a comma as the separator. With its defaults it
    ''' applies no length or decimal limits, refuses the minus sign and allows a leading zero.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, Optional ByVal limiteImmissioneCaratteri As Short = -1, Optional ByVal limiteImmissioneDecimali As Short = -1, Optional ByVal segno As Boolean = False, Optional ByVal consentiZeroFirstchar As Boolean = True) As Boolean
        consentiSoloNumeriDecimali = False

        Try
            Dim t As TextBox
            Dim KeyAscii As Short
            t = CType(sender, System.Windows.Forms.TextBox)

            KeyAscii = Microsoft.VisualBasic.Asc(e.KeyChar)

            If (KeyAscii < 48 And KeyAscii <> 24 _
                And KeyAscii <> 8 And Not e.KeyChar = "." _
                And Not e.KeyChar = "," And Not e.KeyChar = "-") Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If

            ' A typed dot is turned into a comma (44), so both keys produce the same separator.
            If e.KeyChar = "." Then KeyAscii = 44

            '' Se il primo carattere digitato è la virgola...
            '' blocco il tasto virgola (0)
            If KeyAscii = 44 And t.SelectionStart = 0 Then
                KeyAscii = 0
            End If

            '' Se la virgola è già stata digitata e si prova a inserire una seconda 
            '' virgola in un qualunque punto della stringa...
            '' blocco il tasto virgola (0)
            If KeyAscii = 44 And t.Text.IndexOf(",") > 0 Then KeyAscii = 0

            '' se non consentito immettere segno... blocco il tasto meno ( - )
            If KeyAscii = 45 And Not segno Then KeyAscii = 0

            '' se il segno dev'essere per forza nella prima posizione
            '' (ovvero non sia stato precedentemente digitato)...
            '' blocco il tasto meno ( - )

            If t.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If

            If KeyAscii = 45 And t.Text.IndexOf("-") >= t.SelectionLength Then KeyAscii = 0

            If t.SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then KeyAscii = 0
            If t.SelectionStart = 1 And KeyAscii = 48 And t.Text.IndexOf("0") = 0 Then KeyAscii = 0

            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then controlloNumeroCaratteriTotali(KeyAscii, t, limiteImmissioneCaratteri)

            ' The decimal-digit limit, like the length limit, applies only when no text is
            ' selected.
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then controlloCifreDecimali(KeyAscii, t, limiteImmissioneDecimali)

            If KeyAscii = 0 Then
                Call Beep()
            End If

            If KeyAscii <> 0 Then consentiSoloNumeriDecimali = True

            e.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Rejects the key when adding one character would exceed the limit. Backspace and code 24 are
    ''' still let through. Example: a limit of 5 with "12345" typed gives 6 &gt; 5, so the next
    ''' digit is refused. The result comes back through the ByRef argument; the return value repeats
    ''' it.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        Try
            ''inserito !
            ''1
            ''1,
            ''1,5

            With t
                If (.Text.Length + 1) > limiteImmissioneCaratteri Then
                    If KeyAscii <> 24 And KeyAscii <> 8 Then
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
    ''' Two cases. If a comma is present and the caret is after it, the text from the last comma to
    ''' the end, comma included, is measured. If there is no comma and a comma is being typed, the
    ''' text after the caret, which would become the decimals, is measured.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        Try
            ''inserito !
            ''1
            ''1,
            ''1,5
            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The measured text includes the comma, so exactly limit decimals are
                        ' allowed. Example: with a limit of 2, "1,5" measures ",5" = 2 and the
                        ' next digit is accepted; "1,55" measures 3 > 2 and a third digit is
                        ' refused.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    If KeyAscii = 44 Then
                        ' Example: "12345" with the caret at 2 and a limit of 2 leaves "345",
                        ' which is 3 digits > 2, so the comma is refused there.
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


    ''' <summary>
    ''' Write-only entry point for the customer code held in _codCliente.
    ''' </summary>
    Public WriteOnly Property CODICE_CLIENTE() As String
        Set(ByVal value As String)
            Me._codCliente = value
        End Set
    End Property


#End Region

#End Region

 
    ''' <summary>
    ''' One handler serves both rows grids. It does nothing unless the IsMultiFornitore column is
    ''' visible in at least one grid. It also does nothing when the pointer is over the header row
    ''' (RowIndex -1).
    ''' </summary>
    Private Sub _dgv_righe_CellMouseEnter(sender As Object, e As DataGridViewCellEventArgs) Handles _dgv_righeMAXI.CellMouseEnter, _dgv_righe.CellMouseEnter

        Dim _dgvRiga As DataGridView = Nothing

        Try

            If Not Me._dgv_righeMAXI.Columns("IsMultiFornitore").Visible AndAlso Not Me._dgv_righe.Columns("IsMultiFornitore").Visible Then
                Exit Sub
            End If

            If e.RowIndex = -1 Then
                Exit Sub
            End If

            _dgvRiga = CType(sender, DataGridView)

            If e.ColumnIndex = _dgvRiga.Columns("IsMultiFornitore").Index Then

                Dim cellToolTip As DataGridViewCell = _dgvRiga.Rows(e.RowIndex).Cells(e.ColumnIndex)
                Dim _tooltip As String = "Colore Cella storicizzato al momento dell'inserimento riga."
                ' The database is queried every time the pointer enters the cell. The result is
                ' split on ';' and each item becomes its own tooltip line; an empty result leaves
                ' only the fixed text followed by blank lines.
                Dim RichiedeMultiFornitore() As String = Me.returnInfoMultiForntiori(CStr(_dgvRiga.Rows(e.RowIndex).Cells("codProdotto").Value)).Split(";"c)
                Dim _stringToolTipMultiFornitore As String = String.Empty

                For Each item As String In RichiedeMultiFornitore
                    _stringToolTipMultiFornitore += item & vbNewLine
                Next

                cellToolTip.ToolTipText = _tooltip & vbNewLine & vbNewLine & _stringToolTipMultiFornitore

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            If Not IsNothing(_dgvRiga) Then
                _dgvRiga = Nothing
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Opens a RETAIL connection and runs SP_NEW_ORDINI_SELECT_MULTIFORNITORI with the product code
    ''' as NChar(16) input and an NVarChar(4000) output, then returns that output. On any error it
    ''' reports through Msg.Err and returns an empty string. The connection is killed in Finally
    ''' whether or not the call succeeded.
    ''' </summary>
    Private Function returnInfoMultiForntiori(codprodotto As String) As String
        Dim ret As String = String.Empty
        With New GestioneDB.Conn
            Try
                ' Open connection
                .ConnString = GestioneDB.CNS(GestioneDB.CNS_TYPE.RETAIL)
                .Open()

                Dim param(1) As SqlParameter
                param(0) = GestioneDB.GetPar__IN("@codprodotto", codprodotto, SqlDbType.NChar, 16)
                param(1) = GestioneDB.GetPar_OUT("@stringaResult", String.Empty, SqlDbType.NVarChar, 4000)

                ' Call
                GestioneDB.EseguiSPInTransazione(.ConnSQL, Nothing, "SP_NEW_ORDINI_SELECT_MULTIFORNITORI", param)

                ' Results
                ret = CType(param(1).Value, String)

            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, , , Libreria_Impostazioni._VG_errMode), True)
            Finally
                ' Close connection
                GestioneDB.KillConn(.ConnSQL)
            End Try
        End With

        Return ret
    End Function

End Class
