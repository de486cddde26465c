' Drives an OPOS fiscal printer COM control to print fiscal receipts, and to print invoices,
' receipts, summaries and order slips as non-fiscal text. It also drives a two-row customer
' display and the cash drawer. SET_CLASS must run first, because the later methods read the
' payment amounts, registry path, port and header data it stores. Each document runs as open, add
' rows, close. The open methods call COM_OPEN, which claims the device. Most close methods end the
' document, open the drawer and call COM_CLOSE, which releases the device and clears OPOS_OBJ. The
' add methods, and NFIS_OPENDOC, NFIS_FREEROW and NFIS_CLOSEDOC, need a session that is already
' open.
Imports Microsoft.PointOfService
Imports System.IO.Ports
Public Class FIS_OPOSFiscalPrinter
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Command codes passed as the first argument of DirectIO. FUNZ_OPENCASS sends the drawer-open
    ''' code, and DISP_LOAD sends the display clear and print-text codes.
    ''' </summary>
    Const DIRECTIO_FPTR_DRAWER_OPEN As Integer = &H3E8
    Const DIRECTIO_FPTR_DRAWER_GET As Integer = &H3E9


    Const DIRECTIO_FPTR_BMPLOAD As Integer = 1100
    Const DIRECTIO_FPTR_BMPERASE As Integer = 1102

    Const DIRECTIO_FPTR_DY_CLEAR As Integer = 1301
    Const DIRECTIO_FPTR_DY_PRINTTEXT As Integer = 1302
    Const DIRECTIO_FPTR_DY_BMPLOAD As Integer = &H517
    Const DIRECTIO_FPTR_DY_BMPERASE As Integer = &H518
    Const DIRECTIO_FPTR_DY_BMPSHOW As Integer = &H519

    Const DIRECTIO_FPTR_REPORT_EJ As Integer = 1500
    Const DIRECTIO_FPTR_REPORT_X As Integer = 1501
    Const DIRECTIO_FPTR_REPORT_REQUEST As Integer = 1502
    Const DIRECTIO_FPTR_RESET_TOTALIZERS As Integer = 1600
    Const DIRECTIO_FPTR_DEPARTMENTCFG As Integer = 9001

    ''' <summary>
    ''' Live control for the current session. COM_OPEN creates it and COM_CLOSE sets it back to
    ''' Nothing, so any method that uses it outside an open session fails with a null reference.
    ''' </summary>
    Dim OPOS_OBJ As OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinter = Nothing
    ''' <summary>
    ''' Width of every non-fiscal text row. Two-column rows use 20 characters for the label, and
    ''' LEN_NONFISCROW - 20 (here 10) for the right-aligned amount.
    ''' </summary>
    Dim LEN_NONFISCROW As Integer = 30
    ' Valori propri 
    Private _VARIAZIONESUTOT As Decimal = 0D
    ''' <summary>
    ''' Receipt total. FIS_CLOSE passes it with the cash payment, the TOTALE rows print it, and
    ''' SET_CLASS uses it to compute the change.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0D
    Private _PAGTICKET As Decimal = 0D
    Private _PAGCREDITO As Decimal = 0D
    Private _PAGCONTANTE As Decimal = 0D
    Private _RESTOTICKET As Decimal = 0D
    ''' <summary>
    ''' The flags and serial settings below are only stored by SET_CLASS. COM_OPEN and COM_CTRL read
    ''' just _PORTA, _BAUD and _PERCORSO.
    ''' </summary>
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    ''' <summary>
    ''' Registry path under LOCAL_MACHINE. Its existence is checked before opening, and the value
    ''' F_Files.EstraiNome returns for it is the device name passed to Open.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' DISP_LOADTOTRES builds its text only when this equals 20.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    ''' <summary>
    ''' When not empty, FIS_OPEN prints this and _CODICEFISCALE as extra header lines of the fiscal
    ''' receipt.
    ''' </summary>
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' DOC_CLOSE prints the RIGA column of every row of this table. It must not be Nothing when
    ''' DOC_CLOSE runs.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' NFIS_RESBP prints this amount and its description in a separate non-fiscal slip.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0D
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed to the customer, computed once in SET_CLASS and never negative. NFIS_CLOSE and
    ''' DISP_LOADTOTRES read it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0D
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    Private _TOTALE_COMPLESSIVO As Decimal = 0D

    ''' <summary>
    ''' Copies every argument into its field; the argument POTS feeds _STOP. It also derives
    ''' _RESTOCALCOLATO, so it must be called again whenever the payments or the total change.
    ''' </summary>
    Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS
        Try
            ' salvataggio valori di ingresso locali
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO
            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET
            _SCONTRINOFINALE = SCONTRINOFINALE
            _MISURATORE = MISURATORE
            _NONFISCALE = NONFISCALE
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            _STOP = POTS
            _PORTA = PORTA
            _FLUSSO = FLUSSO
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE
            _TABSCOPARLANTE = TABSCOPARLANTE
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP
            ' Change is all payments minus the total. Example: credit 0, ticket 5, cash 20 and
            ' total 22.50 give 2.50. Cash 10 instead gives -7.50, which the next line clamps to 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0D Then _RESTOCALCOLATO = 0D
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Connection test. It runs the same steps as COM_OPEN but returns a code instead of throwing:
    ''' 0 on success, 300 if the registry key is missing, 310 if Open fails, 320 if the claim fails.
    ''' On success it closes the device again, so nothing stays claimed.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim Retour As Integer = 0
        Dim Port As String
        Dim TestRetour As Integer
        Try
            ' Only an existing key is updated. A missing key skips the whole open sequence and
            ' yields 300.
            If GestioneRegistroSistema.verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "") Then
                ' open com port
                Port = "COM" & CStr(_PORTA)
                ' Example: _PORTA = 3 is stored as "COM3". The baud rate is stored as the text of
                ' _BAUD.
                GestioneRegistroSistema.scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Port", Port, 1, "")
                GestioneRegistroSistema.scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Baudrate", CStr(_BAUD), 4, "")
                OPOS_OBJ = Nothing
                ' A new control instance is created on each call, and any previous reference is
                ' dropped.
                OPOS_OBJ = New OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinterClass
                With OPOS_OBJ
                    TestRetour = 0
                    ' OPOS methods return 0 on success, and any other value is treated as failure.
                    ' Exit Try jumps past End Try straight to the Return.
                    TestRetour = .Open(F_Files.EstraiNome(_PERCORSO))
                    If TestRetour <> 0 Then
                        Retour = 310
                        Exit Try
                    End If
                    ' The claim waits up to 2000 milliseconds for exclusive access.
                    TestRetour = .ClaimDevice(2000)
                    If TestRetour <> 0 Then
                        Retour = 320
                        ' The control was opened successfully, so it is closed before returning
                        ' 320.
                        .Close()
                        Exit Try
                    End If
                    .DeviceEnabled = True
                End With
                ' The device was only tested, so it is released right away. Real printing reopens
                ' it through COM_OPEN.
                COM_CLOSE()
            Else
                Retour = 300
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return Retour
    End Function

    ''' <summary>
    ''' Opens a printing session and leaves the device opened, claimed and enabled in OPOS_OBJ. The
    ''' open methods call it, and every session must end with COM_CLOSE, or the device stays
    ''' claimed.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Dim Port As String
        Dim TestRetour As Integer
        Try
            If Not GestioneRegistroSistema.verificaEsistenzaChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "") Then
                ' Unlike COM_CTRL, each failure here is reported by throwing, so the open method
                ' that called it stops before printing anything.
                Throw New System.Exception("Chiave di registro " & _PERCORSO & " non presente")
            End If
            ' open com port
            Port = "COM" & CStr(_PORTA)
            GestioneRegistroSistema.scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Port", Port, 1, "")
            GestioneRegistroSistema.scritturaSottoChiaveRegistro_LOCAL_MACHINE(_PERCORSO, "Baudrate", CStr(_BAUD), 4, "")
            OPOS_OBJ = Nothing
            OPOS_OBJ = New OposFiscalPrinter_1_11_Lib.OPOSFiscalPrinterClass
            With OPOS_OBJ
                TestRetour = 0
                TestRetour = .Open(F_Files.EstraiNome(_PERCORSO))
                If TestRetour <> 0 Then
                    Throw New System.Exception("Impossibile aprire la porta di comunicazione")
                End If
                TestRetour = .ClaimDevice(2000)
                If TestRetour <> 0 Then
                    ' A failed claim still closes the opened control before the exception leaves.
                    .Close()
                    Throw New System.Exception("Chiamata al dispositivo non riuscita")
                End If
                .DeviceEnabled = True
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Undoes COM_OPEN in reverse order: disable, release, close, then drop the reference. It needs
    ''' an open session; if OPOS_OBJ is already Nothing, the first property access throws.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            With OPOS_OBJ
                .DeviceEnabled = False
                .ReleaseDevice()
                .Close()
            End With
            OPOS_OBJ = Nothing
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Apertura scontrino fiscale
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        ' Starts a fiscal receipt on a freshly opened session. The receipt type and the custom
        ' header are set before BeginFiscalReceipt is called.
        Dim intestazioneintestazionePersonalizzata As String
        Try
            COM_OPEN()
            intestazioneintestazionePersonalizzata = ""
            ' The header holds the tax code line first and the VAT line second, each ending with
            ' CR LF. With only a tax code set, the header is a single "CFIS: ..." line, and with
            ' neither set it is empty.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _CODICEFISCALE <> "" Then
                    intestazioneintestazionePersonalizzata = intestazioneintestazionePersonalizzata & "CFIS: " & _CODICEFISCALE & vbCrLf
                End If
                If _PARTITAIVA <> "" Then
                    intestazioneintestazionePersonalizzata = intestazioneintestazionePersonalizzata & "PIVA: " & _PARTITAIVA & vbCrLf
                End If
            End If
            With OPOS_OBJ
                .FiscalReceiptType = 4
                .AdditionalHeader = intestazioneintestazionePersonalizzata
                .BeginFiscalReceipt(True)
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aggiungi riga fiscale a scontrino
    ''' </summary>
    ''' <param name="descrizione">Testo riga</param>
    ''' <param name="prezzo">Prezzo articolo</param>
    ''' <param name="quantita">Quantita</param>
    ''' <param name="prezzoPerQuantita">Prezzo per quantita</param>
    ''' <param name="aliquotaIva">Aliquota IVA</param>
    ''' <param name="rigaMultipla">Se true riscrvio 2 righe con quantita e prezzo (default TRUE)</param>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        ' A negative quantity prints nothing. Quantity 1 sends prezzo unchanged. Any other
        ' quantity, including 0, adds " X " and the quantity with two decimals to the text, and
        ' sends the rounded prezzoPerQuantita as the amount. In each case reparto goes in the
        ' VAT-info argument, and the quantity and unit price arguments are zero.
        Try
            If quantita >= 0 Then
                If quantita = 1 Then
                    OPOS_OBJ.PrintRecItem(descrizione, prezzo, 0, reparto, 0D, "")
                Else
                    ' Example: "Pane", quantity 2.5 and prezzoPerQuantita 3.75 print "Pane X 2.50"
                    ' (the separator follows the current culture) for 3.75.
                    OPOS_OBJ.PrintRecItem(descrizione & " X " & Format(quantita, "0.00"), GestioneMatematica.stdRND(prezzoPerQuantita), 0, reparto, 0D, "")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aggiungi sconto o maggiorazione a scontrino fiscale aperto
    ''' </summary>
    ''' <param name="variazione">Importo variazione</param>
    ''' <param name="suTotale">Se true sconta il totale, se false sconta l'ultima riga</param>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        ' The sign of variazione chooses discount or surcharge, and zero prints nothing.
        ' Adjustment type 1 is used with discount texts and 2 with surcharge texts. suTotale
        ' chooses a subtotal adjustment or one on the last item, which gets Reparto as VAT info
        ' (-1 when omitted).
        Try
            If variazione < 0D Then
                ' avviato a sconto
                If suTotale Then
                    ' The device receives a positive amount, so the discount is negated. Example:
                    ' -1.50 becomes a subtotal discount of 1.50.
                    OPOS_OBJ.PrintRecSubtotalAdjustment(1, "Sconto su tot.", CDec(-variazione))
                Else
                    OPOS_OBJ.PrintRecItemAdjustment(1, "Sconto", CDec(-variazione), Reparto)
                End If
            ElseIf variazione > 0D Then
                If suTotale Then
                    OPOS_OBJ.PrintRecSubtotalAdjustment(2, "Maggiorazione su tot.", variazione)
                Else
                    OPOS_OBJ.PrintRecItemAdjustment(2, "Maggiorazione", variazione, Reparto)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Chiudi scontrino fiscale
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        ' Registers one payment line for each positive amount, in the order ticket, credit, cash,
        ' with the description strings "4", "2" and "0". Only the cash line passes the receipt
        ' total. Then it ends the receipt, opens the drawer while the device is still claimed, and
        ' closes the session.
        Try
            ' se un valore contrario non zero   
            If _PAGTICKET > 0D Then
                OPOS_OBJ.PrintRecTotal(0, _PAGTICKET, "4")
            End If
            If _PAGCREDITO > 0D Then
                OPOS_OBJ.PrintRecTotal(0, _PAGCREDITO, "2")
            End If
            If _PAGCONTANTE > 0D Then
                ' Example: ticket 5, cash 20 and total 22.50 send (0, 5, "4") and then (22.50, 20,
                ' "0").
                OPOS_OBJ.PrintRecTotal(_TOTALESCONTRINO, _PAGCONTANTE, "0")
            End If
            OPOS_OBJ.EndFiscalReceipt(False)
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Aperti fattura fiscale esterna all'interno dell'applicazione di vendita
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        ' Prints an invoice header as non-fiscal text on a new session. Every text row is
        ' left-aligned, padded or cut to LEN_NONFISCROW, so a 40-character address prints only its
        ' first 30 characters.
        Dim Oggi As String = CStr(Now.Date)
        Dim partitaIvaCodiceFiscale As String
        Try
            COM_OPEN()
            partitaIvaCodiceFiscale = partitaIva
            ' The VAT number is preferred, and the tax code is printed only when the VAT number is
            ' empty.
            If partitaIvaCodiceFiscale = "" Then partitaIvaCodiceFiscale = codiceFiscale
            With OPOS_OBJ
                .BeginNonFiscal()
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("FATTURA", LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("NUMERO : " & CStr(numeroFattura), LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("DEL :    " & Oggi, LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("DESTINATARIO :", LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(Trim(denominazione), LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(Trim(indirizzo), LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(Trim(cap), LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(Trim(partitaIvaCodiceFiscale), LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", LEN_NONFISCROW, True))
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("------------------------------", LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                ' 26 spaces plus "EURO" fill the 30-character row, putting the heading above the
                ' right-aligned 10-character amount column of the rows that follow.
                .PrintNormal(1, ChrW(27) & "|1C" & "                          EURO")
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints two rows per item. The first is "quantity X rounded unit price". The second is the
    ''' description in 20 columns and the line amount right-aligned in the last 10. The layout
    ''' matches NFIS_ADDART.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim Riga As String
        Try
            ' UNIFORMO RULLO
            Riga = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, LEN_NONFISCROW, True)
            OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            ' STAMPO PREZZO
            Riga = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), LEN_NONFISCROW - 20, False)
            OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a discount or surcharge as a text row, and zero prints nothing. Unlike FIS_ADDSCOMAG,
    ''' the amount keeps its sign, so a discount shows as negative. The 20-column label cuts
    ''' "Maggiorazione su tot." (21 characters) to "Maggiorazione su tot".
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim Riga As String
            Dim TestoDaStampare As String
            If variazione < 0D Then
                ' avviato a sconto
                If suTotale Then
                    TestoDaStampare = "Sconto su tot."
                Else
                    TestoDaStampare = "Sconto"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                ' stampa
                OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            ElseIf variazione > 0D Then
                If suTotale Then
                    TestoDaStampare = "Maggiorazione su tot."
                Else
                    TestoDaStampare = "Maggiorazione"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                ' stampa
                OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the invoice. It prints a separator, the RIGA text of every row of _TABSCOPARLANTE,
    ''' the total from SET_CLASS, and the date with hour:minute. Then it ends the non-fiscal
    ''' document, opens the drawer and releases the device.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim Oggi As String
        Dim Ora As String
        Dim Riga As String
        Dim dr As DataRow
        Dim TrovatiDr() As DataRow
        Try
            Oggi = CStr(Now.Date)
            Ora = CStr(Now.Hour) & ":" & CStr(Now.Minute)
            With OPOS_OBJ
                ' The 40-dash string is cut to the 30-character row width.
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("----------------------------------------", LEN_NONFISCROW, True))
                ' Select with no filter returns every row of the table. With an empty table, no
                ' extra rows are printed.
                TrovatiDr = _TABSCOPARLANTE.Select
                If TrovatiDr.Length > 0 Then
                    For Each dr In TrovatiDr
                        .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(CStr(dr("RIGA")), LEN_NONFISCROW, True))
                    Next
                End If
                Riga = UniformaStringa("TOTALE EURO", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                .PrintNormal(1, ChrW(27) & "|1C" & Riga)
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(Oggi & "  " & Ora, LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .EndNonFiscal()
            End With
            ' The drawer is opened before COM_CLOSE, because DirectIO needs the control that
            ' COM_CLOSE releases.
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'Non fiscale 
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            ' Opens a session for a plain receipt, and starts the non-fiscal document with a blank
            ' line and the EURO column heading.
            COM_OPEN()
            With OPOS_OBJ
                .BeginNonFiscal()
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("                          EURO", LEN_NONFISCROW, True))

            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same two-row item layout as DOC_ADDART: a "quantity X unit price" row, then the description
    ''' and the amount right-aligned in the last 10 columns.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, _
                           ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim Riga As String
        Try

            ' UNIFORMO RULLO
            Riga = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, LEN_NONFISCROW, True)
            OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            ' STAMPO PREZZO
            Riga = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), LEN_NONFISCROW - 20, False)
            OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same labels and signed amount as DOC_ADDSCOMAG, printed into the plain receipt.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            Dim Riga As String
            Dim TestoDaStampare As String
            If variazione < 0D Then
                ' avviato a sconto
                If suTotale Then
                    TestoDaStampare = "Sconto su tot."
                Else
                    TestoDaStampare = "Sconto"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                ' stampa
                OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            ElseIf variazione > 0D Then
                If suTotale Then
                    TestoDaStampare = "Maggiorazione su tot."
                Else
                    TestoDaStampare = "Maggiorazione"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), LEN_NONFISCROW - 20, False)
                ' stampa
                OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the plain receipt. It prints the total, then the cash and change rows when there is
    ''' change, the order number when it is positive, and a closing greeting. Then it ends the
    ''' document, opens the drawer and releases the device.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim Riga As String
        Dim TestoDaStampare As String

        Try
            Riga = ""
            With OPOS_OBJ
                Riga = UniformaStringa("TOTALE EURO", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                .PrintNormal(1, ChrW(27) & "|1C" & Riga)
                If _RESTOCALCOLATO > 0D Then
                    ' CONTANTE is computed as total plus change, not read from _PAGCONTANTE.
                    ' Example: total 22.50 and change 2.50 print CONTANTE 25.00 and RESTO 2.50.
                    Riga = UniformaStringa("CONTANTE", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), LEN_NONFISCROW - 20, False)
                    .PrintNormal(1, ChrW(27) & "|1C" & Riga)
                    Riga = UniformaStringa("RESTO", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), LEN_NONFISCROW - 20, False)
                    .PrintNormal(1, ChrW(27) & "|1C" & Riga)
                End If
                If numeroOrdinazione > 0 Then
                    '   numero di ordinazine   
                    .PrintNormal(3, ChrW(27) & "|1C" & " ")
                    TestoDaStampare = "ORDINAZIONE : " & CStr(numeroOrdinazione)
                    Riga = UniformaStringa(TestoDaStampare, LEN_NONFISCROW, True)
                    .PrintNormal(1, ChrW(27) & "|1C" & Riga)
                End If
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                ' The greeting is 31 characters, so the padding step cuts its final space.
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(" *** ARRIVEDERCI E GRAZIE! *** ", LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(3, ChrW(27) & "|1C" & " ")

                .EndNonFiscal()
            End With
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a standalone slip with the remaining balance and its description, using its own open
    ''' and close. It does not open the drawer.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            With OPOS_OBJ
                .BeginNonFiscal()
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(_DESCRESIDUOBP, LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                ' The formatted amount with " EURO" is left-aligned in the row.
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", LEN_NONFISCROW, True))
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", LEN_NONFISCROW, True))

                .EndNonFiscal()
            End With
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Only begins a non-fiscal document. The caller must already hold a session from COM_OPEN, and
    ''' must end it with NFIS_CLOSEDOC and COM_CLOSE.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            OPOS_OBJ.BeginNonFiscal()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every free row passes through here. The text is padded or cut to LEN_NONFISCROW, so longer
    ''' text never wraps onto a second row.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim Riga As String = UniformaStringa(stringa, LEN_NONFISCROW, True)
            If Riga = "" Then
                OPOS_OBJ.PrintNormal(3, ChrW(27) & "|1C" & " ")
            Else
                OPOS_OBJ.PrintNormal(1, ChrW(27) & "|1C" & Riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the non-fiscal document but keeps the device claimed; COM_CLOSE must still follow.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            OPOS_OBJ.EndNonFiscal()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a summary session. Each header line is centred and printed through NFIS_FREEROW,
    ''' followed by a blank row and the EURO heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim vettoreIntestazione() As String
        Dim iIntestaz As Integer
        Try
            COM_OPEN()
            With OPOS_OBJ
                .BeginNonFiscal()
                ' CChar(vbCrLf) keeps only the CR, so the split leaves the LF at the start of each
                ' following piece, and the Replace on the next lines removes it. Example: "A" CR
                ' LF "B" gives "A" and LF "B", printed as "A" and "B". Text with only LF
                ' separators stays one line.
                vettoreIntestazione = intestazioneProspetto.Split(CChar(vbCrLf))
                For iIntestaz = 0 To UBound(vettoreIntestazione)
                    NFIS_FREEROW(CentraStringa(Replace(vettoreIntestazione(iIntestaz), vbLf, ""), LEN_NONFISCROW), 0)
                Next
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(1, ChrW(27) & "|1C" & UniformaStringa("                          EURO", LEN_NONFISCROW, True))
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Item rows for a summary. The layout matches NFIS_ADDART, but the amounts are formatted with
    ''' stdFRM.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim Riga As String
        Try
            Riga = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdFRM(prezzo), LEN_NONFISCROW, True)
            NFIS_FREEROW(Riga)
            Riga = UniformaStringa(descrizione, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), LEN_NONFISCROW - 20, False)
            NFIS_FREEROW(Riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Discount or surcharge row for a summary. Its labels fit the 20 columns except "Maggiorazione
    ''' su tot.", which loses its final dot.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            Dim Riga As String
            Dim TestoDaStampare As String
            If variazione < 0D Then
                ' avviato a sconto
                If suTotale Then
                    TestoDaStampare = "Sconto su totale"
                Else
                    TestoDaStampare = "Sconto"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), LEN_NONFISCROW - 20, False)
                NFIS_FREEROW(Riga)
            ElseIf variazione > 0D Then
                If suTotale Then
                    TestoDaStampare = "Maggiorazione su tot."
                Else
                    TestoDaStampare = "Maggiorazione"
                End If
                Riga = UniformaStringa(TestoDaStampare, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), LEN_NONFISCROW - 20, False)
                NFIS_FREEROW(Riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a summary. Unless nascondiTotale is set, it prints a separator and the total from
    ''' SET_CLASS. Then it prints the centred footer lines split as in NFIS_OPENPROS, ends the
    ''' document, opens the drawer and releases the device.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim Riga As String
        Dim vettoreIntestazione() As String
        Dim iIntestaz As Integer
        Try
            Riga = ""
            With OPOS_OBJ
                If Not nascondiTotale Then
                    .PrintNormal(3, ChrW(27) & "|1C" & " ")
                    NFIS_FREEROW("----------------------------------------", 0)
                    Riga = UniformaStringa("TOTALE", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), LEN_NONFISCROW - 20, False)
                    NFIS_FREEROW(Riga)
                    .PrintNormal(3, ChrW(27) & "|1C" & " ")
                    .PrintNormal(3, ChrW(27) & "|1C" & " ")
                End If
                vettoreIntestazione = codaProspetto.Split(CChar(vbCrLf))
                For iIntestaz = 0 To UBound(vettoreIntestazione)
                    NFIS_FREEROW(CentraStringa(Replace(vettoreIntestazione(iIntestaz), vbLf, ""), LEN_NONFISCROW), 0)
                Next

                .EndNonFiscal()
            End With
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens an order-slip session with centred header lines and one blank row, and without the
    ''' EURO heading, since the slip rows carry no prices.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim vettoreIntestazione() As String
        Dim iIntestaz As Integer
        Try
            COM_OPEN()
            With OPOS_OBJ
                .BeginNonFiscal()
                vettoreIntestazione = intestazioneComanda.Split(CChar(vbCrLf))
                For iIntestaz = 0 To UBound(vettoreIntestazione)
                    NFIS_FREEROW(CentraStringa(Replace(vettoreIntestazione(iIntestaz), vbLf, ""), LEN_NONFISCROW), 0)
                Next
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Order-slip row: the description in 20 columns, then " X " and the stdFRM-formatted quantity
    ''' right-aligned in the remaining 10. No price is printed.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim Riga As String
        Try
            Riga = UniformaStringa(descrizione, 20, True) & UniformaStringa(" X " & GestioneMatematica.stdFRM(quantita), LEN_NONFISCROW - 20, False)
            NFIS_FREEROW(Riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub

    ''' <summary>
    ''' Ends an order slip with two blank rows and the centred footer lines, then releases the
    ''' device. Unlike the other close methods, it does not open the drawer.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim Riga As String
        Dim vettoreIntestazione() As String
        Dim iIntestaz As Integer
        Try
            Riga = ""
            With OPOS_OBJ
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                .PrintNormal(3, ChrW(27) & "|1C" & " ")
                vettoreIntestazione = codaComanda.Split(CChar(vbCrLf))
                For iIntestaz = 0 To UBound(vettoreIntestazione)
                    NFIS_FREEROW(CentraStringa(Replace(vettoreIntestazione(iIntestaz), vbLf, ""), LEN_NONFISCROW), 0)
                Next
                .EndNonFiscal()
            End With
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Carica la striga sul display
    ''' </summary>
    ''' <param name="messaggio">Stringa da caricare sul display</param>
    ''' <remarks>La riga 2 dovrà essere fornita riempita con spazio fino a lmax caratteri</remarks>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim DaVisu As String
        Try
            ' The display takes two rows of 20 characters. The message is padded or cut to 40, the
            ' display is cleared, and characters 1-20 and 21-40 go to rows 1 and 2. Example:
            ' "TOTALE" fills row 1 with "TOTALE" plus 14 spaces and leaves row 2 blank.
            DaVisu = UniformaStringa(messaggio, 40, True)
            OPOS_OBJ.DirectIO(DIRECTIO_FPTR_DY_CLEAR, 0, "")
            OPOS_OBJ.DirectIO(DIRECTIO_FPTR_DY_PRINTTEXT, 1, Mid(DaVisu, 1, 20))
            OPOS_OBJ.DirectIO(DIRECTIO_FPTR_DY_PRINTTEXT, 2, Mid(DaVisu, 21, 20))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Carica le 2 righe sul display
    ''' </summary>
    ''' <param name="primaRiga">Stringa da caricare sul display</param>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        ' Each row is cut or padded to exactly 20 characters before joining, so DISP_LOAD splits
        ' the 40-character string exactly at the row boundary.
        Dim riga1 As String
        Dim riga2 As String
        Try
            riga1 = ""
            riga2 = ""
            Dim lunghezza As Integer = Len(primaRiga)
            If lunghezza >= 20 Then
                riga1 = Mid(primaRiga, 1, 20)
            Else
                riga1 = primaRiga & Space(20 - Len(primaRiga))
            End If
            lunghezza = Len(secondaRiga)
            If lunghezza >= 20 Then
                riga2 = Mid(secondaRiga, 1, 20)
            Else
                riga2 = secondaRiga & Space(20 - Len(secondaRiga))
            End If
            Me.DISP_LOAD(riga1 & riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' For a 20-character display, builds row 1 as "TOTALE:   " plus the total right-aligned in 10
    ''' characters, and row 2 the same way with the change. Any other size leaves the text empty,
    ''' which DISP_LOAD shows as a blank display.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim DaVisu As String
        Try
            DaVisu = ""
            Select Case _DISPLAYSIZE
                Case 20
                    DaVisu = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & _
                    "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            Me.DISP_LOAD(DaVisu)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Elabora report di xReport
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        ' Needs an open session; this method does not call COM_OPEN itself.
        Try
            OPOS_OBJ.PrintXReport()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Elabora report di zReport
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        ' Needs an open session; this method does not call COM_OPEN itself.
        Try
            OPOS_OBJ.PrintZReport()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the drawer with a DirectIO command. The close methods call it before COM_CLOSE, while
    ''' OPOS_OBJ is still valid.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            OPOS_OBJ.DirectIO(DIRECTIO_FPTR_DRAWER_OPEN, 0, "")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim retour As String = ""
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return retour
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim retour As Integer = -1
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return retour
    End Function

#Region "Utilita"
    ''' <summary>
    ''' Centres text by putting half the free width on the left. The right side is padded by the
    ''' whole free width, so the result is longer than lun, and NFIS_FREEROW later cuts it back to
    ''' LEN_NONFISCROW.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim aString As String = ""
        Dim spazi As Integer
        Try
            If Len(str) >= lun Then
                aString = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    aString = Space(lun)
                Else
                    ' CInt rounds halves to even. Example: "AB" with lun 30 gives 14 spaces on the
                    ' left; a free width of 25 gives 12.5, which rounds to 12.
                    spazi = CInt((lun - Len(str)) / 2)
                    aString = Space(spazi) & str
                    aString = aString & Space(lun - Len(str))
                End If
            End If
            Return aString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fixes a string to exactly lun characters. Longer text is cut; shorter text is left-aligned
    ''' when allSin is True, otherwise right-aligned. Example: "12,50" with lun 10 and allSin False
    ''' gives 5 spaces followed by "12,50".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim aString As String = ""
        Try
            If Len(str) >= lun Then
                aString = Mid(str, 1, lun)
            Else
                If allSin Then
                    aString = str & Space(lun - Len(str))
                Else
                    aString = Space(lun - Len(str)) & str
                End If
            End If
            Return aString
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the text from position 1 up to the first CR at or after start, and removes that part
    ''' plus the CR from the ByRef argument. Example: "AB" CR "CD" returns "AB" and leaves "CD".
    ''' Without a CR, it returns the whole string and leaves it empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Dim retour As String
        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start = start + 1
        End While
        If Mid(stringaLavoro, start, 1) = vbCr Then
            retour = Mid(stringaLavoro, 1, start - 1)
        Else
            retour = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return retour
    End Function

    ''' <summary>
    ''' Scans leftward from start, clamped to the length, and deletes up to blankToRemove spaces.
    ''' Example: "A B C" with start 5 and 1 to remove gives "A BC". Each deletion shifts only the
    ''' characters to its right, so the scan can go on leftward.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        If start > Len(stringa) Then start = Len(stringa)
        Dim i As Integer = start
        Dim stringaLavoro As String = stringa
        Do While (blankToRemove > 0 And i > 0)
            If Mid(stringaLavoro, i, 1) = " " Then
                stringaLavoro = rimuoviCarattere(stringaLavoro, i)
                blankToRemove = blankToRemove - 1
            End If
            i = i - 1
        Loop
        Return stringaLavoro
    End Function

    ''' <summary>
    ''' Removes the character at a 1-based position, and returns the string unchanged when the
    ''' position is out of range. Example: "ABC" with position 2 joins "A" and "C" into "AC".
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim risultato As String = stringa
        Dim i As Integer = posizione
        If i >= 1 And i <= Len(stringa) Then
            If i = 1 Then
                risultato = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf i = Len(stringa) Then
                risultato = Mid(stringa, 1, Len(stringa) - 1)
            Else
                risultato = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
            End If
        End If
        Return risultato
    End Function


#End Region

End Class
