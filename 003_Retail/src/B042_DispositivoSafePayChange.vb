''' <summary>
''' Lets an operator choose how many coins and notes of each denomination, from 1 cent to 500 euro,
''' a SafePay device should dispense; in viewer mode it only shows a set of per-denomination totals.
''' The constructor stores the mode, the totals string and the transaction type. INIZIALIZZA then
''' fills two parallel 15-slot arrays with the denominations and parses the string into one of them,
''' and AGGIORNA_DATI redraws every label and recomputes the total in cents. Clicks on denomination
''' buttons or labels change the selection, either by one piece or through a modal keypad, and the
''' selection is capped by the stock parsed from the string. The dispense button checks the device
''' total, sends all fifteen quantities in array order, then clears the selection and closes the
''' form.
''' </summary>
Public Class B042_DispositivoSafePayChange
    
#Region "Variabili"

    Private Const NOMEFORM As String = "B042_DispositivoSafePayChange"
    Private Const MSGPREFX As String = "XXXX"
    Private Const _formWidth As Integer = 633
    Private Const _formHeight As Integer = 472
    Private Const _titleBar As String = "CAMBIO MONETA Dispositivo SafePay..."
    Private Const _titleBarVISMODE As String = "VISORE TOTALI Dispositivo SafePay..."

    Dim _CLSrescaleForm As RidimensionamentoForm = Nothing
    Dim _contenitoreMDI As Form = Nothing
    Dim _chiamante As Object = Nothing
    Dim _offsetMDIX As Decimal = 0
    Dim _offsetMDIY As Decimal = 0

    ''' <summary>
    ''' Pairs a denomination in cents with a piece count. Both arrays below use index 0 for 1 cent
    ''' up to index 14 for 50000 cents, and that index order also matches the label names and the
    ''' argument order of the dispense call.
    ''' </summary>
    Private Structure TaglioQta
        Dim TaglioInCentesimi As Integer
        Dim QuantitaTaglio As Integer
    End Structure

    ''' <summary>
    ''' In change mode holds the quantities the operator has selected for dispensing. In viewer mode
    ''' it holds the totals parsed from the string, so the same labels and total display them.
    ''' </summary>
    Dim DettaglioEmissione(14) As TaglioQta
    ''' <summary>
    ''' Sum of denomination times quantity over DettaglioEmissione, in cents. Only AGGIORNA_DATI
    ''' recomputes it, and the dispense handler relies on it being current.
    ''' </summary>
    Dim _TotInC As Decimal = 0
    ''' <summary>
    ''' When True, a denomination click opens the keypad to type a quantity instead of adding one
    ''' piece.
    ''' </summary>
    Dim _insertWithTastierino As Boolean = False
    Dim _VISORE_TOTALE_MODE As Boolean = False
    Dim _VISORE_TOTALE_STRING As String = ""
    ''' <summary>
    ''' Transaction type forwarded to the dispense call as a byte; the constructor always overwrites
    ''' this default.
    ''' </summary>
    Dim _TRAN_TYPE As Integer = 2

    ''' <summary>
    ''' Pieces available per denomination, parsed from the string in change mode only. It caps every
    ''' selection, so a denomination with 0 here cannot be chosen.
    ''' </summary>
    Dim TotInMacchina(14) As TaglioQta

#End Region

