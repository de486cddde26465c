''' <summary>
''' Turns sale, invoice, non-fiscal slip, display and report requests into pipe-separated command
''' text files written in the _PERCORSO folder, one file per job. SET_CLASS must run first: it loads
''' the totals, payments, roll width (_RULLO), display size and header data that every other method
''' reads. Each printed job follows an open/add/close pattern: an opening method calls COM_OPEN,
''' which creates a uniquely named file in ListaComandi. It then writes a mode line and a baud line,
''' the add methods append lines, and the matching close method writes an end marker and calls
''' COM_CLOSE. NEXT_NSCONTRINO and RecuperoIntestazioneFattura instead write a short query file of
''' their own and poll an Output folder for the reply.
''' </summary>
Public Class FIS_EPSONFPMATE : Implements InterfacciaGenerale
    ''' <summary>
    ''' Writer for the current job's file. Every method that emits printer commands writes through
    ''' it, so it must have been opened by COM_OPEN, directly or through an opening method, before
    ''' any add, display or report call. It stays open until COM_CLOSE.
    ''' </summary>
    Private ListaComandi As IO.StreamWriter
    ''' <summary>
    ''' Name of the current job's file inside _PERCORSO; COM_OPEN replaces this placeholder with a
    ''' timestamped name before anything is written.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"
    ''' <summary>
    ''' Mode header already written to the current file, such as printerFiscalReceipt or
    ''' printerCommand. COM_OPEN clears it, and DISP_LOAD and FUNZ_OPENCASS write a printerCommand
    ''' header only while it is still empty, so they never give a file a second header.
    ''' </summary>
    Private ModalitaComandiImpostata As String = ""
    ''' <summary>
    ''' Suffix that keeps file names apart when two jobs share the same minute, second and
    ''' millisecond. COM_OPEN, NEXT_NSCONTRINO and RecuperoIntestazioneFattura each take the current
    ''' value and then increment it, wrapping from 999999 back to 1.
    ''' </summary>
    Private contatoreScontrini As Integer = 1

