' Builds and drives an insert form for a new product record tied to a supplier, with numeric key
' filters for its text boxes. The constructor stores the supplier, code, barcode, description and
' price settings passed in, binds three DataTables to grids and sizes the form. Load then resolves
' the supplier: if the form was not opened from orders, it fetches a generic supplier first. It
' then runs a stored procedure that returns category, weight, agio and a tobacco flag, and that
' flag decides which combos or price boxes stay editable. Closing is blocked unless _chiudi was
' set first.
Imports System.Data.SqlClient

Partial Public Class A196_New_Ordini_Insert_Anagrafica_Prodotto
    Inherits System.Windows.Forms.Form

#Region "Controlli"

#End Region

#Region "Dichiarazioni"

    ''' <summary>
    ''' Extra offsets for the MDI host; the constructor resets both to zero when no container form
    ''' is given, before they reach the rescaler.
    ''' </summary>
    Private _offsetMDIX As Decimal = 0D
    Private _offsetMDIY As Decimal = 0D
    ''' <summary>
    ''' Gate read by _FormClosing: while False every close request is cancelled;
    ''' selezionaFornitoreGenerico sets it just before calling Close.
    ''' </summary>
    Private _chiudi As Boolean = False
    ''' <summary>
    ''' Set to True together with _chiudi when the generic supplier lookup returns a message; Load
    ''' returns early on it.
    ''' </summary>
    Public _bnAnnulla As Boolean = False

    ''' <summary>
    ''' Supplier code passed to the values procedure as an NChar(16); the value "TUTTI" makes Load
    ''' stop before querying.
    ''' </summary>
    Private _codFornitore As String = ""

    Private _prodottoTabacchi As Boolean = False

    ' Indica quante cifre decimali visualizzare
    Private _decimaliPrz As Integer = 0

    Private _codCategoria As String = ""

    Public _codiceProdotto As String = ""

    Public _przAcquisto As Decimal = 0D

    Public _codiceProdottoFornitore As String = ""

    Private _paginaPHP As String = ""

    Private _fileProdottoTabacchi As String = ""
    Private _invioNewProdottiTabacchi As String = ""

    ''' <summary>
    ''' These three tables are bound as DataSource of the description search, unit and supplier
    ''' grids in the constructor.
    ''' </summary>
    Private TABELLARICERCA As DataTable = New DataTable("TABELLARICDESC")
    Private TABELLAUNITA As DataTable = New DataTable("TABELLAUNITA")
    ''' <summary>
    ''' Unit codes for the two unit combos; Load sets both to 3 with the text "pezzi" for
    ''' non-tobacco products.
    ''' </summary>
    Private _uma As Byte = 0
    Private _umr As Byte = 0

    ''' <summary>
    ''' Pricing mode and percentage passed in by the caller; -1 and 0 stay until the constructor
    ''' overwrites them.
    ''' </summary>
    Private _calcoloPrezzi As Integer = -1
    Private _calcoloPrezziPerc As Decimal = 0D

    Private _valoreIva As Decimal = 0D
    Private _agio As Decimal = 0D

    Private _strBcSingolo As String = String.Empty
    Private _strBcConfezione As String = String.Empty
    Private _tipoAgio As Byte = 0

    Public _descrizione As String = String.Empty

    ''' <summary>
    ''' Defaults to True; when the caller passes False, Load shows the supplier combo and looks up a
    ''' generic supplier.
    ''' </summary>
    Private _openFromOrdini As Boolean = True
    Private TABELLAFORNITORI As DataTable = New DataTable("TABELLAFORNITORI")

#End Region