#Region "Init"

    ''' <summary>
    ''' Mode, string and type must be stored before INIZIALIZZA runs, because it reads them.
    ''' AGGIORNA_DATI must follow INIZIALIZZA so the labels show the parsed quantities.
    ''' </summary>
    Public Sub New(ByVal chiamante As Object, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal visoreTotaliMode As Boolean, ByVal stringaTotali As String, ByVal tipoTransazione As Byte)
        Try
            'questa chiamata e' richiesta dalla finestra di progettazione
            InitializeComponent()
            'aggiungere qualsiasi inizializzazione dopo la chiamata a InitializeComponent().
            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI
            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY
            With Me
                .Width = _formWidth
                .Height = _formHeight
                .Font = New System.Drawing.Font(.Font.FontFamily, 8.25D, .Font.Style)
                ' Centers the form on a 1024 by 768 area: (1024 - 633) / 2 = 195.5, which CInt
                ' rounds to the even 196, and (768 - 472) / 2 = 148.
                .Location = New System.Drawing.Point(CInt(((1024 - .Width) / 2)), CInt((768 - .Height) / 2))
                ' Without an MDI container the offsets are zeroed, so the rescaler below receives
                ' only the global title and border values.
                If Not IsNothing(._contenitoreMDI) Then .MdiParent = ._contenitoreMDI Else ._offsetMDIX = 0 : ._offsetMDIY = 0
            End With
            ' Built after the size is fixed, since it receives the design width and height; it is
            ' disposed in FormClosed.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768, Libreria_Impostazioni._VG_SCALING_titoloHeightFTW + _offsetMDIY, Libreria_Impostazioni._VG_SCALING_bordoWidthFTW + _offsetMDIX, Libreria_Impostazioni._VG_SCALING_bordoHeightFTW, Libreria_Impostazioni._VG_SCALING_offsetFonts, Libreria_Impostazioni._VG_SCALING_antisbordo, _formWidth, _formHeight)
            CaricaImmagini()
            ' Sets the change-mode title. INIZIALIZZA runs later and replaces it in viewer mode,
            ' so this order must stay.
            CaricaTesti()
            If _VG_errMode = 144 Then
            End If
            _VISORE_TOTALE_MODE = visoreTotaliMode
            _VISORE_TOTALE_STRING = stringaTotali
            _TRAN_TYPE = tipoTransazione
            INIZIALIZZA()
            AGGIORNA_DATI()
        Catch ex As Exception
            ' Any failure while building the form, including a parse error rethrown by
            ' INIZIALIZZA, is reported here rather than passed to the caller.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaImmagini()
        ' CARICA IMMAGINE APPLICAZIONE
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub CaricaTesti()
        ' CARICA TESTI APPLICAZIONE
        Try
            With Me
                .Text = "   CAMBIO MONETA Dispositivo SafePay..."
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            ' Releases the rescaler created in the constructor. A False result from Clean_GC is
            ' turned into an exception so it reaches the same error report.
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            If Not F_Application.Clean_GC() Then
                Throw New Exception("Error on cleaning GC.")
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub Me_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the fixed cent values of both arrays, then reads the totals string as denomination and
    ''' quantity pairs, into DettaglioEmissione in viewer mode or into TotInMacchina in change mode.
    ''' </summary>
    Public Sub INIZIALIZZA()
        Dim elencoTagli As String = ""
        Dim arrStr() As String
        Try
            DettaglioEmissione(0).TaglioInCentesimi = 1
            DettaglioEmissione(1).TaglioInCentesimi = 2
            DettaglioEmissione(2).TaglioInCentesimi = 5
            DettaglioEmissione(3).TaglioInCentesimi = 10
            DettaglioEmissione(4).TaglioInCentesimi = 20
            DettaglioEmissione(5).TaglioInCentesimi = 50
            DettaglioEmissione(6).TaglioInCentesimi = 100
            DettaglioEmissione(7).TaglioInCentesimi = 200
            DettaglioEmissione(8).TaglioInCentesimi = 500
            DettaglioEmissione(9).TaglioInCentesimi = 1000
            DettaglioEmissione(10).TaglioInCentesimi = 2000
            DettaglioEmissione(11).TaglioInCentesimi = 5000
            DettaglioEmissione(12).TaglioInCentesimi = 10000
            DettaglioEmissione(13).TaglioInCentesimi = 20000
            DettaglioEmissione(14).TaglioInCentesimi = 50000

            TotInMacchina(0).TaglioInCentesimi = 1
            TotInMacchina(1).TaglioInCentesimi = 2
            TotInMacchina(2).TaglioInCentesimi = 5
            TotInMacchina(3).TaglioInCentesimi = 10
            TotInMacchina(4).TaglioInCentesimi = 20
            TotInMacchina(5).TaglioInCentesimi = 50
            TotInMacchina(6).TaglioInCentesimi = 100
            TotInMacchina(7).TaglioInCentesimi = 200
            TotInMacchina(8).TaglioInCentesimi = 500
            TotInMacchina(9).TaglioInCentesimi = 1000
            TotInMacchina(10).TaglioInCentesimi = 2000
            TotInMacchina(11).TaglioInCentesimi = 5000
            TotInMacchina(12).TaglioInCentesimi = 10000
            TotInMacchina(13).TaglioInCentesimi = 20000
            TotInMacchina(14).TaglioInCentesimi = 50000

            ' Viewer mode hides the dispense, keypad and clear buttons, leaving only display and
            ' close.
            If _VISORE_TOTALE_MODE Then
                Me.Text = "   VISORE TOTALI Dispositivo SafePay..."
                _btnEmetti.Visible = False
                _btnTastierino.Visible = False
                _btnCanc.Visible = False
                elencoTagli = _VISORE_TOTALE_STRING
                ' Colons and semicolons both become commas so the string can be split into a flat
                ' list. For example ";100:3;500:2" becomes ",100,3,500,2", the leading comma is
                ' dropped, and the pairs (100,3) and (500,2) set index 6 to 3 and index 8 to 2.
                elencoTagli = Replace(elencoTagli, ":", ",")
                elencoTagli = Replace(elencoTagli, ";", ",")
                If Mid(elencoTagli, 1, 1) = "," Then elencoTagli = Mid(elencoTagli, 2)
                If Not IsNothing(elencoTagli) AndAlso elencoTagli <> "" Then
                    arrStr = Split(elencoTagli, ",")
                    ' Even positions hold a cent value and the following odd position holds its
                    ' quantity. A value not in the Select is ignored, and a repeated value keeps
                    ' the last quantity.
                    For i As Integer = 0 To UBound(arrStr) Step 2
                        Select Case arrStr(i)
                            Case "1"
                                ' The text quantity is converted implicitly to Integer; a
                                ' non-numeric piece throws, and the Catch below rethrows it to the
                                ' constructor.
                                DettaglioEmissione(0).QuantitaTaglio = arrStr(i + 1)
                            Case "2"
                                DettaglioEmissione(1).QuantitaTaglio = arrStr(i + 1)
                            Case "5"
                                DettaglioEmissione(2).QuantitaTaglio = arrStr(i + 1)
                            Case "10"
                                DettaglioEmissione(3).QuantitaTaglio = arrStr(i + 1)
                            Case "20"
                                DettaglioEmissione(4).QuantitaTaglio = arrStr(i + 1)
                            Case "50"
                                DettaglioEmissione(5).QuantitaTaglio = arrStr(i + 1)
                            Case "100"
                                DettaglioEmissione(6).QuantitaTaglio = arrStr(i + 1)
                            Case "200"
                                DettaglioEmissione(7).QuantitaTaglio = arrStr(i + 1)
                            Case "500"
                                DettaglioEmissione(8).QuantitaTaglio = arrStr(i + 1)
                            Case "1000"
                                DettaglioEmissione(9).QuantitaTaglio = arrStr(i + 1)
                            Case "2000"
                                DettaglioEmissione(10).QuantitaTaglio = arrStr(i + 1)
                            Case "5000"
                                DettaglioEmissione(11).QuantitaTaglio = arrStr(i + 1)
                            Case "10000"
                                DettaglioEmissione(12).QuantitaTaglio = arrStr(i + 1)
                            Case "20000"
                                DettaglioEmissione(13).QuantitaTaglio = arrStr(i + 1)
                            Case "50000"
                                DettaglioEmissione(14).QuantitaTaglio = arrStr(i + 1)
                        End Select

                    Next
                    ' Returning here skips the change-mode branch. With an empty string in viewer
                    ' mode the method simply ends with all quantities at zero.
                    Exit Sub
                End If
            Else
                ' Same parsing as above, but the counts go to the stock array so later selections
                ' can be checked against them; DettaglioEmissione stays at zero.
                elencoTagli = _VISORE_TOTALE_STRING
                elencoTagli = Replace(elencoTagli, ":", ",")
                elencoTagli = Replace(elencoTagli, ";", ",")

                If Mid(elencoTagli, 1, 1) = "," Then elencoTagli = Mid(elencoTagli, 2)
                If Not IsNothing(elencoTagli) AndAlso elencoTagli <> "" Then
                    arrStr = Split(elencoTagli, ",")
                    For i As Integer = 0 To UBound(arrStr) Step 2
                        Select Case arrStr(i)
                            Case "1"
                                TotInMacchina(0).QuantitaTaglio = arrStr(i + 1)
                            Case "2"
                                TotInMacchina(1).QuantitaTaglio = arrStr(i + 1)
                            Case "5"
                                TotInMacchina(2).QuantitaTaglio = arrStr(i + 1)
                            Case "10"
                                TotInMacchina(3).QuantitaTaglio = arrStr(i + 1)
                            Case "20"
                                TotInMacchina(4).QuantitaTaglio = arrStr(i + 1)
                            Case "50"
                                TotInMacchina(5).QuantitaTaglio = arrStr(i + 1)
                            Case "100"
                                TotInMacchina(6).QuantitaTaglio = arrStr(i + 1)
                            Case "200"
                                TotInMacchina(7).QuantitaTaglio = arrStr(i + 1)
                            Case "500"
                                TotInMacchina(8).QuantitaTaglio = arrStr(i + 1)
                            Case "1000"
                                TotInMacchina(9).QuantitaTaglio = arrStr(i + 1)
                            Case "2000"
                                TotInMacchina(10).QuantitaTaglio = arrStr(i + 1)
                            Case "5000"
                                TotInMacchina(11).QuantitaTaglio = arrStr(i + 1)
                            Case "10000"
                                TotInMacchina(12).QuantitaTaglio = arrStr(i + 1)
                            Case "20000"
                                TotInMacchina(13).QuantitaTaglio = arrStr(i + 1)
                            Case "50000"
                                TotInMacchina(14).QuantitaTaglio = arrStr(i + 1)
                        End Select

                    Next
                End If
            End If

        Catch ex As Exception
            ' Rethrown instead of reported, so the caller's Catch shows the error.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites every quantity label, recomputes _TotInC and the displayed total, and recolors the
    ''' keypad button. Every handler that changes the selection or the keypad toggle calls it
    ''' afterwards.
    ''' </summary>
    Public Sub AGGIORNA_DATI()
        Try
            With Me
                ' The "x" labels show the selected or viewed count per denomination, indexed
                ' exactly as the arrays.
                ._lbl_1C.Text = "x" & .DettaglioEmissione(0).QuantitaTaglio.ToString
                ._lbl_2C.Text = "x" & .DettaglioEmissione(1).QuantitaTaglio.ToString
                ._lbl_5C.Text = "x" & .DettaglioEmissione(2).QuantitaTaglio.ToString
                ._lbl_10C.Text = "x" & .DettaglioEmissione(3).QuantitaTaglio.ToString
                ._lbl_20C.Text = "x" & .DettaglioEmissione(4).QuantitaTaglio.ToString
                ._lbl_50C.Text = "x" & .DettaglioEmissione(5).QuantitaTaglio.ToString
                ._lbl_1E.Text = "x" & .DettaglioEmissione(6).QuantitaTaglio.ToString
                ._lbl_2E.Text = "x" & .DettaglioEmissione(7).QuantitaTaglio.ToString
                ._lbl_5E.Text = "x" & .DettaglioEmissione(8).QuantitaTaglio.ToString
                ._lbl_10E.Text = "x" & .DettaglioEmissione(9).QuantitaTaglio.ToString
                ._lbl_20E.Text = "x" & .DettaglioEmissione(10).QuantitaTaglio.ToString
                ._lbl_50E.Text = "x" & .DettaglioEmissione(11).QuantitaTaglio.ToString
                ._lbl_100E.Text = "x" & .DettaglioEmissione(12).QuantitaTaglio.ToString
                ._lbl_200E.Text = "x" & .DettaglioEmissione(13).QuantitaTaglio.ToString
                ._lbl_500E.Text = "x" & .DettaglioEmissione(14).QuantitaTaglio.ToString
                ' The bracketed stock labels are blanked in viewer mode, where TotInMacchina is
                ' never filled.
                If ._VISORE_TOTALE_MODE Then
                    ._lbl_1CB.Text = ""
                    ._lbl_2CB.Text = ""
                    ._lbl_5CB.Text = ""
                    ._lbl_10CB.Text = ""
                    ._lbl_20CB.Text = ""
                    ._lbl_50CB.Text = ""
                    ._lbl_1EB.Text = ""
                    ._lbl_2EB.Text = ""
                    ._lbl_5EB.Text = ""
                    ._lbl_10EB.Text = ""
                    ._lbl_20EB.Text = ""
                    ._lbl_50EB.Text = ""
                    ._lbl_100EB.Text = ""
                    ._lbl_200EB.Text = ""
                    ._lbl_500EB.Text = ""
                Else
                    ._lbl_1CB.Text = "(" & .TotInMacchina(0).QuantitaTaglio.ToString & ")"
                    ._lbl_2CB.Text = "(" & .TotInMacchina(1).QuantitaTaglio.ToString & ")"
                    ._lbl_5CB.Text = "(" & .TotInMacchina(2).QuantitaTaglio.ToString & ")"
                    ._lbl_10CB.Text = "(" & .TotInMacchina(3).QuantitaTaglio.ToString & ")"
                    ._lbl_20CB.Text = "(" & .TotInMacchina(4).QuantitaTaglio.ToString & ")"
                    ._lbl_50CB.Text = "(" & .TotInMacchina(5).QuantitaTaglio.ToString & ")"
                    ._lbl_1EB.Text = "(" & .TotInMacchina(6).QuantitaTaglio.ToString & ")"
                    ._lbl_2EB.Text = "(" & .TotInMacchina(7).QuantitaTaglio.ToString & ")"
                    ._lbl_5EB.Text = "(" & .TotInMacchina(8).QuantitaTaglio.ToString & ")"
                    ._lbl_10EB.Text = "(" & .TotInMacchina(9).QuantitaTaglio.ToString & ")"
                    ._lbl_20EB.Text = "(" & .TotInMacchina(10).QuantitaTaglio.ToString & ")"
                    ._lbl_50EB.Text = "(" & .TotInMacchina(11).QuantitaTaglio.ToString & ")"
                    ._lbl_100EB.Text = "(" & .TotInMacchina(12).QuantitaTaglio.ToString & ")"
                    ._lbl_200EB.Text = "(" & .TotInMacchina(13).QuantitaTaglio.ToString & ")"
                    ._lbl_500EB.Text = "(" & .TotInMacchina(14).QuantitaTaglio.ToString & ")"
                End If
                ._TotInC = 0
                For i As Integer = 0 To 14
                    ' Worked example: 3 pieces at 100 cents plus 2 at 500 cents give 300 + 1000 =
                    ' 1300 cents, shown below as 13.00.
                    ._TotInC += .DettaglioEmissione(i).TaglioInCentesimi * .DettaglioEmissione(i).QuantitaTaglio
                Next
                ._lblTotale.Text = Format(._TotInC / 100, "0.00")
                ' Blue marks keypad entry as on, silver as off.
                If ._insertWithTastierino Then
                    ._btnTastierino.BackColor = Color.Blue
                Else
                    ._btnTastierino.BackColor = Color.Silver
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnEmetti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEmetti.Click
        Try
            ' Nothing selected means a zero total, so the device is not contacted.
            If _TotInC = 0 Then Msg.Info("Impostare i tagli da emettere.", True, 0) : Exit Sub
            Dim ris As Integer = -1
            Dim TE As Integer = -1
            ' A negative total from the device ends the handler with no message of its own.
            ' Otherwise the total is compared directly with the selected cents, and a smaller
            ' value stops the dispense.
            TE = DISPOSITIVO_SafePay.SafePay_TOTALE()
            If TE < 0 Then Exit Sub
            If TE < _TotInC Then Msg.Info("Importo non disponibile.", True, 0) : Exit Sub
            ' Quantities are passed in array order, 1 cent first and 50000 cents last, followed by
            ' the transaction type.
            ris = DISPOSITIVO_SafePay.SafePay_EMETTI_Controllato(DettaglioEmissione(0).QuantitaTaglio, DettaglioEmissione(1).QuantitaTaglio, DettaglioEmissione(2).QuantitaTaglio, DettaglioEmissione(3).QuantitaTaglio, DettaglioEmissione(4).QuantitaTaglio, DettaglioEmissione(5).QuantitaTaglio, DettaglioEmissione(6).QuantitaTaglio, DettaglioEmissione(7).QuantitaTaglio, DettaglioEmissione(8).QuantitaTaglio, DettaglioEmissione(9).QuantitaTaglio, DettaglioEmissione(10).QuantitaTaglio, DettaglioEmissione(11).QuantitaTaglio, DettaglioEmissione(12).QuantitaTaglio, DettaglioEmissione(13).QuantitaTaglio, DettaglioEmissione(14).QuantitaTaglio, CByte(_TRAN_TYPE))
            If ris = 0 Then
                Msg.Info("Emissione riuscita", True, 0)
            Else
                ' A nonzero result is shown in hexadecimal.
                Msg.Info("Errore " & Hex(ris), True, 0)
            End If
            ' Whatever the result, the selection is cleared and the form closes, so each dispense
            ' needs a new opening of the form.
            _btnCanc_Click(Nothing, Nothing)
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

#End Region

#Region "Tastierino"

    ''' <summary>
    ''' Declared WithEvents so the three handlers below attach to each keypad created in
    ''' Taglio_Click. The field is set back to Nothing after the dialog closes.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad

    ''' <summary>
    ''' Filled by the keypad events while its dialog is open. Taglio_Click resets both before
    ''' showing it so an earlier entry cannot carry over.
    ''' </summary>
    Dim _bufferTastierino As Decimal
    Dim _bufferAnnulloTastierino As Boolean

    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try

            ' Only the confirmed value is kept; the percentage and single flags are not used here.
            _bufferTastierino = valore

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            ' Tells Taglio_Click to leave the selection unchanged.
            _bufferAnnulloTastierino = True

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Handles every denomination button and quantity label. The denomination is read from the
    ''' control's name, so a renamed control no longer maps to its amount.
    ''' </summary>
    Private Sub Taglio_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _btnADD_5E.Click, _btnADD_1C.Click, _btnADD_2C.Click, _btnADD_5C.Click, _btnADD_10C.Click, _btnADD_20C.Click, _btnADD_50C.Click, _btnADD_1E.Click, _btnADD_2E.Click, _btnADD_10E.Click, _btnADD_20E.Click, _btnADD_50E.Click, _btnADD_100E.Click, _btnADD_200E.Click, _btnADD_500E.Click, _lbl_1C.Click, _lbl_2C.Click, _lbl_5C.Click, _lbl_10C.Click, _lbl_20C.Click, _lbl_50C.Click, _lbl_500E.Click, _lbl_50E.Click, _lbl_5E.Click, _lbl_100E.Click, _lbl_10E.Click, _lbl_200E.Click, _lbl_20E.Click, _lbl_1E.Click, _lbl_2E.Click

        Dim TaglioSelez As Integer
        Dim Pos As Integer = -1
        Dim i As Integer
        Dim n As String
        Dim Taglio As Integer
        Try
            ' Viewer mode is display-only, so clicks change nothing.
            If _VISORE_TOTALE_MODE Then
                Exit Sub
            End If
            ' The name is split on underscores and the third part kept: "_btnADD_5E" gives "5E"
            ' and "_lbl_20C" gives "20C".
            n = Split(CType(sender, Control).Name, "_")(2)
            ' The last character is dropped and an E suffix multiplies by 100, so "5E" becomes 500
            ' cents and "20C" stays 20.
            Taglio = CInt(Mid(n, 1, Len(n) - 1)) * IIf(n.Contains("E"), 100, 1)
            TaglioSelez = 0
            Pos = -1
            ' Finds the array index of that cent value; the same index is then used for both
            ' arrays.
            For TaglioSelez = 0 To 14
                If DettaglioEmissione(TaglioSelez).TaglioInCentesimi = Taglio Then
                    Pos = TaglioSelez
                    Exit For
                End If
            Next
            ' A denomination with no stock cannot be selected in either entry mode.
            If TotInMacchina(Pos).QuantitaTaglio = 0 Then
                Msg.Info("Taglio esaurito.", True, 0)
                Exit Sub
            End If
            If _insertWithTastierino Then
                ' Turns "5E" into "5 €" and "20C" into "20 c" for the keypad title.
                n = Replace(n, "E", " €")
                n = Replace(n, "C", " c")

                _bufferTastierino = 0
                _bufferAnnulloTastierino = False
                ' The keypad starts from the current quantity. ShowDialog blocks until its events
                ' have set the buffers.
                _tastNum = New V006_CommonKeypad(Me, "Quantità pezzi da " & n & "...", DettaglioEmissione(Pos).QuantitaTaglio, False, False, False, 0, True)
                _tastNum.ShowDialog()
                _tastNum.Dispose()
                _tastNum = Nothing

                If _bufferAnnulloTastierino Then
                    Exit Sub
                Else
                    ' A typed value above the stock is rejected and the old quantity kept.
                    ' Otherwise the Decimal is converted implicitly to the Integer field.
                    If _bufferTastierino > TotInMacchina(Pos).QuantitaTaglio Then Msg.Info("Quantità massima superata.", True, 0) : Exit Sub
                    DettaglioEmissione(Pos).QuantitaTaglio = _bufferTastierino
                End If
            Else
                ' Without the keypad each click adds exactly one piece, stopping at the stock
                ' count.
                If DettaglioEmissione(Pos).QuantitaTaglio = TotInMacchina(Pos).QuantitaTaglio Then Msg.Info("Quantità massima raggiunta.", True, 0) : Exit Sub
                DettaglioEmissione(Pos).QuantitaTaglio += 1
            End If
            AGGIORNA_DATI()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Zeroes only the selected quantities. The stock in TotInMacchina is kept, so selection can
    ''' restart within the same limits.
    ''' </summary>
    Private Sub _btnCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCanc.Click
        Dim i = 0
        Try
            For i = 0 To 14
                DettaglioEmissione(i).QuantitaTaglio = 0
            Next
            AGGIORNA_DATI()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnTastierino_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnTastierino.Click
        Try
            ' Flips between keypad entry and one-piece-per-click, and redraws so the button color
            ' shows the new state.
            _insertWithTastierino = Not _insertWithTastierino
            AGGIORNA_DATI()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


End Class