#Region "variabili private"
    Private _Header_1 As String = ""
    Private _Header_2 As String = ""
    Private _Header_3 As String = ""
    Private _Header_4 As String = ""
    Private _Header_5 As String = ""
    Private _Header_6 As String = ""

    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Receipt total read by DOC_OPEN, NFIS_CLOSE, NFIS_CLOSEPROS, DISP_LOADTOTRES and the change
    ''' calculation in SET_CLASS.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' Amounts paid by voucher, on credit and in cash or by card, see FIS_CLOSE. Each positive
    ''' value becomes its own printRecTotal line, and all three count toward the change.
    ''' </summary>
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    Private _FLUSSO As Integer = 0
    Private _PERCORSO As String = ""
    ''' <summary>
    ''' Roll width selector: 80 or more selects 40-character lines, anything else selects
    ''' 24-character lines in every document and non-fiscal layout.
    ''' </summary>
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Customer display width; DISP_LOAD only writes when it is 20.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Table whose RIGA column supplies extra lines. FIS_CLOSE prints them when a VAT number or
    ''' fiscal code is set, and DOC_CLOSE always prints them, so it must not be Nothing on those
    ''' paths.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    ''' <summary>
    ''' Remaining voucher balance and its caption, printed only by NFIS_RESBP.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change due, derived in SET_CLASS and never negative.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    ''' <summary>
    ''' Grand total that FIS_CLOSE compares with the amount actually kept, to decide whether the
    ''' ALTRI IMPORTI block is printed.
    ''' </summary>
    Private _TOTALE_COMPLESSIVO As Decimal = 0

#End Region

    ''' <summary>
    ''' Copies the caller's configuration and sale totals into the fields read by all other methods,
    ''' so it must run before any print method. Only _RESTOCALCOLATO is computed rather than copied,
    ''' and the POTS argument is stored in _STOP.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal,
                         ByVal TOTALESCONTRINO As Decimal,
                         ByVal PAGTICKET As Decimal,
                         ByVal PAGCREDITO As Decimal,
                         ByVal PAGCONTANTE As Decimal,
                         ByVal RESTOTICKET As Decimal,
                         ByVal SCONTRINOFINALE As Boolean,
                         ByVal MISURATORE As String,
                         ByVal NONFISCALE As Boolean,
                         ByVal BAUD As Integer,
                         ByVal PARITA As String,
                         ByVal DATO As Integer,
                         ByVal POTS As Integer,
                         ByVal PORTA As Integer,
                         ByVal FLUSSO As Integer,
                         ByVal PERCORSO As String,
                         ByVal RULLO As Integer,
                         ByVal DISPLAYSIZE As Integer,
                         ByVal DISPLAYRIGHE As Integer,
                         ByVal PARTITAIVA As String,
                         ByVal CODICEFISCALE As String,
                         ByVal TABSCOPARLANTE As DataTable,
                         ByVal RESIDUOBP As Decimal,
                         ByVal DESCRESIDUOBP As String,
                         ByVal FORMAPAGAMENTO_DESCRIZIONE As String,
                         ByVal FORMAPAGAMENTO_CODICE As String,
                         ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

        Try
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

            '------------------------------------------
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            ' Change is everything paid minus the total, clamped at zero. Voucher 5 plus cash 20
            ' against a total of 22.50 gives 2.50. Cash 10 alone against 22.50 gives -12.50, which
            ' is stored as 0.
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If

            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        COM_CTRL = 0
        Try
            'comportamento particolare da tenere in considerazione nel caso in cui 
            'il programmatore ritenesse corretto effettuare un controllo sulla porta
            'seriale.
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Starts a new job. It optionally prunes old reply files, builds a unique file name and opens
    ''' ListaComandi on it in append mode. It then clears the mode so the caller writes its own
    ''' header. Every opening method and NFIS_RESBP call it first.
    ''' </summary>
    Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Dim sDate As String
        Try
            '*********************************************
            'Verifico se è richiesto ed eseguo la pulitura della cartella Output
            '*********************************************
            If Libreria_Impostazioni._VG_REGISTRATORI_EPSONFPMATE_DisabilitaPulituraCartellaOutput = False Then
                ' The Output folder is F_Files.SaliLivello(_PERCORSO) followed by "Output\".
                ' GetFiles throws if that folder does not exist, which aborts the job before any
                ' file is opened.
                Dim pathCompleto As String = F_Files.SaliLivello(_PERCORSO)
                Dim pathOutput As Object = pathCompleto & "Output\"
                Dim files As String() = System.IO.Directory.GetFiles(pathOutput)
                If IsNothing(files) = False Then
                    For i As Integer = 0 To UBound(files)
                        Dim file As String = files(i)

                        Dim estensione As String = System.IO.Path.GetExtension(file)
                        ' DateDiff counts minute boundaries crossed, not elapsed time, so a file
                        ' created at 10:00:59 is already one minute old at 10:01:00.
                        Dim datadifferenze As Long = DateDiff(DateInterval.Minute, System.IO.File.GetCreationTime(file), Now)

                        '------------------------------------------
                        'file out
                        '------------------------------------------
                        If estensione.ToUpper = ".OUT" Then
                            ' Only files with extension .OUT, in any case, that are more than 30
                            ' minutes old are removed. A delete failure, such as a file still in
                            ' use, is swallowed so the job still starts.
                            If datadifferenze > 30 Then
                                Try
                                    System.IO.File.Delete(file)
                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    Next
                End If
            End If

            ' The name holds day, month, year, minute, second, millisecond and the counter, but
            ' not the hour. Names from different hours are told apart only through the counter.
            ' For example, the 42nd job gets a name ending in -42].txt.
            sDate = "[" & CStr(Now.Day) & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"

            contatoreScontrini += 1
            ' Wrapping here keeps the suffix within six digits.
            If contatoreScontrini = 1000000 Then
                contatoreScontrini = 1
            End If
            NOME_FILE = "Scontrino_" & sDate & ".txt"

            ' A writer left open by an unfinished job is disposed first; disposing a StreamWriter
            ' flushes and closes that earlier file.
            If ListaComandi IsNot Nothing Then ListaComandi.Dispose()
            ' Append mode means that a name already on disk would be extended rather than
            ' overwritten.
            ListaComandi = New IO.StreamWriter(_PERCORSO & NOME_FILE, True)
            ModalitaComandiImpostata = String.Empty

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Flushes and releases the job file, after which it is complete on disk. It throws if
    ''' ListaComandi was never opened. Every close method ends by calling it.
    ''' </summary>
    Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file and writes the fiscal-receipt header. A non-blank ANNULLORESO adds a first
    ''' message line with that text upper-cased, then the closure number, receipt number, date and
    ''' upper-cased serial, separated by spaces. The date is written as day, month and year with 2,
    ''' 2 and 4 digits, so the 5th of March becomes 0503 followed by the year.
    ''' </summary>
    Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        'apertura dello scontrino fiscale

        Try
            COM_OPEN()
            ' The mode line comes first and the Printer|baud line second. Every file written by
            ' this class starts with such a pair, and ModalitaComandiImpostata records the mode so
            ' later helpers do not add another.
            ListaComandi.WriteLine("printerFiscalReceipt")
            ModalitaComandiImpostata = "printerFiscalReceipt"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            ' ANNULLORESO must not be Nothing because Trim is called on it. The serial is only
            ' touched when ANNULLORESO is non-blank.
            If ANNULLORESO.Trim <> "" Then
                ListaComandi.WriteLine("printRecMessage|1|4|1|4|" & ANNULLORESO.Trim.ToUpper & " " & numeroChiusuraFiscale & " " & numeroScontrinoFiscale & " " & Format(dataScontrinoFiscale.Day, "00") & Format(dataScontrinoFiscale.Month, "00") & Format(dataScontrinoFiscale.Year, "0000") & " " & serialeStampanteFiscale.ToUpper)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends one sale or return line to an open fiscal receipt, writing the unit price prezzo and
    ''' the department. Callers must have run FIS_OPEN first so that ListaComandi holds a receipt.
    ''' </summary>
    Sub FIS_ADDART(ByVal reparto As Integer,
                   ByVal descrizione As String,
                   ByVal barcode As String,
                   ByVal prezzo As Decimal,
                   ByVal quantita As Decimal,
                   ByVal prezzoPerQuantita As Decimal,
                   ByVal aliquotaIva As Decimal,
                   Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' Zero quantity is written as a sale; only negative quantities become printRecRefund.
            If quantita >= 0 Then
                ' Values are joined with '|' as the field separator, so descriptions must not
                ' contain that character. Quantity and price use Decimal.ToString in the current
                ' culture.
                ListaComandi.WriteLine("printRecItem|1|" & descrizione & "|" & quantita.ToString & "|" & prezzo.ToString & "|" & reparto.ToString & "|1")

                ' And does not short-circuit, so barcode.Trim runs even when the setting is off,
                ' and barcode must never be Nothing. When printed, the barcode follows its item as
                ' a separate message line.
                If Libreria_Impostazioni._VG_GENERAL_BarcodeOnFiscal And Not barcode.Trim = "" Then
                    ListaComandi.WriteLine("printRecMessage|1|4|4|1|" & barcode)
                End If
            Else
                ' The refund line carries the magnitude with the same price and department, so
                ' quantity -2 is written as 2.
                Dim nuovaQuantita As Decimal = -quantita

                ListaComandi.WriteLine("printRecRefund|1|" & descrizione & "|" & nuovaQuantita.ToString & "|" & prezzo.ToString & "|" & reparto.ToString & "|1")

                If Libreria_Impostazioni._VG_GENERAL_BarcodeOnFiscal And Not barcode.Trim = "" Then
                    ListaComandi.WriteLine("printRecMessage|1|4|4|1|" & barcode)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a discount for a negative variazione or a surcharge for a positive one, either on the
    ''' subtotal or on the preceding item. Zero writes nothing. Reparto defaults to -1 and is
    ''' written unchanged in the per-item lines.
    ''' </summary>
    Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                If suTotale = True Then
                    ' The discount is sent as a positive number. The value goes Decimal to text to
                    ' Double, then is negated, so -1.50 becomes 1.5: trailing zeros disappear and
                    ' both conversions follow the current culture.
                    ListaComandi.WriteLine("printRecSubtotalAdjustment|1|Sconto su totale|1|" & -CDbl(variazione.ToString) & "|1|1")
                Else
                    ListaComandi.WriteLine("printRecItemAdjustment|1|Sconto su prodotto|3|" & -CDbl(variazione.ToString) & "|" & Reparto.ToString & "|1")
                End If
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    ' Surcharges go out as directIO lines rather than adjustment commands, with
                    ' the amount in Decimal.ToString form and its sign kept positive.
                    ListaComandi.WriteLine("directIO|opValMinusLight|1|Magg. su totale|" & variazione.ToString & "|6|1|1")
                Else
                    ListaComandi.WriteLine("directIO|opValMinusLight|1|Magg. su singolo|" & variazione.ToString & "|8|" & Reparto.ToString & "|1")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the receipt trailer and payment lines, then closes the file. Trailer messages are
    ''' numbered by contaLinea from 1, incremented after each line, so the order of the blocks fixes
    ''' each line's number. The order is: order reference, extra lines, VAT and fiscal-code block,
    ''' operator, grand-total block.
    ''' </summary>
    Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Dim contaLinea As Integer = 1
        Try
            '-------------------------------------------------
            'stampa riga aggiuntiva
            '-------------------------------------------------
            If descrizioneOrdinazione.Trim <> "" Then
                'riga vuota
                ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ")
                contaLinea += 1

                'Attenzione la gestione è la stessa del libero inizio con descrizioneOrdinazione
                'differenza con numeroOrdinazione è che l'ordinazione viene visualizzata sul giornale di controllo
                descrizioneOrdinazione = Replace(descrizioneOrdinazione, "§", Chr(13) & Chr(10))

                ' After the § substitution every break is CR LF. Splitting on CR and then
                ' stripping LF handles both, so "A§B" prints " A" and " B" as two numbered lines
                ' after the blank one.
                Dim arrRighe() As String = descrizioneOrdinazione.Split(Chr(13))
                For i = 0 To UBound(arrRighe)

                    'prima togliamo element extra (chr 13 e chr 10)
                    Dim stringa As String = Replace(arrRighe(i), Chr(10), "")

                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & stringa)
                    contaLinea += 1
                Next

            Else
                '-------------------------------------------------
                'qui gestiamo il numeroOrdinazione
                '-------------------------------------------------
                If numeroOrdinazione > 0 Then
                    'riga vuota
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ")
                    ' This branch runs only when descrizioneOrdinazione is blank, and a number of
                    ' 0 or less prints nothing.
                    contaLinea += 1
                    'riga con ORDINAZIONE
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ORDINAZIONE : " & numeroOrdinazione)
                    contaLinea += 1
                End If
            End If

            'stampa riga aggiuntiva
            If righeAggiuntive.Trim <> "" Then
                'riga vuota
                ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ")
                contaLinea += 1
                '---------------------------------------
                'stampiamo qui le righe aggiuntive
                'C è una ma solo prendere quelle 
                'messe sulla riga aggiuntiva  della pag per Delivery
                '---------------------------------------
                Dim arrRighe() As String = righeAggiuntive.Split(Chr(13))
                ' Unlike descrizioneOrdinazione, § is not converted here, so only CR breaks split
                ' the text. righeAggiuntive must not be Nothing because it is trimmed first.
                For i = 0 To UBound(arrRighe)
                    'prima togliamo element extra (chr 13 e chr 10)
                    Dim stringa As String = Replace(arrRighe(i), Chr(10), "")

                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & stringa)

                    contaLinea += 1
                Next
            End If


            ' The VAT and fiscal-code block, including the _TABSCOPARLANTE rows, appears only when
            ' at least one of the two values is set. An empty one of the pair gets no line of its
            ' own.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                'riga vuota
                ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ")
                contaLinea += 1

                If _PARTITAIVA <> "" Then
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| PARTITA IVA: " & _PARTITAIVA)
                    contaLinea += 1
                End If

                If _CODICEFISCALE <> "" Then
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| CODICE FISC: " & _CODICEFISCALE)
                    contaLinea += 1
                End If

                '----------
                'scorrendo la tabella
                '----------
                Dim ListaScopar() As DataRow = _TABSCOPARLANTE.Select()
                ' Select() with no filter returns every row, and each RIGA value becomes its own
                ' numbered message line.
                If ListaScopar.Length > 0 Then
                    Dim r As DataRow
                    For Each r In ListaScopar
                        ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & r("RIGA"))
                        contaLinea += 1
                    Next
                End If
            End If

            ' The operator line takes its name from Operatore._nome and follows all earlier
            ' trailer lines in numbering.
            If Libreria_Impostazioni._VG_SCONTRINO_OperatoreSuScontrinoFiscale = True Then
                Dim riga As String = "Oper: " & Operatore._nome
                ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & riga)
                contaLinea += 1
            End If

            If Libreria_Impostazioni._VG_REGISTRATORI_VisualizzaTotaleComplessivo = True Then
                ' The block prints when the grand total differs from what was kept, that is
                ' payments minus change. With grand total 30, cash 25 and receipt total 22, change
                ' is 3 and 22 is kept. ALTRI IMPORTI is then (30 - 25) + 3 = 8 and TOT. GENERALE
                ' is 30.
                If _TOTALE_COMPLESSIVO <> _PAGTICKET + _PAGCONTANTE + _PAGCREDITO - _RESTOCALCOLATO Then
                    'riga vuota stampa 
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| ")
                    contaLinea += 1

                    Dim riga As String = Space(10) & "----------------------------"
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & riga)
                    contaLinea += 1

                    riga = Space(10) & "     ALTRI IMPORTI = " & stdFRM((_TOTALE_COMPLESSIVO - (_PAGTICKET + _PAGCONTANTE + _PAGCREDITO)) + _RESTOCALCOLATO)
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|2| " & riga)
                    contaLinea += 1

                    riga = Space(10) & "----------------------------"
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & riga)
                    contaLinea += 1

                    riga = Space(10) & "     TOT. GENERALE = " & stdFRM(_TOTALE_COMPLESSIVO)
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|4| " & riga)
                    contaLinea += 1

                    riga = Space(10) & "----------------------------"
                    ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & riga)
                    contaLinea += 1

                    ' Inside the block the change is repeated, with its own divider, only when it
                    ' is positive.
                    If _RESTOCALCOLATO > 0 Then
                        riga = Space(10) & "             RESTO = " & stdFRM(_RESTOCALCOLATO)
                        ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|2| " & riga)
                        contaLinea += 1

                        riga = Space(10) & "----------------------------"
                        ListaComandi.WriteLine("printRecMessage|1|2|" & contaLinea.ToString & "|1| " & riga)
                        contaLinea += 1
                    End If
                End If
            End If

            '---------------------------
            ' INVIO DELLE RIGHE DI PAGAMENTO
            '---------------------------
            If _PAGTICKET > 0 Then
                ' Each tender with a positive amount gets its own printRecTotal line, in the fixed
                ' order voucher, cash or card, credit.
                ListaComandi.WriteLine("printRecTotal|1|Buono Pasto|" & _PAGTICKET.ToString & "|3|1|1")
            End If
            If _PAGCONTANTE > 0 Then
                ' The cash amount is labelled by the payment description, compared upper-cased and
                ' trimmed. The two card descriptions and the third listed one get card-style
                ' lines. Anything else, including an empty description, gets the cash line.
                Select Case _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim
                    Case "CARTA DI CREDITO", "CARTA DI PAGAMENTO"
                        ListaComandi.WriteLine("printRecTotal|1|Pag. Carta di Credito|" & _PAGCONTANTE.ToString & "|2|1|1")
                    Case "BANCOMAT"
                        ListaComandi.WriteLine("printRecTotal|1|Pagamento Bancomat|" & _PAGCONTANTE.ToString & "|2|1|1")
                    Case Else
                        ListaComandi.WriteLine("printRecTotal|1|Pagamento Contanti|" & _PAGCONTANTE.ToString & "|0|0|1")
                End Select

            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("printRecTotal|1|Corr. non riscosso|" & _PAGCREDITO.ToString & "|3|1|1")
            End If

            ' With all three amounts exactly zero, a zero cash total is written so the receipt
            ' still gets a total line.
            If _PAGTICKET = 0 And _PAGCONTANTE = 0 And _PAGCREDITO = 0 Then
                ListaComandi.WriteLine("printRecTotal|1|Pagamento Contanti|0|0|0|1")
            End If

            ' The explicit closeFiscalReceipt line is written only when this setting is on;
            ' otherwise the file ends after the totals.
            If Libreria_Impostazioni._VG_REGISTRATORI_EPSONFPMATE_AbilitaJavaPOS Then
                ListaComandi.WriteLine("closeFiscalReceipt|1")
            End If

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts an invoice-style document. It first queries the printer for the six header lines, a
    ''' separate file round trip that can take up to 30 seconds. It then opens a new job file and
    ''' writes number, date, issuer, recipient and column heading. The printed number comes from
    ''' Libreria_Impostazioni._VG_ADE_NumDocAttuale.
    ''' </summary>
    Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim dt As String
        Dim interlinea As String
        Try
            'recuperiamo l'intestazione da stampare nella fattura
            RecuperoIntestazioneFattura()
            '-----------------------
            dt = CStr(Now.Date)
            '-----------------------
            COM_OPEN()

            ' Prefixes are added only to non-blank values, and interlinea joins them with a space
            ' into "PI 123 CF ABC" or keeps just one. Trim later removes the trailing space left
            ' when only PI is present.
            If partitaIva.Trim <> "" Then
                partitaIva = "PI " & partitaIva
            End If

            If codiceFiscale.Trim <> "" Then
                codiceFiscale = "CF " & codiceFiscale
            End If

            interlinea = partitaIva
            If interlinea = "" Then
                interlinea = codiceFiscale
            Else
                interlinea = interlinea & " " & codiceFiscale
            End If


            ListaComandi.WriteLine("printerFiscalDocument")
            ModalitaComandiImpostata = "printerFiscalDocument"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            ' The document opens with _TOTALESCONTRINO as its amount, so SET_CLASS must already
            ' hold the final total.
            ListaComandi.WriteLine("beginFiscalDocument|1|" & _TOTALESCONTRINO.ToString)
            ListaComandi.WriteLine("printFiscalDocumentLine|1|4|NUMERO : " & Libreria_Impostazioni._VG_ADE_NumDocAttuale)
            ListaComandi.WriteLine("printFiscalDocumentLine|1|4|DEL :    " & dt)
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")

            ListaComandi.WriteLine("printFiscalDocumentLine|1|2|  EMITTENTE :")
            If _Header_1 <> "" Or _Header_2 <> "" Or _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_1)
            End If
            If _Header_2 <> "" Or _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_2)
            End If
            If _Header_3 <> "" Or _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_3)
            End If
            If _Header_4 <> "" Or _Header_5 <> "" Or _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_4)
            End If
            If _Header_5 <> "" Or _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_5)
            End If
            If _Header_6 <> "" Then
                ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & _Header_6)
            End If

            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
            ListaComandi.WriteLine("printFiscalDocumentLine|1|2|  DESTINATARIO :")
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(denominazione))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(indirizzo))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(cap))
            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & Trim(interlinea))

            '---------------------------------------------------------
            'adesso dobbiamo stampare l'intestazione della lista articoli
            '---------------------------------------------------------

            Select Case _RULLO
                ' Rolls of 80 or more use a 40-column layout and the rest 24 columns. DOC_ADDART,
                ' DOC_ADDSCOMAG and DOC_CLOSE keep the same split, so the EURO heading sits over
                ' their right-aligned 10-column amounts.
                Case Is >= 80
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|                              EURO")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|----------------------------------------")
                Case Else
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|                  EURO")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|------------------------")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes three lines per item. The first is quantity X unit price, left-aligned over the full
    ''' width. The second is the description cut or padded to 30 or 14 columns, followed by
    ''' prezzoPerQuantita right-aligned in 10. The third is the VAT rate. On a 24-column roll a
    ''' 20-character description keeps its first 14 characters, and 14 + 10 fills the line exactly.
    ''' </summary>
    Sub DOC_ADDART(ByVal reparto As Integer,
                   ByVal descrizione As String,
                   ByVal prezzo As Decimal,
                   ByVal quantita As Decimal,
                   ByVal prezzoPerQuantita As Decimal,
                   ByVal aliquotaIVA As Decimal,
                   Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim lineaPrezzi As String
        Try
            '---------------------------------------------------------
            'Adesso dobbiamo impostare la riga dell'articolo
            '---------------------------------------------------------

            Select Case _RULLO
                Case Is >= 80
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 40, True)

                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)

                    lineaPrezzi = UniformaStringa(descrizione, 30, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|IVA% : " & stdFRM(aliquotaIVA))
                Case Else
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 24, True)

                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)

                    lineaPrezzi = UniformaStringa(descrizione, 14, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|IVA% : " & stdFRM(aliquotaIVA))
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same label-plus-amount layout as an item line. The amount keeps its sign, so a
    ''' discount prints negative, and zero writes nothing. The narrow roll uses shortened labels
    ''' that fit 14 columns.
    ''' </summary>
    Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim lineaPrezzi As String
        Dim tipoVariazione As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then

                        If suTotale = True Then
                            tipoVariazione = "Sconto su totale"
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Maggiorazione su totale"
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Sco. su tot."
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Magg. su tot."
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & lineaPrezzi)
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the document with a rule, printFiscalDocAmount, the _TABSCOPARLANTE rows, a fixed
    ''' notice and the current date and time. It then writes endFiscalDocument and the drawer
    ''' command and closes the file. The two width branches differ only in the rule length.
    ''' </summary>
    Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim dt As String
        Dim tm As String
        Try
            dt = CStr(Now.Date)
            ' Time is the hour without padding and the minute with two digits, so 9:05 rather than
            ' 09:05.
            tm = CStr(Now.Hour) & ":" & Format(Now.Minute, "00")
            Select Case _RULLO
                Case Is >= 80
                    'calcoliamo il totale dopo tutte le scontistiche finali
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|----------------------------------------")
                    ListaComandi.WriteLine("printFiscalDocAmount|1")

                    '----------
                    'scorrendo la tabella
                    '----------
                    Dim ListaScopar() As DataRow = _TABSCOPARLANTE.Select()
                    ' Unlike FIS_CLOSE, these rows are printed whenever the table has any, whether
                    ' or not a VAT number or fiscal code is set.
                    If ListaScopar.Length > 0 Then
                        Dim r As DataRow
                        For Each r In ListaScopar
                            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & r("RIGA"))
                        Next
                    End If

                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|Documento privo di valenza fiscale")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|ai sensi dell'art. 21 Dpr 633/72.")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|L'originale e' disponibile all'indirizzo")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|telematico da Lei fornito oppure")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|nella Sua area riservata")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|dell'Agenzia delle Entrate.")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & dt & "  " & tm)
                Case Else
                    'calcoliamo il totale dopo tutte le scontistiche finali
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|------------------------")
                    ListaComandi.WriteLine("printFiscalDocAmount|1")

                    '----------
                    'scorrendo la tabella
                    '----------
                    Dim ListaScopar() As DataRow = _TABSCOPARLANTE.Select()
                    If ListaScopar.Length > 0 Then
                        Dim r As DataRow
                        For Each r In ListaScopar
                            ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & r("RIGA"))
                        Next
                    End If

                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|Documento privo di valenza fiscale")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|ai sensi dell'art. 21 Dpr 633/72.")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|L'originale e' disponibile all'indirizzo")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|telematico da Lei fornito oppure")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|nella Sua area riservata")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|dell'Agenzia delle Entrate.")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|")
                    ListaComandi.WriteLine("printFiscalDocumentLine|1|1|" & dt & "  " & tm)
            End Select
            ListaComandi.WriteLine("endFiscalDocument|1")
            ' The mode is already printerFiscalDocument here, so FUNZ_OPENCASS only appends the
            ' drawer line to this same file.
            FUNZ_OPENCASS()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts a non-fiscal receipt. Each line of intestazionePersonalizzata is centred, then the
    ''' EURO heading is written. Lines are split on CR with LF removed, so both CR and CR LF breaks
    ''' work. The argument must not be Nothing because it is trimmed.
    ''' </summary>
    Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN

        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            If intestazionePersonalizzata.Trim <> "" Then
                'dividiamo il testo sulla base ci caratteri newline
                Dim arrRighe() As String = intestazionePersonalizzata.Split(Chr(13))

                For i = 0 To UBound(arrRighe)
                    '----------------------------------------------------------
                    'adessso dobbiamo trasformare la riga inviata al resto 
                    'dell'applicativo portandola alla stessa misura 
                    'della riga di scontrino in modo da gestire le centrature 
                    'sia di questa riga sia delle eventuali descrizioni qui sotto
                    '----------------------------------------------------------
                    Select Case _RULLO
                        Case Is >= 80
                            Dim stringaMisura As String = Replace(arrRighe(i), Chr(10), "")
                            ' Wide-roll header lines are centred in 36 columns, not 40, so they
                            ' sit in the left part of the line.
                            ListaComandi.WriteLine("printNormal|1|1|" & CentraStringa(stringaMisura, 36))
                        Case Else
                            'prima togliamo element extra (chr 13 e chr 10)
                            Dim stringaMisura As String = Replace(arrRighe(i), Chr(10), "")
                            ListaComandi.WriteLine("printNormal|1|1|" & CentraStringa(stringaMisura, 24))
                    End Select
                Next
            End If
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("printNormal|1|1|                              EURO")
                Case Else
                    ListaComandi.WriteLine("printNormal|1|1|                  EURO")
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Same two-line layout as DOC_ADDART, written as printNormal lines and without the VAT line.
    ''' </summary>
    Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim lineaPrezzi As String
        Try

            Select Case _RULLO
                Case Is >= 80
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 40, True)

                    ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    lineaPrezzi = UniformaStringa(descrizione, 30, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                Case Else
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 24, True)

                    ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    lineaPrezzi = UniformaStringa(descrizione, 14, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors DOC_ADDSCOMAG with printNormal lines. The amount keeps its sign and zero writes
    ''' nothing.
    ''' </summary>
    Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim lineaPrezzi As String
        Dim tipoVariazione As String

        Try
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Sconto su totale"
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Maggiorazione su totale"
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Sco. su tot."
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Magg. su tot."
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        ListaComandi.WriteLine("printNormal|1|1|" & lineaPrezzi)
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the total, the tendered cash and change when there is change, and the order
    ''' reference. It then writes the end marker and the drawer command and closes the file. Labels
    ''' are padded so that label plus the 10-column amount fill the width: 11 + 19 + 10 = 40, or 11
    ''' + 3 + 10 = 24.
    ''' </summary>
    Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim riga As String
        Try
            'righe da 1-4
            riga = ""

            Select Case _RULLO
                Case Is >= 80
                    'righe da 1-4
                    riga = "TOTALE EURO" & Space(19) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & riga)

                    If _RESTOCALCOLATO > 0 Then
                        ' CONTANTE is rebuilt as total plus change rather than read from
                        ' _PAGCONTANTE. A total of 22.50 with 2.50 change shows 25, even if part
                        ' was paid by voucher.
                        riga = "CONTANTE" & Space(22) & UniformaStringa(stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & riga)

                        riga = "RESTO" & Space(25) & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & riga)

                    End If

                    ' On the wide roll a non-blank descrizioneOrdinazione wins over
                    ' numeroOrdinazione. The narrow branch prints only numeroOrdinazione, followed
                    ' by an extra blank line.
                    If descrizioneOrdinazione.Trim <> "" Then
                        ListaComandi.WriteLine("printNormal|1|1|")
                        riga = "ORD : " & descrizioneOrdinazione
                        ' UniformaStringa cuts the reference at 40 characters, so a longer
                        ' description is truncated, not wrapped.
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(riga, 40, True))
                    ElseIf numeroOrdinazione > 0 Then
                        ListaComandi.WriteLine("printNormal|1|1|")
                        riga = "ORDINAZIONE : " & numeroOrdinazione
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(riga, 40, True))
                    End If

                Case Else
                    'righe da 1-4
                    riga = "TOTALE EURO" & Space(3) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("printNormal|1|4|" & riga)

                    If _RESTOCALCOLATO > 0 Then
                        riga = "CONTANTE" & Space(6) & UniformaStringa(stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & riga)

                        riga = "RESTO" & Space(9) & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|1|" & riga)

                    End If

                    If numeroOrdinazione > 0 Then
                        ListaComandi.WriteLine("printNormal|1|1|")
                        riga = "ORDINAZIONE : " & numeroOrdinazione
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(riga, 24, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                    End If
            End Select

            ListaComandi.WriteLine("endNonFiscal|1|")

            ' The mode is already printerNonFiscal, so FUNZ_OPENCASS adds only the drawer command,
            ' placed after the end marker.
            FUNZ_OPENCASS()

            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a standalone slip with the voucher balance and caption from SET_CLASS, framed by
    ''' marker lines. It opens and closes its own file and sends no drawer command.
    ''' </summary>
    Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            Select Case _RULLO
                Case Is >= 80
                    With ListaComandi
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ' The 36-character marker is padded to 40 on wide rolls and cut to 24 on
                        ' narrow ones; amount and caption are left-aligned, not centred.
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 40, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(_DESCRESIDUOBP, 40, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", 40, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 40, True))
                    End With
                Case Else
                    With ListaComandi
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(_DESCRESIDUOBP, 24, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(stdFRM(_RESIDUOBP) & " EURO       ", 24, True))
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True))

                    End With
            End Select

            ListaComandi.WriteLine("endNonFiscal|1|")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Writes a non-fiscal header into whatever file ListaComandi already holds, without calling
    ''' COM_OPEN. A caller must have opened the job first or the write throws.
    ''' </summary>
    Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one free line padded or cut to the roll width. opzioni picks the value of the third
    ''' field: 0 and 8 write 1, 2 writes 2, 4 writes 4, and any other value writes nothing. The
    ''' prospect and order-ticket methods send all their body lines through here.
    ''' </summary>
    Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim riga As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    riga = UniformaStringa(stringa, 40, True)
                Case Else
                    riga = UniformaStringa(stringa, 24, True)
            End Select

            Select Case opzioni
                Case 0, 8
                    ListaComandi.WriteLine("printNormal|1|1|" & riga)
                Case 2
                    ListaComandi.WriteLine("printNormal|1|2|" & riga)
                Case 4
                    ListaComandi.WriteLine("printNormal|1|4|" & riga)
                Case Else
                    'codice non implementato
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes only the end marker and calls FUNZ_CUT. The file stays open, so the caller must still
    ''' call COM_CLOSE to flush it.
    ''' </summary>
    Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a non-fiscal summary. Header lines are centred to the full width of 40 or 24 and
    ''' passed to NFIS_FREEROW, whose padding then leaves them unchanged. A blank line and the EURO
    ''' heading follow.
    ''' </summary>
    Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            Select Case _RULLO
                Case Is >= 80
                    'riportiamo testata generica presa dal setup
                    'la riga LISTA DELLA SPESA da sola
                    'togliamo anche le due righe vuote
                    Dim arrRighe() As String = intestazioneProspetto.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 40))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                              EURO")
                Case Else
                    Dim arrRighe() As String = intestazioneProspetto.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|                  EURO")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same layout as NFIS_ADDART but routed through NFIS_FREEROW with option 0; the lines are
    ''' already full width, so its padding changes nothing.
    ''' </summary>
    Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim lineaPrezzi As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 40, True)
                    NFIS_FREEROW(lineaPrezzi)
                    lineaPrezzi = UniformaStringa(descrizione, 30, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(lineaPrezzi)
                Case Else
                    lineaPrezzi = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 24, True)
                    NFIS_FREEROW(lineaPrezzi)
                    lineaPrezzi = UniformaStringa(descrizione, 14, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(lineaPrezzi)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same labels, widths and sign handling as NFIS_ADDSCOMAG, routed through NFIS_FREEROW.
    ''' </summary>
    Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim lineaPrezzi As String
        Dim tipoVariazione As String

        Try
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Sconto su totale"
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Maggiorazione su totale"
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 30, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        NFIS_FREEROW(lineaPrezzi)
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Sco. su tot."
                        Else
                            tipoVariazione = "Sconto"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        NFIS_FREEROW(lineaPrezzi)
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            tipoVariazione = "Magg. su tot."
                        Else
                            tipoVariazione = "Maggiorazione"
                        End If
                        lineaPrezzi = UniformaStringa(tipoVariazione, 14, True)
                        lineaPrezzi = lineaPrezzi & UniformaStringa(stdFRM(variazione), 10, False)

                        NFIS_FREEROW(lineaPrezzi)
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Optionally prints a rule and the TOTALE line from _TOTALESCONTRINO in 30+10 or 14+10
    ''' columns, followed by two blank lines. Then come the centred closing text, the end marker,
    ''' the cut call and the file close. nascondiTotale = True skips only the total block.
    ''' </summary>
    Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim riga As String
        Try
            'righe da 1-4
            riga = ""
            Select Case _RULLO
                Case Is >= 80
                    If nascondiTotale = False Then
                        ListaComandi.WriteLine("printNormal|1|1|")
                        NFIS_FREEROW("----------------------------------------")
                        riga = UniformaStringa("TOTALE", 30, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                        ' The total line is written directly with 4 in the third field instead of
                        ' going through NFIS_FREEROW.
                        ListaComandi.WriteLine("printNormal|1|4|" & riga)
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|")
                    End If
                    'From vbCrLf (chr(13)+chr(10) in VB6) to chr(13) ok
                    Dim arrRighe() As String = codaProspetto.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 40))
                    Next
                Case Else
                    If nascondiTotale = False Then
                        ListaComandi.WriteLine("printNormal|1|1|")
                        NFIS_FREEROW("------------------------")
                        riga = UniformaStringa("TOTALE", 14, True) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                        ListaComandi.WriteLine("printNormal|1|4|" & riga)
                        ListaComandi.WriteLine("printNormal|1|1|")
                        ListaComandi.WriteLine("printNormal|1|1|")
                    End If
                    'From vbCrLf (chr(13)+chr(10) in VB6) to chr(13) ok
                    Dim arrRighe() As String = codaProspetto.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 24))
                    Next
            End Select
            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens an order ticket with the same header handling as NFIS_OPENPROS but no EURO heading.
    ''' Item lines from NFIS_ADDARTCMDA show quantities, not prices.
    ''' </summary>
    Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            COM_OPEN()
            ListaComandi.WriteLine("printerNonFiscal")
            ModalitaComandiImpostata = "printerNonFiscal"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            'definiamo l'intestazione della comanda
            Select Case _RULLO
                Case Is >= 80
                    'riportiamo testata generica presa dal setup
                    'la riga LISTA DELLA SPESA da sola
                    'togliamo anche le due righe vuote
                    Dim arrRighe() As String = intestazioneComanda.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 40))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
                Case Else
                    Dim arrRighe() As String = intestazioneComanda.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 24))
                    Next
                    ListaComandi.WriteLine("printNormal|1|1|")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line per item: the description in 30 or 14 columns, then " X " and the
    ''' stdFRM-formatted quantity right-aligned in 10. Price, VAT and dedicata are not printed.
    ''' </summary>
    Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim lineaPrezzi As String
        Try
            Select Case _RULLO
                Case Is >= 80
                    lineaPrezzi = UniformaStringa(descrizione, 30, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    NFIS_FREEROW(lineaPrezzi)
                Case Else
                    lineaPrezzi = UniformaStringa(descrizione, 14, True)
                    lineaPrezzi = lineaPrezzi & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    NFIS_FREEROW(lineaPrezzi)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Writes two blank lines, the centred closing text and the end marker, calls FUNZ_CUT and
    ''' closes the file. No drawer command is written.
    ''' </summary>
    Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim riga As String
        Try
            'righe da 1-4
            riga = ""

            Select Case _RULLO
                Case Is >= 80
                    'codaComanda
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    Dim arrRighe() As String = codaComanda.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 40))
                    Next
                Case Else
                    ListaComandi.WriteLine("printNormal|1|1|")
                    ListaComandi.WriteLine("printNormal|1|1|")
                    Dim arrRighe() As String = codaComanda.Split(Chr(13))
                    For i = 0 To UBound(arrRighe)
                        'prima togliamo element extra (chr 13 e chr 10)
                        NFIS_FREEROW(CentraStringa(Replace(arrRighe(i), Chr(10), ""), 24))
                    Next
            End Select

            ListaComandi.WriteLine("endNonFiscal|1|")
            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes text to the customer display only when _DISPLAYSIZE is 20, cutting or padding it to
    ''' 40 characters, two rows of 20. Right after COM_OPEN, when no mode is set, a printerCommand
    ''' header comes first. Inside an open receipt the line joins that receipt's file.
    ''' </summary>
    Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim riga As String
        Try
            Select Case _DISPLAYSIZE
                Case 20
                    If ModalitaComandiImpostata = String.Empty Then
                        ListaComandi.WriteLine("printerCommand")
                        ModalitaComandiImpostata = "printerCommand"
                        ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
                    End If
                    riga = UniformaStringa(messaggio, 40, True)
                    ListaComandi.WriteLine("displayText|1|" & riga)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Cuts or pads each row to 20 characters and joins them. "TOTALE" and "12,00" become 40
    ''' characters, with the second row starting at position 21.
    ''' </summary>
    Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim stringaCompleta1 As String
        Dim stringaCompleta2 As String
        Dim lunghezza As Integer
        Try
            stringaCompleta1 = ""
            stringaCompleta2 = ""
            Select Case _DISPLAYSIZE
                Case 20
                    'riga 1
                    lunghezza = Len(primaRiga)
                    If lunghezza >= 20 Then
                        stringaCompleta1 = Mid(primaRiga, 1, 20)
                    Else
                        stringaCompleta1 = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    'riga 2
                    lunghezza = Len(secondaRiga)
                    If lunghezza >= 20 Then
                        stringaCompleta2 = Mid(secondaRiga, 1, 20)
                    Else
                        stringaCompleta2 = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
                ' For size 16 only the first row is built, and DISP_LOAD then writes nothing
                ' because it acts only on size 20. Other sizes pass an empty string.
                Case 16
                    'riga 1
                    lunghezza = Len(primaRiga)
                    If lunghezza >= 16 Then
                        stringaCompleta1 = Mid(primaRiga, 1, 16)
                    Else
                        stringaCompleta1 = primaRiga & Space(16 - Len(primaRiga))
                    End If
            End Select
            DISP_LOAD(stringaCompleta1 & stringaCompleta2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Puts the total on the first 20-character row and the change on the second, each as a
    ''' 10-character label plus a right-aligned 10-column amount. Any size other than 20 sends an
    ''' empty string that DISP_LOAD ignores.
    ''' </summary>
    Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim riga As String
        Try
            riga = ""

            Select Case _DISPLAYSIZE
                Case 20
                    riga = "TOTALE:   " & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            DISP_LOAD(riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends an X report section to the file already in ListaComandi. It neither opens nor closes
    ''' a file, so the caller brackets it with COM_OPEN and COM_CLOSE.
    ''' </summary>
    Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ListaComandi.WriteLine("printerFiscalReport")
            ModalitaComandiImpostata = "printerFiscalReport"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            ListaComandi.WriteLine("printXReport|1")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Works like FUNZ_RPTX for the Z report. When the XbeforeZ setting is on, an X report is
    ''' written first in the same section.
    ''' </summary>
    Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("printerFiscalReport")
            ModalitaComandiImpostata = "printerFiscalReport"
            ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            'se in registry registratore XbeforeZ stampiamo prima REPORT X
            If Libreria_Impostazioni._VG_REGISTRATORI_EPSONFPMATE_XbeforeZ = True Then
                ListaComandi.WriteLine("printXReport|1")
            End If
            ListaComandi.WriteLine("printZReport|1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Appends the drawer command to the current file. A printerCommand header is written first
    ''' only when no mode has been set since COM_OPEN. DOC_CLOSE and NFIS_CLOSE call it just before
    ''' closing.
    ''' </summary>
    Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            If ModalitaComandiImpostata = String.Empty Then
                ListaComandi.WriteLine("printerCommand")
                ModalitaComandiImpostata = "printerCommand"
                ListaComandi.WriteLine("Printer|" & _BAUD.ToString)
            End If
            ListaComandi.WriteLine("directIO|opApriCassetto|1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Asks the printer for the last receipt number by writing a query file, then polling the
    ''' Output folder for up to 30 seconds for a reply with the same base name. It returns the
    ''' number when the second value reads "T", and "" otherwise or on timeout.
    ''' </summary>
    Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO

        NEXT_NSCONTRINO = ""
        Dim stream As IO.StreamWriter
        ' This local shadows the field, so the query never alters the current job's file name or
        ' ListaComandi.
        Dim NOME_FILE As String = "Scontrino_XXX.txt"
        Dim NOME_FILETOTAL As String = ""
        Dim sDate As String

        Try
            sDate = "NSC[" & CStr(Now.Day) & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"

            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then
                contatoreScontrini = 1
            End If
            NOME_FILE = "Scontrino_" & sDate & ".txt"


            'IMPOSTIAMO IL NOME DEL FILE XXX.TXT
            '----------------------
            NOME_FILETOTAL = IO.Directory.GetParent(_PERCORSO).Parent.FullName & "\Output\" & Mid(NOME_FILE, 1, Len(NOME_FILE) - 3) & Libreria_Impostazioni._VG_REGISTRATORI_EPSONFPMATE_EstensioneFileOutput

            ' The reply is looked for in the Output folder under GetParent(_PERCORSO).Parent,
            ' named after the query with "txt" removed and the configured extension appended. The
            ' dot is kept, so the setting goes straight after it. The query file has its own
            ' writer in _PERCORSO.
            stream = New IO.StreamWriter(_PERCORSO & NOME_FILE, True)

            With stream

                .WriteLine("printerCommand")
                .WriteLine("Printer|" & _BAUD.ToString)
                ' The query file has its own command header and baud line because it is separate
                ' from any open job file.
                .WriteLine("directIO|GetFiscalReceiptNumber|1")

                .WriteLine("printReadProperty|LastNumSF")
                .WriteLine("printReadProperty|LastTotAC")
            End With

            ' Closing before polling flushes the query so it is complete on disk.
            stream.Close()
            stream.Dispose()


            'la stampante deve leggere i valori.
            Dim timeInizio As Date = Now
            Dim timeAttesa As Integer = 30
            ' The loop checks for the reply without pausing. Once the reply exists, the first read
            ' decides the result and the function returns.
            While DateDiff(DateInterval.Second, timeInizio, Now) < timeAttesa
                If IO.File.Exists(NOME_FILETOTAL) Then

                    Dim TextLetto As IO.StreamReader = Nothing
                    ' AttendiFileLibero keeps retrying the open. Once the file exists, this waits
                    ' for the service to release it, and that wait has its own 30-second limit.
                    AttendiFileLibero(TextLetto, NOME_FILETOTAL)

                    Dim str As String = TextLetto.ReadToEnd

                    TextLetto.Close()
                    TextLetto.Dispose()

                    '---------------------------
                    'recuperiamo tutto qui
                    '----------------------------
                    str = Replace(str, "Last", "§")
                    ' Replacing "Last" with § splits the reply into one segment per property:
                    ' segment 1 starts with the receipt-number value text and segment 2 with the
                    ' second property's text.
                    Dim arrRighe() As String = str.Split("§"c)

                    ' Both values are cut by position. Starting at character 7 skips a
                    ' six-character prefix such as "NumSF=", and segment 1 also loses its last
                    ' character. Segment 2 keeps Len - 12 characters, so a 13-character segment
                    ' yields only its 7th character. Fewer than two markers, or a segment 2
                    ' shorter than 12 characters, makes this throw.
                    If Mid(arrRighe(2), 7, Len(arrRighe(2)) - 12) = "T" Then
                        NEXT_NSCONTRINO = Mid(arrRighe(1), 7, Len(arrRighe(1)) - 7)
                    End If
                    '-------------------------------------
                    'in uscita restituiamo i dati recuperati
                    '-------------------------------------
                    Exit Function
                End If
            End While

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        FIS_ANNULLO = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills _Header_1 to _Header_6 for DOC_OPEN. It writes a query file with six header-line reads
    ''' and reads the reply from the Output folder, named as in NEXT_NSCONTRINO but with an INT
    ''' prefix. Without a usable reply within 30 seconds it returns quietly, and the headers keep
    ''' their earlier values, empty on first use.
    ''' </summary>
    Private Sub RecuperoIntestazioneFattura()
        Dim stream As IO.StreamWriter
        Dim NOME_FILE As String = "Scontrino_XXX.txt"
        Dim NOME_FILETOTAL As String = ""
        Dim sDate As String

        Try
            sDate = "INT[" & CStr(Now.Day) & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"

            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then
                contatoreScontrini = 1
            End If
            NOME_FILE = "Scontrino_" & sDate & ".txt"

            'IMPOSTIAMO IL NOME DEL FILE XXX.TXT
            '----------------------
            NOME_FILETOTAL = IO.Directory.GetParent(_PERCORSO).Parent.FullName & "\Output\" & Mid(NOME_FILE, 1, Len(NOME_FILE) - 3) & Libreria_Impostazioni._VG_REGISTRATORI_EPSONFPMATE_EstensioneFileOutput
            stream = New IO.StreamWriter(_PERCORSO & NOME_FILE, True)

            With stream
                .WriteLine("printerCommand")
                .WriteLine("Printer|" & _BAUD.ToString)
                ' Each read command is followed by a property read, so the reply lists the six
                ' values in order 1 to 6.
                .WriteLine("directIO|opReadRigaInt|1")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")

                .WriteLine("directIO|opReadRigaInt|2")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")

                .WriteLine("directIO|opReadRigaInt|3")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")

                .WriteLine("directIO|opReadRigaInt|4")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")

                .WriteLine("directIO|opReadRigaInt|5")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")

                .WriteLine("directIO|opReadRigaInt|6")
                .WriteLine("printReadProperty|LastDescrRigaIntestazione")
            End With

            stream.Close()
            stream.Dispose()

            'la stampante deve leggere i valori.
            Dim timeInizio As Date = Now
            Dim timeAttesa As Integer = 30

            ' Any failure in an attempt is swallowed and retried at once, with no pause, until 30
            ' seconds pass. That covers a reply that does not exist yet, is still locked or is too
            ' short.
            While DateDiff(DateInterval.Second, timeInizio, Now) < timeAttesa
                Dim TextLetto As IO.StreamReader = Nothing
                Try
                    TextLetto = New IO.StreamReader(NOME_FILETOTAL, True)
                    Dim str As String = TextLetto.ReadToEnd
                    TextLetto.Close()
                    TextLetto.Dispose()

                    '---------------------------
                    'recuperiamo tutto qui
                    '----------------------------
                    str = Replace(str, "LastDescrRigaIntestazione=", "§")
                    ' Segment 0 is whatever precedes the first value and segments 1 to 6 are the
                    ' six header values in request order, so at least seven segments are needed.
                    Dim arrRighe() As String = str.Split("§"c)

                    ' Segments 1 to 5 drop one trailing character and segment 6 drops three, so
                    ' "ABC" plus one trailing character becomes "ABC". A segment shorter than what
                    ' is dropped makes Mid throw, and the inner Catch turns that into another
                    ' attempt.
                    arrRighe(1) = Mid(arrRighe(1), 1, Len(arrRighe(1)) - 1)
                    arrRighe(2) = Mid(arrRighe(2), 1, Len(arrRighe(2)) - 1)
                    arrRighe(3) = Mid(arrRighe(3), 1, Len(arrRighe(3)) - 1)
                    arrRighe(4) = Mid(arrRighe(4), 1, Len(arrRighe(4)) - 1)
                    arrRighe(5) = Mid(arrRighe(5), 1, Len(arrRighe(5)) - 1)
                    arrRighe(6) = Mid(arrRighe(6), 1, Len(arrRighe(6)) - 3)

                    ' Whitespace-only values are stored as empty so DOC_OPEN's cascade treats them
                    ' as absent; other values keep their spaces.
                    _Header_1 = IIf(arrRighe(1).Trim = "", "", arrRighe(1))
                    _Header_2 = IIf(arrRighe(2).Trim = "", "", arrRighe(2))
                    _Header_3 = IIf(arrRighe(3).Trim = "", "", arrRighe(3))
                    _Header_4 = IIf(arrRighe(4).Trim = "", "", arrRighe(4))
                    _Header_5 = IIf(arrRighe(5).Trim = "", "", arrRighe(5))
                    _Header_6 = IIf(arrRighe(6).Trim = "", "", arrRighe(6))
                    Exit Sub
                Catch ex As Exception

                End Try
            End While

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Retries a failed open after a short pause until the file opens; strReader then holds the
    ''' open reader. After 30 seconds of failures the last exception is thrown.
    ''' </summary>
    Public Sub AttendiFileLibero(ByRef strReader As IO.StreamReader, ByVal fullPath As String)
        Dim timeInizio As Date = Now
        While True
            Try
                strReader = New IO.StreamReader(fullPath, True)
                Exit Sub
            Catch ex As Exception
                ' DateDiff counts second boundaries crossed, so the limit can come up to a second
                ' early. Bare Throw rethrows the caught exception with its stack trace intact.
                If DateDiff(DateInterval.Second, timeInizio, Now) >= 30 Then
                    Throw
                End If
                ' The 100 ms pause caps the attempts at about 300 over the 30 seconds.
                System.Threading.Thread.Sleep(100)
            End Try
        End While
    End Sub

    ''' <summary>
    ''' Forces a string to exactly lun characters: longer text is cut and shorter text is padded on
    ''' the right (allSin True) or left (False). With lun 5, "ABCDEFG" gives "ABCDE" and "ABC" gives
    ''' "ABC  " or "  ABC". Nothing counts as length 0 and becomes five spaces. Every column layout
    ''' here depends on it.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim risultato As String = ""
        Try
            If Len(str) >= lun Then 'anche nel caso in cui la lunghezza combaci
                risultato = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    'la stringa va allineata a sinistra con degli spazi alla destra 
                    risultato = str & Space(lun - Len(str))
                Else
                    'la stringa va allineata a destra con degli spazi alla sinistra 
                    risultato = Space(lun - Len(str)) & str
                End If
            End If
            UniformaStringa = risultato
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the text before the first CR found at or after start, counted from the beginning of
    ''' the string. Through ByRef it leaves only what follows that CR in stringaLavoro. "AB" CR "CD"
    ''' from 1 returns "AB" and leaves "CD". Without a CR the whole string is returned and
    ''' stringaLavoro becomes empty. A CR LF break leaves the LF at the front of the remainder.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        'ricerchiamo il primo "a capo" -> vbCrLf
        While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start = start + 1
        End While
        'lo fa perchè se esce da mid(vbCrLf) ha trovato il "dividende"
        'altrimenti ha semplicemente finito la stringa
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    ''' <summary>
    ''' Centres str in exactly lun characters, padding both sides with spaces; longer text is cut to
    ''' lun, as in UniformaStringa.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String

        Dim risultato As String = ""

        Try
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            Else
                ' An empty string becomes lun spaces, keeping blank header lines at full width.
                If Len(str) = 0 Then
                    risultato = Space(lun)
                Else
                    'la stringa va allineata a sinistra con degli spazi alla destra 
                    'qui verifichiamo prima quanti spazi a sx sono necessari per centrarla
                    Dim Sinistra As Integer = (lun - Len(str)) / 2
                    ' (lun - Len) / 2 is a Double converted to Integer with round-half-to-even, so
                    ' odd gaps do not always favour one side. lun 24 with 5 characters gives 9.5,
                    ' so 10 left and 9 right. With 3 characters it gives 10.5, so 10 left and 11
                    ' right.
                    risultato = Space(Sinistra) & str
                    'gli spazi a dx sono quelli che ci restano alla fine
                    risultato = risultato & Space(lun - Len(risultato))
                End If
            End If
            CentraStringa = risultato
        Catch ex As Exception
            Throw ex
        End Try
    End Function



End Class
