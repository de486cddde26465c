' Lets an operator turn a customer return into a credit note: a drop-down lists returns created
' since a chosen date, and picking one loads its customer and its lines into a grid. Only the
' recharged quantity column is editable, and each changed value is written to the database through
' a stored procedure. Once at least one quantity update succeeds, Registra inserts the note under
' the number shown, computes the VAT totals, fills the report parameters and shows the report,
' then fetches the next number and resets the form. State is shared through form fields:
' _listaResi runs parallel to the combo items, _codiceReso and _clienteCorrente hold the chosen
' return, and _qta carries a cell's value across an edit, while every database step opens its own
' connection from GestioneDB.CNS(0) and releases it with GestioneDB.KillConn.
Option Explicit On

Imports System.Data.SqlClient

Public Class A187_MultiAz_NoteCredito

    ''' <summary>
    ''' Built in the constructor with the form's size and the global scaling values, and disposed
    ''' and cleared in Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A187_MultiAz_NoteCredito"
    Const MSGPREFX = "XXXX"

    ' form manager and settings
    Private _contenitoreMDI As System.Windows.Forms.Form = Nothing
    Private _chiamante As Object = Nothing

    ''' <summary>
    ''' MDI offsets passed to the resizer; the constructor forces both to zero when the form has no
    ''' MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Decimal.Zero
    Private _offsetMDIY As Decimal = Decimal.Zero

    ''' <summary>
    ''' Gate for FormClosing: while False every close request is cancelled, and in this class only
    ''' the Esci button sets it to True.
    ''' </summary>
    Private _chiudi As Boolean = False

    ''' <summary>
    ''' After a selection this holds only the CODRESO part of the packed entry; it is the key
    ''' riempigrigliaResi and inserisceDoc send to the database.
    ''' </summary>
    Private _codiceReso As String = ""
    ''' <summary>
    ''' Grows by one entry per row read in the drop-down handler, in the same order as the combo
    ''' items, so combo index i maps to _listaResi(i); each entry packs
    ''' CODRESO##CODCLIENTE##NUMRESO##DATACREAZIONE.
    ''' </summary>
    Private _listaResi() As String = Nothing

    Private _clienteCorrente As _Strutture.Cliente

    ''' <summary>
    ''' Assigning Nothing to an Integer gives 0, which is also the value AzzeraControlli restores.
    ''' </summary>
    Private _numReso As Integer = Nothing
    Private _dataReso As DateTime

    ''' <summary>
    ''' Backing table of the grid, refilled by riempigrigliaResi; its column names must match the
    ''' DataPropertyName values set in formattagrigliaRighe.
    ''' </summary>
    Private _TABELLA As DataTable = New DataTable("MULTIAZ_RESI")

    ''' <summary>
    ''' QTARICARICATA value captured when an edit starts; CellEndEdit compares against it to detect
    ''' a change and writes it back into the cell on exit, after aggiornaQuantita has replaced it
    ''' with the saved value on success.
    ''' </summary>
    Private _qta As Decimal = Decimal.Zero
    ''' <summary>
    ''' The QTARICARICATA cell of the last successfully saved row, so the next save can turn its
    ''' green highlight back to gold.
    ''' </summary>
    Private penultimaRigaModificata As DataGridViewCell

    ''' <summary>
    ''' Per-rate breakdown filled by CalcoloTotali and read by generazioneReport to build the
    ''' Aliquote text block.
    ''' </summary>
    Private _tabellaAliquote As DataTable = New DataTable("ALIQUOTE")

    ''' <summary>
    ''' Totals from CalcoloTotali, already cut to two decimals; the report shows imponibile plus IVA
    ''' as the document total.
    ''' </summary>
    Private _totaleImponibile As Decimal = Decimal.Zero
    Private _totaleIva As Decimal = Decimal.Zero
    Private _totaleMerce As Decimal = Decimal.Zero

    ''' <summary>
    ''' Binds the form to its optional MDI container, sets the grid up before giving it its data
    ''' source, presets the search start date and asks the database for the next credit note number.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal)

        Try
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()
            ' Must run before _dgv_lista.DataSource is set further down so the bound table meets
            ' the columns defined there.
            formattagrigliaRighe()
            '
            ' Add any initialization after the InitializeComponent() call.
            _chiamante = chiamante
            '
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            '
            Me.Width = 952
            Me.Height = 652

            Dim dimensioneFont As Decimal = 8.25D
            '
            Me.Font = New System.Drawing.Font(Me.Font.FontFamily, dimensioneFont, Me.Font.Style)
            ' Inside an MDI container the child sits at the top left corner; as a standalone
            ' window it is offset to 88,55.
            If Not IsNothing(_contenitoreMDI) Then
                Me.Location = New Point(0, 0)
            Else
                Me.Location = New Point(88, 55)
            End If

            ' Without a container the offsets are zeroed so the resizer gets no MDI correction.
            With Me
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            ' form ridimensionabile
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024D, 768D, _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW, _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 952D, 652D)
            '

            ' DATA GRID PER VISUALIZZARE
            _dgv_lista.DataSource = _TABELLA

            '
            CaricaImmagini()
            CaricaTesti()

            '
            '-------------------- ERROR HANDLER -------------------------
            If _VG_errMode = enErrorMode.eM_Debug Then
            End If
            ' imposto la data iniziale a sei mesi fa
            Dim adesso As DateTime = New DateTime(Now.Year, Now.Month, Now.Day, 0, 0, 0)
            ' Today's date at midnight minus six months is the default lower bound for the returns
            ' list; AddMonths clamps the day, so from the 31st a six-months-earlier month with 30
            ' days gives the 30th.
            _dtp_dallaData.Value = adesso.AddMonths(-6)
            '
            _txtNumDoc.Text = CStr(GetNumDocumentoNew())
            ' Registra stays disabled until CellEndEdit records a successful quantity update.
            _bnRegistra.Enabled = False
            '
        Catch ex As Exception
            ' Errors here are reported through Msg.Err, so the form can still open partly
            ' initialised.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ' scarica le immagini dalla risorsa associata all'interfaccia
    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ' scarica i testi a video
    Private Sub CaricaTesti()
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub A187_MultiAz_NoteCredito_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Cancelling here blocks the title bar close button and any other close request until
        ' esci_Click has set _chiudi.
        If _chiudi = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Releases the resizer and then asks F_Application.Clean_GC to run; a False result is
        ' turned into an exception so it is reported through the same handler.
        Try
            ' libera il ridimensionamento
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing
            '
            If Not F_Application.Clean_GC() Then Throw New Exception("Error on cleaning GC.")


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub esci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnEsci.Click

        Try
            ' _chiudi must be set before Close, otherwise FormClosing cancels the request.
            _chiudi = True
            Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub


