' Looks up a fidelity card by barcode and shows its balance in a way that depends on the card's
' type and unit. It also lets the operator load or unload an amount, unload an amount as a bill
' discount, print a slip, or hand the card payment back to the calling receipt form. The
' constructor and the Enter key in the barcode box both call datiFidelity, and the action buttons
' are enabled only when it returns 1. That lookup fills the card code, type, unit and sell
' permission that every later handler reads, so a successful lookup must come before any movement,
' payment or print. Movements go through movimentoFidelity and, on success, re-run datiFidelity to
' refresh the display, while the caller is reached by casting _chiamante to A012_Scontrino. The
' clear-card path prints a report, asks the operator to confirm the print, and then runs the clear
' procedure.
Imports System.ComponentModel
Imports System.Data.SqlClient


Public Class B019_Fidelity

    Const NOMEFORM As String = "B019_Fidelity"
    Const MSGPREFX As String = "0031"
    ''' <summary>
    ''' Created in the constructor from the form and offset sizes; disposed and set to Nothing in
    ''' Me_FormClosed.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    ' RIFERIMENTI
    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' Kept as Object but cast with DirectCast to A012_Scontrino wherever payment, discount or the
    ''' default price list is sent back, so a caller of any other type makes those casts throw.
    ''' </summary>
    Private _chiamante As Object = Nothing

    ' PROPIETà PER LA GESTIONE DIMENSIONI DELLA FORM
    Private _offsetMDIX As Decimal = Nothing
    ''' <summary>
    ''' Both offsets are added to the title height and border width given to RidimensionamentoForm,
    ''' and are forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIY As Decimal = Nothing

    ' VARIABILI LOCALI
    Private _ds As DataSet
    Private _da As SqlDataAdapter
    ''' <summary>
    ''' Shared by datiFidelity and movimentoFidelity: each call opens it and hands it to
    ''' GestioneDB.KillConn in its Finally, so the two calls must not overlap.
    ''' </summary>
    Private _conn As SqlConnection
    ''' <summary>
    ''' Filled from CODICEFIDELITY by a successful lookup; while it is empty,
    ''' impostaPagamentoFidelityNelloScontrino refuses to send a payment and the clear button
    ''' refuses to print.
    ''' </summary>
    Private _codiceFidelity As String = ""
    Private _valoreDopoRicarica As Decimal = Nothing
    ''' <summary>
    ''' The bill total received from the caller; each successful discount unload lowers it, so the
    ''' next lookup computes new values against the reduced total.
    ''' </summary>
    Private _totaleContoPassato As Decimal = Nothing
    Private _barcodeFidelity As String = ""
    Private _codiceCliente As String = ""
    Private _denominazioneCliente As String = ""
    ''' <summary>
    ''' Set per card type in datiFidelity and passed to the caller with the payment, telling it
    ''' whether this card may cover the bill.
    ''' </summary>
    Private _okCardForSell As Boolean = False
    Private _stampaFidelity As Boolean = True
    ''' <summary>
    ''' Both default to 1 and are overwritten by each lookup that reads a row; other type codes
    ''' leave _idTipo unchanged.
    ''' </summary>
    Private _idTipo As Integer = 1
    Private _idUnita As Integer = 1
    ''' <summary>
    ''' Filled only for type 2 cards (credit limit minus current value, without the bill) and used
    ''' as the printed value for that type.
    ''' </summary>
    Private _residuoCorrente As String = ""
    Private _IDimpronta As Integer = -1

    ''' <summary>
    ''' The raw VALORECORRENTE from the database, kept because types 2, 4 and 5 overwrite the value
    ''' text box with derived numbers; passed to the caller with the payment.
    ''' </summary>
    Private _VALCORFidelity As Decimal = Nothing

    ' STATI SUPPORTO
    '======================================================================================== printInit
    Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal totaleConto As Decimal, ByVal barcodeFidelity As String)

        ' Any exception during setup is reported through Msg.Err, and the form keeps whatever
        ' state it had reached.
        Try
            InitializeComponent()

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me

                ' Dimensioni e font di default
                .Width = 690
                ' 690 x 408 is also the design size given as the last two arguments of
                ' RidimensionamentoForm.
                .Height = 408
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(222, 164)

                ' Inside With Me, ._contenitoreMDI is this form's own field: with a container the
                ' form becomes an MDI child, without one it is top-level and the MDI offsets are
                ' zeroed.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If

            End With

            ' Must run after the offsets are settled, because it reads _offsetMDIX and
            ' _offsetMDIY; 1024 x 768 is the reference screen size it scales from.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, 690, 408)

            ' CARICAMENTO IMMAGINI DIRETTO
            Me.CaricaImmagini()

            ' CARICAMENTO TESTI
            Me.CaricaTesti()

            If (Libreria_Impostazioni._VG_errMode = enErrorMode.eM_Debug) Then
            End If

            ' The clear-card button is hidden and disabled unless the global setting allows it.
            If (Libreria_Impostazioni._VG_CLEAR_FIDELITY_VISIBLE = False) Then
                Me._bn_clear_Card.Enabled = False
                Me._bn_clear_Card.Visible = False
            End If

            ' inizializzazione global var
            _ds = New DataSet

            ' Operazioni sul tastierino
            _ctrlTastierino.VisualizzaPulsanteConferma = False
            ' The keypad writes into the amount box, and its own confirm key is hidden, so an
            ' amount is acted on only through the load and unload buttons.
            _ctrlTastierino.Valore = _txtRicarica

            ' inizializzazione parametri
            _totaleContoPassato = totaleConto
            ' Cleared so that no payment can be sent until datiFidelity reads a row and sets it
            ' again.
            _codiceFidelity = ""

            _txtBarcode.Text = barcodeFidelity
            _barcodeFidelity = barcodeFidelity

            ' datiFidelity returns 1 only when the stored procedure returned at least one row. On
            ' success the barcode is locked and the actions are enabled, and the load button
            ' additionally needs the operator's FIDELITY_TASTO_CARICA_CARD permission. Keep this
            ' block in step with the identical one in the barcode KeyPress handler.
            If (_barcodeFidelity <> "" And datiFidelity(_barcodeFidelity) = 1) Then
                _txtBarcode.ReadOnly = True
                _bnAddebitaScontrino.Enabled = True
                _bnAddebitaDocumento.Enabled = True
                _bnStampaTagliando.Enabled = True
                _ctrlTastierino.Enabled = True

                ' disabilita il tasto carica card
                If Operatore._permessi.FIDELITY_TASTO_CARICA_CARD = False Then
                    _bnCarica.Enabled = False
                Else
                    _bnCarica.Enabled = True
                End If

                _bnScarica.Enabled = True
                _bnScaricaSconta.Enabled = True
            Else
                ' On failure the barcode is cleared, every action is disabled and the box gets
                ' focus for a new scan.
                _barcodeFidelity = ""
                _txtBarcode.Text = ""
                _bnAddebitaScontrino.Enabled = False
                _bnAddebitaDocumento.Enabled = False
                _bnStampaTagliando.Enabled = False
                _ctrlTastierino.Enabled = False
                _bnCarica.Enabled = False
                _bnScarica.Enabled = False
                _bnScaricaSconta.Enabled = False
                _txtBarcode.Focus()
            End If

            ' The amount box starts with the value shown for the card. For types 4 and 5 that is
            ' 0, because datiFidelity overwrites the value box.
            _txtRicarica.Text = Decimal.Parse(_txtValoreCorrente.Text)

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

        Try

            With Me

                ' The window title is the text from Localizzazione._DG with three leading spaces.
                .Text = "   " + Localizzazione._DG("00310001")

            End With

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    '======================================================================================== chiusura form
    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        Try

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        Try

            ' avvisa la classe che la form è stata chiusa, in questo caso non fa nulla
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' chiamata obbligatoria in chiusura
            If Not F_Application.Clean_GC() Then
                ' A False result from F_Application.Clean_GC is turned into an exception so that
                ' it is reported by the Catch below.
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    '======================================================================================== pulsanti
    Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAnnulla.Click

        Try

            ' When the fidelity price list is active, the caller's discounts and default price
            ' list are reset before closing, so cancelling leaves the receipt as it was before the
            ' card was applied.
            If Libreria_Impostazioni._VG_FIDELITY_LISTINO_State = True Then
                ' se è attivo il listino fedeltà allora resetta prima di uscire
                ' allo stato iniziale gli sconti e il listino di default
                DirectCast(_chiamante, A012_Scontrino).CONTISCONTRINO_ListinoDefault()
            End If

            Me.Close()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Only Return with a non-empty box triggers a lookup, and every other key is left to the text
    ''' box.
    ''' </summary>
    Private Sub _txtCodice_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles _txtBarcode.KeyPress

        Dim mode As Int16 = 0

        Try

            ' selezione dei dati per barcode
            If (e.KeyChar = ChrW(Keys.Return) And _txtBarcode.Text.Equals("") = False) Then
                ' Marks the Return key as handled so the text box does not process it further.
                e.Handled = True

                _barcodeFidelity = _txtBarcode.Text

                If (_barcodeFidelity <> "" And datiFidelity(_barcodeFidelity) = 1) Then
                    ' After success the barcode is read-only, and nothing in this form sets it
                    ' back, so another card needs a new form.
                    _txtBarcode.ReadOnly = True
                    _bnAddebitaScontrino.Enabled = True
                    _bnAddebitaDocumento.Enabled = True
                    _bnStampaTagliando.Enabled = True
                    _ctrlTastierino.Enabled = True

                    ' disabilita il tasto carica card
                    If Operatore._permessi.FIDELITY_TASTO_CARICA_CARD = False Then
                        _bnCarica.Enabled = False
                    Else
                        _bnCarica.Enabled = True
                    End If

                    _bnScarica.Enabled = True
                    _bnScaricaSconta.Enabled = True
                Else
                    _barcodeFidelity = ""
                    _txtBarcode.Text = ""
                    _bnAddebitaScontrino.Enabled = False
                    _bnAddebitaDocumento.Enabled = False
                    _bnStampaTagliando.Enabled = False
                    _ctrlTastierino.Enabled = False
                    _bnCarica.Enabled = False
                    _bnScarica.Enabled = False
                    _bnScaricaSconta.Enabled = False
                End If
            End If

        Catch ex As Exception
            ' Errors here are only traced, not shown in a message box as in most other handlers.
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        End Try

    End Sub

    ''' <summary>
    ''' Returns 1 when the stored procedure yields at least one row, and -1 when it yields none or
    ''' anything throws. Each row read overwrites the fields and controls, so with several rows the
    ''' last one wins. A row whose type code is outside 1 to 6 still counts as success but leaves
    ''' the type, labels and LEDs from the previous lookup.
    ''' </summary>
    Private Function datiFidelity(ByVal barcodeFidelity As String) As Integer
        Dim res As Integer = -1

        Dim cmd As SqlCommand = Nothing
        Dim dr As SqlDataReader
        Dim flagOk As Boolean

        Dim importoEuroTotaleContoEffettivo As Decimal

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection

            ' The connection string is set on every call before opening; the Finally always passes
            ' the connection to GestioneDB.KillConn, whether the read succeeded or not.
            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            ' creazione command
            cmd = _conn.CreateCommand

            ' setting della stored
            With cmd
                .CommandText = "SP_SELECT_DATI_FIDELITY_BYBARCODE"
                .CommandType = CommandType.StoredProcedure
            End With

            ' setting dei parametri della stored
            OLD_FUNCTION.AddParameter(cmd, "@barcode", ParameterDirection.Input, barcodeFidelity, SqlDbType.NChar, 16)

            ' esecuzione della stored
            dr = cmd.ExecuteReader

            ' lettura valori ritornati

            flagOk = False

            While dr.Read

                _codiceFidelity = dr("CODICEFIDELITY")

                _txtCliente.Text = dr("DENOMINAZIONECLIENTE")
                _denominazioneCliente = dr("DENOMINAZIONECLIENTE")
                _codiceCliente = dr("CODICECLIENTE")

                _txtTipologia.Text = dr("DESCRIZIONETIPOLOGIA")
                _txtUnitaMisura.Text = dr("DESCRIZIONEUNITA")

                _VALCORFidelity = dr("VALORECORRENTE")

                _txtValoreCorrente.Text = dr("VALORECORRENTE")

                _txtFidoMassimo.Text = dr("FIDOMASSIMO")
                ' STAMPATAGLIANDO goes through its string form into Boolean.Parse, so it must read
                ' as True or False.
                _stampaFidelity = Boolean.Parse(CStr(dr("STAMPATAGLIANDO")))

                ' The working amount starts as the bill total in euro and is used by every type
                ' branch below.
                importoEuroTotaleContoEffettivo = _totaleContoPassato

                If dr("IDUNITA") = UnitaFidelity.Punti Then
                    'se unità di misura e punto allora calcola il valore in punti del totale conto
                    _idUnita = UnitaFidelity.Punti
                    ' For points cards the bill is converted to points as total times PUNTI
                    ' divided by EURO, then rounded by GestioneMatematica.stdRND. For example, a
                    ' bill of 25.00 with PUNTI 1 and EURO 2 gives 12.5 before rounding.
                    importoEuroTotaleContoEffettivo = GestioneMatematica.stdRND(CDec((importoEuroTotaleContoEffettivo * dr("PUNTI")) / dr("EURO")))
                Else
                    _idUnita = UnitaFidelity.Euro
                End If


                'coloro gli oggetti in base alla tipologia
                If dr("IDTIPOLOGIA").ToString = "1" Or dr("IDTIPOLOGIA").ToString = "6" Then
                    _idTipo = TipoFidelity.CostoVinto
                    _lblFidoMassimo.Text = Localizzazione._DG("00310504")
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) - importoEuroTotaleContoEffettivo, "0.000")
                    _lblFidoMassimo.Visible = False
                    _txtFidoMassimo.Visible = False
                    _lblResiduoRossaFidelity.Visible = False
                    _txtResiduoRossaFidelity.Visible = False
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = True
                    _txtNuovoValore.Visible = True

                    _lblResiduoRossaFidelity.Text = ""
                    _txtResiduoRossaFidelity.Text = _txtNuovoValore.Text

                    If Decimal.Parse(_txtValoreCorrente.Text) - importoEuroTotaleContoEffettivo >= 0 Then
                        _okCardForSell = True
                    Else
                        _okCardForSell = False
                    End If

                    ' Types 1 to 3 hide both LEDs, and only types 4 and 5 light one.
                    gestioneLed(0)

                    _grbRicarica.Enabled = True
                    _pcbLogoCard.Visible = False

                ElseIf dr("IDTIPOLOGIA").ToString = "2" Then
                    _idTipo = TipoFidelity.CostoCarica
                    _lblFidoMassimo.Text = Localizzazione._DG("00310505")
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) + importoEuroTotaleContoEffettivo, "0.000")
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False

                    _lblResiduoRossaFidelity.Text = Localizzazione._DG("00310506")
                    ' Keeps limit minus value without the bill (30 in the example above) for the
                    ' printed slip.
                    _residuoCorrente = CStr(Decimal.Parse(CStr(dr("FIDOMASSIMO"))) - Decimal.Parse(CStr(dr("VALORECORRENTE"))))

                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(CStr(dr("FIDOMASSIMO"))) - Decimal.Parse(CStr(dr("VALORECORRENTE"))) - importoEuroTotaleContoEffettivo, "0.000")
                    _txtValoreCorrente.Text = Format(Decimal.Parse(CStr(dr("VALORECORRENTE"))) + importoEuroTotaleContoEffettivo, "0.000")

                    If Decimal.Parse(_txtValoreCorrente.Text) > Decimal.Parse(CStr(dr("FIDOMASSIMO"))) Then
                        _okCardForSell = False
                    Else
                        _okCardForSell = True
                    End If

                    gestioneLed(0)

                    _grbRicarica.Enabled = True
                    _pcbLogoCard.Visible = False

                ElseIf dr("IDTIPOLOGIA").ToString = "3" Then
                    _idTipo = TipoFidelity.CostoScalare
                    _lblFidoMassimo.Text = Localizzazione._DG("00310507")
                    _txtNuovoValore.Text = Format(Decimal.Parse(_txtValoreCorrente.Text) + importoEuroTotaleContoEffettivo, "0.000")
                    _lblFidoMassimo.Visible = False
                    _txtFidoMassimo.Visible = False
                    _lblResiduoRossaFidelity.Visible = False
                    _txtResiduoRossaFidelity.Visible = False
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = True
                    _txtNuovoValore.Visible = True

                    _lblResiduoRossaFidelity.Text = ""
                    _txtResiduoRossaFidelity.Text = _txtNuovoValore.Text
                    _okCardForSell = True

                    gestioneLed(0)

                    _grbRicarica.Enabled = True
                    _pcbLogoCard.Visible = False

                ElseIf dr("IDTIPOLOGIA").ToString = "4" Then
                    _idTipo = TipoFidelity.CostoFisso
                    _lblFidoMassimo.Text = Localizzazione._DG("00310508")
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False


                    _txtValoreCorrente.Text = 0

                    _lblResiduoRossaFidelity.Text = Localizzazione._DG("00310509")
                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(CStr(dr("FIDOMASSIMO"))) - importoEuroTotaleContoEffettivo, "0.000")
                    _okCardForSell = Not Boolean.Parse(CStr(dr("USATAOGGI")))
                    If _okCardForSell Then gestioneLed(TipoLed.Green) Else gestioneLed(TipoLed.Red)


                    _grbRicarica.Enabled = False
                    _pcbLogoCard.Visible = True

                ElseIf dr("IDTIPOLOGIA").ToString = "5" Then
                    _idTipo = TipoFidelity.CostoCalmierato
                    _lblFidoMassimo.Text = Localizzazione._DG("00310510")
                    _lblFidoMassimo.Visible = True
                    _txtFidoMassimo.Visible = True
                    _lblResiduoRossaFidelity.Visible = True
                    _txtResiduoRossaFidelity.Visible = True
                    _lblValoreCorrente.Visible = True
                    _txtValoreCorrente.Visible = True
                    _lblNuovoValore.Visible = False
                    _txtNuovoValore.Visible = False

                    _txtValoreCorrente.Text = 0

                    _lblResiduoRossaFidelity.Text = Localizzazione._DG("00310511")
                    _txtResiduoRossaFidelity.Text = Format(Decimal.Parse(CStr(dr("FIDOMASSIMO"))) - importoEuroTotaleContoEffettivo, "0.000")
                    _okCardForSell = True

                    gestioneLed(2)

                    _grbRicarica.Enabled = False
                    _pcbLogoCard.Visible = True

                End If

                ' Set inside the loop, so it becomes True as soon as one row is read.
                flagOk = True

            End While

            ' Closed before the Finally kills the connection.
            dr.Close()

            If flagOk Then
                res = 1
            End If
        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return res

    End Function
    ''' <summary>
    ''' Red and Green match the literals datiFidelity passes; 0 means no LED.
    ''' </summary>
    Private Enum TipoLed As Integer
        Red = 1
        Green = 2
    End Enum

    ''' <summary>
    ''' A mode of 0 hides both LEDs, and any other value shows both. Red and Green then paint the
    ''' matching LED bright and the other a dark shade; any other non-zero mode shows both LEDs with
    ''' the colours they already have.
    ''' </summary>
    Private Sub gestioneLed(ByVal mode As Integer)

        If mode = 0 Then
            _lblRedLed.Visible = False
            _lblGreenLed.Visible = False
        Else
            _lblRedLed.Visible = True
            _lblGreenLed.Visible = True
        End If

        Select Case mode

            Case TipoLed.Red
                _lblRedLed.BackColor = Color.Red
                _lblGreenLed.BackColor = Color.FromArgb(255, 0, 64, 0)

            Case TipoLed.Green
                _lblRedLed.BackColor = Color.FromArgb(255, 64, 0, 0)
                _lblGreenLed.BackColor = Color.Lime

        End Select

    End Sub

    Private Function movimentoFidelity(ByVal codiceFidelity As String, ByVal variazione As Decimal, ByVal variazioneInEuro As Boolean, ByVal tipoOperazione As Integer, ByVal codiceScontrino As String, ByVal mode As Boolean) As Integer

        Dim res As Integer = -1
        Dim cmd As SqlCommand = Nothing
        Dim parEsito, parNuovoValoreCorrente, parResiduo, parScattiBonus As New SqlParameter

        Try

            If IsNothing(_conn) Then _conn = New SqlConnection

            _conn.ConnectionString = GestioneDB.CNS(0)
            _conn.Open()

            ' creazione command
            cmd = _conn.CreateCommand

            ' setting della stored
            With cmd
                .CommandText = "SP_INSERT_MOVIMENTI_FIDELITY"
                .CommandType = CommandType.StoredProcedure
            End With

            ' setting dei parametri della stored
            OLD_FUNCTION.AddParameter(cmd, "@key", ParameterDirection.Input, AppParameters.Radice.ToUpper, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(cmd, "@keyaz", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 3)
            OLD_FUNCTION.AddParameter(cmd, "@code", ParameterDirection.Input, codiceFidelity, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@variazione", ParameterDirection.Input, variazione, SqlDbType.Decimal, 0)
            OLD_FUNCTION.AddParameter(cmd, "@variazioneInEuro", ParameterDirection.Input, variazioneInEuro, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmd, "@tipoOperazione", ParameterDirection.Input, tipoOperazione, SqlDbType.TinyInt, 0)
            OLD_FUNCTION.AddParameter(cmd, "@codScontrino", ParameterDirection.Input, codiceScontrino, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@mode", ParameterDirection.Input, mode, SqlDbType.Bit, 0)
            OLD_FUNCTION.AddParameter(cmd, "@codAzienda", ParameterDirection.Input, AppParameters.Azienda.ToUpper, SqlDbType.NChar, 16)

            ' The returned parameters are kept so that their values can be read once
            ' ExecuteNonQuery has finished.
            parEsito = OLD_FUNCTION.AddParameter(cmd, "@esito", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            parNuovoValoreCorrente = OLD_FUNCTION.AddParameter(cmd, "@nuovoValoreCorrente", ParameterDirection.Output, 0, SqlDbType.Float, 0)
            parResiduo = OLD_FUNCTION.AddParameter(cmd, "@residuo", ParameterDirection.Output, 0, SqlDbType.Float, 0)
            parScattiBonus = OLD_FUNCTION.AddParameter(cmd, "@scattiBonus", ParameterDirection.Output, 0, SqlDbType.Int, 0)
            OLD_FUNCTION.AddParameter(cmd, "@utente", ParameterDirection.Input, Operatore._codice, SqlDbType.NChar, 16)
            OLD_FUNCTION.AddParameter(cmd, "@codPostazione", ParameterDirection.Input, AppParameters.Postazione, SqlDbType.NChar, 10)
            ' esecuzione della stored
            cmd.ExecuteNonQuery()

            If Not IsDBNull(parEsito.Value) Then
                res = CInt(parEsito.Value)
            End If

            If Not IsDBNull(parNuovoValoreCorrente.Value) Then
                ' A DBNull new value leaves the field at Nothing, which for a Decimal is 0.
                _valoreDopoRicarica = CDec(parNuovoValoreCorrente.Value)
            Else
                _valoreDopoRicarica = Nothing
            End If

            ' visualizza il messaggio di bonus se i punti sono necessari anche come importo totale
            If (Not IsDBNull(parScattiBonus.Value)) AndAlso (parScattiBonus.Value > 0) Then
                If parScattiBonus.Value = 1 Then
                    Msg.Info("1 Bonus ottenuto!!!" + Localizzazione._DG("00310512"), True, 0)
                Else
                    Msg.Info(parScattiBonus.Value.ToString + Localizzazione._DG("00310513"), True, 0)
                End If
            End If


        Catch ex As Exception
            GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode)
        Finally
            GestioneDB.KillConn(_conn)
        End Try

        Return res

    End Function
    ''' <summary>
    ''' Codes 2, 5, 10, 20, 40, 50, 100, 110, 120, 200 and 250 get their own text, and any other
    ''' code, including the -1 from movimentoFidelity, keeps the default text set first.
    ''' </summary>
    Private Function codificaErroreMovimentoFidelity(ByVal codiceErrore As Integer) As String

        Dim messaggio As String = Localizzazione._DG("00310515")

        Select Case codiceErrore

            Case 2
                messaggio = Localizzazione._DG("00310516")
            Case 5
                messaggio = Localizzazione._DG("00310517")
            Case 10
                messaggio = Localizzazione._DG("00310518")
            Case 20
                messaggio = Localizzazione._DG("00310519")
            Case 40
                messaggio = Localizzazione._DG("00310520")
            Case 50
                messaggio = Localizzazione._DG("00310521")
            Case 100
                messaggio = Localizzazione._DG("00310522")
            Case 110
                messaggio = Localizzazione._DG("00310523")
            Case 120
                messaggio = Localizzazione._DG("00310524")
            Case 200
                messaggio = Localizzazione._DG("00310525")
            Case 250
                messaggio = Localizzazione._DG("00310526")
        End Select

        Return messaggio

    End Function

    Private Sub _bnAddebitaScontrino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaScontrino.Click

        ' The receipt button sends the payment without a document; the document and CNR buttons
        ' pass True, and CNR also asks for the immediate CNR.
        impostaPagamentoFidelityNelloScontrino(False)

    End Sub
    Private Sub _bnAddebitaDocumento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaDocumento.Click

        impostaPagamentoFidelityNelloScontrino(True)

    End Sub
    Private Sub _bnAddebitaCNR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAddebitaCNR.Click

        impostaPagamentoFidelityNelloScontrino(True, True)

    End Sub

    ''' <summary>
    ''' Needs a loaded card. Builds the summary text from the value and residual boxes and sends it
    ''' with the card data to the caller, then closes. For types 4 and 5 the summary shows only the
    ''' residual, and that residual is parsed back as the new total: limit 50 and bill 20 give
    ''' "30.000", which becomes 30. For other types the new total stays 0.
    ''' </summary>
    Public Sub impostaPagamentoFidelityNelloScontrino(ByVal emettiDocumento As Boolean, Optional ByVal CNRImmediato As Boolean = False)

        If _codiceFidelity <> "" Then
            Dim ris As String = Localizzazione._DG("00310527") + _txtValoreCorrente.Text + Localizzazione._DG("00310528") + _txtResiduoRossaFidelity.Text
            Dim nuovoValoreTotaleCorrente As Decimal = 0

            If (_idTipo = TipoFidelity.CostoFisso Or _idTipo = TipoFidelity.CostoCalmierato) Then

                ris = Localizzazione._DG("00310529") + _txtResiduoRossaFidelity.Text
                nuovoValoreTotaleCorrente = Decimal.Parse(_txtResiduoRossaFidelity.Text)

            End If

            ' The caller receives both the adjusted values and the raw database value
            ' _VALCORFidelity, and it also needs the type and unit to read them.
            DirectCast(_chiamante, A012_Scontrino).impostaPagamentoFidelityInScontrino(_codiceFidelity, _codiceCliente, _denominazioneCliente, emettiDocumento, ris, _okCardForSell, _stampaFidelity, _idTipo, _idUnita, _barcodeFidelity, nuovoValoreTotaleCorrente, _VALCORFidelity, CNRImmediato)

            Me.Close()
        Else
            Msg.Info(Localizzazione._DG("00310530"), True, 0)
        End If

    End Sub

    ''' <summary>
    ''' Only types 1 and 3 (the value box) and type 2 (the stored limit-minus-value) print a slip;
    ''' types 4 and 5 print nothing. The string value is converted to Decimal when it is passed in.
    ''' </summary>
    Private Sub _bnStampaTagliando_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnStampaTagliando.Click

        If _idTipo = TipoFidelity.CostoVinto Or _idTipo = TipoFidelity.CostoScalare Then

            InviaStampaDatiFidelity(AppParameters.Postazione, _txtCliente.Text, _txtBarcode.Text, _idUnita, _idTipo, _txtValoreCorrente.Text)

        ElseIf _idTipo = TipoFidelity.CostoCarica Then

            InviaStampaDatiFidelity(AppParameters.Postazione, _txtCliente.Text, _txtBarcode.Text, _idUnita, _idTipo, _residuoCorrente.ToString)

        End If

    End Sub

    ''' <summary>
    ''' Runs two procedures on one command. First it loads the workstation's default register setup
    ''' into _ds, then it loads the slip lines into a second table. It then waits for the register
    ''' through Plancia._Controllo and sends the lines with Plancia._StampaLibera. Both tables are
    ''' cleared before filling so repeated prints do not pile up rows.
    ''' </summary>
    Private Sub InviaStampaDatiFidelity(ByVal CodPostazione As String, ByVal denominazioneCliente As String, ByVal barcode As String, ByVal idUnita As Integer, ByVal idTipo As Integer, ByVal valore As Decimal)
        Dim cn As SqlConnection = Nothing
        Dim cmd As SqlCommand = Nothing
        Dim adapter As SqlDataAdapter
        Dim stParMinRullo As SqlParameter = Nothing
        Dim errMsg As String
        Dim cod As Integer

        Try

            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            stParMinRullo = Nothing

            ' creazione command
            cmd = cn.CreateCommand

            ' Settaggio dei parametri
            With cmd
                .CommandType = CommandType.StoredProcedure

                OLD_FUNCTION.AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, CodPostazione, SqlDbType.NChar, 10)
                stParMinRullo = OLD_FUNCTION.AddParameter(cmd, "@MINRULLO", ParameterDirection.Output, 0, SqlDbType.Int, 0)

            End With

            ' The adapter keeps this same command object, so later changes to CommandText and
            ' Parameters apply to its next Fill.
            adapter = New SqlDataAdapter(cmd)

            ' Carica i dati su tabella temporanea
            cmd.CommandText = "SP_REGISTRATORI_MISCONF_DEFAULT"

            ' Svuoto la tabella dalle righe
            If _ds.Tables.Contains("TabellaRegistratoreDefault") = True Then
                _ds.Tables("TabellaRegistratoreDefault").Clear()
            End If
            ' Eseguo la stored
            adapter.Fill(_ds, "TabellaRegistratoreDefault")

            If _ds.Tables.Contains("TabellaRegistratoreDefault") = False Then
                Exit Sub
            End If

            ' Preparazione dati per la stampa
            cmd.CommandText = "SP_SELECT_STAMPA_TAGLIANDO_FIDELITY"
            ' A timeout of 0 lets the slip query run with no time limit.
            cmd.CommandTimeout = 0
            ' Clears the workstation parameters of the first procedure before the slip parameters
            ' are added.
            cmd.Parameters.Clear()

            ' Setting dei parametri
            OLD_FUNCTION.AddParameter(cmd, "@denominazioneCliente", ParameterDirection.Input, denominazioneCliente, SqlDbType.VarChar, 100)
            OLD_FUNCTION.AddParameter(cmd, "@barcode", ParameterDirection.Input, barcode, SqlDbType.NVarChar, 50)
            OLD_FUNCTION.AddParameter(cmd, "@idUnita", ParameterDirection.Input, idUnita, SqlDbType.TinyInt, 0)
            OLD_FUNCTION.AddParameter(cmd, "@idTipo", ParameterDirection.Input, idTipo, SqlDbType.TinyInt, 0)
            OLD_FUNCTION.AddParameter(cmd, "@valore", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            ' The previous value gets the same number as the current value.
            OLD_FUNCTION.AddParameter(cmd, "@valorePrecedente", ParameterDirection.Input, valore, SqlDbType.Float, 0)
            OLD_FUNCTION.AddParameter(cmd, "@stampaRidotta", ParameterDirection.Input, False, SqlDbType.Bit, 0)

            ' Svuoto la tabella dalle righe
            If _ds.Tables.Contains("TabellaStringhe") = True Then
                _ds.Tables("TabellaStringhe").Clear()
            End If

            ' Eseguo la stored
            adapter.Fill(_ds, "TabellaStringhe")

            ' Invio dei dati in stampa
            Do
                cod = Plancia._Controllo(_ds.Tables("TabellaRegistratoreDefault"), True)
                'Gestione Errore
                If cod > 0 Then
                    errMsg = Plancia._DecodeERR(cod)
                    Msg.Err(errMsg, True, 0)
                End If
            Loop While cod <> 0

            Plancia._StampaLibera(_ds.Tables("TabellaRegistratoreDefault"), _ds.Tables("TabellaStringhe"))

            ' The tables stay in _ds after Dispose, so the next print clears and refills them.
            _ds.Tables("TabellaRegistratoreDefault").Dispose()
            _ds.Tables("TabellaStringhe").Dispose()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub


    ''' <summary>
    ''' Chooses the action by the sender's control Name, so renaming these buttons breaks the match.
    ''' Every movement is sent in the card's own unit, with no receipt code and mode False. A result
    ''' of 0 re-runs datiFidelity to refresh the display; anything else is shown as a decoded error.
    ''' </summary>
    Private Sub funzioniFidelity(ByVal sender As Object, ByVal e As System.EventArgs) Handles _bnCarica.Click, _bnScarica.Click, _bnScaricaSconta.Click

        Dim resCarica, resScarica, resScaricaSconta As Integer

        Select Case CType(sender, Control).Name

            Case "_bnCarica"
                resCarica = Me.movimentoFidelity(_codiceFidelity, Decimal.Parse(_txtRicarica.Text), False, TipoMovimentoFidelity.CaricoManuale, "", False)
                If resCarica <> 0 Then
                    Msg.Err(codificaErroreMovimentoFidelity(resCarica), True, 0)
                Else
                    Me.datiFidelity(_barcodeFidelity)
                End If

            Case "_bnScarica"
                resScarica = Me.movimentoFidelity(_codiceFidelity, Decimal.Parse(_txtRicarica.Text), False, TipoMovimentoFidelity.ScaricoManuale, "", False)
                If resScarica <> 0 Then
                    Msg.Err(codificaErroreMovimentoFidelity(resScarica), True, 0)
                Else
                    Me.datiFidelity(_barcodeFidelity)
                End If

            Case "_bnScaricaSconta"
                ' The discount is refused when the bill is not larger than the amount: with a bill
                ' of 10, an amount of 10 is refused, while an amount of 4 unloads 4 and lowers the
                ' bill to 6.
                If (_totaleContoPassato <= Decimal.Parse(_txtRicarica.Text)) Then
                    Msg.Info("Impossibile applicare lo sconto", True, 0)
                    GoTo EndOfSub
                End If
                resScaricaSconta = Me.movimentoFidelity(_codiceFidelity, Decimal.Parse(_txtRicarica.Text), False, TipoMovimentoFidelity.ScaricoManuale, "", False)
                If resScaricaSconta <> 0 Then
                    Msg.Err(codificaErroreMovimentoFidelity(resScaricaSconta), True, 0)
                Else
                    ' The total is lowered before the lookup so the refreshed values use the
                    ' discounted bill; the caller then applies the same amount as a discount.
                    _totaleContoPassato = _totaleContoPassato - Decimal.Parse(_txtRicarica.Text)
                    Me.datiFidelity(_barcodeFidelity)
                    DirectCast(_chiamante, A012_Scontrino).impostaScontoDaFidelity(Decimal.Parse(_txtRicarica.Text), _barcodeFidelity, Me)
                End If
        End Select

