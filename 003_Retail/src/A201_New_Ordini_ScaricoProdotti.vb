' Lets the user set how much of each line of one order is unloaded, then turns the chosen
' quantities into a receipt for a selected customer. The order lines live in the database: each
' change to the Qta Evasa column, each button toggle and the select-all box is sent at once
' through gestioneRiga, which updates the line and returns new weight and quantity totals. The
' customer combo can reload the grid restricted to one customer. The unload button reads the
' stored lines back through RighedaProcessare, drives the caller's receipt methods on a dedicated
' account, and then closes each line with the receipt code. The shared fields _qta and
' _editRigaCorpoOrdine link the begin-edit and end-edit handlers, and the form closes only through
' esci_Click.
#Region "Imports"

Imports System.ComponentModel
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.IO.File

#End Region

''' <summary>
''' Form opened with an order code and a quantity-decimals count; _bnScarico_Click casts the caller
''' to A010_Principale, so the unload works only when the form was opened by one.
''' </summary>
Public Class A201_New_Ordini_ScaricoProdotti

#Region "Objects and variables"

    ''' <summary>
    ''' Rescaling helper built in the constructor and disposed in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing
    Private Const NOMEFORM As String = "A201_New_Ordini_ScaricoProdotti"
    Private Const MSGPREFX As String = "XXXX"
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Object that opened the form; _bnScarico_Click casts it to A010_Principale for every receipt
    ''' step, so any other type makes the unload fail at the first cast.
    ''' </summary>
    Private _chiamante As Object = Nothing
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing
    ''' <summary>
    ''' Set only by esci_Click; FormClosing cancels every close request while it is False.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Rows bound to _dgv_righe and refilled by riempiGrigliaRigheOrdine; its column names must
    ''' match the DataPropertyName values in formattagrigliaRighe, because AutoGenerateColumns is
    ''' off.
    ''' </summary>
    Private TABELLARIGHE As New DataTable("TABELLARIGHE")
    ''' <summary>
    ''' Order code passed as the key to every stored procedure in this form; it is set in the
    ''' constructor before Load runs.
    ''' </summary>
    Private _codOrdine As String = ""
    ''' <summary>
    ''' Maximum number of digits after the comma accepted while typing a Qta Evasa value.
    ''' </summary>
    Private _decimaliQta As Integer = 0
    ''' <summary>
    ''' True from CellbeginEdit until the end of CellEndEdit; CellEndEdit calls gestioneRiga only
    ''' while it is set.
    ''' </summary>
    Private _editRigaCorpoOrdine As Boolean = False
    ''' <summary>
    ''' Qta Evasa of the row being edited, captured in CellbeginEdit and replaced by gestioneRiga
    ''' only when the database accepts the change; CellEndEdit writes it back into the cell on exit,
    ''' so a rejected change shows the old value again.
    ''' </summary>
    Private _qta As Decimal = 0
    ''' <summary>
    ''' Shared text with the weight and lot totals, filled just before the receipt is built and
    ''' emptied again in the Finally block of _bnScarico_Click.
    ''' </summary>
    Public Shared _note As String = String.Empty
    ''' <summary>
    ''' When True, _bnScarico_Click refuses any row whose Qta Evasa exceeds Qta Arrivata;
    ''' _bnNoControlQta_Click toggles it.
    ''' </summary>
    Private _enabledQtaControl As Boolean = True
    ''' <summary>
    ''' Customer codes kept parallel to the combo items: index i holds the code of combo item i, and
    ''' index 0 is the empty entry.
    ''' </summary>
    Private _listaClienti As String() = Nothing
    ''' <summary>
    ''' Code of the customer chosen in the combo; empty means no customer, which blocks the unload.
    ''' </summary>
    Private _codCliente As String = String.Empty
    ''' <summary>
    ''' Shared flag checked right after the account is closed in _bnScarico_Click; when it is True
    ''' the receipt is abandoned, and Finally sets it back to False.
    ''' </summary>
    Public Shared _annullaScontrino As Boolean = False

#End Region

#Region "Form Setup"

    ''' <summary>
    ''' The columns are built before anything is bound, and the order code and decimals are stored
    ''' before Load, which is where the grid is first filled from the database.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codOrdine As String, ByVal decimaliQta As Integer)
        Try
            ' Supporto ambiente MDI
            InitializeComponent()

            ' Must run before DataSource is set below, because with AutoGenerateColumns off the
            ' table is shown only through these predefined columns.
            formattagrigliaRighe()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 682
                .Height = 670
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)

                ' Inside an MDI container the form starts at the container's origin, otherwise at
                ' a fixed screen point.
                If Not IsNothing(_contenitoreMDI) Then
                    .Location = New System.Drawing.Point(0, 0)
                Else
                    .Location = New System.Drawing.Point(88, 55)
                End If

                'aggiunte x fix form
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ' Without a container the offsets are zeroed, so the rescaler receives only
                    ' the global title-bar and border values.
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' Gestione delle di ridimensionamento
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 682, 670)

            ' Caricamento immagini
            CaricaImmagini()

            ' Caricamento testi
            CaricaTesti()

            If _VG_errMode = 144 Then ' apri form da keyboard robot

            End If

            ' impostazione griglia
            _dgv_righe.DataSource = TABELLARIGHE

            ' Stored after binding but before Load, which reads _codOrdine when it queries the
            ' rows.
            _codOrdine = codOrdine
            _decimaliQta = decimaliQta

            _cmb_cliente.Focus()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the customer combo first, then loads the grid with an empty customer code, the same
    ''' argument used when the combo goes back to no customer.
    ''' </summary>
    Private Sub A201_New_Ordini_ScaricoProdotti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            loadCombo()

            ' carico le righe dell'ordine 
            riempiGrigliaRigheOrdine(String.Empty)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' A real button click passes a sender and first deletes the order's unload rows through
    ''' eliminaRighe; _bnScarico_Click calls this with Nothing, so that delete step is skipped
    ''' there. If the deletion reports failure, the exception jumps past _chiudi, and the form stays
    ''' open.
    ''' </summary>
    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click
        Try
            If Not IsNothing(sender) Then
                If Not eliminaRighe() Then
                    Throw New Exception("Errore nell'eliminazione delle righe")
                End If
            End If

            ' Must be set before Close, otherwise FormClosing cancels the close.
            _chiudi = True
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels every close request, the window's own close box included, until esci_Click has set
    ''' _chiudi.
    ''' </summary>
    Private Sub A201_New_Ordini_ScaricoProdotti_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'non me lo faccio chiudere a meno che non ci pensa il pulsante ESCI
        If Not _chiudi Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and asks F_Application.Clean_GC to collect; a False result is reported
    ''' as an error after the form has already closed.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Smaltimento Clss RidimensionamentoForm 
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Reset Garbage Collector
            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Functions and procedures"