#Region " GESTIONE INPUT TEXTBOX NUMERICHE (INTERE)"

    '////////////////////////////////////////////////////////////////////////////////////////////////////////////////////
    '///////////////////////////////////////// GESTIONE IMMISSIONE NUMERICA /////////////////////////////////////////////
    ' consentiSoloNumeriInteri
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        ' Filters a KeyPress for whole numbers: the typed character is checked against the sign,
        ' leading zero and length rules, turned into Chr(0) with a beep when rejected, and the
        ' function returns True only when it survives every check.
        Try
            consentiSoloNumeriInteri = False
            Dim ret As Short

            Dim t As TextBox = sender
            ret = Asc(e.KeyChar)

            ' ASCII 48 to 57 are the digits; anything below 48 other than codes 24, 8 (backspace)
            ' and the minus sign is rejected, as is anything above 57.
            If ret < 48 And ret <> 24 And ret <> 8 And e.KeyChar <> "-" Then
                ret = 0
            ElseIf ret > 57 Then
                ret = 0
            End If
            ' A minus is accepted only when segno is True, only at caret position 0, and not when
            ' the text already contains a minus after its first character.
            If ret = 45 And segno = False Then ret = 0 '
            If t.SelectionStart <> 0 And ret = 45 Then ret = 0 '
            If ret = 45 And t.Text.IndexOf("-") > 0 Then ret = 0
            ' A leading zero needs consentiZeroFirstchar; the next check stops a second zero right
            ' after an initial 0, so "00" can never be typed.
            If t.SelectionStart = 0 And ret = 48 And consentiZeroFirstchar = False Then ret = 0 '
            If t.SelectionStart = 1 And ret = 48 And t.Text.IndexOf("0") = 0 Then ret = 0 '
            ' The length cap applies only when nothing is selected, because typing over a
            ' selection replaces characters rather than adding one; -1 disables the cap.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then controlloNumeroCaratteriTotali(ret, t, limiteImmissioneCaratteri)

            If ret = 0 Then Beep()
            ' The same ret value decides both the return value and the character written back into
            ' e.KeyChar.
            If ret <> 0 Then consentiSoloNumeriInteri = True

            ' restituisce il carattere con la conversione
            e.KeyChar = Chr(ret)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ' consentiSoloNumeriDecimali
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs, ByVal limiteImmissioneCaratteri As Short, ByVal limiteImmissioneDecimali As Short, ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean
        ' Decimal version of the filter: a dot is turned into a comma, at most one comma is
        ' allowed and never as first character, and the decimal digit cap comes from
        ' controlloCifreDecimali; the grid calls it with no length cap, 9 decimals, no sign and
        ' leading zero allowed.
        Try
            consentiSoloNumeriDecimali = False
            Dim ret As Short
            '
            Dim t As TextBox = sender
            ret = Asc(e.KeyChar)
            '
            If ret < 48 And ret <> 24 And ret <> 8 And e.KeyChar <> "." And e.KeyChar <> "," And e.KeyChar <> "-" Then
                ret = 0
            ElseIf ret > 57 Then
                ret = 0
            End If
            ' Mapping "." to 44 means both keyboard keys produce a comma in the text, so the later
            ' comma checks cover either key.
            If e.KeyChar = "." Then ret = 44 '
            ' A comma at caret 0 is refused, so a value such as ",5" must be typed as "0,5", which
            ' needs consentiZeroFirstchar True.
            If ret = 44 And t.SelectionStart = 0 Then ret = 0 '
            ' A second comma is refused once the text holds one past position 0; with rule 217 in
            ' place that covers any comma already present.
            If ret = 44 And t.Text.IndexOf(",") > 0 Then ret = 0
            If ret = 45 And segno = False Then ret = 0 '
            If t.SelectionStart <> 0 And ret = 45 Then ret = 0 '
            If ret = 45 And t.Text.IndexOf("-") > 0 Then ret = 0
            ' Same leading-zero rules as the integer filter; "0,5" still works because the second
            ' rule only blocks another 0 at caret 1.
            If t.SelectionStart = 0 And ret = 48 And consentiZeroFirstchar = False Then ret = 0 '
            If t.SelectionStart = 1 And ret = 48 And t.Text.IndexOf("0") = 0 Then ret = 0 '
            ' Both caps run only without a selection and only when their limit is not -1; each may
            ' reset ret to 0 through its ByRef argument.
            If limiteImmissioneCaratteri <> -1 And t.SelectionLength = 0 Then controlloNumeroCaratteriTotali(ret, t, limiteImmissioneCaratteri)
            If limiteImmissioneDecimali <> -1 And t.SelectionLength = 0 Then controlloCifreDecimali(ret, t, limiteImmissioneDecimali)
            '
            If ret = 0 Then Beep()
            If ret <> 0 Then consentiSoloNumeriDecimali = True
            '
            ' restituisce il carattere con la conversione
            e.KeyChar = Chr(ret)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ' end consentiSoloNumeriDecimali
    '------------------------------------------------------------------------------------------
    ' controlla il numero massimo di caratteri presenti sulla textbox
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short
        ' Sets the ByRef key code to 0 when adding one more character would exceed the limit,
        ' while still letting codes 24 and 8 through so text can be deleted; e.g. limit 5 and text
        ' "12345" gives 6 > 5 and rejects a digit.
        Try
            With t
                If .Text.Length + 1 > limiteImmissioneCaratteri Then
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
    ' controlla il numero massimo di caratteri presenti in virgola
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short
        ' Limits the digits after the comma: with a comma present the check runs only when the
        ' caret is past it, and without one it decides whether typing a comma now would leave too
        ' many digits after it.
        Try

            With t
                If .Text.IndexOf(",") > 0 Then
                    ' ci sono le virgola
                    If .SelectionStart > .Text.IndexOf(",") Then
                        ' The substring includes the comma itself, so the count is decimals + 1;
                        ' with limit 2, "1,2" gives length 2 and allows a digit, while "1,23"
                        ' gives 3 > 2 and rejects the next one.
                        If .Text.Substring(.Text.LastIndexOf(","), .TextLength - .Text.LastIndexOf(",")).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0
                            End If
                        End If
                    End If
                Else
                    ' non ci sono
                    If KeyAscii = 44 Then
                        ' Typing a comma in the middle turns the text after the caret into
                        ' decimals; with limit 2, "12345" with the caret at 2 leaves "345", length
                        ' 3 > 2, so the comma is refused.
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
    ' end controlloCifreDecimali
