''' <summary>
''' Turns point-of-sale requests for receipts, invoices, non-fiscal printouts, display messages and
''' reports into a text file of printer commands, one per line, under _PERCORSO. SET_CLASS stores
''' totals, payments and settings and derives the change. COM_CTRL then picks a free numbered file
''' name. An opening method creates the shared StreamWriter and writes setup lines, the ADD methods
''' append item and discount lines, and a closing method writes totals or payment closures and
''' closes the file. Some methods (NFIS_OPENDOC, NFIS_FREEROW, DISP_LOAD, FUNZ_*) write to whatever
''' writer is already open, so they depend on an earlier open call. Private helpers at the end
''' sanitize text and pad, cut or centre it to the fixed column widths.
''' </summary>
Public Class FIS_DITRON
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Writer shared by every method that emits commands. FIS_OPEN, DOC_OPEN, NFIS_OPEN,
    ''' NFIS_OPENPROS, NFIS_OPENCMDA and NFIS_RESBP create it through COM_OPEN. FIS_CLOSE,
    ''' DOC_CLOSE, NFIS_CLOSE, NFIS_CLOSEPROS, NFIS_CLOSECMDA and NFIS_RESBP release it through
    ''' COM_CLOSE.
    ''' </summary>
    Private ListaComandi As IO.StreamWriter
    ''' <summary>
    ''' Name of the command file, joined to _PERCORSO. COM_CTRL replaces this default with the first
    ''' free numbered name, and COM_OPEN uses whatever value is current.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_DITRON.txt"
    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0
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
    Private _RULLO As Integer = 0
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    Private _TABSCOPARLANTE As Data.DataTable = Nothing
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed, derived in SET_CLASS as payments minus receipt total and never below zero.
    ''' FIS_CLOSE, NFIS_CLOSE and DISP_LOADTOTRES read it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    ''' <summary>
    ''' FIS_CLOSE compares this amount against payments minus change to decide whether to print the
    ''' extra totals block.
    ''' </summary>
    Private _TOTALE_COMPLESSIVO As Decimal = 0

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies each argument into its matching field (POTS is stored in _STOP) and derives
    ''' _RESTOCALCOLATO. It must run before the closing and display methods, because they read these
    ''' fields rather than taking the amounts as parameters.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, _
                         ByVal TOTALESCONTRINO As Decimal, _
                         ByVal PAGTICKET As Decimal, _
                         ByVal PAGCREDITO As Decimal, _
                         ByVal PAGCONTANTE As Decimal, _
                         ByVal RESTOTICKET As Decimal, _
                         ByVal SCONTRINOFINALE As Boolean, _
                         ByVal MISURATORE As String, _
                         ByVal NONFISCALE As Boolean, _
                         ByVal BAUD As Integer, _
                         ByVal PARITA As String, _
                         ByVal DATO As Integer, _
                         ByVal POTS As Integer, _
                         ByVal PORTA As Integer, _
                         ByVal FLUSSO As Integer, _
                         ByVal PERCORSO As String, _
                         ByVal RULLO As Integer, _
                         ByVal DISPLAYSIZE As Integer, _
                         ByVal DISPLAYRIGHE As Integer, _
                         ByVal PARTITAIVA As String, _
                         ByVal CODICEFISCALE As String, _
                         ByVal TABSCOPARLANTE As Data.DataTable, _
                         ByVal RESIDUOBP As Decimal, _
                         ByVal DESCRESIDUOBP As String, _
                         ByVal FORMAPAGAMENTO_DESCRIZIONE As String, _
                         ByVal FORMAPAGAMENTO_CODICE As String, _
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
            ' Change is all payments minus the total. Cash 30.00, ticket 0 and credit 0 against a
            ' total of 23.50 give 6.50. Paying only 20.00 gives -3.50, which the following test
            ' clamps to 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then
                _RESTOCALCOLATO = 0
            End If
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch EX As Exception
            Throw EX
        End Try
    End Sub


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DEL PROTOCOLLO GENERICO"

    ''' <summary>
    ''' Returns 0 when a command file name not yet present under _PERCORSO is found within the
    ''' configured wait, and leaves that name in NOME_FILE for COM_OPEN. Otherwise it returns 60.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim RITORNO As Integer = 0
        Dim ESITO As Boolean
        ' Start of the wait window. The loop compares elapsed whole seconds against the configured
        ' limit, so a limit of 0 skips the loop entirely and the result is 60.
        Dim ENDTIME As DateTime = Now
        ESITO = False

        'se tutto va bene ritorna zero altrimenti 60 per indicare che non vi sono periferiche oppure qualche problema
        Try
            NOME_FILE = "Scontrino_DITRON_0.txt"
            Dim CONTA As Integer = 0
            ' Tries Scontrino_DITRON_0.txt, then _1, _2 and so on without pausing, and stops at
            ' the first name that does not exist. With _0 and _1 present, NOME_FILE ends as
            ' Scontrino_DITRON_2.txt and the result is 0. _PERCORSO is joined without a separator,
            ' so it has to end with one.
            While DateDiff(DateInterval.Second, ENDTIME, Now) < Libreria_Impostazioni._VG_LIBREG_AttesaPercorsoLibero
                If System.IO.File.Exists(_PERCORSO & NOME_FILE) = False Then
                    ESITO = True
                    Exit While
                End If
                CONTA = CONTA + 1
                NOME_FILE = "Scontrino_DITRON_" & CONTA.ToString & ".txt"
            End While
            ' On timeout, NOME_FILE keeps the last candidate the loop built, and that name was
            ' never checked.
            RITORNO = IIf(ESITO = True, 0, 60)
        Catch ex As Exception
            Throw ex
        End Try
        Return RITORNO
    End Function
    ''' <summary>
    ''' apre il file dei comandi
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' Any writer left from an earlier open is disposed first, so this object holds one
            ' command file handle at a time.
            If ListaComandi IsNot Nothing Then ListaComandi.Dispose()
            ' Append mode: if the file already exists, new commands follow its contents; otherwise
            ' the file is created.
            ListaComandi = New IO.StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' chiude il file dei comandi
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            ' Assumes COM_OPEN has run. The field keeps its reference after disposal, and the next
            ' COM_OPEN disposes it before replacing it.
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DEGLI SCONTRINI E PROSPETTI FISCALI"

    ''' <summary>
    ''' Opens the command file and puts the register in registration mode. For REFUND or VOID it
    ''' also writes the reference to the earlier receipt and returns. Any other value adds nothing
    ''' more and leaves the file open for FIS_ADDART, FIS_ADDSCOMAG and FIS_CLOSE.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            ''ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            Dim giornoStr As String = Format(dataScontrinoFiscale.Day, "00")
            Dim meseStr As String = Format(dataScontrinoFiscale.Month, "00")
            ' Builds a six-digit date string: two-digit day, two-digit month, then the year minus
            ' 2000, each zero-padded.
            Dim annoStr As String = Format(dataScontrinoFiscale.Year - 2000, "00")
            Dim dataScontrinoFiscaleStr As String = giornoStr & meseStr & annoStr

            Select Case ANNULLORESO.Trim
                ' REFUND and VOID write the same sequence except for the first terminator code.
                ' The sequence is the printer serial in quotes, the closure number joined directly
                ' to the receipt number without quotes, the six-digit date, and a final CLEAR.
                Case "REFUND"
                    ListaComandi.WriteLine("INP TERM=180")
                    ListaComandi.WriteLine("INP TERM=145")
                    ListaComandi.WriteLine("INP ALFA='" & serialeStampanteFiscale & "',TERM=145")
                    ListaComandi.WriteLine("INP ALFA=" & numeroChiusuraFiscale & numeroScontrinoFiscale & ",TERM=145")
                    ListaComandi.WriteLine("INP NUM=" & dataScontrinoFiscaleStr & ",TERM=145")
                    ListaComandi.WriteLine("CLEAR")
                    ' Exit Sub leaves the writer open, so closing the file is still up to the
                    ' caller.
                    Exit Sub
                Case "VOID"
                    ListaComandi.WriteLine("INP TERM=188")
                    ListaComandi.WriteLine("INP TERM=145")
                    ListaComandi.WriteLine("INP ALFA='" & serialeStampanteFiscale & "',TERM=145")
                    ListaComandi.WriteLine("INP ALFA=" & numeroChiusuraFiscale & numeroScontrinoFiscale & ",TERM=145")
                    ListaComandi.WriteLine("INP NUM=" & dataScontrinoFiscaleStr & ",TERM=145")
                    ListaComandi.WriteLine("CLEAR")
                    Exit Sub
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one sale line. A quantity of exactly 1 omits QTY, and any other non-negative
    ''' quantity, zero included, sends it. A negative quantity becomes a line with the positive
    ''' quantity and the description prefixed with RESO; for example, -2.5 gives QTY=2.5 and
    ''' DES='RESO ...'.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            ' The description is sanitized in place, so an apostrophe cannot end the quoted DES
            ' value early.
            SCNC(descrizione)
            SCNC(barcode)

            If quantita >= 0 Then
                If quantita = 1 Then
                    ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità 1")
                    ' Decimal text follows the current culture, so a comma separator is swapped
                    ' for the dot the command syntax uses.
                    ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='" & descrizione & "'")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità diversa da 1")
                    ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",QTY=" & Replace(quantita.ToString, ",", ".") & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='" & descrizione & "'")
                    ListaComandi.WriteLine("")
                End If
            Else
                Dim quantitaStr As Decimal = -(quantita)
                If quantitaStr = 1 Then
                    ListaComandi.WriteLine("; Reso su reparto articolo avente quantità 1")
                    ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='RESO " & descrizione & "'")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Reso su reparto articolo avente quantità diversa da 1")
                    ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",QTY=" & Replace(quantitaStr.ToString, ",", ".") & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='RESO " & descrizione & "'")
                    ListaComandi.WriteLine("")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Negative values become SCONTO lines with the sign dropped, positive values become an INP NUM
    ''' entry with terminator 34, and zero writes nothing.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            '   PARAMETRI:
            '   variazione             indica l'importo dello sconto (se negativo) o della maggiorazione (se positivo)
            '   suTotale               indica se lo sconto o la maggiorazione devono essere
            '                          fatti sul singolo articolo o sul totale.
            '                          True = su totale. False = su singolo articolo

            '    =================================================================================
            '    COMPILAZIONE DEL FILE PER GESTIRE LO SCONTO O LA MAGGIORAZIONE IN BASE AL 
            '    PROTOCOLLO
            '    =================================================================================

            If variazione < 0 Then
                ' le variabili passate sono compatibili con la sintassi 
                ' del comando di questo protocollo
                If suTotale = True Then
                    ListaComandi.WriteLine("; Sconto assoluto su totale")
                    ' Example: -2.5 on the total gives SCONTO VAL=2.50 with SUBTOT appended. On a
                    ' single item the amount is not formatted, so the same value gives VAL=2.5 and
                    ' no SUBTOT.
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(Format(-variazione, "0.00"), ",", ".") & ",DESCR='SCONTO TOT',SUBTOT")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Sconto assoluto su singolo")
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(-(variazione).ToString, ",", ".") & ",DESCR='SCONTO SIN'")
                    ListaComandi.WriteLine("")
                End If
            ElseIf variazione > 0 Then
                ' se il valore di variazione è maggiore di 0 
                ' allora è una maggiorazione quindi va trattato in modo diverso
                If suTotale = True Then
                    ListaComandi.WriteLine("; Maggiorazione assoluta su totale")
                    ' Only the total case writes SUBT before the amount; the single-item case
                    ' writes the amount line alone.
                    ListaComandi.WriteLine("SUBT")
                    ListaComandi.WriteLine("INP NUM=" & Replace(Format(variazione, "0.00"), ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Maggiorazione assoluta su singolo")
                    ListaComandi.WriteLine("INP NUM=" & Replace(variazione.ToString, ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes courtesy lines, an optional overall-total block and the payment closures (ticket,
    ''' then cash or card, then credit), and then closes the command file. Every amount comes from
    ''' the fields set by SET_CLASS.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            Dim desResto As String
            ' VAT number and fiscal code take precedence: when either one is present, the order
            ' number and extra lines are not printed. Both fields are sanitized in place, because
            ' fields are passed by reference to SCNC.
            If Me._PARTITAIVA <> "" Or Me._CODICEFISCALE <> "" Then
                Me.SCNC(Me._PARTITAIVA)
                Me.SCNC(Me._CODICEFISCALE)
                If Me._PARTITAIVA = "" Then
                    'RIGA DI CORTESIA        
                    ListaComandi.WriteLine("; Inserisce il codice fiscale nella prima riga di cortesia")
                    ListaComandi.WriteLine("CORT R1='CFIS: " & Me._CODICEFISCALE & "'")
                    ListaComandi.WriteLine("")
                ElseIf Me._CODICEFISCALE = "" Then
                    'RIGA DI CORTESIA        
                    ListaComandi.WriteLine("; Inserisce la partita iva nella prima riga di cortesia")
                    ListaComandi.WriteLine("CORT R1='PIVA: " & Me._PARTITAIVA & "'")
                    ListaComandi.WriteLine("")
                Else
                    'RIGA DI CORTESIA        
                    ListaComandi.WriteLine("; Inserisce la partita iva nella prima riga di cortesia e il codice fiscale nella seconda")
                    ListaComandi.WriteLine("CORT R1='PIVA: " & Me._PARTITAIVA & "'")
                    ListaComandi.WriteLine("CORT R2='CFIS: " & Me._CODICEFISCALE & "'")
                    ListaComandi.WriteLine("")
                End If
            Else
                SCNC(numeroOrdinazione)
                SCNC(righeAggiuntive)
                ' An order number of 0 or less prints only the extra text, and only when that text
                ' is not blank.
                If numeroOrdinazione > 0 Then
                    If righeAggiuntive.Trim = "" Then
                        'RIGA DI CORTESIA        
                        ListaComandi.WriteLine("; Inserisce il numero ordinazione nella prima riga di cortesia")
                        ListaComandi.WriteLine("CORT R1='ORDINAZIONE : " & numeroOrdinazione & "'")
                        ListaComandi.WriteLine("")
                    Else
                        'RIGA DI CORTESIA        
                        ListaComandi.WriteLine("; Inserisce il numero ordinazione nella prima riga di cortesia e la descrizione del conto nella seconda")
                        ListaComandi.WriteLine("CORT R1='ORDINAZIONE : " & numeroOrdinazione & "'")
                        ListaComandi.WriteLine("CORT R2='" & righeAggiuntive & "'")
                        ListaComandi.WriteLine("")
                    End If
                Else
                    If righeAggiuntive.Trim = "" Then
                    Else
                        'RIGA DI CORTESIA        
                        ListaComandi.WriteLine("; Inserisce le descrizione del conto nella prima riga di cortesia")
                        ListaComandi.WriteLine("CORT R1='" & righeAggiuntive & "'")
                        ListaComandi.WriteLine("")
                    End If
                End If
            End If

            ' Example: overall total 50.00, cash 30.00 and receipt total 23.50 give change 6.50.
            ' Payments minus change is 23.50, not 50.00, so the block prints ALTRI IMPORTI 50.00 -
            ' 30.00 + 6.50 = 26.50, then TOT. GENERALE 50.00 and RESTO 6.50.
            If Libreria_Impostazioni._VG_REGISTRATORI_VisualizzaTotaleComplessivo = True AndAlso _TOTALE_COMPLESSIVO <> _PAGTICKET + _PAGCONTANTE + _PAGCREDITO - _RESTOCALCOLATO Then 'DEVE ESSERE DIVERSO IN QUANTO IL RESTO DEL TOTALECOMPLESSIVO E' GIA' ESATTO
                ListaComandi.WriteLine("CORT R1=''")
                desResto = Space(10) & "----------------------------"
                ListaComandi.WriteLine("CORT R1='" & desResto & "'")

                desResto = Space(10) & "     ALTRI IMPORTI = " & GestioneMatematica.stdFRM(_TOTALE_COMPLESSIVO - (_PAGTICKET + _PAGCONTANTE + _PAGCREDITO) + _RESTOCALCOLATO)
                ListaComandi.WriteLine("CORT R1='" & desResto & "'")

                desResto = Space(10) & "----------------------------"
                ListaComandi.WriteLine("CORT R1='" & desResto & "'")
                desResto = Space(10) & "     TOT. GENERALE = " & GestioneMatematica.stdFRM(_TOTALE_COMPLESSIVO)
                ListaComandi.WriteLine("CORT R1='" & desResto & "'")
                desResto = Space(10) & "----------------------------"
                ListaComandi.WriteLine("CORT R1='" & desResto & "'")
                If _RESTOCALCOLATO > 0 Then
                    desResto = Space(10) & "             RESTO = " & GestioneMatematica.stdFRM(_RESTOCALCOLATO)
                    ListaComandi.WriteLine("CORT R1='" & desResto & "'")
                    desResto = Space(10) & "----------------------------"
                    ListaComandi.WriteLine("CORT R1='" & desResto & "'")
                End If
            End If

            ' The ticket closes with T=4, unless cash is also present and the new ticket-handling
            ' setting is on. In that case it is written as an INP NUM with terminator 125, ahead
            ' of the cash line below.
            If _PAGTICKET > 0 Then
                If _PAGCONTANTE = 0 Or Libreria_Impostazioni._VG_REGISTRATORI_DITRON_NuovaGestioneBP = False Then
                    ListaComandi.WriteLine("; Aggiunge il pagamento con un buono pasto")
                    ListaComandi.WriteLine("CHIUS T=4,IMP=" & Replace(Format(_PAGTICKET, "0.00"), ",", "."))
                    ListaComandi.WriteLine("")

                Else
                    ListaComandi.WriteLine("; Aggiunge pagamento parziale con un buono pasto")
                    ListaComandi.WriteLine("INP NUM=" & Replace(Format(_PAGTICKET, "0.00"), ",", ".") & ", TERM=125")
                    ListaComandi.WriteLine("")
                End If
            End If
            If _PAGCONTANTE > 0 Then
                ' The cash amount also covers card payments. The trimmed, upper-cased payment
                ' description selects T=5 for the two card names and BANCOMAT, and T=1 for
                ' anything else, including an empty description.
                Select Case Me._FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim
                    Case "CARTA DI CREDITO", "CARTA DI PAGAMENTO"
                        ListaComandi.WriteLine("; Aggiunge il pagamento con carta di credito o bancomat")
                        Dim comando1 = "CHIUS T=5,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                        ListaComandi.WriteLine(comando1)
                        ListaComandi.WriteLine("")
                    Case "BANCOMAT"
                        ListaComandi.WriteLine("; Aggiunge il pagamento con carta di credito o bancomat")
                        Dim comando1 = "CHIUS T=5,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                        ListaComandi.WriteLine(comando1)
                        ListaComandi.WriteLine("")
                    Case Else
                        ListaComandi.WriteLine("; Aggiunge il pagamento in contanti")
                        Dim comando1 = "CHIUS T=1,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                        ListaComandi.WriteLine(comando1)
                        ListaComandi.WriteLine("")
                End Select
            End If

            'CREDITO
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con credito")
                ListaComandi.WriteLine("CHIUS T=2,IMP=" & Replace(Format(_PAGCREDITO, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If



            ' Only when all three payments are exactly zero is a zero cash closure written. A
            ' negative payment neither writes its own closure nor triggers this line.
            If (_PAGCONTANTE = 0 And _PAGTICKET = 0 And _PAGCREDITO = 0) Then
                ListaComandi.WriteLine("; Aggiunge il pagamento in contanti a zero")
                Dim comando1 = "CHIUS T=1,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                ListaComandi.WriteLine(comando1)
                ListaComandi.WriteLine("")
            End If

            ' The file is closed here, so adding anything to this receipt after FIS_CLOSE requires
            ' reopening it.
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts an invoice. It sanitizes the customer fields, opens the command file, programs the
    ''' starting invoice number, sets registration mode, and writes a header with name, address,
    ''' postal code and one tax identifier.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim dataCorrente As String = Now.Date
        Try
            SCNC(denominazione)
            SCNC(indirizzo)
            SCNC(cap)
            SCNC(codiceFiscale)
            SCNC(partitaIva)
            SCNC(provenienza)

            COM_OPEN()

            'INIZIO PROGRAMMAZIONE STAMPA FATTURA (NON PROGR.)
            ListaComandi.WriteLine("PROG NOPRINT")
            'NUMERO FATTURA
            ListaComandi.WriteLine("ppfatt fatini=" & numeroFattura)
            'FINE PROGRAMMAZIONE
            ListaComandi.WriteLine("FINEPROG")

            'ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")

            'APERTURA FATTURA
            Dim idFiscale As String = partitaIva
            ' The VAT number is preferred; the fiscal code is used only when the VAT number is an
            ' empty string.
            If idFiscale = "" Then idFiscale = codiceFiscale
            ListaComandi.WriteLine("Fattura tipo=2, nome1='" & denominazione & "', nome2='" & indirizzo & "', nome3='" & cap & "', nome4='" & idFiscale & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same line format as the sale branch of FIS_ADDART but has no separate return
    ''' branch. A negative quantity is written as a negative QTY with the description unchanged.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try
            SCNC(descrizione)

            If quantita = 1 Then
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità 1")
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            Else
                ListaComandi.WriteLine("; Vendita su reparto articolo avente quantità diversa da 1")
                ListaComandi.WriteLine("VEND REP=" & reparto.ToString & ",QTY=" & Replace(quantita.ToString, ",", ".") & ",PREZZO=" & Replace(GestioneMatematica.stdFRM(prezzo).ToString, ",", ".") & ",DES='" & descrizione & "'")
                ListaComandi.WriteLine("")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' For each sign and target, writes exactly the same commands as FIS_ADDSCOMAG.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            If variazione < 0 Then
                If suTotale = True Then
                    ListaComandi.WriteLine("; Sconto assoluto su totale")
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(Format(-variazione, "0.00"), ",", ".") & ",DESCR='SCONTO TOT',SUBTOT")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Sconto assoluto su singolo")
                    ListaComandi.WriteLine("SCONTO VAL=" & Replace(-(variazione).ToString, ",", ".") & ",DESCR='SCONTO SIN'")
                    ListaComandi.WriteLine("")
                End If
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    ListaComandi.WriteLine("; Maggiorazione assoluta su totale")
                    ListaComandi.WriteLine("SUBT")
                    ListaComandi.WriteLine("INP NUM=" & Replace(Format(variazione, "0.00"), ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                Else
                    ListaComandi.WriteLine("; Maggiorazione assoluta su singolo")
                    ListaComandi.WriteLine("INP NUM=" & Replace(variazione.ToString, ",", ".") & ",TERM=34")
                    ListaComandi.WriteLine("")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Writes invoice payment closures (ticket, cash, credit) and then closes the file. Unlike
    ''' FIS_CLOSE, cash always uses T=1, no courtesy lines are added, and nothing is written when
    ''' every payment is zero.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            'AGGIUNGI PAGAMENTO
            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con un buono pasto")
                ListaComandi.WriteLine("CHIUS T=4,IMP=" & Replace(Format(_PAGTICKET, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If
            'AGGIUNGI PAGAMENTO
            If _PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento in contanti")
                Dim comando1 = "CHIUS T=1,IMP=" & Replace(Format(_PAGCONTANTE, "0.00"), ",", ".")
                ListaComandi.WriteLine(comando1)
                ListaComandi.WriteLine("")
            End If
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("; Aggiunge il pagamento con credito")
                ListaComandi.WriteLine("CHIUS T=2,IMP=" & Replace(Format(_PAGCREDITO, "0.00"), ",", "."))
                ListaComandi.WriteLine("")
            End If
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DEI NON FISCALI IN GENERE (distinte, prefatture, ...)"

    ''' <summary>
    ''' Opens the command file and starts a non-fiscal printout. The last header row puts EURO in
    ''' columns 27 to 30, above the right-aligned 10-column amounts written by NFIS_ADDART and
    ''' NFIS_CLOSE.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            ' APRE IL DOCUMENTO NON FISCALE

            COM_OPEN()

            'ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='                          EURO'")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try
            ' "rigaMultipla" indica se il comando è stato richiamato su quell'articolo
            ' consente di gestire le distinte e le comande in forma + compatta

            Dim riga1 As String
            Dim riga2 As String

            ' Vendita normale
            riga1 = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 30, True)
            ' First row: quantity and rounded unit price, left-aligned and padded or cut to 30
            ' columns.
            Me.ListaComandi.WriteLine("NOFIS RIGA='" & riga1 & "'")

            ' The line amount is recomputed as rounded price times quantity, rounded again, and
            ' replaces the value the caller passed.
            prezzoPerQuantita = GestioneMatematica.stdRND(GestioneMatematica.stdRND(prezzo) * quantita)
            ' Second row: 20 columns of description plus the amount right-aligned in 10, for 30
            ' columns in all. UniformaStringa also sanitizes both parts.
            riga2 = UniformaStringa(descrizione, 20, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            Me.ListaComandi.WriteLine("NOFIS RIGA='" & riga2 & "'")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            ' "variazione" può essere + o - : " se è - indica uno sconto, se è + indica una maggiorazione
            ' "suTotale" indica se la variazione viene applicata SUL TOTALE (TRUE) o sulla PRECEDENTE RIGA (FALSE)
            ' NB : la variazione è sempre parametrata alla sua quantita' totale, quindi è da considerarsi l'importo della 
            ' variazione indipendentemente dalla quantità (es. "Sconto di due euro" se ci sono due biglietti del cinema,
            ' è uno sconto di due euro in totale e non di due euro per 2, quindi 4 euro.)
            Dim riga As String
            Dim desMag As String

            If variazione < 0 Then
                If suTotale = True Then
                    desMag = "Sconto su totale"
                Else
                    desMag = "Sconto"
                End If
                ' The signed amount is printed, so discounts appear with a minus. Labels are cut
                ' to 20 columns, so 'Maggiorazione su totale' prints as 'Maggiorazione su tot'.
                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("NOFIS RIGA='" & riga & "'")
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    desMag = "Maggiorazione su totale"
                Else
                    desMag = "Maggiorazione"
                End If
                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("NOFIS RIGA='" & riga & "'")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            ' Chiude il documento non fiscale e stampa il totale del documento, 
            ' inoltre stampa il resto in caso di contestuale avvento di contanti.
            ' Se all'interno vi sono dei buoni pasto, questi non vengono stampati
            ' e concorrono esclusivamente alla valorizzazione in decimale del resto.

            'TOTALE:
            Dim riga As String = ""
            ' The total comes from _TOTALESCONTRINO set in SET_CLASS, not from the rows written so
            ' far.
            riga = UniformaStringa("TOTALE EURO", 20, True) & UniformaStringa(Format(_TOTALESCONTRINO, "0.00"), 10, False)
            ListaComandi.WriteLine("NOFIS RIGA='" & riga & "',OPZ=8")

            If _RESTOCALCOLATO > 0 Then
                ' CONTANTE is derived as total plus change rather than read from the cash field.
                ' With ticket 10.00, cash 20.00 and total 23.50, change is 6.50 and CONTANTE
                ' prints 30.00.
                riga = UniformaStringa("CONTANTE", 20, True) & UniformaStringa(Format(_TOTALESCONTRINO + _RESTOCALCOLATO, "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & riga & "'")
                riga = UniformaStringa("RESTO", 20, True) & UniformaStringa(Format(_RESTOCALCOLATO, "0.00"), 10, False)
                ListaComandi.WriteLine("NOFIS RIGA='" & riga & "'")
            End If

            'STAMPA DEL NUMERO ORDINAZIONE
            If numeroOrdinazione > 0 Then
                ListaComandi.WriteLine("NOFIS RIGA=''")
                riga = "ORDINAZIONE : " & numeroOrdinazione
                ListaComandi.WriteLine("NOFIS RIGA='" & UniformaStringa(riga, 30, True) & "'")
            End If

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='***  ARRIVEDERCI E GRAZIE! ***'")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            'CHIUSURA STAMPA
            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")


            ' The drawer command is written before the file is closed, because FUNZ_OPENCASS needs
            ' the writer still open.
            FUNZ_OPENCASS()
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Self-contained printout of _DESCRESIDUOBP and the _RESIDUOBP amount: it opens the file,
    ''' writes the rows and closes it. It does not write the CLEAR and registration lines that the
    ''' other openers write.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()

            ListaComandi.WriteLine("; Stampa non fiscale buono pasto residuo")
            ListaComandi.WriteLine("NOFIS APRI")

            With ListaComandi
                .WriteLine("NOFIS RIGA=''")
                ' UniformaStringa cuts the 32-character arrow row to 30 columns.
                .WriteLine("NOFIS RIGA='" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 30, True) & "'")
                .WriteLine("NOFIS RIGA=''")
                .WriteLine("NOFIS RIGA='" & UniformaStringa(_DESCRESIDUOBP, 30, True) & "'")
                .WriteLine("NOFIS RIGA=''")
                .WriteLine("NOFIS RIGA='" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 30, True) & "'")
                .WriteLine("NOFIS RIGA=''")
                .WriteLine("NOFIS RIGA='" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 30, True) & "'")
            End With

            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Does not call COM_OPEN, so the writer must already be open. Pairs with NFIS_FREEROW and
    ''' NFIS_CLOSEDOC.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            ' APRE IL DOCUMENTO NON FISCALE

            'ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim stringaOut As String
            ' By default, a line longer than 30 first loses up to two spaces, scanning left from
            ' column 30, and is then padded or cut to 30. For example, a 32-character line with
            ' spaces at columns 10 and 20 loses both and fits uncut. With the setting on, the text
            ' is written unchanged and does not pass through SCNC.
            If Libreria_Impostazioni._VG_REGISTRATORI_DITRON_disabilitaRidimensionamento30 = False Then
                If Len(stringa) > 30 Then
                    stringa = RemoveBlankFromRightToLeft(stringa, 30, 2)
                End If
                stringaOut = UniformaStringa(stringa, 30, True)
            Else
                stringaOut = stringa
            End If
            ListaComandi.WriteLine("NOFIS RIGA='" & stringaOut & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Ends the printout but leaves the command file open, so the caller must still close it.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            'CHIUSURA STAMPA
            ListaComandi.WriteLine("; Chiusura documento non fiscale")
            ListaComandi.WriteLine("NOFIS CHIUDI")

            'PLANCIA PRIMA DI TAGLIARE
            FUNZ_CUT()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DEI PROSPETTI"

    ''' <summary>
    ''' Opens the file and a non-fiscal printout headed by the given text, one centred 30-column row
    ''' per line, followed by the EURO column heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            ' APRE IL DOCUMENTO NON FISCALE CON L'INTESTAZIONE PERSONALIZZATA

            Dim contaProspetto As Integer
            Dim nColProspetto() As String

            COM_OPEN()

            'ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")
            'intesta il prospetto
            nColProspetto = intestazioneProspetto.Split(vbCrLf)
            For contaProspetto = 0 To UBound(nColProspetto)
                NFIS_FREEROW(CentraStringa(Replace(nColProspetto(contaProspetto), vbLf, ""), 30))
            Next
            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA='                          EURO'")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike NFIS_ADDART, prints the caller's prezzoPerQuantita as given, and sends both rows
    ''' through NFIS_FREEROW.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim strOUT As String
        Try
            ' "rigaMultipla" indica se il comando è stato richiamato su quell'articolo
            ' consente di gestire le distinte e le comande in forma + compatta

            strOUT = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdFRM(prezzo), 30, True)
            NFIS_FREEROW(strOUT)
            strOUT = UniformaStringa(descrizione, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
            NFIS_FREEROW(strOUT)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim riga As String
        Dim desMag As String

        Try
            ' "variazione" può essere + o - : " se è - indica uno sconto, se è + indica una maggiorazione
            ' "suTotale" indica se la variazione viene applicata SUL TOTALE (TRUE) o sulla PRECEDENTE RIGA (FALSE)
            ' NB : la variazione è sempre parametrata alla sua quantita' totale, quindi è da considerarsi l'importo della 
            ' variazione indipendentemente dalla quantità (es. "Sconto di due euro" se ci sono due biglietti del cinema,
            ' è uno sconto di due euro in totale e non di due euro per 2, quindi 4 euro.)

            If variazione < 0 Then
                If suTotale = True Then
                    desMag = "Sconto su totale"
                Else
                    desMag = "Sconto"
                End If

                ' Amounts keep their sign. The layout matches NFIS_ADDSCOMAG, but amounts are
                ' formatted with stdFRM and rows go through NFIS_FREEROW.
                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(riga)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    desMag = "Maggiorazione su totale"
                Else
                    desMag = "Maggiorazione"
                End If

                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' When nascondiTotale is False, a separator, the total from _TOTALESCONTRINO and two blank
    ''' rows come first. The centred tail lines always follow, and then the printout is closed, cut,
    ''' and the file closed.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim nColProspetto() As String
        Dim riga As String = ""
        Dim contaProspetto As Integer

        Try
            ' Chiude il documento non fiscale e stampa il totale del documento, 
            ' poi la coda del prospetto, plancia l'intero prospetto e taglia

            If nascondiTotale = False Then
                ' stampa linea di chiusura
                ListaComandi.WriteLine("NOFIS RIGA=''")
                ' The 40-dash separator has no spaces, so NFIS_FREEROW cuts it to 30 columns
                ' unless resizing is disabled, in which case all 40 dashes are written.
                NFIS_FREEROW("----------------------------------------")
                'totale
                riga = UniformaStringa("TOTALE", 20, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                ' The total row is written directly rather than through NFIS_FREEROW, so the OPZ=8
                ' suffix can be appended after the quoted text.
                ListaComandi.WriteLine("NOFIS RIGA='" & riga & "',OPZ=8")

                ListaComandi.WriteLine("NOFIS RIGA=''")
                ListaComandi.WriteLine("NOFIS RIGA=''")
            End If

            'STAMPA DEL CODA PROSPETTO
            nColProspetto = codaProspetto.Split(vbCrLf)
            For contaProspetto = 0 To UBound(nColProspetto)
                NFIS_FREEROW(CentraStringa(Replace(nColProspetto(contaProspetto), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            FUNZ_CUT()
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DELLE COMANDARE"

    ''' <summary>
    ''' Same opening as NFIS_OPENPROS but without the EURO heading; the rows from NFIS_ADDARTCMDA
    ''' show quantities only.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim nColProspetto() As String
        Dim contaProspetto As Integer

        Try
            ' APRE IL DOCUMENTO NON FISCALE CON L'INTESTAZIONE PERSONALIZZATA

            COM_OPEN()
            'ASSETTO REGISTRAZIONE
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")

            ListaComandi.WriteLine("; Stampa non fiscale")
            ListaComandi.WriteLine("NOFIS APRI")
            'intesta il prospetto
            nColProspetto = intestazioneComanda.Split(vbCrLf)
            For contaProspetto = 0 To UBound(nColProspetto)
                NFIS_FREEROW(CentraStringa(Replace(nColProspetto(contaProspetto), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS RIGA=''")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim strOUT As String
        Try
            ' "rigaMultipla" indica se il comando è stato richiamato su quell'articolo
            ' consente di gestire le distinte e le comande in forma + compatta

            strOUT = UniformaStringa(descrizione, 20, True) & UniformaStringa(" X " & GestioneMatematica.stdFRM(quantita), 10, False)
            NFIS_FREEROW(strOUT)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        Dim riga As String
        Dim desMag As String

        Try
            ' "variazione" può essere + o - : " se è - indica uno sconto, se è + indica una maggiorazione
            ' "suTotale" indica se la variazione viene applicata SUL TOTALE (TRUE) o sulla PRECEDENTE RIGA (FALSE)
            ' NB : la variazione è sempre parametrata alla sua quantita' totale, quindi è da considerarsi l'importo della 
            ' variazione indipendentemente dalla quantità (es. "Sconto di due euro" se ci sono due biglietti del cinema,
            ' è uno sconto di due euro in totale e non di due euro per 2, quindi 4 euro.)

            If variazione < 0 Then
                If suTotale = True Then
                    desMag = "Sconto su totale"
                Else
                    desMag = "Sconto"
                End If

                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(riga)
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    ' The shorter label 'Magg. su totale' fits in 20 columns uncut, whereas the
                    ' longer label in the other variants is truncated.
                    desMag = "Magg. su totale"
                Else
                    desMag = "Maggiorazione"
                End If

                riga = UniformaStringa(desMag, 20, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                NFIS_FREEROW(riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two blank rows and the centred tail lines, then closes the printout, cuts, and closes
    ''' the command file.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim nColProspetto() As String
        Dim riga As String = ""
        Dim contaProspetto As Integer

        Try
            ' Chiude il documento non fiscale stampando la coda della comanda

            ListaComandi.WriteLine("NOFIS RIGA=''")
            ListaComandi.WriteLine("NOFIS RIGA=''")
            'STAMPA DEL CODA COMANDA
            nColProspetto = codaComanda.Split(vbCrLf)
            For contaProspetto = 0 To UBound(nColProspetto)
                NFIS_FREEROW(CentraStringa(Replace(nColProspetto(contaProspetto), vbLf, ""), 30))
            Next

            ListaComandi.WriteLine("NOFIS CHIUDI")
            ListaComandi.WriteLine("")

            FUNZ_CUT()
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DEL DISPLAY"

    ''' <summary>
    ''' Pads or cuts the message to 32 characters and splits it into two 16-character display lines.
    ''' The writer must already be open.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim Stringa As String
        Try
            Stringa = UniformaStringa(messaggio, 32, True)
            ListaComandi.WriteLine("; Carica la stringa nel display")
            ListaComandi.WriteLine("VIS CLI1='" & Mid(Stringa, 1, 16) & "',CLI2='" & Mid(Stringa, 17, 16) & "'")
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each row is cut or space-padded to exactly 16 characters, so when DISP_LOAD splits the
    ''' joined text the second row starts at position 17.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim riga1 As String
        Dim riga2 As String
        Dim lunghezza As Integer
        Try
            riga1 = ""
            riga2 = ""

            lunghezza = Len(primaRiga)
            If lunghezza >= 16 Then
                riga1 = Mid(primaRiga, 1, 16)
            Else
                riga1 = primaRiga & Space(16 - (Len(primaRiga)))
            End If

            lunghezza = Len(secondaRiga)
            If lunghezza >= 16 Then
                riga2 = Mid(secondaRiga, 1, 16)
            Else
                riga2 = secondaRiga & Space(16 - (Len(secondaRiga)))
            End If

            DISP_LOAD(riga1 & riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim Stringa As String
        Try
            Stringa = ""

            ' 'TOT. :' and 'RESTO:' are 6 characters each and are followed by 10-column amounts,
            ' so each half fills one 16-character display line exactly.
            Stringa = "TOT. :" & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:" & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

            DISP_LOAD(Stringa)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region


#Region "FUNZIONI BASE INTERFACCIA PER LA GESTIONE DELLE FUNZIONI VARIE"

    ''' <summary>
    ''' Writes the report command into an already open file; it neither opens nor closes the file.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            ListaComandi.WriteLine("; Rapporto X")
            ListaComandi.WriteLine("REPORT")
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' In RT mode, an RTEJ INVIOAE command is written after AZZGIO. Like the X report, this needs
    ''' an open writer.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("; Rapporto Z")
            ListaComandi.WriteLine("AZZGIO")
            If Libreria_Impostazioni._VG_REGISTRATORI_RT_Mode = True Then
                ListaComandi.WriteLine("RTEJ INVIOAE")
            End If
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends CLEAR and registration mode again before the drawer command. NFIS_CLOSE calls it while
    ''' the file is still open.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ListaComandi.WriteLine("; Simula la pressione del tasto C (Clear) e conferma l'assetto REGistrazione")
            ListaComandi.WriteLine("CLEAR")
            ListaComandi.WriteLine("CHIAVE REG")
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("; Apertura cassetto")
            ListaComandi.WriteLine("INP TERM=37")
            ListaComandi.WriteLine("")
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

    ''' <summary>
    ''' Ottiene il prossimo progressivo scontrino (API)
    ''' </summary>
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim Esito = ""
        Try


        Catch ex As Exception
            Throw ex
        End Try
        Return Esito
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim RITORNO As Integer = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return RITORNO
    End Function
#End Region

#Region "MASCHERATURE"

    ''' SUBROUTINE   : SCNC (escape dei caratteri non compatibili con il Telemaco)
    ''' DESCRIPTION  : Dato in input il parametro stringa, elimina
    '''                tutti i caratteri non compatibili per il Telemaco.
    ''' VARIABLES    : stringa = stringa da formattare
    ''' CREATION DATE: 12/05/2010
    ''' LAST UPDATE  : 12/05/2010

    Private Sub SCNC(ByRef stringa As String)
        Try
            If stringa.Trim = "" Then Exit Sub

            ' SOSTITUISCE CARATTERI "SPECIALI" CON CARATTERI COMPATIBILI CON STAMPANTI FISCALI.
            stringa = stringa.Replace("'", " ")
            stringa = stringa.Replace("à", "a")
            stringa = stringa.Replace("é", "e")
            stringa = stringa.Replace("è", "e")
            stringa = stringa.Replace("ì", "i")
            stringa = stringa.Replace("ò", "o")
            stringa = stringa.Replace("ù", "u")
            stringa = stringa.Replace("€", "E")
            stringa = stringa.Replace(";", " ")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' FUNCTION : UniformaStringa
    ''' DESCRIPTION  : Dato in input un parametro stringa, un intero, e un boolean 
    '''                il comando torna una stringa formata da 
    '''                [stringa normalizzata a destra (allSin=true) 
    '''                o a sinistra (allSin=false)]  + [white space]
    '''                di lunghezza intera.
    ''' VARIABLES    : 
    '''                str = stringa da formattare
    '''                lun = lunghezza della stringa di output
    '''                allSin = se true allinea la stringa originale a sinistra
    '''                         se false allinea la stringa originale a destra
    ''' </summary>
    ''' <param name="str">stringa da formattare</param>
    ''' <param name="lun">lunghezza della stringa di output</param>
    ''' <param name="allSin">se true allinea la stringa originale a sinistra, se false allinea la stringa originale a destra</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim risultato As String = ""
        Try
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    risultato = str & Space(lun - Len(str))
                Else
                    risultato = Space(lun - Len(str)) & str
                End If
            End If
            SCNC(risultato)
            UniformaStringa = risultato
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns the text from position 1 up to the first carriage return at or after start, and
    ''' through ByRef removes that text and the carriage return from stringaLavoro. For example,
    ''' 'AB', CR, 'CD' with start 1 returns 'AB' and leaves 'CD'. Without a carriage return, the
    ''' whole string is returned and the remainder is empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Do While ((Mid(stringaLavoro, start, 1) <> Chr(13)) And (start < Len(stringaLavoro)))
            start = start + 1
        Loop
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    ''' <summary>
    ''' FUNCTION : CentraStringa
    ''' DESCRIPTION  : Dato in input un parametro stringa e un intero, 
    '''                il comando torna una stringa formata da 
    '''                [white space] + [stringa normalizzata] + [white space]
    '''                di lunghezza intera.
    ''' VARIABLES    : 
    '''                str = stringa da formattare
    '''                lun = lunghezza della stringa di output
    ''' </summary>
    ''' <param name="str">stringa da formattare</param>
    ''' <param name="lun">lunghezza della stringa di output</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim risultato As String = ""
        Try
            If Len(str) >= lun Then
                risultato = Mid(str, 1, lun)
            Else
                Dim numSpaziSx As Integer
                If Len(str) = 0 Then
                    risultato = Space(lun)
                Else
                    numSpaziSx = (lun - Len(str)) / 2
                    risultato = Space(numSpaziSx) & str
                    risultato = risultato & Space(lun - Len(risultato))
                End If
            End If
            CentraStringa = risultato
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' FUNCTION : RemoveBlankFromRight
    ''' DESCRIPTION  : Dato in input un parametro stringa, un intero, 
    '''                e un intero, il comando torna una stringa 
    '''                dove sono stati rimossi blankToRemove spazi a partire dalla posizione start 
    ''' </summary>
    ''' <param name="stringa">stringa da elaborare</param>
    ''' <param name="start">posizione da dove iniziare a cercare gli spazi da rimuovere (se il valore di start è maggiore della lunghezza della stringa, si pone pari a quella di stringa</param>
    ''' <param name="blankToRemove">numero di spazi da rimuovere</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        If start > Len(stringa) Then
            start = Len(stringa)
        End If
        Dim indice As Integer = start
        Dim stringaReturn As String = stringa
        Do While (blankToRemove > 0) And (indice > 0)
            If Mid(stringaReturn, indice, 1) = " " Then
                stringaReturn = rimuoviCarattere(stringaReturn, indice)
                blankToRemove = blankToRemove - 1
            End If
            indice = indice - 1
        Loop
        RemoveBlankFromRightToLeft = stringaReturn
    End Function


    ''' <summary>
    ''' FUNCTION : rimuoviCarattere
    ''' DESCRIPTION  : Dato in input una stringa e un intero, la funzione
    '''                torna una stringa dove è stato rimosso il carattere dalla posizione del secondon parametro 
    ''' </summary>
    ''' <param name="stringa">stringa dalla quale rimuovere il carattere</param>
    ''' <param name="posizione">posizione del carattere da eliminare</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim stringaReturn As String = stringa
        Dim posizioneCarattere As Integer = posizione

        If (posizioneCarattere >= 1) AndAlso (posizioneCarattere <= Len(stringa)) Then
            If posizioneCarattere = 1 Then
                stringaReturn = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf posizioneCarattere = Len(stringa) Then
                stringaReturn = Mid(stringa, 1, Len(stringa) - 1)
            Else
                stringaReturn = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
            End If
        End If

        rimuoviCarattere = stringaReturn
    End Function

#End Region


End Class