' Reached from every branch, including a refused discount, so the amount box always returns to 0.
EndOfSub:

        _txtRicarica.Text = "0"

    End Sub

    ''' <summary>
    ''' The report is printed only when a barcode, client and card code are all set. The form closes
    ''' only when the operator confirms the print and ClearFidelity returns True, and exceptions
    ''' from both calls are reported by the Catch here.
    ''' </summary>
    Private Sub _bn_clear_Card_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_clear_Card.Click
        Try
            If (_barcodeFidelity <> "" And _codiceCliente <> "" And _codiceFidelity <> "") Then

                ' stampa report per la clear
                StampaForClearFidelity()
            Else
                Msg.Info("Nessuna Card Selezionata!", True, 0)
            End If

            ' chiude la maschera solo se il messaggio ritornato qui è YES

            If MessageBox.Show("Il Documento è stato Stampato correttamente?", "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                If ClearFidelity() Then
                    Me.Close()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        End Try
    End Sub


    ''' <summary>
    ''' Makes sure the workstation is attached, switching it when needed and remembering that
    ''' switch, and returns without printing if it still is not attached. It collects the header and
    ''' detail data, switches the workstation back if it did the switch, and then shows the report
    ''' modally. The period runs from 1900-01-01 to today at 23:59:59.
    ''' </summary>
    Private Sub StampaForClearFidelity()

        Dim ReportIsVisible As Boolean
        Dim TEMPORARY_ATTACH_REQUEST As Boolean
        Dim DATE_IN As DateTime
        Dim DATE_OUT As DateTime
        Dim Nv As NuovaReportViewer
        Dim path As String
        Dim ds As DataSet
        Dim rowIntestazione As DataRow
        Dim result As Boolean

        Try

            ' Ricerca del rullo attivazione per l'operatore
            TEMPORARY_ATTACH_REQUEST = False
            ReportIsVisible = False


            ' check attivazione postazione
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then ' Se la postazione è attiva la porto in detach
                ReportIsVisible = True
            Else ' Se la postazione è disattiva la porto in attach e viceversa
                If DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                    TEMPORARY_ATTACH_REQUEST = True
                End If
            End If

            ' ritorna true se la postazione non è attiva
            ' quindi solo se la postazione è in attach
            If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) = False Then Return

            'report passandogli il barcode
            DATE_IN = New Date(1900, 1, 1, 0, 0, 0)
            DATE_OUT = New Date(Now.Year, Now.Month, Now.Day, 23, 59, 59)

            ' The bounds of 8 give nine parameters, 0 to 8. Slots 2 to 8 are filled only when the
            ' header query returns exactly one row; otherwise they stay empty.
            Dim paramRPT(8) As _Strutture.ParametroReport
            'Passaggio parametri al report
            paramRPT(0).NomeCampo = "dataFine"
            paramRPT(0).Valore = DATE_OUT.ToString
            paramRPT(1).NomeCampo = "nomeRagioneSociale"
            paramRPT(1).Valore = AppParameters.Proprietario

            If GetDatiForIntestazioneStampaClearFidelity(DATE_IN, DATE_OUT).Rows.Count = 1 Then

                ' The header query runs a second time here, once for the count and once for the
                ' rows.
                For Each rowIntestazione In GetDatiForIntestazioneStampaClearFidelity(DATE_IN, DATE_OUT).Rows

                    paramRPT(2).NomeCampo = "DENOMINAZIONE"
                    paramRPT(2).Valore = CStr(rowIntestazione("DENOMINAZIONE"))
                    paramRPT(3).NomeCampo = "BARCODE"
                    paramRPT(3).Valore = CStr(rowIntestazione("BARCODE"))
                    paramRPT(4).NomeCampo = "VALORECORRENTE"
                    paramRPT(4).Valore = CStr(rowIntestazione("VALORECORRENTE"))
                    paramRPT(5).NomeCampo = "FIDOMASSIMO"
                    paramRPT(5).Valore = CStr(rowIntestazione("FIDOMASSIMO"))
                    paramRPT(6).NomeCampo = "UNITA"
                    paramRPT(6).Valore = CStr(rowIntestazione("UNITA"))
                    paramRPT(7).NomeCampo = "TIPO"
                    paramRPT(7).Valore = CStr(rowIntestazione("TIPO"))
                    paramRPT(8).NomeCampo = "TOTALEACQUISTI"
                    paramRPT(8).Valore = CStr(rowIntestazione("TOTALEACQUISTI"))
                Next

            End If

            'Creazione del DATASET
            ds = New DataSet("SETDATI")
            ' The detail table is named RPT_CLEAR_FIDELITY inside a dataset named SETDATI, and the
            ' report reads both names.
            ds.Tables.Add(GetDatiForStampaClearFidelity(DATE_IN, DATE_OUT))

            'Per prima cosa, creo la resource
            If TEMPORARY_ATTACH_REQUEST Then
                'Esecuzione del dettach temporaneo
                result = DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
            End If

            'Istanzio la resource
            Nv = New NuovaReportViewer()

            path = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\STAMPE_FIDELITY Templates\ReportForClearfidelity.rpt"

            Nv.VisualizzaReport(path, paramRPT, ds, "")
            Nv.ShowDialog(Me)


        Catch ex As Exception
            ' Passes the exception up to the clear button handler, which reports it.
            Throw ex
        End Try

    End Sub

    Private Function GetDatiForStampaClearFidelity(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim cnSTp As New SqlConnection
        Dim cmdSTp As SqlCommand = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim result As New DataTable("RPT_CLEAR_FIDELITY")

        Try

            If IsNothing(cnSTp) Then cnSTp = New SqlConnection
            cnSTp.ConnectionString = GestioneDB.CNS(0)
            cnSTp.Open()

            ' creazione command
            cmdSTp = cnSTp.CreateCommand

            ' setting della stored
            With cmdSTp
                .CommandTimeout = 0
                .CommandText = "SP_STAT_VENDITE_WITH_FIDELITY_FROM_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            'DATA INZIALE
            OLD_FUNCTION.AddParameter(cmdSTp, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
            'DATA FINE
            OLD_FUNCTION.AddParameter(cmdSTp, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
            'CODICE FIDELITY
            OLD_FUNCTION.AddParameter(cmdSTp, "@codFidelity", ParameterDirection.Input, _barcodeFidelity, SqlDbType.NChar, 16)
            'ID IMPRONTA
            OLD_FUNCTION.AddParameter(cmdSTp, "@idImpronta", ParameterDirection.Input, -1, SqlDbType.Int, 0)

            ' esecuzione della stored
            da = New SqlDataAdapter(cmdSTp)
            da.Fill(result)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnSTp)
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Loads the report header for the current client and barcode over the same period;
    ''' StampaForClearFidelity uses it only when exactly one row comes back.
    ''' </summary>
    Private Function GetDatiForIntestazioneStampaClearFidelity(ByVal dataIni As DateTime, ByVal dataFin As DateTime) As DataTable
        Dim cnSTp As New SqlConnection
        Dim cmdSTp As SqlCommand = Nothing
        Dim da As SqlDataAdapter = Nothing
        Dim result As New DataTable("TABELLA")

        Try

            If IsNothing(cnSTp) Then cnSTp = New SqlConnection
            cnSTp.ConnectionString = GestioneDB.CNS(0)
            cnSTp.Open()

            ' creazione command
            cmdSTp = cnSTp.CreateCommand

            ' setting della stored
            With cmdSTp
                .CommandTimeout = 0
                .CommandText = "SP_STAT_FIDELITY_BY_CLIENTE_WITH_DATE_FROM_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            'DATA INIZIALE
            OLD_FUNCTION.AddParameter(cmdSTp, "@initdate", ParameterDirection.Input, dataIni, SqlDbType.SmallDateTime, 0)
            'DATA FINALE
            OLD_FUNCTION.AddParameter(cmdSTp, "@enddate", ParameterDirection.Input, dataFin, SqlDbType.SmallDateTime, 0)
            'CODICE CLIENTE
            OLD_FUNCTION.AddParameter(cmdSTp, "@codCliente", ParameterDirection.Input, _codiceCliente, SqlDbType.NChar, 16)
            'CODICE FIDELITY
            OLD_FUNCTION.AddParameter(cmdSTp, "@codFidelity", ParameterDirection.Input, _barcodeFidelity, SqlDbType.NChar, 16)
            ' esecuzione della stored
            da = New SqlDataAdapter(cmdSTp)
            da.Fill(result)

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cnSTp)
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Does the same attach check as StampaForClearFidelity and returns False without touching the
    ''' database when the workstation cannot be attached. It returns True only when the clear
    ''' procedure ran without an exception, and it rethrows exceptions so that the click handler
    ''' reports them and keeps the form open. The clear is keyed by _codiceFidelity, not by the
    ''' barcode.
    ''' </summary>
    Private Function ClearFidelity() As Boolean
        Dim cn As New SqlConnection
        Dim cmd As SqlCommand = Nothing
        Dim ReportIsVisible As Boolean
        Dim TEMPORARY_ATTACH_REQUEST As Boolean
        Dim res As Boolean = False

        ' Ricerca del rullo attivazione per l'operatore
        TEMPORARY_ATTACH_REQUEST = False
        ReportIsVisible = False


        ' check attivazione postazione
        If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then ' Se la postazione è attiva la porto in detach
            ReportIsVisible = True
        Else ' Se la postazione è disattiva la porto in attach e viceversa
            If DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                TEMPORARY_ATTACH_REQUEST = True
            End If
        End If

        ' ritorna true se la postazione non è attiva
        ' quindi solo se la postazione è in attach
        If DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) = False Then Exit Function

        Try

            If IsNothing(cn) Then cn = New SqlConnection

            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()

            ' Creazione command
            cmd = cn.CreateCommand


            With cmd
                ' A timeout of 0 lets the clear procedure run with no time limit.
                .CommandTimeout = 0
                .CommandText = "SP_CLEAR_FIDELITY_FROM_SCONTRINO"
                .CommandType = CommandType.StoredProcedure
                .Parameters.Clear()
            End With

            'CODICE FIDELITY
            OLD_FUNCTION.AddParameter(cmd, "@codFidelity", ParameterDirection.Input, _codiceFidelity, SqlDbType.NChar, 16)


            With cmd
                .ExecuteNonQuery()

            End With

            res = True

        Catch ex As Exception
            Throw ex
        Finally
            GestioneDB.KillConn(cn)
        End Try

        Return res

    End Function

End Class