#End Region


    ''' <summary>
    ''' Rebuilds the returns list each time the combo opens, so it always reflects the current start
    ''' date; AzzeraControlli first drops the previous selection, customer and list.
    ''' </summary>
    Private Sub _cmb_ListaResi_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_ListaResi.DropDown

        Dim Cn As New SqlClient.SqlConnection
        Dim rd As SqlClient.SqlDataReader = Nothing

        Try
            ' Clearing the items can raise SelectedIndexChanged with index -1, which
            ' _cmb_ListaResi_selected ignores.
            AzzeraControlli()

            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim par(0) As SqlClient.SqlParameter
            ' Only returns from the date picked in _dtp_dallaData onward are requested, six months
            ' back by default.
            par(0) = GestioneDB.GetPar__IN("@DATA", _dtp_dallaData.Value, SqlDbType.SmallDateTime, 0)
            ' The reader is filled on the open connection with no transaction; closing it and the
            ' connection is left to the Finally block.
            GestioneDB.FillReaderBySPInTransazione(Cn, Nothing, "SP_MULTIAZ_CHECK_RESI_FOR_PERIFERICO", par, rd)

            ' The array is grown and filled on the same pass that adds the combo item, which keeps
            ' the index match the selection handler relies on.
            Do While rd.Read

                Call aggiungiElementoMatriceStringhe(_listaResi)

                ' Fields are joined with "##" so the selection handler can Split them back into
                ' code, customer code, return number and creation date in that order.
                _listaResi(UBound(_listaResi, 1)) = LTrim(RTrim(rd("CODRESO"))) & "##" & LTrim(RTrim(rd("CODCLIENTE"))) & "##" & LTrim(RTrim(rd("NUMRESO").ToString)) & "##" & LTrim(RTrim(rd("DATACREAZIONE").ToString))
                _cmb_ListaResi.Items.Add(LTrim(RTrim(rd("DENOMINAZIONE"))) & "     ||     " & LTrim(RTrim(rd("NUMRESO"))) & "     ||     " & LTrim(RTrim(rd("DATACREAZIONE"))))

            Loop

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' The reader is closed before the connection is killed, including when Read or the
            ' stored procedure throws.
            If Not IsNothing(rd) Then
                rd.Close()
                rd = Nothing
            End If
            GestioneDB.KillConn(Cn)
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks the chosen entry, loads its customer and its lines and writes the return reference
    ''' into the notes.
    ''' </summary>
    Private Sub _cmb_ListaResi_selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cmb_ListaResi.SelectedIndexChanged


        Try

            Dim errCode As Int16 = 0

            ' Index -1 occurs when the list is cleared or emptied, and there is no entry to unpack
            ' then.
            If _cmb_ListaResi.SelectedIndex < 0 Then Exit Sub
            ' _codiceReso briefly holds the whole packed string and is overwritten with just the
            ' code a few lines below.
            _codiceReso = _listaResi(_cmb_ListaResi.SelectedIndex)

            Dim vals() As String = Split(_codiceReso, "##")


            _codiceReso = RTrim(vals(0))
            ' Implicit string conversions: NUMRESO must parse as an Integer and DATACREAZIONE as a
            ' date in the current culture, or the catch block reports the error and the grid is
            ' not reloaded.
            _numReso = vals(2)
            _dataReso = vals(3)
            errCode = 0
            ' errCode is passed ByRef through to the town lookup as well, so a failure in either
            ' query comes back here as -1.
            _clienteCorrente = GetClienteByCodeForDocumentistica(RTrim(vals(1)), errCode)

            ' On -1 the handler stops before filling the grid, so the lines of a return whose
            ' customer could not be read never appear.
            Select Case errCode
                Case -1
                    Msg.Err(_DG("88880505"), True, 0)
                    Exit Sub
            End Select

            ' Runs with the new _codiceReso, so the grid shows this return's lines.
            riempigrigliaResi()

            ' Overwrites any text already in the notes; the note is registered and printed with
            ' this reference.
            _txtNote.Text = vbCrLf & "Rif. Reso n°. " & _numReso.ToString & " del " & _dataReso.ToString

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Reads one customer by code through a stored procedure and its town through
    ''' GetFullComuneByCode; if several rows come back each overwrites the fields and the last one
    ''' wins, and with no rows the initial value is returned.
    ''' </summary>
    Private Function GetClienteByCodeForDocumentistica(ByVal code As String, ByRef errCode As Int16) As _Strutture.Cliente
        ' Result starts as Nothing so an empty result set or a failure returns that value.
        GetClienteByCodeForDocumentistica = Nothing

        Dim Cn As SqlConnection = Nothing
        Dim SQLcmd As SqlCommand = Nothing

        Try
            If IsNothing(Cn) Then Cn = New SqlConnection
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            SQLcmd = Cn.CreateCommand
            With SQLcmd
                .CommandText = "SP_SELECT_FULL_CLIENTE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Code sent as NChar(16), the same width used for customer codes in inserisceDoc.
            AddParameter(SQLcmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 16)

            Dim rd As SqlDataReader = SQLcmd.ExecuteReader()

            ' The nested town lookup opens its own connection while this reader is still open on
            ' this one.
            While rd.Read()
                GetClienteByCodeForDocumentistica.codice = code
                GetClienteByCodeForDocumentistica.denominazione = rd("DENOMINAZIONE")
                GetClienteByCodeForDocumentistica.cognome = rd("COGNOME")
                GetClienteByCodeForDocumentistica.nome = rd("NOME")
                GetClienteByCodeForDocumentistica.nomebreve = rd("NOMEBREVE")
                GetClienteByCodeForDocumentistica.codfisc = rd("CODICEFISCALE")
                GetClienteByCodeForDocumentistica.mail = rd("INDIRIZZOMAIL")
                ' Only description, province and CAP of the town are copied into the customer.
                Dim comune As _Strutture.Comune = GetFullComuneByCode(CStr(rd("CODICECOMUNE")), errCode)
                GetClienteByCodeForDocumentistica.nomecomune = comune.Descrizione
                GetClienteByCodeForDocumentistica.prov = comune.Provincia
                GetClienteByCodeForDocumentistica.cap = comune.CAP
                GetClienteByCodeForDocumentistica.piva = rd("PIVA")
                GetClienteByCodeForDocumentistica.TipologiaPagamento = ""
                GetClienteByCodeForDocumentistica.via = CStr(rd("VIA"))
                GetClienteByCodeForDocumentistica.Sconto = CStr(rd("SCONTO"))
                GetClienteByCodeForDocumentistica.Maggiorazione = CStr(rd("MAGGIORAZIONE"))
                GetClienteByCodeForDocumentistica.AliqSconto = CStr(rd("ALIQSCONTO"))
                GetClienteByCodeForDocumentistica.AliqMaggiorazione = CStr(rd("ALIQMAGGIORAZIONE"))
                GetClienteByCodeForDocumentistica.ANNOTAZIONI_DOCUMENTISTICA = CStr(rd("NOTE"))
                GetClienteByCodeForDocumentistica.consentiVariazioneSuEsenti = rd("VARIAZIONESUESENTI")
            End While

            rd.Close()

        Catch ex As Exception
            ' Any failure sets errCode to -1 for the caller, shows the error and still closes the
            ' connection in Finally.
            errCode = -1 'Connessione assente ?
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try
    End Function

    ''' <summary>
    ''' Reads a town by code through its own connection; as with the customer lookup, the last row
    ''' read wins and failure sets errCode to -1.
    ''' </summary>
    Private Function GetFullComuneByCode(ByVal code As String, ByRef errCode As Int16) As _Strutture.Comune
        GetFullComuneByCode = Nothing

        Dim Cn As SqlConnection = Nothing
        Dim SQLcmd As SqlCommand = Nothing

        Try
            If IsNothing(Cn) Then Cn = New SqlConnection
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            SQLcmd = Cn.CreateCommand
            Dim rd As SqlDataReader = Nothing
            With SQLcmd
                .CommandText = "SP_SELECT_FULL_COMUNE_FROM_CODICE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' Town codes are sent as NChar(10).
            AddParameter(SQLcmd, "@code", ParameterDirection.Input, code, SqlDbType.NChar, 10)

            rd = SQLcmd.ExecuteReader()

            While rd.Read()
                GetFullComuneByCode.Codice = code
                GetFullComuneByCode.Descrizione = CStr(rd("DESCRIZIONE"))
                GetFullComuneByCode.CAP = CStr(rd("CAP"))
                GetFullComuneByCode.Provincia = CStr(rd("PROV"))
                GetFullComuneByCode.Prefisso = CStr(rd("PREF"))
            End While

            rd.Close()

        Catch ex As Exception
            ' The caller sees -1 through the shared ByRef errCode.
            errCode = -1 'Connessione assente ?
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try
    End Function

    ''' <summary>
    ''' Grows a string array by one empty slot at the end, keeping existing values; a Nothing array
    ''' becomes a single-slot array.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)
        Dim maxCounter As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            ' UBound + 1 is the new last index: an array with UBound 2 is redimensioned to UBound
            ' 3, one more slot.
            maxCounter = UBound(matriceStringhe, 1) + 1
        End If

        ReDim Preserve matriceStringhe(maxCounter)
    End Sub

    ''' <summary>
    ''' Linear search returning the index of the first exact match, or -1 when nothing matches or
    ''' the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer
        Dim positioneTrovata As Integer = -1

        If Not IsNothing(matriceStringhe) Then
            For i As Integer = 0 To UBound(matriceStringhe, 1)
                If (matriceStringhe(i) = elementoDaCercare) Then
                    positioneTrovata = i
                    Exit For
                End If
            Next
        End If

        ricercaElementoMatriceStringhe = positioneTrovata
    End Function

    ''' <summary>
    ''' Defines the grid columns by hand; each DataPropertyName has to match a column returned by
    ''' SP_MULTIAZ_SELECT_RESI_FOR_PERIFERICO, and the code reads cells by these Name values.
    ''' </summary>
    Private Sub formattagrigliaRighe()
        '
        Try
            With _dgv_lista
                .Columns.Clear()
                ' DarkGray and Black are the default look that riempigrigliaResi also gives to
                ' rows not yet updated.
                .DefaultCellStyle.BackColor = Color.DarkGray
                .DefaultCellStyle.ForeColor = Color.Black
                .RowHeadersVisible = False
            End With

            ' aggiungo le colonne
            Dim dgv_COLcodiceArticolo As New DataGridViewTextBoxColumn
            With dgv_COLcodiceArticolo
                .Visible = True
                .HeaderText = "Codice"
                .DataPropertyName = "CODICE"
                .Name = "CODICE"
                .Width = 100
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim dgv_COLdescrizioneArticolo As New DataGridViewTextBoxColumn
            With dgv_COLdescrizioneArticolo
                .Visible = True
                .HeaderText = "Denominazione (Doppio Click per Eliminare)"
                .DataPropertyName = "DENOMINAZIONE"
                .Name = "DENOMINAZIONE"
                .Width = 290
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim dgv_COLunitaMisura As New DataGridViewTextBoxColumn
            With dgv_COLunitaMisura
                .Visible = True
                .HeaderText = "Unità"
                .DataPropertyName = "CODUNITA"
                .Name = "CODUNITA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim dgv_COLquantita As New DataGridViewTextBoxColumn
            With dgv_COLquantita
                .Visible = True
                .HeaderText = "Qta Resa"
                .DataPropertyName = "QTARESA"
                .Name = "QTARESA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                ' Up to nine decimals with no trailing zeros, matching the nine decimals
                ' aggiornaQuantita rounds to: 2.5 shows as 2.5 and 1.123456789 as-is.
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv_COLquantitaRicaricata As New DataGridViewTextBoxColumn
            With dgv_COLquantitaRicaricata
                .Visible = True
                .HeaderText = "Qta in Ricarico"
                .DataPropertyName = "QTARICARICATA"
                .Name = "QTARICARICATA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' The only editable column, and the only one CellEndEdit and
                ' EditingControl_KeyPress act on.
                .ReadOnly = False
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv_COLquantitaopsAperte As New DataGridViewTextBoxColumn
            With dgv_COLquantitaopsAperte
                .Visible = True
                .HeaderText = "Qta Rimanente"
                .DataPropertyName = "QTARIMANENTE"
                .Name = "QTARIMANENTE"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv_COLquantitaRicaricata_ops As New DataGridViewTextBoxColumn
            With dgv_COLquantitaRicaricata_ops
                .Visible = True
                .HeaderText = "Tot Qta Ricaricata"
                .DataPropertyName = "TOTQTARICARICATA"
                .Name = "TOTQTARICARICATA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv_COLprezzoAcquisto As New DataGridViewTextBoxColumn
            With dgv_COLprezzoAcquisto
                .Visible = True
                .HeaderText = "PrZ UmAcq"
                .DataPropertyName = "PRZACQ"
                .Name = "PRZACQ"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
                .DefaultCellStyle.Format = "0.#########"
            End With

            Dim dgv_COLivaPerc As New DataGridViewTextBoxColumn
            With dgv_COLivaPerc
                .Visible = True
                .HeaderText = "Iva %"
                .DataPropertyName = "IVA"
                .Name = "IVA"
                .Width = 50
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Decimal)
            End With

            Dim dgv_COLriferimento As New DataGridViewTextBoxColumn
            With dgv_COLriferimento
                .HeaderText = "Riferimento Ordine"
                .DataPropertyName = "NOTE"
                .Name = "NOTE"
                .Width = 270
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Format = ""
                .ReadOnly = True
                .ValueType = GetType(String)
            End With

            Dim dgv_COLgiacenza As New DataGridViewTextBoxColumn
            With dgv_COLgiacenza
                .Visible = True
                .HeaderText = "Giacenza"
                .DataPropertyName = "GIACENZA"
                .Name = "GIACENZA"
                .Width = 70
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .ReadOnly = True
                .ValueType = GetType(Double)
            End With

            ' Hidden flag that riempigrigliaResi reads to paint rows gold and that CellEndEdit
            ' sets after a successful save.
            Dim dgv_COLupdated As New DataGridViewTextBoxColumn
            With dgv_COLupdated
                .Visible = False
                .HeaderText = "UPDATED"
                .DataPropertyName = "UPDATED"
                .Name = "UPDATED"
                .Width = .MinimumWidth
                .HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .ReadOnly = True
                .ValueType = GetType(Boolean)
            End With
            ' Hidden row key sent as @idriga both when updating a quantity and when deleting a
            ' line.
            Dim dgv_COLidRiga As New DataGridViewTextBoxColumn
            With dgv_COLidRiga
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

            '
            With _dgv_lista
                .Columns.Add(dgv_COLcodiceArticolo)
                .Columns.Add(dgv_COLdescrizioneArticolo)
                .Columns.Add(dgv_COLunitaMisura)
                .Columns.Add(dgv_COLquantita)
                .Columns.Add(dgv_COLquantitaRicaricata)
                .Columns.Add(dgv_COLquantitaopsAperte)
                .Columns.Add(dgv_COLquantitaRicaricata_ops)
                .Columns.Add(dgv_COLprezzoAcquisto)
                .Columns.Add(dgv_COLivaPerc)
                .Columns.Add(dgv_COLriferimento)
                .Columns.Add(dgv_COLgiacenza)
                .Columns.Add(dgv_COLupdated)
                .Columns.Add(dgv_COLidRiga)

                ' Every column is made not sortable, so rows stay in the order the stored
                ' procedure returned them.
                For Each c As DataGridViewColumn In .Columns
                    c.SortMode = DataGridViewColumnSortMode.NotSortable
                Next
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try


    End Sub

    ''' <summary>
    ''' Reloads the lines of _codiceReso into _TABELLA and colours each row from its UPDATED flag.
    ''' </summary>
    Private Sub riempigrigliaResi()

        Dim Cn As New SqlConnection
        ' Rows are cleared before the query, so on a failure the grid stays empty rather than
        ' showing the previous return.
        _TABELLA.Rows.Clear()

        Try
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim par(0) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codReso", _codiceReso, SqlDbType.NChar, 16)
            GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_MULTIAZ_SELECT_RESI_FOR_PERIFERICO", par, _TABELLA)
            ' Setting DataSource to Nothing and back forces the grid to rebind to the refilled
            ' table.
            _dgv_lista.DataSource = Nothing : _dgv_lista.DataSource = _TABELLA

            ' Each row gets its own new style object so colouring one row does not change the
            ' others.
            For Each _row As DataGridViewRow In _dgv_lista.Rows
                Dim rowStyle As DataGridViewCellStyle = New DataGridViewCellStyle

                ' Rows already updated in the database show gold; the others keep the default dark
                ' gray with black text.
                If _dgv_lista.Item("UPDATED", _row.Index).Value = True Then
                    rowStyle.BackColor = Color.Gold
                Else
                    rowStyle.BackColor = Color.DarkGray
                    rowStyle.ForeColor = Color.Black
                End If
                _dgv_lista.Rows(_row.Index).DefaultCellStyle = rowStyle
            Next


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' Captures the quantity before editing; CellEndEdit uses it both to see whether anything
    ''' changed and as the value to put back.
    ''' </summary>
    Private Sub CellbeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles _dgv_lista.CellBeginEdit

        Try
            ' The quantity cell of the current row is read whichever cell is being edited;
            ' CellEndEdit only uses it for QTARICARICATA.
            _qta = CDec(_dgv_lista.Item("QTARICARICATA", _dgv_lista.CurrentCell.RowIndex).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)


        End Try
    End Sub

    ''' <summary>
    ''' Saves a changed QTARICARICATA value through aggiornaQuantita, marks the row as updated and
    ''' moves the highlight; whatever happens, the cell ends up holding _qta.
    ''' </summary>
    Private Sub CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles _dgv_lista.CellEndEdit

        Try

            ' Detached on entry and reattached in Finally, which also runs on each Exit Sub below,
            ' so the handler is always restored.
            RemoveHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit

            ' Leaving with no rows still runs the Finally block, which touches CurrentCell.
            If _dgv_lista.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim col As DataGridViewColumn

            col = _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex)

            ' Only QTARICARICATA edits go to the database; a DBNull value or an unchanged value
            ' leaves without a call, and Finally writes _qta back.
            Select Case col.DataPropertyName
                Case "QTARICARICATA"
                    If IsDBNull(_dgv_lista.CurrentCell.Value) Then Exit Sub
                    ' Comparison is on the raw value before rounding, so typing the same number
                    ' again does not call the stored procedure.
                    If _qta = CDec(_dgv_lista.Item("QTARICARICATA", _dgv_lista.CurrentCell.RowIndex).Value) Then
                        Exit Sub
                    End If
                Case Else
                    Exit Sub
            End Select


            ' True only when the stored procedure sets @esito; False leaves the row as it was and
            ' Finally restores the previous quantity, e.g. 2 stays 2 even if 3 was typed.
            If aggiornaQuantita() Then
                _dgv_lista.Item("UPDATED", _dgv_lista.CurrentCell.RowIndex).Value = True

                ' The previously saved cell gets a copied style turned gold, so only the latest
                ' saved cell stays green.
                If penultimaRigaModificata IsNot Nothing Then
                    penultimaRigaModificata.Style = New DataGridViewCellStyle(penultimaRigaModificata.Style)
                    penultimaRigaModificata.Style.BackColor = Color.Gold
                End If

                ' Styles are copied before changing the colour so the change does not reach a
                ' style object shared with other cells.
                _dgv_lista.CurrentCell.Style = New DataGridViewCellStyle(_dgv_lista.CurrentCell.Style)
                _dgv_lista.CurrentCell.Style.BackColor = Color.LightGreen

                Dim rowStyle As DataGridViewCellStyle = New DataGridViewCellStyle
                rowStyle.BackColor = Color.Gold
                _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).DefaultCellStyle = rowStyle
                ' Remembered for the next save, which repaints it gold.
                penultimaRigaModificata = _dgv_lista.Rows(_dgv_lista.CurrentCell.RowIndex).Cells("QTARICARICATA")
                ' A successful save is what unlocks registration and the notes box.
                _bnRegistra.Enabled = True
                _txtNote.Enabled = True
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' On success _qta already holds the rounded saved value, so e.g. 3,1234567891 becomes
            ' 3,123456789 in the cell; on failure or no change the old value is put back.
            _dgv_lista.Item("QTARICARICATA", _dgv_lista.CurrentCell.RowIndex).Value = _qta
            AddHandler _dgv_lista.CellEndEdit, AddressOf CellEndEdit
        End Try

    End Sub

    Private Function aggiornaQuantita() As Boolean
        Dim Cn As New System.Data.SqlClient.SqlConnection
        Dim myTrans As SqlTransaction = Nothing
        Dim esito As Boolean = False

        Try

            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()
            ' Isolation RepeatableRead holds the rows the procedure reads until commit.
            myTrans = Cn.BeginTransaction(IsolationLevel.RepeatableRead)

            Dim par(2) As SqlClient.SqlParameter

            par(0) = GestioneDB.GetPar__IN("@idriga", CLng(_dgv_lista.Item("IDRIGA", _dgv_lista.CurrentCell.RowIndex).Value), SqlDbType.BigInt, 0)
            ' Rounded away from zero to nine decimals to fit decimal(18,9): 1,0000000005 is sent
            ' as 1,000000001.
            par(1) = GestioneDB.GetParDecimal__IN("@qtainRicarico", Math.Round(CDec(_dgv_lista.Item("QTARICARICATA", _dgv_lista.CurrentCell.RowIndex).Value), 9, MidpointRounding.AwayFromZero), 18, 9, 0)
            ' Output bit read back after the call; its False default stays if the procedure does
            ' not set it.
            par(2) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            GestioneDB.EseguiSPInTransazione(Cn, myTrans, "SP_MULTIAZ_UPDATE_RESI_RICEVUTI_DA_CENTRALE", par, 0)

            esito = CBool(par(2).Value)

            ' Only an accepted update moves _qta to the new value, which CellEndEdit then writes
            ' into the cell.
            If esito Then
                _qta = Math.Round(CDec(_dgv_lista.Item("QTARICARICATA", _dgv_lista.CurrentCell.RowIndex).Value), 9, MidpointRounding.AwayFromZero)
            End If

            ' Commit runs whether @esito is True or False; only an exception leads to the rollback
            ' below.
            myTrans.Commit()

        Catch ex As Exception

            ' Rolls back and rethrows, so CellEndEdit's catch shows the error and its Finally
            ' restores the old quantity.
            If Not IsNothing(myTrans) Then myTrans.Rollback()
            Throw ex
        Finally
            myTrans = Nothing
            GestioneDB.KillConn(Cn)
        End Try

        aggiornaQuantita = esito
    End Function


    ''' <summary>
    ''' Hooks the numeric filter onto the grid's TextBox editor each time one is shown;
    ''' EditingControl_Leave removes both handlers when focus leaves it.
    ''' </summary>
    Private Sub MovimentiDataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles _dgv_lista.EditingControlShowing
        Try
            ' Logica di immissione Sola Numerica
            If TypeOf (e.Control) Is TextBox Then
                Dim txtEditing As TextBox = CType(e.Control, TextBox)
                AddHandler txtEditing.KeyPress, AddressOf EditingControl_KeyPress
                ' Leave is hooked together with KeyPress so the pair can be removed together.
                AddHandler txtEditing.Leave, AddressOf EditingControl_Leave
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Filters keys only for QTARICARICATA: no length cap, nine decimals, no minus sign and a
    ''' leading zero allowed; other columns pass unchanged.
    ''' </summary>
    Private Sub EditingControl_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try
            Dim col As DataGridViewColumn
            col = _dgv_lista.Columns(_dgv_lista.CurrentCell.ColumnIndex)
            Select Case col.DataPropertyName
                Case "QTARICARICATA"

                    ' The return value is not used; the filter acts by rewriting e.KeyChar.
                    consentiSoloNumeriDecimali(sender, e, -1, 9, False, True)
            End Select


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes both handlers added in EditingControlShowing from the TextBox that lost focus.
    ''' </summary>
    Private Sub EditingControl_Leave(sender As Object, e As EventArgs)
        Try
            ' Disattiva il controllo sola-numerica
            Dim txtEditing As TextBox = CType(sender, TextBox)
            RemoveHandler txtEditing.KeyPress, AddressOf EditingControl_KeyPress
            RemoveHandler txtEditing.Leave, AddressOf EditingControl_Leave

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the line under the pointer after confirmation and reloads the grid when the database
    ''' reports success.
    ''' </summary>
    Private Sub _dgv_lista_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles _dgv_lista.MouseDoubleClick

        Try
            ' The question comes before the hit test, so a double click on a header or an empty
            ' area still asks but then does nothing.
            If Msg.Question("Eliminare il prodotto Selezionato?", True, 0) Then
                Dim hti As DataGridView.HitTestInfo = _dgv_lista.HitTest(e.X, e.Y)
                If hti.Type = DataGridViewHitTestType.Cell Then
                    ' The hidden IDRIGA of the clicked row identifies the line; a False @esito
                    ' shows an error and keeps the grid as it is.
                    If Not eliminariga(_dgv_lista.Rows(hti.RowIndex).Cells("IDRIGA").Value) Then
                        Msg.Err("Prodotto NON eliminato!", True, 0)
                    Else
                        ' Reloading replaces all rows, so any highlight colours set by CellEndEdit
                        ' are redrawn from UPDATED.
                        riempigrigliaResi()
                    End If
                End If

            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Function eliminariga(ByVal idriga As Long) As Boolean
        Dim Cn As New System.Data.SqlClient.SqlConnection

        eliminariga = False

        Try
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()
            Dim par(1) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@idriga", idriga, SqlDbType.BigInt, 0)
            par(1) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            '
            GestioneDB.EseguiSPInTransazione(Cn, Nothing, "SP_MULTIAZ_DELETE_RIGA_RESO_RICEVUTO_DA_CENTRALE", par, 0)
            ' @esito is False unless the procedure sets it, so a procedure that leaves it
            ' untouched counts as not deleted.
            eliminariga = CBool(par(1).Value)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Function

    ''' <summary>
    ''' Asks the database whether the number in _txtNumDoc can still be used for a document of type
    ''' 10 of the current company in the current year; any error is shown and gives False.
    ''' </summary>
    Private Function regDocPossibile() As Boolean
        Dim cn As New System.Data.SqlClient.SqlConnection
        regDocPossibile = False

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim par(5) As SqlClient.SqlParameter
            par(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            ' The year is taken from the system clock, not from the document date picker.
            par(1) = GestioneDB.GetPar__IN("@anno", Year(Now), SqlDbType.Int, 0)
            ' Integer.Parse throws on a non-numeric number field; the catch reports it and the
            ' result stays False, which Registra treats as a duplicate number.
            par(2) = GestioneDB.GetPar__IN("@numero", Integer.Parse(_txtNumDoc.Text), SqlDbType.Int, 0)
            par(3) = GestioneDB.GetPar__IN("@tipoDoc", 10, SqlDbType.TinyInt, 0)
            par(4) = GestioneDB.GetPar_OUT("@esito", False, SqlDbType.Bit, 0)
            par(5) = GestioneDB.GetPar__IN("@codEsercente", String.Empty, SqlDbType.NChar, 16)
            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_NEWDOCUMENTI_REG_DOCUMENTI_POSSIBILE", par, 0)
            '
            regDocPossibile = CBool(par(4).Value)
            '
        Catch ex As Exception
            ' Returning False here stops registration even when the failure was not a duplicate
            ' number.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Function

    ''' <summary>
    ''' Asks SP_SELECT_NEXT_ID_FOR_NOTE_DI_CREDITO for the next credit note number of the current
    ''' company; on an error it shows the message and returns 0.
    ''' </summary>
    Private Function GetNumDocumentoNew() As Integer

        GetNumDocumentoNew = 0

        Dim cn As New System.Data.SqlClient.SqlConnection

        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            Dim par(1) As SqlParameter

            par(0) = GestioneDB.GetPar__IN("@codAzienda", AppParameters.Azienda, SqlDbType.NChar, 16)
            par(1) = GestioneDB.GetPar_OUT("@nextId", 0, SqlDbType.Int, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_SELECT_NEXT_ID_FOR_NOTE_DI_CREDITO", par, 0)

            ' The number is only read and shown; nothing here reserves it, and regDocPossibile
            ' checks it again at registration.
            GetNumDocumentoNew = CInt(par(1).Value)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try

    End Function

    ''' <summary>
    ''' Clears the selection and reloads the grid with the now empty return code.
    ''' </summary>
    Private Sub _bnRipulisci_Click(sender As Object, e As EventArgs) Handles _bnRipulisci.Click

        Try

            ' AzzeraControlli does not touch the grid, so the reload is what drops the old lines.
            AzzeraControlli()
            riempigrigliaResi()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Registers the credit note in a fixed order: check the number, confirm, insert, print, fetch
    ''' the next number, reset.
    ''' </summary>
    Private Sub _bnRegistra_Click(sender As Object, e As EventArgs) Handles _bnRegistra.Click


        Try

            ' Checked before the question so a used number is reported without asking for
            ' confirmation.
            If Not regDocPossibile() Then
                Msg.Info("Numero Documento Nota di Credito già Presente.", True, 0)
                Exit Sub
            End If

            If Msg.Question("Registrare il Documento Nota di Credito con la Data e Ora Visualizzate?", True, 0) Then


                Dim codiceNota As String = String.Empty

                ' Fills codiceNota from the stored procedure output; if it throws, the catch below
                ' skips printing and the reset.
                inserisceDoc(codiceNota)

                ' generazioneReport handles its own errors, so a report failure still lets the
                ' number refresh and reset run.
                generazioneReport(codiceNota)

                ' The next number is fetched only after insertion, so the new document is counted.
                _txtNumDoc.Text = CStr(GetNumDocumentoNew())

                ' Reset and reload leave the form ready for another return, with Registra disabled
                ' again.
                AzzeraControlli()
                riempigrigliaResi()

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub inserisceDoc(ByRef codice As String)

        Dim Cn As New SqlClient.SqlConnection

        Try

            Cn.ConnectionString = GestioneDB.CNS(0) : Cn.Open()

            Dim Par(11) As SqlClient.SqlParameter

            Par(0) = GestioneDB.GetPar__IN("@CODRESO", _codiceReso, SqlDbType.NChar, 16)
            Par(1) = GestioneDB.GetPar__IN("@NUMDOC", CInt(_txtNumDoc.Text), SqlDbType.Int, 0)
            Par(2) = GestioneDB.GetPar__IN("@KEY", AppParameters.Radice, SqlDbType.NChar, 3)
            Par(3) = GestioneDB.GetPar__IN("@CODAZIENDA", AppParameters.Azienda, SqlDbType.NChar, 3)
            Par(4) = GestioneDB.GetPar_OUT("@MSG", String.Empty, SqlDbType.NVarChar, 4000)
            Par(5) = GestioneDB.GetPar__IN("@CODOPERATORE", Operatore._codice, SqlDbType.NChar, 16)
            ' Seconds are subtracted so the value starts on the minute: 10:42:37 is sent as
            ' 10:42:00.
            Par(6) = GestioneDB.GetPar__IN("@DATA", _dtp_DataDoc.Value.AddSeconds(0 - _dtp_DataDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            Par(7) = GestioneDB.GetPar__IN("@ORA", _dtp_OraDoc.Value.AddSeconds(0 - _dtp_OraDoc.Value.Second), SqlDbType.SmallDateTime, 0)
            ' codice is passed as the starting value of the output parameter, and Registra passes
            ' an empty string.
            Par(8) = GestioneDB.GetPar_OUT("@CODICENOTACREDITO", codice, SqlDbType.NChar, 16)
            Par(9) = GestioneDB.GetPar__IN("@CODCLIENTE", _clienteCorrente.codice, SqlDbType.NChar, 16)
            Par(10) = GestioneDB.GetPar__IN("@NOTE", _txtNote.Text.Trim, SqlDbType.NVarChar, 4000)
            Par(11) = GestioneDB.GetPar__IN("@CODPOSTAZIONE", AppParameters.Postazione, SqlDbType.NChar, 10)

            ' Runs without a transaction; whatever atomicity the insert has comes from the stored
            ' procedure.
            GestioneDB.EseguiSPInTransazione(Cn, Nothing, "SP_MULTIAZ_NOTE_DI_CREDITO_INSERT_NEW_DOC", Par, 0)

            ' The procedure reports business errors as text in @MSG; throwing here keeps codice
            ' unchanged and stops Registra before printing.
            If CStr(Par(4).Value) <> String.Empty Then
                Throw New Exception(CStr(Par(4).Value))
            End If

            ' The returned code is what generazioneReport uses to read totals and lines.
            codice = CStr(Par(8).Value)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the combo, the notes and the selected return state and disables Registra; the grid
    ''' and the document number are left as they are.
    ''' </summary>
    Private Sub AzzeraControlli()

        Try

            ' Clearing the items can raise SelectedIndexChanged with -1, which the selection
            ' handler ignores.
            _cmb_ListaResi.Items.Clear()
            _cmb_ListaResi.Text = String.Empty
            _bnRegistra.Enabled = False
            _txtNote.Enabled = False
            _txtNote.Text = String.Empty

            _listaResi = Nothing
            _codiceReso = String.Empty
            _clienteCorrente = Nothing
            ' Nothing resets the date to DateTime.MinValue and the return number to 0.
            _dataReso = Nothing
            _numReso = Nothing


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    '-------------------------------------------------------------------------------------------

    Private Sub generazioneReport(ByVal codiceNota As String)

        Try

            ' CalcoloTotali must run first: it fills _tabellaAliquote and the totals read below,
            ' and its exceptions land in this method's catch.
            Cursor.Current = Cursors.WaitCursor

            '-------------------------------------------------------------------------------------------
            ' RECUPERO DATI PER REPORT
            '------------------------------------------------------------
            CalcoloTotali(codiceNota)

            '---------------------------------------------------------------------
            ' DATI PER REPORT
            Dim rptParameters(28) As _Strutture.ParametroReport

            With rptParameters(0)
                .NomeCampo = "IntestatarioR1"
                .Valore = _clienteCorrente.denominazione
            End With

            With rptParameters(1)
                .NomeCampo = "IntestatarioR2"
                .Valore = _clienteCorrente.via
            End With

            With rptParameters(2)
                .NomeCampo = "IntestatarioR3"
                .Valore = _clienteCorrente.cap + " - " + _clienteCorrente.nomecomune + " (" + _clienteCorrente.prov + ")"
            End With

            With rptParameters(3)
                .NomeCampo = "PartitaIva"
                .Valore = _clienteCorrente.piva
            End With

            With rptParameters(4)
                .NomeCampo = "CodiceFiscale"
                .Valore = _clienteCorrente.codfisc
            End With

            With rptParameters(5)
                .NomeCampo = "Agente"
                .Valore = Operatore._nome
            End With

            With rptParameters(6)
                .NomeCampo = "NumeroDocumento"
                .Valore = _txtNumDoc.Text
            End With

            Dim sDataDoc As DateTime = _dtp_DataDoc.Value.AddSeconds(0 - _dtp_DataDoc.Value.Second)
            Dim sOraDoc As DateTime = _dtp_OraDoc.Value.AddSeconds(0 - _dtp_OraDoc.Value.Second)

            With rptParameters(7)
                .NomeCampo = "DataDocumento"
                ' Built without zero padding, so day 5, month 3 and 9:07 print as 5/3/<year> 9:7.
                .Valore = sDataDoc.Day & "/" & sDataDoc.Month & "/" & sDataDoc.Year & " " & sOraDoc.Hour & ":" & sOraDoc.Minute
            End With

            ' momentaneamente a blanc
            With rptParameters(8)
                .NomeCampo = "DescrizionePagamento"
                .Valore = ""
            End With

            With rptParameters(9)
                .NomeCampo = "Deposito"
                .Valore = ""
            End With

            With rptParameters(10)
                .NomeCampo = "BancaAppoggio"
                .Valore = ""
            End With

            With rptParameters(11)
                .NomeCampo = "TotaleMerce"
                .Valore = _totaleMerce
            End With

            With rptParameters(12)
                .NomeCampo = "TotaleImponibile"
                .Valore = _totaleImponibile
            End With

            With rptParameters(13)
                .NomeCampo = "TotaleIva"
                .Valore = _totaleIva
            End With

            With rptParameters(14)
                .NomeCampo = "TotaleDocumento"
                ' The document total is computed here from the two rounded totals rather than read
                ' from the database.
                .Valore = _totaleImponibile + _totaleIva
            End With

            With rptParameters(15)
                .NomeCampo = "Vettori"
                .Valore = ""
            End With

            With rptParameters(16)
                .NomeCampo = "NumeroColli"
                .Valore = ""
            End With

            With rptParameters(17)
                .NomeCampo = "Peso"
                .Valore = ""
            End With

            'per report // SP_RPT_DOC_HEAD
            With rptParameters(18)
                .NomeCampo = "AziendaR1"
                .Valore = AppParameters.Proprietario.ToString
            End With
            With rptParameters(19)
                .NomeCampo = "AziendaR2"
                .Valore = AppParameters.ProprietarioIndirizzo
            End With
            With rptParameters(20)
                .NomeCampo = "AziendaR3"
                ' Concatenated with +, so a Nothing value among these strings would give a shorter
                ' line.
                .Valore = AppParameters.ProprietarioCAP + " " + AppParameters.ProprietarioCitta + "(" + AppParameters.ProprietarioProvincia + ")"
            End With
            With rptParameters(21)
                .NomeCampo = "AziendaR4"
                Dim codiciFiscali As String = ""
                ' Each code is added only when not empty, so the line may hold both, one or
                ' neither.
                If AppParameters.ProprietarioPIVA <> "" Then
                    codiciFiscali = "P.Iva" + AppParameters.ProprietarioPIVA + " "
                End If
                If AppParameters.ProprietarioCFIS <> "" Then
                    codiciFiscali = codiciFiscali + "C.Fisc" + AppParameters.ProprietarioCFIS + " "
                End If
                .Valore = codiciFiscali
            End With
            With rptParameters(22)
                .NomeCampo = "ScontoSuTotale"
                .Valore = ""
            End With
            With rptParameters(23)
                .NomeCampo = "ScontoSuCliente"
                .Valore = ""
            End With

            With rptParameters(24)
                .NomeCampo = "Note"
                .Valore = _txtNote.Text.Trim
            End With

            With rptParameters(25)
                .NomeCampo = "Destinazione"
                .Valore = ""
            End With

            ' costruisco la stringa con la composizione di aliquote, imponibili e IVA
            Dim textoRowHeader As String = GestioneStringhe.UniformaStringa("", 19, True) + GestioneStringhe.UniformaStringa("Imponibile", 19, True) + GestioneStringhe.UniformaStringa("Iva", 19, True) + vbNewLine + vbNewLine

            ' One text row per VAT rate with name, taxable amount and VAT, each formatted with two
            ' decimals and passed through UniformaStringa at width 19.
            For Each aliquota As DataRow In Me._tabellaAliquote.Rows

                textoRowHeader = String.Concat(textoRowHeader, _
                                                GestioneStringhe.UniformaStringa(aliquota("DENOMINAZIONE"), 19, True), _
                                                GestioneStringhe.UniformaStringa(Format(aliquota("IMPONIBILE"), "0.00"), 19, True), _
                                                GestioneStringhe.UniformaStringa(Format(aliquota("IVA"), "0.00"), 19, True), _
                                                vbNewLine + vbNewLine)
            Next

            With rptParameters(26)
                .NomeCampo = "Aliquote"
                .Valore = textoRowHeader
            End With

            ' varTotPerc
            With rptParameters(27)
                .NomeCampo = "varTotPerc"
                .Valore = ""
            End With

            ' iban codiceTesto
            With rptParameters(28)
                .NomeCampo = "iban"
                .Valore = ""
            End With

            '-------------------------------------------------------------------------------------------
            '
            Dim ds As New System.Data.DataSet("SETDATI")


            ' The body table is read by the note code returned from inserisceDoc, not by the
            ' return code.
            ds.Tables.Add(GetDatiForDocumento(codiceNota))

            '-------------------------------------------------------------------------------------------
            ' generazione

            Dim Template As String = ""

            ' Template and output both sit under AppParameters.Path.
            Template = AppParameters.Path & "\Reports\Templates\DDT_EMESSI Templates\NEW_NOTA_CREDITO.rpt"

            Dim Output As String = ""
            ' The file name joins the customer name with spaces turned into underscores and passed
            ' through NomeFileValido, the document number and ddMMyyyy; "Cliente Uno", number 42,
            ' day 5 month 3 gives Cliente_Uno_42_0503 plus the year and .pdf.
            Output = AppParameters.Path & "\Reports\Effettivi\DDT_EMESSI\" & _
               NomeFileValido(_clienteCorrente.denominazione.Trim.Replace(Space(1), "_")) & "_" & _
               _txtNumDoc.Text.Trim & "_" & _
               Format(sDataDoc.Day, "00") & Format(sDataDoc.Month, "00") & sDataDoc.Year.ToString + ".pdf"

            ' Using disposes the viewer once the modal dialog closes.
            Using fR As New NuovaReportViewer
                fR.VisualizzaReport(Template, rptParameters, ds, Output)
                fR.ShowDialog(Me)
            End Using

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        Finally
            ' The cursor is restored in Finally so it returns to normal after errors too.
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Reads the report body lines of a credit note with amounts to two decimals; on an error it
    ''' shows the message and returns the table as filled so far.
    ''' </summary>
    Private Function GetDatiForDocumento(ByVal codiceNota As String) As DataTable
        Dim Cn As New System.Data.SqlClient.SqlConnection
        ' The table is created before the query so the caller always gets a DataTable to add to
        ' its DataSet.
        GetDatiForDocumento = New DataTable("RPT_NEW_DOCUMENTO")

        Try
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim Par(1) As System.Data.SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@codDocumento", codiceNota, SqlDbType.NChar, 16)
            ' 2 is the same decimal count used for the totals in CalcoloTotali.
            Par(1) = GestioneDB.GetPar__IN("@DECIMALI", 2, SqlDbType.TinyInt, 0)

            GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_NOTE_DI_CREDITO_EMESSE_GET_CORPO_FOR_REPORT", Par, GetDatiForDocumento)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(Cn)
        End Try
    End Function

    ''' <summary>
    ''' Fills _tabellaAliquote with the per-rate breakdown and stores the totals from the output
    ''' parameters, rounded to two decimals; errors are rethrown to generazioneReport.
    ''' </summary>
    Private Sub CalcoloTotali(ByVal codiceNota As String)

        Dim Cn As SqlClient.SqlConnection = Nothing

        Try

            ' Clearing first keeps rates from an earlier note out of the new breakdown.
            _tabellaAliquote.Clear()
            Cn = New SqlClient.SqlConnection
            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim Par(5) As SqlClient.SqlParameter
            Par(0) = GestioneDB.GetPar__IN("@codDocumento", codiceNota, SqlDbType.NChar, 16)
            Par(1) = GestioneDB.GetPar__IN("@decimali", 2, SqlDbType.TinyInt, 0)
            Par(2) = GestioneDB.GetParDecimal_OUT("@totaleImponibile", Decimal.Zero, 18, 9, 0)
            Par(3) = GestioneDB.GetParDecimal_OUT("@totaleIva", Decimal.Zero, 18, 9, 0)
            Par(4) = GestioneDB.GetParDecimal_OUT("@totaleMerce", Decimal.Zero, 18, 9, 0)
            Par(5) = GestioneDB.GetParDecimal_OUT("@totaleVariazione", Decimal.Zero, 18, 9, 0)

            ' One call returns both the rate rows into the table and the totals through the output
            ' parameters.
            GestioneDB.FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEWNOTEDICREDITO_CALCOLO_TOTALI", Par, _tabellaAliquote)

            ' Format to "0.00" and the implicit conversion back to Decimal round to two decimals:
            ' 12,345 becomes 12,35.
            _totaleImponibile = Format(Par(2).Value, "0.00")
            _totaleIva = Format(Par(3).Value, "0.00")
            _totaleMerce = Format(Par(4).Value, "0.00")

        Catch ex As Exception
            ' Rethrown so generazioneReport's catch shows the error and no report is built with
            ' stale totals.
            Throw ex
        Finally
            GestioneDB.KillConn(Cn)
        End Try


    End Sub

End Class