#Region "Codice Scritto"

    ''' <summary>
    ''' Order matters here: controls and grid formats must exist before sizing, and the MDI offsets
    ''' are zeroed before the rescaler reads them. Any exception is reported through Msg.Err, not
    ''' rethrown, so the caller still gets a form.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal codFornitore As String, ByVal codArtFornitore As String, ByVal barcode As String, ByVal descrizione As String, ByVal decimaliPrz As Integer, ByVal invioNewProdottiTabacchi As String, ByVal calcoloPrezziPerc As Decimal, ByVal calcoloPrezzi As Integer, Optional ByVal openFromOrdini As Boolean = True)
        MyBase.New()
        Try

            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Formattazione griglie
            formattagrigliaRicercaXDescrizione()
            formattagrigliaUnita()
            formattagrigliaUnitaRiordino()
            formattagrigliaRicercaFornitori()

            ' Memorizzazione del form chiamante
            _chiamante = chiamante

            _contenitoreMDI = contenitoreMDI


            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            ' Fixed design size 997 x 151, the same figures given to RidimensionamentoForm as the
            ' form's base size.
            With Me
                .Width = 997
                .Height = 151
                .Font = New Font(Me.Font.FontFamily, 8.25D, Me.Font.Style)
                .Location = New System.Drawing.Point(10, 200)
                ' With no container the form is not an MDI child, so the offsets are dropped to
                ' make the rescaler use only the standard title and border sizes.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0D
                    ._offsetMDIY = 0D
                End If
            End With

            ' Inizializzazione delle variabili per il ridimensionamento
            _CLSrescaleForm = New RidimensionamentoForm(Me, _
                                                            1024D, _
                                                            768D, _
                                                            (Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY), _
                                                            (Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX), _
                                                            Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, _
                                                            Libreria_Impostazioni._VG_SCALING_offsetFonts, _
                                                            Libreria_Impostazioni._VG_SCALING_antisbordo, _
                                                            997D, _
                                                            151D)
            ' Setta le immagini del Form
            CaricaImmagini()

            ' Setta i labels del Form
            CaricaTesti()

            ' Grids are bound before any data exists; rows added to these tables later appear
            ' without rebinding.
            _dgv_ListaXDescrizione.DataSource = TABELLARICERCA
            _dgv_unita.DataSource = TABELLAUNITA
            _dgv_ListaFornitori.DataSource = TABELLAFORNITORI
            _openFromOrdini = openFromOrdini
            _codFornitore = codFornitore
            _txt_codice.Text = codArtFornitore
            _txt_descrizione.Text = descrizione
            _txt_barcode.Text = barcode
            _decimaliPrz = decimaliPrz
            _invioNewProdottiTabacchi = invioNewProdottiTabacchi
            _calcoloPrezziPerc = calcoloPrezziPerc
            _calcoloPrezzi = calcoloPrezzi

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try

            With Me
            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()

    End Sub

    ''' <summary>
    ''' Cancels every close attempt, including the user's, until _chiudi is True.
    ''' </summary>
    Private Sub _FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        If Not _chiudi Then
            e.Cancel = True
        End If

    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the rescaler and asks F_Application.Clean_GC to collect; a False result is turned
    ''' into an exception so it is reported like any other error.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Liberazione della memoria
            _CLSrescaleForm.Dispose()

            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the constructor, so all values passed in are available. A non-orders opening
    ''' replaces _codFornitore with the generic supplier before the "TUTTI" check.
    ''' riempimentoControlli must run before the tobacco test because it sets _prodottoTabacchi.
    ''' </summary>
    Private Sub A196_New_Ordini_Insert_Anagrafica_Prodotto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            If Not _openFromOrdini Then
                ' _openFromOrdini is False inside this branch, so Not _openFromOrdini is True and
                ' the combo and label are shown and enabled.
                _cmbFornitori.Visible = Not _openFromOrdini
                _cmbFornitori.Enabled = Not _openFromOrdini
                _lbl_fornitore.Visible = Not _openFromOrdini
                selezionaFornitoreGenerico()
                ' The lookup failed and the form is already closing; stop before any query runs on
                ' an empty supplier.
                If _bnAnnulla Then Return
            End If

            If _codFornitore = "TUTTI" Then

                Msg.Info("PRIMA, Selezionare l'Ordine desiderato nel Riquadro alla Sua Sinistra.", True, 0)
                Return
            End If

            riempimentoControlli()

            ' Tobacco products take category and units from the database, so those combos are
            ' locked; other products lock both price boxes and default both units to pieces.
            If _prodottoTabacchi Then
                _cmb_Categoria.Enabled = False
                _cmb_uma.Enabled = False
                _cmb_umr.Enabled = False
            Else
                _prz_Ven.Enabled = False
                _txt_przacq.Enabled = False
                _uma = 3
                _cmb_uma.Text = "pezzi"

                _umr = 3
                _cmb_umr.Text = "pezzi"
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True for Nothing or DBNull.Value; Or evaluates both tests, which is harmless as
    ''' neither call can fail on either input.
    ''' </summary>
    Private Function IsNothingOrIsDBNull(ByVal obj As Object) As Boolean

        Dim ritorno As Boolean = False

        Try

            ritorno = IsNothing(obj) Or IsDBNull(obj)

        Catch ex As Exception

            Throw ex

        End Try

        Return ritorno

    End Function

    ''' <summary>
    ''' Upper bound 6 gives seven parameters: one input (supplier code) and six outputs read back
    ''' after the call. Exceptions are rethrown to Load, which reports them; the connection is
    ''' released in Finally either way.
    ''' </summary>
    Private Sub riempimentoControlli()

        Dim cnn As New SqlConnection

        Try

            cnn.ConnectionString = Retail.GestioneDB.Cns
            cnn.Open()

            Dim pars() As SqlClient.SqlParameter = New SqlClient.SqlParameter(6) {}

            pars(0) = Retail.GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            pars(1) = Retail.GestioneDB.GetPar_OUT("@categoria", "", SqlDbType.NVarChar, 200)
            pars(2) = Retail.GestioneDB.GetPar_OUT("@peso", 0, SqlDbType.Float, 0)
            pars(3) = Retail.GestioneDB.GetParDecimal_OUT("@agio", 0D, 18, 9, 0)
            pars(4) = Retail.GestioneDB.GetPar_OUT("@tabacchi", False, SqlDbType.Bit, 0)
            pars(5) = Retail.GestioneDB.GetPar_OUT("@codcategoria", "", SqlDbType.NChar, 16)
            pars(6) = Retail.GestioneDB.GetPar_OUT("@TIPOAGIO", "", SqlDbType.TinyInt, 0)


            Retail.GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_ORDINI_INSERT_PRODOTTO_ONFLY_RECUPERO_VALORI", pars, 0)

            _cmb_Categoria.Text = pars(1).Value
            ' CDbl converts the Float output before it is assigned to the text box; a DBNull here
            ' would throw and abort Load.
            _txtPeso.Text = CDbl(pars(2).Value)
            _agio = pars(3).Value
            _prodottoTabacchi = pars(4).Value
            _codCategoria = Trim(pars(5).Value)

            _tipoAgio = pars(6).Value

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnn)
        End Try


    End Sub

    ''' <summary>
    ''' Three outputs only: supplier code, name and a message. A non-empty message means no generic
    ''' supplier, so the form is marked cancelled and closed. Errors are shown here and not
    ''' rethrown, so Load goes on with the old _codFornitore.
    ''' </summary>
    Private Sub selezionaFornitoreGenerico()

        Dim cnn As New SqlConnection

        Try

            cnn.ConnectionString = Retail.GestioneDB.Cns
            cnn.Open()

            Dim pars() As SqlClient.SqlParameter = New SqlClient.SqlParameter(2) {}

            pars(0) = Retail.GestioneDB.GetPar_OUT("@codFornitore", String.Empty, SqlDbType.NChar, 16)
            pars(1) = Retail.GestioneDB.GetPar_OUT("@denominazione", String.Empty, SqlDbType.VarChar, 200)
            pars(2) = Retail.GestioneDB.GetPar_OUT("@msg", String.Empty, SqlDbType.NVarChar, 400)


            Retail.GestioneDB.EseguiSPInTransazione(cnn, Nothing, "SP_NEW_ORDINI_SELECT_FORNITOREGENERICO", pars, 0)


            If CStr(pars(2).Value) <> String.Empty Then

                Msg.Info(pars(2).Value, True, 0)

                _bnAnnulla = True
                _chiudi = True

                ' _chiudi is already True, so _FormClosing lets this close through; Finally still
                ' releases the connection after the Return.
                Me.Close()
                Return

            End If

            _codFornitore = pars(0).Value

            _cmbFornitori.Text = pars(1).Value

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        Finally
            GestioneDB.KillConn(cnn)
        End Try


    End Sub

#End Region

#Region "Funzioni"

    ''' <summary>
    ''' Grows the array by one empty slot and keeps its contents; a Nothing array becomes one
    ''' element. Example: UBound 2 (three items) gives ReDim Preserve to 3, four items, the last
    ''' Nothing.
    ''' </summary>
    Private Sub aggiungiElementoMatriceStringhe(ByRef matriceStringhe() As String)

        Dim upperBound As Integer = 0

        If Not IsNothing(matriceStringhe) Then
            upperBound = UBound(matriceStringhe) + 1
        End If

        ReDim Preserve matriceStringhe(upperBound)

    End Sub

    ''' <summary>
    ''' Linear search returning the first index whose value equals the target, or -1 when there is
    ''' no match or the array is Nothing.
    ''' </summary>
    Private Function ricercaElementoMatriceStringhe(ByRef matriceStringhe() As String, ByVal elementoDaCercare As String) As Integer

        Dim indice As Integer = -1

        If Not IsNothing(matriceStringhe) Then

            For i As Integer = 0 To UBound(matriceStringhe)

                If matriceStringhe(i) = elementoDaCercare Then
                    indice = i
                    Exit For
                End If

            Next

        End If

        Return indice

    End Function

    ''' <summary>
    ''' Consente l'inserimento di un numero Integer
    ''' </summary>
    Private Function consentiSoloNumeriInteri(ByVal sender As Object, _
                                              ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                              ByVal limiteImmissioneCaratteri As Short, _
                                              ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean

        ' tasto holds the key's character code; any rule may set it to 0, and the final value
        ' replaces e.KeyChar. Returns True only when the key survives every rule.
        Dim resp As Boolean = False
        Dim tasto As Short

        Try
            Dim txt As TextBox = CType(sender, TextBox)

            tasto = Asc(e.KeyChar)

            ' Keeps digits 48 to 57, backspace (8), control code 24 and the minus sign; anything
            ' else becomes 0.
            If tasto < 48 And tasto <> 24 And tasto <> 8 And e.KeyChar <> "-" Then
                tasto = 0

            Else

                If tasto > 57 Then
                    tasto = 0

                End If

            End If

            If tasto = 45 And Not segno Then
                tasto = 0

            End If

            If txt.SelectionStart <> 0 And tasto = 45 Then
                tasto = 0

            End If

            ' Example: text "-5" with nothing selected gives IndexOf 0 >= 0, so a second minus is
            ' refused; with the minus selected (length 1), 0 >= 1 is False and it can be retyped.
            If tasto = 45 And txt.Text.IndexOf("-") >= txt.SelectionLength Then
                tasto = 0

            End If

            ' A leading zero is refused unless the caller allows it; at position 1 a zero after an
            ' initial "0" is refused too, which stops "00".
            If txt.SelectionStart = 0 And tasto = 48 And Not consentiZeroFirstchar Then
                tasto = 0

            End If

            If txt.SelectionStart = 1 And tasto = 48 And txt.Text.IndexOf("0") = 0 Then
                tasto = 0

            End If

            ' Only checked when no text is selected, since typing over a selection does not add
            ' length. tasto is passed ByRef, so the helper zeroes it in place and its return value
            ' goes unused.
            If limiteImmissioneCaratteri <> -1 And txt.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(tasto, txt, limiteImmissioneCaratteri)

            End If

            If tasto = 0 Then
                Beep()

            Else

                resp = True

            End If

            e.KeyChar = Chr(tasto)

        Catch ex As Exception

            Throw ex

        End Try

        Return resp

    End Function

    ''' <summary>
    ''' Consente l'inserimento di un numero Decimale
    ''' </summary>
    ''' <remarks>Eseguito con pessima conoscenza di come usare un richiamo da KeyPress</remarks>
    Private Function consentiSoloNumeriDecimali(ByVal sender As Object, _
                                                ByVal e As System.Windows.Forms.KeyPressEventArgs, _
                                                ByVal limiteImmissioneCaratteri As Short, _
                                                ByVal limiteImmissioneDecimali As Short, _
                                                ByVal segno As Boolean, ByVal consentiZeroFirstchar As Boolean) As Boolean

        ' Same scheme as consentiSoloNumeriInteri, plus comma handling and a limit on the digits
        ' after the comma.
        Dim resp As Boolean = False
        Dim tasto As Short

        Try
            Dim txt As TextBox = CType(sender, TextBox)

            tasto = Asc(e.KeyChar)

            ' Period and comma pass this first filter; the period is then turned into code 44 so
            ' every decimal separator is stored as a comma.
            If tasto < 48 And tasto <> 24 And tasto <> 8 And Not e.KeyChar = "." And Not e.KeyChar = "," And e.KeyChar <> "-" Then
                tasto = 0

            Else

                If tasto > 57 Then
                    tasto = 0

                End If

            End If

            'Consento l'utilizzo del punto al posto della virgola
            If e.KeyChar = "." Then
                tasto = 44

            End If

            ' A comma may not open the text, and only one is allowed: any comma already present
            ' past index 0 blocks another.
            If tasto = 44 And txt.SelectionStart = 0 Then
                tasto = 0

            End If

            If tasto = 44 And txt.Text.IndexOf(",") > 0 Then
                tasto = 0

            End If

            If tasto = 45 And Not segno Then
                tasto = 0

            End If

            If txt.SelectionStart <> 0 And tasto = 45 Then
                tasto = 0

            End If

            ' Unlike the integer version, a second minus is blocked only if an existing minus sits
            ' past index 0; minus is also allowed only at caret position 0.
            If tasto = 45 And txt.Text.IndexOf("-") > 0 Then
                tasto = 0

            End If

            If txt.SelectionStart = 0 And tasto = 48 And Not consentiZeroFirstchar Then
                tasto = 0

            End If

            If txt.SelectionStart = 1 And tasto = 48 And txt.Text.IndexOf("0") = 0 Then
                tasto = 0

            End If

            If limiteImmissioneCaratteri <> -1 And txt.SelectionLength = 0 Then
                controlloNumeroCaratteriTotali(tasto, txt, limiteImmissioneCaratteri)

            End If

            If limiteImmissioneDecimali <> -1 And txt.SelectionLength = 0 Then
                controlloCifreDecimali(tasto, txt, limiteImmissioneDecimali)

            End If

            If tasto = 0 Then
                Beep()

            Else

                resp = True

            End If

            e.KeyChar = Chr(tasto)

        Catch ex As Exception

            Throw ex

        End Try

        Return resp

    End Function

    ''' <summary>
    ''' Blocks any key except 8 and 24 once the text already holds the limit. Example: limit 5, text
    ''' "12345": 5 + 1 &gt; 5, so a sixth digit becomes 0.
    ''' </summary>
    Private Function controlloNumeroCaratteriTotali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneCaratteri As Short) As Short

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
    ''' With a comma present and the caret after it, the substring from the comma to the end
    ''' includes the comma itself. Example: limit 2, "12,3" gives ",3", length 2, so a digit is
    ''' allowed; "12,34" gives 3 &gt; 2 and is blocked.
    ''' </summary>
    Private Function controlloCifreDecimali(ByRef KeyAscii As Short, ByVal t As TextBox, ByVal limiteImmissioneDecimali As Short) As Short

        Try

            With t
                If .Text.IndexOf(",") > 0 Then
                    If .SelectionStart > .Text.IndexOf(",") Then
                        If (.Text.Substring(.Text.LastIndexOf(","), (.TextLength - .Text.LastIndexOf(",")))).Length > limiteImmissioneDecimali Then
                            If KeyAscii <> 24 And KeyAscii <> 8 Then
                                KeyAscii = 0

                            End If

                        End If

                    End If

                Else

                    ' Without a comma, typing one at the caret makes the characters to its right
                    ' the decimals. Example: "12345", caret at 2, limit 2: "345" is 3 long, so the
                    ' comma is refused.
                    If KeyAscii = 44 Then
                        If (.Text.Substring(.SelectionStart, (.TextLength - .SelectionStart))).Length > limiteImmissioneDecimali Then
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

#Region "Gestione Controlli"

#Region "Textbox"

    ''' <summary>
    ''' Marks the label beside the focused box in yellow, chosen by the box's Name; the eight
    ''' handled boxes match the eight cases, and any other name changes nothing.
    ''' </summary>
    Private Sub _txt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _txt_codice.GotFocus, _
                                                                              _txt_descrizione.GotFocus, _
                                                                              _txt_Bc_Conf.GotFocus, _
                                                                              _txt_barcode.GotFocus, _
                                                                              _txt_qtaInConf.GotFocus, _
                                                                              _prz_Ven.GotFocus, _
                                                                              _txt_przacq.GotFocus, _
                                                                              _txtPeso.GotFocus


        Try
            Select Case CType(sender, TextBox).Name
                Case "_txt_codice"
                    Me._lbl1.BackColor = Color.Yellow

                Case "_txt_descrizione"
                    Me._lbl2.BackColor = Color.Yellow

                Case "_txt_barcode"
                    Me._lbl3.BackColor = Color.Yellow

                Case "_txt_przacq"
                    Me._lbl4.BackColor = Color.Yellow

                Case "_prz_Ven"
                    Me._lbl5.BackColor = Color.Yellow

                Case "_txt_Bc_Conf"
                    Me._lbl7.BackColor = Color.Yellow

                Case "_txt_qtaInConf"
                    Me._lbl8.BackColor = Color.Yellow

                Case "_txtPeso"
                    Me._lbl9.BackColor = Color.Yellow

            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#End Region

End Class