#Region "Simple utility"

    ''' <summary>
    ''' True when obj is Nothing or DBNull.Value.
    ''' </summary>
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean
        Dim ret As Boolean = False
        Try
            ret = IsNothing(obj) Or IsDBNull(obj)
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

#End Region

#Region "Control"

    ''' <summary>
    ''' Filters one key press for a TextBox holding a whole number. A refused key beeps and is
    ''' replaced by Chr(0) in e.KeyChar, and the return value is True only when the key survives. A
    ''' minus passes only when segno is True, the caret is at position 0 and the text has no '-'
    ''' after its first character. A limiteImmissioneCaratteri of -1 means no length limit. sender
    ''' must be a TextBox, or DirectCast throws.
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Dim ret As Boolean = False
        Try
            'testo e.keychar, mi verrà poi restituito come KeyAscii
            Dim KeyAscii As Int16
            Dim s As TextBox = DirectCast(sender, TextBox)
            ' Every code below ASCII 48 ('0') except 8 (backspace), 24 and '-' is refused, as is
            ' every code above 57 ('9'), so letters and other symbols cannot pass.
            KeyAscii = Asc(e.KeyChar)
            'facciamo passare solo i valori desiderati
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "-" Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If
            'Se il numero può essere anche negativo
            '------------------------------------------------------------------------------
            'questa parte serve a gestire eventuali numeri negativi
            If KeyAscii = 45 And Not segno Then
                KeyAscii = 0
            End If
            'il segno può essere digitato solo alla prima lettera cioè quando si trova in prima posizione
            If s.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If
            'controllo che non venga digitato più di una volta il simbolo negativo:
            If KeyAscii = 45 And s.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If
            '------------------------------------------------------------------------------
            'il controllo dello 0 è fatto in questo modo:
            'se l'utente digita uno 0 come primo carattere e la variabile consentiZeroFirstchar
            'è false allora l'applicazione elimina in automatico il carattere inserito.
            'Lo 0 può essere digitato anche in seconda posizione se e solo se la prima posizione è "-"
            If s.SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then
                KeyAscii = 0
            End If
            ' With text "0" and the caret at 1, another 0 is refused, so "00" cannot be typed; the
            ' test reads the text, so any text starting with 0 refuses a 0 in second position.
            If s.SelectionStart = 1 And KeyAscii = 48 And s.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If
            'le 3 if che seguono gestisco il numero massimo di cifre immesse.
            'Se l'utente imposta il limite immissione cifre nel controllo grafico è opportuno che 
            'non sia prevista alcuna formattazione dei dati, il valore così immesso è quello
            'visualizzato e memorizzato in seguito
            'la funzione "controlloNumeroCaratteriTotali" toglie l'ultimo carattere se già raggiunto il numero max consentito
            If limiteImmissioneCaratteri <> -1 And s.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, s, limiteImmissioneCaratteri)
            End If
            If KeyAscii = 0 Then
                Beep()
            Else
                ret = True
            End If
            e.KeyChar = Chr(KeyAscii)
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Same filter as consentiSoloNumeriInteri, plus a decimal separator: both '.' and ',' are
    ''' accepted, and '.' is mapped to ASCII 44, so typing '1' then '.' leaves "1,". A comma is
    ''' refused at position 0 and when the text already holds one after position 0.
    ''' limiteImmissioneDecimali, or -1 for no limit, caps the digits after the comma through
    ''' controlloCifreDecimali.
    ''' </summary>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Int16, ByVal limiteImmissioneDecimali As Int16, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        Dim ret As Boolean = False
        Try
            'testo e.keychar, mi verrà poi restituito come KeyAscii
            Dim KeyAscii As Int16
            Dim s As TextBox = DirectCast(sender, TextBox)
            KeyAscii = Asc(e.KeyChar)
            'facciamo passare solo i valori desiderati
            If KeyAscii < 48 And KeyAscii <> 24 And KeyAscii <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                KeyAscii = 0
            ElseIf KeyAscii > 57 Then
                KeyAscii = 0
            End If
            'Rendo generico il separatore decimale, chiunque sia nelle impostazioni, in modo da essere indipendente da esse
            '------------------------------------------------------------------------------
            'Sostituisco il separatore decimale col separatore decimale che c'è nel sistema per evitare che
            'l'applicazione vada in errore
            If e.KeyChar = "." Then KeyAscii = 44
            'il controllo del separatore decimale è fatto in questo modo:
            'se l'utente digita la virgola come primo carattere allora l'applicazione elimina in automatico la virgola
            'Allo stesso modo se è già stata digitata la virgola, l'applicazione effetua il controllo ed elimina in automatico quella
            If KeyAscii = 44 And s.SelectionStart = 0 Then
                KeyAscii = 0
            End If
            ' Checking IndexOf > 0 is enough because the test above never lets a comma be typed at
            ' position 0.
            If KeyAscii = 44 And s.Text.IndexOf(",") > 0 Then
                KeyAscii = 0
            End If
            'Se il numero può essere anche negativo
            '------------------------------------------------------------------------------
            'questa parte serve a gestire eventuali numeri negativi
            If KeyAscii = 45 And Not segno Then
                KeyAscii = 0
            End If
            'il segno può essere digitato solo alla prima lettera cioè quando si trova in prima posizione
            If s.SelectionStart <> 0 And KeyAscii = 45 Then
                KeyAscii = 0
            End If
            'controllo che non venga digitato più di una volta il simbolo negativo:
            If KeyAscii = 45 And s.Text.IndexOf("-") > 0 Then
                KeyAscii = 0
            End If
            '------------------------------------------------------------------------------
            'il controllo dello 0 è fatto in questo modo:
            'se l'utente digita uno 0 come primo carattere e la variabile consentiZeroFirstchar
            'è false allora l'applicazione elimina in automatico il carattere inserito.
            'Lo 0 può essere digitato anche in seconda posizione se e solo se la prima posizione è "-"
            If s.SelectionStart = 0 And KeyAscii = 48 And Not consentiZeroFirstchar Then
                KeyAscii = 0
            End If
            ' Same double-zero guard as in the integer filter: text starting with "0" refuses a
            ' second 0 at position 1.
            If s.SelectionStart = 1 And KeyAscii = 48 And s.Text.IndexOf("0") = 0 Then
                KeyAscii = 0
            End If
            'le 3 if che seguono gestisco il numero massimo di cifre immesse.
            'Se l'utente imposta il limite immissione cifre nel controllo grafico è opportuno che 
            'non sia prevista alcuna formattazione dei dati, il valore così immesso è quello
            'visualizzato e memorizzato in seguito
            'la funzione "controlloNumeroCaratteriTotali" toglie l'ultimo carattere se già raggiunto il numero max consentito
            If limiteImmissioneCaratteri <> -1 And s.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(KeyAscii, s, limiteImmissioneCaratteri)
            End If
            'la funzione "controlloCifreDecimali" toglie l'ultimo carattere se già raggiunto il numero max consentito
            If limiteImmissioneDecimali <> -1 And s.SelectionLength = 0 Then
                controlloCifreDecimali(KeyAscii, s, limiteImmissioneDecimali)
            End If
            If KeyAscii = 0 Then
                Beep()
            Else
                ret = True
            End If
            ' Writes the possibly changed key back: ',' in place of '.', or Chr(0) for a refused
            ' key.
            e.KeyChar = Chr(KeyAscii)
        Catch ex As Exception
            Throw ex
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Refuses every key except ASCII 8 and 24 once one more character would exceed the limit; the
    ''' result goes back through the ByRef KeyAscii and is also returned. Example: limit 5 with text
    ''' "12345" gives 5 + 1 &gt; 5, so a sixth digit is refused while backspace still works.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Int16) As Int16
        Try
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
    ''' Counts decimals on the text from the last comma to the end, comma included, so the count is
    ''' digits + 1. Example: limit 2, text "1,2" and caret after the comma give ",2", length 2 and
    ''' not above 2, so a digit is accepted; with "1,23" the length is 3 and further digits are
    ''' refused. Keys typed before the comma are not limited.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Int16, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Int16) As Int16
        Try
            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    ' No comma yet: when one is typed, everything right of the caret becomes
                    ' decimals. Example: text "12345", limit 2, caret at 1 leaves "2345" (4 > 2)
                    ' and the comma is refused; caret at 3 leaves "45", so "123,45" is allowed.
                    If KeyAscii = 44 Then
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

#End Region

#Region "Griglia Righe Ordine"

    ''' <summary>
    ''' Reloads the grid for the order and shows the totals the procedure returns in output
    ''' parameters. cliente goes to the procedure as well; the combo passes a code there to load
    ''' only one customer's rows. The table is cleared first, so grid content not yet saved is lost.
    ''' Errors are shown, and Finally releases the connection on every path.
    ''' </summary>
    Private Sub riempiGrigliaRigheOrdine(ByVal cliente As String)
        Dim cn As New SqlConnection
        Try
            TABELLARIGHE.Rows.Clear()
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(3) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            ' Output parameters read back after the call for the weight and quantity totals.
            pars(1) = GestioneDB.GetParDecimal_OUT("@totaleKG", Decimal.Zero, 18, 9, 0)
            pars(2) = GestioneDB.GetParDecimal_OUT("@qta", Decimal.Zero, 18, 9, 0)
            pars(3) = GestioneDB.GetPar__IN("@codcliente", cliente, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SCARICHI_SELECT", pars, TABELLARIGHE)
            ' Setting DataSource to Nothing and back makes the grid rebind the refilled table.
            _dgv_righe.DataSource = Nothing : _dgv_righe.DataSource = TABELLARIGHE
            ' Rounded to 9 decimals, away from zero on a tie, and formatted without trailing
            ' zeros; for example, 12.500000000 is shown as 12.5 with the current culture's
            ' separator.
            _txt_Peso.Text = Format(Math.Round(CDec(pars(1).Value), 9, MidpointRounding.AwayFromZero), "0.#########")
            _txt_tot_In_Qta.Text = Format(Math.Round(CDec(pars(2).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

            _dgv_righe.ClearSelection()
            ' If the box was checked, this raises _chkSelectALL_CheckedChanged, which sends a zero
            ' quantity for every row just loaded.
            _chkSelectALL.Checked = False
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Marks an edit in progress and keeps the current row's Qta Evasa in _qta, so CellEndEdit can
    ''' tell whether the value changed and can restore it on failure. The toggle and select-all code
    ''' call it directly with e as Nothing, so it may rely only on sender and CurrentCell. A DBNull
    ''' value makes CDec throw, which is reported as an error.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_righe.CellBeginEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = DirectCast(sender, DataGridView)

            _editRigaCorpoOrdine = True

            _qta = CDec(dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sends a changed Qta Evasa to the database through gestioneRiga, then settles the cell on
    ''' _qta. Direct callers pass e as Nothing, which skips the unchanged-value test, so their value
    ''' is sent even if it equals _qta. Every Exit Sub still runs Finally, which writes _qta into
    ''' the row's Qta Evasa cell, clears the edit flag and attaches this handler again.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellEndEdit
        Dim dgv As DataGridView = Nothing
        Try
            dgv = DirectCast(sender, DataGridView)
            ' Detached while it runs, so grid events raised by the work below cannot re-enter it;
            ' Finally attaches it again on every path.
            RemoveHandler dgv.CellEndEdit, AddressOf CellEndEdit

            ' Only the Qta Evasa column leads to a database update; other columns leave through
            ' Exit Sub.
            Dim field As String = dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
            Select Case field
                Case "qtaVenduta"
                    If IsDBNull(dgv.CurrentCell.Value) Then
                        Exit Sub
                    Else
                        If Not IsNothing(e) Then
                            ' A user edit that leaves the value unchanged is not sent.
                            If CDec(dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value) = _qta Then
                                Exit Sub
                            End If
                        End If
                    End If
                Case Else
                    Exit Sub
            End Select
            If _editRigaCorpoOrdine Then
                ' The row key comes from the hidden univoco column; on a False result the cell
                ' goes back to the old _qta in Finally.
                If Not gestioneRiga(CStr(dgv.Item("univoco", dgv.CurrentCell.RowIndex).Value), CDec(dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value)) Then
                    Exit Sub
                End If
                dgv.ClearSelection()
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' On success gestioneRiga has already set _qta to the new value, so the cell keeps it;
            ' otherwise the previous value returns.
            dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value = _qta
            _editRigaCorpoOrdine = False
            AddHandler dgv.CellEndEdit, AddressOf CellEndEdit
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Each time the grid shows its editing TextBox, key filtering and a Leave handler are
    ''' attached; txtBox_Leave detaches both, so the reused editing control does not pile up
    ''' duplicate handlers.
    ''' </summary>
    Private Sub _dgv_righeDataGridView_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles _dgv_righe.EditingControlShowing
        Try
            If TypeOf _dgv_righe.EditingControl Is TextBox And Not e.Control Is Nothing Then
                Dim txtBox As TextBox = DirectCast(e.Control, TextBox)
                AddHandler txtBox.KeyPress, AddressOf txtBox_Keypress

                AddHandler txtBox.Leave, AddressOf txtBox_Leave
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Only Qta Evasa is filtered: no length limit, at most _decimaliQta decimals, no sign, and a
    ''' leading zero allowed, so values like 0,5 can be typed.
    ''' </summary>
    Private Sub txtBox_Keypress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Try
            Dim field As String = _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
            Select Case field
                Case "qtaVenduta"
                    consentiSoloNumeriDecimali(sender, e, -1, _decimaliQta, False, True)
                Case Else
                    'nessun controllo
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' For a field named qta, a lone comma is cleared and a trailing comma gets a 0 appended, so
    ''' "3," becomes "3,0". Both handlers are removed whatever the field, pairing with the
    ''' AddHandler calls in EditingControlShowing.
    ''' </summary>
    Private Sub txtBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim tb As TextBox = DirectCast(sender, TextBox)
            Dim field As String = _dgv_righe.Columns(_dgv_righe.CurrentCell.ColumnIndex).DataPropertyName
            Select Case field
                Case "qta"
                    If tb.Text.EndsWith(",") And tb.Text.Length = 1 Then
                        tb.Text = Nothing
                    End If
                    If tb.Text.EndsWith(",") And tb.Text.Length > 1 Then
                        tb.Text = tb.Text & "0"
                    End If
            End Select
            RemoveHandler tb.KeyPress, AddressOf txtBox_Keypress
            RemoveHandler tb.Leave, AddressOf txtBox_Leave
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Defines the grid columns by hand: a button column for selection, the visible product,
    ''' quantity and price columns, and the hidden kg, univoco, codordine and codProdotto columns
    ''' that the code reads by name. Among the text columns only Qta Evasa and Unità are left
    ''' editable.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        Try
            With _dgv_righe
                .Columns.Clear()
                .DefaultCellStyle.BackColor = Color.White
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
                .AutoGenerateColumns = False
            End With
            '
            Dim colBtn As New DataGridViewButtonColumn
            ' The button text is empty; statoRiga sets the cell BackColor, White for a row not
            ' selected and Blue for a selected one, and the toggle handlers read that colour.
            With colBtn
                .HeaderText = ""
                .Text = ""
                .DataPropertyName = "selezionato"
                .Name = "selezionato"
                .UseColumnTextForButtonValue = True
                .FlatStyle = FlatStyle.Standard
                .CellTemplate.Style.BackColor = Color.White
                .Width = 30
            End With
            '
            Dim col As New DataGridViewTextBoxColumn
            With col
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "codProdottoFornitore"
                .Name = "codProdottoFornitore"
                .Width = 80
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            '
            Dim col8 As New DataGridViewTextBoxColumn
            With col8
                .Visible = True
                .HeaderText = "Denominazione"
                .DataPropertyName = "descrizione"
                .Name = "descrizione"
                .Width = 290
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            '
            Dim col6 As New DataGridViewTextBoxColumn
            With col6
                .Visible = True
                .HeaderText = "Qta Arrivata"
                .DataPropertyName = "qtaArr"
                .Name = "qtaArr"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            '
            Dim col7 As New DataGridViewTextBoxColumn
            With col7
                .Visible = True
                .HeaderText = "Qta Evasa"
                .DataPropertyName = "qtaVenduta"
                .Name = "qtaVenduta"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With
            '
            Dim col9 As New DataGridViewTextBoxColumn
            With col9
                .Visible = True
                .HeaderText = "Unità "
                .DataPropertyName = "udm"
                .Name = "udm"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = False
            End With
            '
            Dim col2 As New DataGridViewTextBoxColumn
            With col2
                .Visible = True
                .HeaderText = "Prz UmVendita"
                .DataPropertyName = "prezzo"
                .Name = "prezzo"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim col3 As New DataGridViewTextBoxColumn
            With col3
                .Visible = True
                .HeaderText = "Giac. Totale"
                .DataPropertyName = "giacenza"
                .Name = "giacenza"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            '
            Dim col5 As New DataGridViewTextBoxColumn
            With col5
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "kg"
                .Name = "kg"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
            End With
            'secondi campi nascosti
            Dim col10 As New DataGridViewTextBoxColumn
            With col10
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "univoco"
                .Name = "univoco"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim col1 As New DataGridViewTextBoxColumn
            With col1
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "codordine"
                .Name = "codordine"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            Dim col11 As New DataGridViewTextBoxColumn
            With col11
                .Visible = False
                .HeaderText = ""
                .DataPropertyName = "codProdotto"
                .Name = "codProdotto"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With
            _dgv_righe.Columns.Add(colBtn)
            _dgv_righe.Columns.Add(col)
            _dgv_righe.Columns.Add(col8)
            _dgv_righe.Columns.Add(col6)
            _dgv_righe.Columns.Add(col7)
            _dgv_righe.Columns.Add(col9)
            _dgv_righe.Columns.Add(col2)
            _dgv_righe.Columns.Add(col3)
            _dgv_righe.Columns.Add(col5)
            _dgv_righe.Columns.Add(col10)
            _dgv_righe.Columns.Add(col1)
            _dgv_righe.Columns.Add(col11)
            ' Header clicks do not reorder the rows.
            For Each c As DataGridViewColumn In _dgv_righe.Columns
                c.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Function gestioneRiga(ByVal univoco As String, ByVal qtamodificata As Decimal) As Boolean
        Dim cn As New SqlConnection
        Dim esito As Boolean = False
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(5) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@univoco", univoco, SqlDbType.Char, 16)
            pars(1) = GestioneDB.GetParDecimal__IN("@qtamodificata", qtamodificata, 18, 9)
            pars(2) = GestioneDB.GetParDecimal_OUT("@totaleKG", Decimal.Zero, 18, 9)
            pars(3) = GestioneDB.GetParDecimal_OUT("@qta", Decimal.Zero, 18, 9)
            pars(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            pars(5) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.Char, 16)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SCARICHI_GEST_RIGA", pars)
            ' A False @esito is not an exception here; the caller simply leaves the old value in
            ' the cell.
            esito = CBool(pars(4).Value)
            If esito Then
                _qta = qtamodificata

                _txt_Peso.Text = Format(Math.Round(CDec(pars(2).Value), 9, MidpointRounding.AwayFromZero), "0.#########")
                _txt_tot_In_Qta.Text = Format(Math.Round(CDec(pars(3).Value), 9, MidpointRounding.AwayFromZero), "0.#########")

            End If

            ' The button is coloured from the requested quantity: non-zero turns it blue, zero
            ' turns it white. statoRiga uses the grid's CurrentCell row, so that row must be
            ' current.
            statoRiga(_dgv_righe, IIf(qtamodificata = 0, False, True))

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Enter on the button column toggles the row the same way a click does; SuppressKeyPress stops
    ''' the grid from also handling Enter itself.
    ''' </summary>
    Private Sub _dgv_righe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _dgv_righe.KeyDown
        Dim dgv As DataGridView = Nothing

        Try
            dgv = DirectCast(sender, DataGridView)

            If e.KeyData = Keys.Enter Then
                Dim field As String = dgv.Columns(dgv.CurrentCell.ColumnIndex).DataPropertyName
                If field = "selezionato" Then
                    e.SuppressKeyPress = True
                    CellbeginEdit(dgv, Nothing)
                    dgv.CurrentCell = dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex)
                    ' A White button sets Qta Evasa to Qta Arrivata, otherwise to 0, and
                    ' CellEndEdit sends the value. Example: Qta Arrivata 5 on a white row sends 5
                    ' and turns the button blue; pressing again sends 0 and turns it white.
                    dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value = IIf(dgv.Item("selezionato", dgv.CurrentCell.RowIndex).Style.BackColor = Color.White, CDec(dgv.Item("qtaArr", dgv.CurrentCell.RowIndex).Value), 0)
                    CellEndEdit(dgv, Nothing)
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' A click on a button cell of a data row (the header row has index -1) runs the same toggle as
    ''' Enter in _dgv_righe_KeyDown.
    ''' </summary>
    Private Sub _dgv_righe_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles _dgv_righe.CellContentClick
        Dim dgv As DataGridView = Nothing
        Try
            dgv = DirectCast(sender, DataGridView)

            If TypeOf (dgv.Columns(e.ColumnIndex)) Is DataGridViewButtonColumn And e.RowIndex <> -1 Then
                CellbeginEdit(dgv, Nothing)
                ' CurrentCell moves to Qta Evasa, so the calls below, which work on CurrentCell,
                ' target this row.
                dgv.CurrentCell = dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex)
                dgv.Item("qtaVenduta", dgv.CurrentCell.RowIndex).Value = IIf(dgv.Item("selezionato", dgv.CurrentCell.RowIndex).Style.BackColor = Color.White, CDec(dgv.Item("qtaArr", dgv.CurrentCell.RowIndex).Value), 0)
                CellEndEdit(dgv, Nothing)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If Not IsNothing(dgv) Then
                dgv = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Colours the current row's button cell and keeps the select-all box in line with it.
    ''' </summary>
    Private Sub statoRiga(ByRef dgv As DataGridView, ByVal selezionato As Boolean)
        Try
            ' The style is copied into a new DataGridViewCellStyle first, so changing BackColor
            ' touches only this cell's own style object.
            dgv.Item("selezionato", dgv.CurrentCell.RowIndex).Style = New DataGridViewCellStyle(dgv.Item("selezionato", dgv.CurrentCell.RowIndex).Style)
            dgv.Item("selezionato", dgv.CurrentCell.RowIndex).Style.BackColor = IIf(selezionato, Color.Blue, Color.White)
            ' The box is unchecked with its handler detached, so the uncheck does not send zero
            ' for every row.
            RemoveHandler _chkSelectALL.CheckedChanged, AddressOf _chkSelectALL_CheckedChanged
            If Not selezionato Then
                _chkSelectALL.Checked = False
            End If
            AddHandler _chkSelectALL.CheckedChanged, AddressOf _chkSelectALL_CheckedChanged
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#Region "Combo Cliente"

    ''' <summary>
    ''' Rebuilds the customer combo and _listaClienti in step. Item 0 and code 0 are both empty;
    ''' after that, each reader row adds its first column as the code and its trimmed second column
    ''' as the combo text. A combo index is therefore also an index into _listaClienti.
    ''' </summary>
    Private Sub loadCombo()
        Dim cn As New SqlConnection
        Dim dr As SqlDataReader = Nothing
        ' Reset first, so that aggiungiElementoMatriceStringhe starts again from a one-element
        ' array.
        _listaClienti = Nothing
        _cmb_cliente.Items.Clear()
        _cmb_cliente.Items.Add("")
        ' The empty entry starts selected without the question.
        RemoveHandler _cmb_cliente.SelectedIndexChanged, AddressOf _cmb_cliente_selected
        _cmb_cliente.SelectedIndex = 0
        AddHandler _cmb_cliente.SelectedIndexChanged, AddressOf _cmb_cliente_selected
        Call aggiungiElementoMatriceStringhe(_listaClienti)
        _listaClienti(0) = ""
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(0) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@prefx", String.Empty, SqlDbType.NVarChar, 100)
            GestioneDB.FillReaderBySPInTransazione(cn, Nothing, "SP_SELECT_CLIENTI", pars, dr)
            ' The reader is closed here only when reading succeeds; Finally releases the
            ' connection in either case.
            While dr.Read
                Call aggiungiElementoMatriceStringhe(_listaClienti)
                _listaClienti(UBound(_listaClienti)) = dr(0)
                _cmb_cliente.Items.Add(dr(1).trim)
            End While
            dr.Close()
            dr = Nothing

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the selected index to a customer code and then offers to reload the grid: only that
    ''' customer's rows when it is present in the order, or the initial list when the empty entry is
    ''' chosen. A customer not in the order only updates _codCliente, which _bnScarico_Click uses.
    ''' Index -1, as seen while the items are cleared, is ignored.
    ''' </summary>
    Private Sub _cmb_cliente_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_cliente.SelectedIndexChanged
        Try
            If _cmb_cliente.SelectedIndex > -1 Then
                _codCliente = _listaClienti(_cmb_cliente.SelectedIndex)
                If clienteSceltoPresenteInOrdine() > 0 Then ' il cliente dell'ordine è quello selezionato
                    If Msg.Question("Il cliente scelto è presente nell'ordine selezionato, caricare solo le righe legate a quel cliente?" & vbNewLine & "ATTENZIONE..." & vbNewLine & "Eventuali modifiche effettuate nella griglia verranno perse, CONTINUARE ?", True, 0) Then
                        riempiGrigliaRigheOrdine(_codCliente)
                    End If
                ElseIf _codCliente.Trim = String.Empty Then ' cliente vuoto
                    If Msg.Question("Cliente non selezionato, ricaricare la lista prodotti iniziale ?", True, 0) Then
                        riempiGrigliaRigheOrdine(String.Empty)
                    End If
                End If

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Grows the array by one element and keeps existing values: Nothing becomes a one-element
    ''' array with index 0, and an array with upper bound n gets upper bound n + 1 with a new
    ''' Nothing slot.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe As String())
        Dim UBmatriceStringhe As Integer = 0
        If IsNothing(matriceStringhe) = False Then
            UBmatriceStringhe = UBound(matriceStringhe) + 1
        End If
        ReDim Preserve matriceStringhe(UBmatriceStringhe)
    End Sub

    ''' <summary>
    ''' Linear search that returns the first index whose value equals elementoDaCercare, or -1 when
    ''' there is no match or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe As String(), ByVal elementoDaCercare As String) As Integer
        Dim posizione As Integer = -1
        If IsNothing(matriceStringhe) = False Then
            For i As Integer = 0 To UBound(matriceStringhe)
                If elementoDaCercare = matriceStringhe(i) Then
                    posizione = i
                    Exit For
                End If
            Next
        End If
        Return posizione
    End Function

#End Region

#Region "Ritorno Cliente Dell'Ordine"

    Private Function clienteSceltoPresenteInOrdine() As Integer
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(2) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            pars(1) = GestioneDB.GetPar__IN("@codordine", _codOrdine, SqlDbType.NChar, 16)
            pars(2) = GestioneDB.GetPar_OUT("@result", 0, SqlDbType.Int)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_CHECK_CLIENTE_IN_ORDINE", pars)
            Return CInt(pars(2).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
            Return 0
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Function

#End Region

#Region "chiusura ordine"


    ''' <summary>
    ''' Builds and closes a receipt from the order's stored rows for the chosen customer. The steps
    ''' run in a fixed order on the caller's A010_Principale: save the active account id, reset and
    ''' activate account 4997, tag it with the order code, add the articles, select the customer,
    ''' close the account and restore the old id. Unless _annullaScontrino is then set, it fetches
    ''' the receipt code, closes each stored row with it and closes the form.
    ''' </summary>
    Private Sub _bnScarico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnScarico.Click
        ' Saved so that Finally can put back the global multi-line flag that is set below.
        Dim VG_SCONTRINO_RigaMultipla_Originale As String = _VG_SCONTRINO_RigaMultipla
        ' -1 means there is no account id to restore.
        Dim id_old As Integer = -1
        Try
            ' Both the code and the combo text must be non-empty.
            If _codCliente.Trim = String.Empty OrElse _cmb_cliente.Text.Trim = String.Empty Then
                Msg.Info("Selezionare un cliente", True)
                Exit Sub
            End If

            Dim errore As Byte = 0
            'faccio prima controllo se le quantita non sono a 0
            Dim r As DataGridViewRow
            ' errore ends as 0 when no row is above 0, as 1 when some row is above 0, and as 2 at
            ' the first row above Qta Arrivata while the limit check is on, which stops the scan.
            ' Example: rows 0 and 3 with Qta Arrivata 5 give 1 and the unload goes on; a row of 6
            ' against 5 gives 2 and the unload stops.
            For Each r In _dgv_righe.Rows
                If CDec(_dgv_righe.Item("qtaVenduta", r.Index).Value) > 0 Then
                    errore = 1
                End If
                If CDec(_dgv_righe.Item("qtaVenduta", r.Index).Value) > CDec(_dgv_righe.Item("qtaArr", r.Index).Value) AndAlso _enabledQtaControl Then
                    errore = 2
                    Exit For
                End If
            Next

            Select Case errore
                Case 0
                    Msg.Info("Le quantità delle righe sono tutte a 0", True)
                    Exit Sub
                Case 2
                    Msg.Info("Le quantità vendute non possono essere maggiori delle qtantità riordinate.", True)
                    Exit Sub
            End Select

            ' _note is Shared, so it is reachable outside the form while the receipt is built.
            _note = "Peso: " & _txt_Peso.Text & " Kg ; " & "N.Lotti: " & _txt_tot_In_Qta.Text & " ; "

            ' Read before the reset, so the user's current account can be made active again
            ' afterwards.
            id_old = CType(_chiamante, A010_Principale).SCONTRINO_GetIdContoAttivo()
            CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(4997)
            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(4997)
            CType(_chiamante, A010_Principale).SCONTRINO_SetCodiceOrdineEsterno(_codOrdine)

            _VG_SCONTRINO_RigaMultipla = True

            ' The articles come from the database rows returned by RighedaProcessare, not from the
            ' grid; rows with QUANTITA of 0 or less are skipped.
            For Each dr As DataRow In RighedaProcessare.Rows
                If CDec(dr("QUANTITA")) > 0 Then
                    CType(_chiamante, A010_Principale).SCONTRINO_AggiuntaArticolo(CStr(dr("CODPRODOTTO")), CDec(dr("QUANTITA")))
                End If
            Next

            'Modifica del 12/09/2016 - Il cliente viene aggiunto dopo
            CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Seleziona_Cliente(_codCliente)

            ' id_old is restored straight after the closure, so the earlier account is active
            ' again whether or not the receipt is then cancelled; Finally restores it when a step
            ' before fails.
            CType(_chiamante, A010_Principale).SCONTRINO_ChiusuraDelContoAttivo()
            CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(id_old)
            id_old = -1
            ' Cancelling leaves the stored rows and the form open; account 4997 is reset once
            ' more.
            If _annullaScontrino Then
                CType(_chiamante, A010_Principale).A180_MapTouch1_MAPTOUCH_Reset_Conto(4997)
                Exit Sub
            End If
            ' Fetched only after a closure that was not cancelled; RighedaProcessare is queried
            ' again, and every row it returns is closed, including rows with QUANTITA 0, which get
            ' @elimina set.
            Dim prog As String = CType(_chiamante, A010_Principale).SCONTRINO_RecuperoCodiceScontrino()

            ' If a row fails, its exception skips the remaining rows and the form stays open;
            ' otherwise esci_Click is called with Nothing and closes the form without the row
            ' deletion.
            For Each dr As DataRow In RighedaProcessare.Rows
                ChiudiRigheProcessate(CLng(dr("UNIVOCO")), prog, CDec(dr("QUANTITA")))
            Next
            'si entra in questo punto lo scarico è stato già mandato al gestionale
            esci_Click(Nothing, Nothing) ' mi chiudo la form 
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            If id_old <> -1 Then CType(_chiamante, A010_Principale).SCONTRINO_SetIdContoAttivo(id_old)
            ' The global flag, the shared note and the cancel flag are reset on every exit, so the
            ' next unload starts from the same defaults.
            _VG_SCONTRINO_RigaMultipla = VG_SCONTRINO_RigaMultipla_Originale
            _note = String.Empty
            _annullaScontrino = False
        End Try
    End Sub

#End Region

#Region "Chiudi Riga Processata"

    ''' <summary>
    ''' Applies the box state to every row: checked sends each row's Qta Arrivata, unchecked sends
    ''' 0, with one gestioneRiga call per row through the same begin/end edit pair that the toggle
    ''' uses.
    ''' </summary>
    Private Sub _chkSelectALL_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _chkSelectALL.CheckedChanged
        Try
            For Each r As DataGridViewRow In _dgv_righe.Rows
                ' CurrentCell moves to each row first, because CellbeginEdit, CellEndEdit and
                ' statoRiga act on the CurrentCell row.
                _dgv_righe.CurrentCell = _dgv_righe.Item("qtaVenduta", r.Index)
                CellbeginEdit(_dgv_righe, Nothing)

                _dgv_righe.Item("qtaVenduta", r.Index).Value = IIf(_chkSelectALL.Checked, CDec(_dgv_righe.Item("qtaArr", r.Index).Value), 0)
                CellEndEdit(_dgv_righe, Nothing)
            Next
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    Private Function eliminaRighe() As Boolean
        Dim cn As New SqlConnection
        Dim esito As Boolean = False
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(1) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.Char, 16)
            pars(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SCARICHI_DELETE_RIGHE", pars)
            esito = CBool(pars(1).Value)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return esito
    End Function

#End Region

#Region "ordini Passati da touch mano sul mouse per ora"

    ''' <summary>
    ''' Reads the order's rows to process into a new table, whose UNIVOCO, CODPRODOTTO and QUANTITA
    ''' columns _bnScarico_Click reads. On an error the message is shown and the table is returned
    ''' as it stands, possibly empty, so the caller then loops over whatever rows it holds.
    ''' </summary>
    Private Function RighedaProcessare() As DataTable
        Dim cn As New SqlConnection
        Dim _dt As New DataTable("T")
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(0) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SCARICHI_SELECT_BY_ORDINE_RICEVUTO", pars, _dt)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            GestioneDB.KillConn(cn)
        End Try
        Return _dt
    End Function

    Private Sub ChiudiRigheProcessate(ByVal univoco As Long, ByVal codiceScontrino As String, ByVal quantita As Decimal)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS()
            cn.Open()
            Dim pars(3) As SqlParameter
            pars(0) = GestioneDB.GetPar__IN("@univoco", univoco, SqlDbType.BigInt)
            pars(1) = GestioneDB.GetPar__IN("@codiceScontrino", codiceScontrino, SqlDbType.NChar, 16)
            pars(2) = GestioneDB.GetPar__IN("@elimina", IIf(quantita > 0, False, True), SqlDbType.Bit)
            pars(3) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEW_ORDINI_SCARICHI_CHIUDI_RIGA", pars)
            If Not CBool(pars(3).Value) Then
                Throw New Exception("Errore nella chiusura della riga")
            End If
        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Flips the over-quantity check used by _bnScarico_Click and updates the button and label to
    ''' match; if updating the controls throws, the check is left disabled.
    ''' </summary>
    Private Sub _bnNoControlQta_Click(sender As System.Object, e As System.EventArgs) Handles _bnNoControlQta.Click
        Try
            _enabledQtaControl = Not _enabledQtaControl
            If _enabledQtaControl Then
                _bnNoControlQta.Text = "Disabilita controllo limite quantità"
                Label3.Text = "Controllo quantità abilitato"
                Label3.ForeColor = Color.Lime
            Else
                _bnNoControlQta.Text = "Abilita controllo limite quantità"
                Label3.Text = "Controllo quantità Disabilitato"
                Label3.ForeColor = Color.DarkOrange
            End If
        Catch ex As Exception
            _enabledQtaControl = False
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

#End Region

#End Region

End Class
