' Turns receipt, document, non-fiscal slip and customer-display requests into semicolon-separated
' command lines, written to a new numbered text file for each job. SET_CLASS must run first: it
' loads totals, payments, paper width (_RULLO), display size and the output folder into fields
' that every later method reads, and it derives the change owed. Most print jobs follow an
' open/add/close pattern. The open method calls COM_OPEN to create the next free Scontrino_N.txt
' and keep its writer in ListaComandi, the add methods append lines, and the close method writes
' payment or footer lines and then calls COM_CLOSE. Display, drawer, cut and report methods only
' append to whatever file is currently open, and UniformaStringa and CentraStringa pad every
' printed row to a fixed width.
Imports System.IO.Ports
Imports System.Drawing.Printing

''' <summary>
''' Implements InterfacciaGenerale, so every interface member exists here even where the body writes
''' nothing or returns a fixed value.
''' </summary>
Public Class FIS_PRT100F
    Implements InterfacciaGenerale
    ''' <summary>
    ''' Single writer shared by every method. COM_OPEN replaces it and COM_CLOSE closes it, so every
    ''' add, display and FUNZ call must fall between those two, or it writes to a Nothing or
    ''' disposed writer and throws.
    ''' </summary>
    Dim ListaComandi As IO.StreamWriter
    ''' <summary>
    ''' Initial value only; COM_OPEN always overwrites it with the first unused Scontrino_N.txt name
    ''' before any line is written.
    ''' </summary>
    Dim NOME_FILE As String = "Scontrino_XXX.txt"

    'Parametri
    Dim _VARIAZIONESUTOT As Decimal = 0        'Variazione su totale
    ''' <summary>
    ''' FIS_CLOSE and DOC_CLOSE compare this for exact equality with the sum of the three payment
    ''' fields to decide whether the cash-side line carries an amount.
    ''' </summary>
    Dim _TOTALESCONTRINO As Decimal = 0        'Totale dello scontrino
    Dim _PAGTICKET As Decimal = 0        'TICKET
    Dim _PAGCREDITO As Decimal = 0        'PAGAMENTO DIFFERITO
    Dim _PAGCONTANTE As Decimal = 0        'PAGAMENTO IMMEDIATO
    Dim _RESTOTICKET As Decimal = 0        'recupero resto x visualizzazione
    Dim _SCONTRINOFINALE As Boolean = False    'defaz chiusura x N° Scontr e buoni pasro
    'Parametri di Configurazione dedotti dai codici rep.
    Dim _MISURATORE As String = ""
    Dim _NONFISCALE As Boolean = False
    Dim _BAUD As Integer = 0
    Dim _PARITA As String = ""
    Dim _DATO As Integer = 0
    Dim _STOP As Integer = 0
    Dim _PORTA As Integer = 0
    Dim _FLUSSO As Integer = 0
    Dim _PERCORSO As String = ""
    ''' <summary>
    ''' Selects the layout everywhere: 80 or more gives 36-character rows, and any other value
    ''' (including 0 before SET_CLASS) gives 24-character rows.
    ''' </summary>
    Dim _RULLO As Integer = 0
    ''' <summary>
    ''' Matched only against 20 (two 20-character rows) and 16 (one row); any other value makes the
    ''' display methods write nothing.
    ''' </summary>
    Dim _DISPLAYSIZE As Integer = 0
    Dim _DISPLAYRIGHE As Integer = 0
    Dim _PARTITAIVA As String = ""
    Dim _CODICEFISCALE As String = ""
    ''' <summary>
    ''' FIS_CLOSE prints the RIGA column of each row here after the VAT number or fiscal code. It
    ''' must be non-Nothing whenever either of those is set, because Select() is called on it.
    ''' </summary>
    Dim _TABSCOPARLANTE As DataTable = Nothing
    Dim _RESIDUOBP As Decimal = 0
    Dim _DESCRESIDUOBP As String = ""
    'CALCOLA XDISPLAY
    Dim _RESTOCALCOLATO As Decimal = 0
    ''' <summary>
    ''' Trimmed and upper-cased in FIS_CLOSE to choose between the card, BANCOMAT and plain cash
    ''' forms of the payment line.
    ''' </summary>
    Dim _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Dim _FORMAPAGAMENTO_CODICE As String = ""
    Dim _TOTALE_COMPLESSIVO As Decimal = 0


    Public Sub New()

    End Sub

    ''' <summary>
    ''' Must be called before any print method, since every layout and payment decision reads the
    ''' fields set here. Values are copied as given, with no range checks, and the POTS argument is
    ''' stored in _STOP.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal,
 ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal,
 ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String,
 ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer,
 ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer,
 ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String,
 ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, ByVal RESIDUOBP As Decimal,
 ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String,
 ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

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

            ' Change is all payments minus the total. A total of 18.40 with 20.00 cash gives 1.60,
            ' and ticket and credit count too, so a total of 30 with 10 ticket and 25 cash gives
            ' 5.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            ' Underpayment clamps to zero: a total of 30 with 25 paid gives 0 rather than -5, so
            ' no negative change row is ever printed.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = Decimal.Zero

            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE

            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Always returns 0, because the Try block is empty.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim customerTexts As Integer = 0
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return customerTexts
    End Function

    ''' <summary>
    ''' Each call starts a new output file rather than reusing one, so every job ends up in its own
    ''' file.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

            ' Probes Scontrino_1.txt, Scontrino_2.txt and so on in _PERCORSO and stops at the
            ' first name that does not exist; with 1 and 2 already present, the job goes to
            ' Scontrino_3.txt.
            Dim i As Integer = 1
            NOME_FILE = "Scontrino_" & i.ToString & ".txt"
            ' _PERCORSO is joined to the name with no separator added, so it must already end with
            ' a path separator for the file to land inside that folder.
            Do While IO.File.Exists(_PERCORSO & NOME_FILE)
                i = i + 1
                NOME_FILE = "Scontrino_" & i.ToString & ".txt"
            Loop

            ' Disposes a writer left by a job that never reached its close method, which flushes
            ' its buffered lines and frees the file before the new one is opened.
            If ListaComandi IsNot Nothing Then ListaComandi.Dispose()
            ' The second argument asks for append mode; the loop above has just picked a name that
            ' did not exist.
            ListaComandi = New IO.StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Requires a prior COM_OPEN, since Close on a Nothing writer throws. Close flushes the
    ''' buffered lines to disk, and every close method of a job calls this as its last step.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try

            ListaComandi.Close()
            ListaComandi.Dispose()


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "Fiscale"

    ''' <summary>
    ''' Starts a fiscal receipt in a new file. The drawer command (the default or the configured
    ''' replacement, via FUNZ_OPENCASS) is written before the 1020;1 start line.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String,
 ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            FUNZ_OPENCASS()

            ' inizio stampa scontrino
            ListaComandi.WriteLine("1020;1")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Requires FIS_OPEN. A zero or positive quantity writes a 1021 line, and a negative one writes
    ''' a 1022 line with the quantity made positive, so the sign travels in the command code rather
    ''' than in the number.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, _
    ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try


            If quantita >= 0 Then

                ' After reparto come two empty fields, the description as given, the unit price
                ' through stdFRM, and the quantity rounded to 5 decimals away from zero (1.234565
                ' becomes 1.23457). The quantity is formatted by Decimal.ToString, so its decimal
                ' separator follows the current culture.
                ListaComandi.WriteLine("1021;1;1;" & reparto.ToString & ";;;" & descrizione & ";" & GestioneMatematica.stdFRM(prezzo) & ";" & System.Math.Round(quantita, 5, MidpointRounding.AwayFromZero).ToString)
            Else
                ' Example: quantita -2 is written as 2 on a 1022 line, while the price keeps its
                ' own sign.
                Dim qta As Decimal = -quantita

                ListaComandi.WriteLine("1022;1;1;" & reparto.ToString & ";;;" & descrizione & ";" & GestioneMatematica.stdFRM(prezzo) & ";" & System.Math.Round(qta, 5, MidpointRounding.AwayFromZero).ToString)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' A negative variazione writes 1025;2 with the absolute amount, a positive one writes 1025;4
    ''' with the amount as is, and zero writes nothing. When suTotale is set, a 1028; line precedes
    ''' either kind.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("1028;")
                End If
                ' Example: variazione -1.50 goes out as stdFRM(1.50) on the 1025;2 line, so the
                ' direction is carried by the second field, not by the sign.
                ListaComandi.WriteLine("1025;2;1;;" & GestioneMatematica.stdFRM(-variazione))
            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("1028;")
                End If
                ListaComandi.WriteLine("1025;4;1;;" & GestioneMatematica.stdFRM(variazione))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Finishes the receipt opened by FIS_OPEN and closes the file, so nothing can be added
    ''' afterwards. The optional header block comes first, then one line per kind of payment, then
    ''' any configured extra command.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE


        Try

            ' The header block, including its 1028; and blank row, appears only when a VAT number,
            ' a fiscal code or a positive order number is present; otherwise the payment lines
            ' follow the articles directly.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Or numeroOrdinazione > 0 Then

                Dim partitaIva As String = ""

                ListaComandi.WriteLine("1028;") ' concludi eventuali scontrini precedenti rimasti aperti
                ListaComandi.WriteLine("112;;0;1;1")

                ' The two branches differ only in row width (36 for _RULLO of 80 or more, 24
                ' otherwise) and in the shorter labels needed to fit 24 columns.
                Select Case _RULLO
                    Case Is >= 80
                        Dim lunghScontrino As Integer = 36
                        ' Se devo stampare l'ordinazione la metto sotto gli sconti.
                        If numeroOrdinazione > 0 Then
                            ' The order row is left aligned and cut or padded to exactly the row
                            ' width: order 12 gives "ORDINAZIONE : 12" (16 characters) followed by
                            ' 20 spaces on a 36-column row.
                            ListaComandi.WriteLine("112;" & UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, lunghScontrino, True) & ";0;1;1")
                        End If

                        ' Text beyond the row width is cut off. righeAggiuntive must not be
                        ' Nothing, since Trim is called on it.
                        If righeAggiuntive.Trim() <> "" Then
                            ListaComandi.WriteLine("112;" & UniformaStringa(righeAggiuntive, lunghScontrino, True) & ";0;1;1")
                        End If


                        ' A blank separator row follows only if at least one of the two rows above
                        ' was printed.
                        If numeroOrdinazione > 0 Or righeAggiuntive.Trim() <> "" Then
                            ListaComandi.WriteLine("112;;0;1;1")
                        End If


                        If _PARTITAIVA <> "" Then
                            ' partitaIva is reused as a scratch row for both the VAT text and the
                            ' fiscal-code text. "PARTITA IVA: " is 13 characters, so an
                            ' 11-character number takes 24 of the 36 columns.
                            partitaIva = UniformaStringa("PARTITA IVA: " & _PARTITAIVA, lunghScontrino)
                            ListaComandi.WriteLine("112;" & partitaIva & ";0;1;1")
                        End If

                        If _CODICEFISCALE <> "" Then
                            partitaIva = UniformaStringa("CODICE FISC: " & _CODICEFISCALE, lunghScontrino)
                            ListaComandi.WriteLine("112;" & partitaIva & ";0;1;1")
                        End If
                        ' Extra rows go out through NFIS_FREEROW, which pads them again to the
                        ' width and replaces a leading space with '.'. A DBNull RIGA makes CStr
                        ' throw, and an empty table adds nothing.
                        If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                            Dim righeComodo() As DataRow = _TABSCOPARLANTE.Select()
                            If righeComodo.Length > 0 Then
                                For Each rigaComodo As DataRow In righeComodo
                                    NFIS_FREEROW(UniformaStringa(CStr(rigaComodo("RIGA")), lunghScontrino), 0)
                                Next
                            End If
                        End If


                    Case Else
                        ' The 24-column labels are abbreviated to 8 characters ("P. IVA :" and "C.
                        ' FISC:"), so a 16-character fiscal code fills the row exactly.
                        Dim lunghScontrino As Integer = 24
                        ' Se devo stampare l'ordinazione la metto sotto gli sconti.
                        If numeroOrdinazione > 0 Then
                            ListaComandi.WriteLine("112;" & UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, lunghScontrino, True) & ";0;1;1")
                        End If

                        If righeAggiuntive.Trim() <> "" Then
                            ListaComandi.WriteLine("112;" & UniformaStringa(righeAggiuntive, lunghScontrino, True) & ";0;1;1")
                        End If


                        If numeroOrdinazione > 0 Or righeAggiuntive.Trim() <> "" Then
                            ListaComandi.WriteLine("112;;0;1;1")
                        End If

                        If _PARTITAIVA <> "" Then
                            partitaIva = UniformaStringa("P. IVA :" & _PARTITAIVA, lunghScontrino)
                            ListaComandi.WriteLine("112;" & partitaIva & ";0;1;1")
                        End If

                        If _CODICEFISCALE <> "" Then
                            partitaIva = UniformaStringa("C. FISC:" & _CODICEFISCALE, lunghScontrino)
                            ListaComandi.WriteLine("112;" & partitaIva & ";0;1;1")
                        End If
                        ' Same table rows as in the wide branch, cut to 24 columns.
                        If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                            Dim righeComodo() As DataRow = _TABSCOPARLANTE.Select()
                            If righeComodo.Length > 0 Then
                                For Each rigaComodo As DataRow In righeComodo
                                    NFIS_FREEROW(UniformaStringa(CStr(rigaComodo("RIGA")), lunghScontrino), 0)
                                Next
                            End If
                        End If


                End Select

            End If

            '// chiusura dello scontrino fiscale
            '../ad ogni pagamento ricevuto corrisponde una apposita linea di stampa

            If _PAGTICKET > 0 Then
                ' The ticket amount gets its own line with a literal label and the amount, written
                ' before any cash or card line.
                ListaComandi.WriteLine("1030;6;1;BUONO PASTO;" & GestioneMatematica.stdFRM(_PAGTICKET))
            End If

            ' The cash-side line is written when something was paid this way, or when the amount
            ' is zero and the suppressing setting is off. So, with that setting off, a receipt
            ' paid entirely by ticket or credit still gets a line for this slot.
            If _PAGCONTANTE > 0 Or (_PAGCONTANTE = 0 And Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_InibisciCMDPagamentoContantiSeZero = False) Then
                ' The description, not the code, picks the form. Because it is trimmed and
                ' upper-cased, " bancomat " matches BANCOMAT, and any unmatched text, including an
                ' empty one, falls to the plain form.
                Dim formapagamento As String = _FORMAPAGAMENTO_DESCRIZIONE.ToUpper().Trim()
                Select Case formapagamento
                    Case "CARTA DI CREDITO", "CARTA DI PAGAMENTO"
                        ' When the payments add up exactly to the total, the line carries no
                        ' amount; otherwise _PAGCONTANTE is appended. With a total of 30 and a
                        ' ticket of 10, a card amount of 20 gives 1030;4;1; while 25 gives
                        ' 1030;4;1;; followed by stdFRM(25).
                        If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then

                            ListaComandi.WriteLine("1030;4;1;")

                        Else
                            ListaComandi.WriteLine("1030;4;1;;" & GestioneMatematica.stdFRM(_PAGCONTANTE))
                        End If
                    ' Same amount rule as the card case, with 5 instead of 1 in the third field.
                    Case "BANCOMAT"
                        If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then

                            ListaComandi.WriteLine("1030;4;5;")

                        Else
                            ListaComandi.WriteLine("1030;4;5;;" & GestioneMatematica.stdFRM(_PAGCONTANTE))
                        End If
                    ' Any other description, plain cash included, uses 1030;1;1 with the same
                    ' amount rule.
                    Case Else
                        If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then

                            ListaComandi.WriteLine("1030;1;1;")

                        Else
                            ListaComandi.WriteLine("1030;1;1;;" & GestioneMatematica.stdFRM(_PAGCONTANTE))
                        End If

                End Select

            End If

            ' The credit line never carries an amount, whatever the value of _PAGCREDITO.
            If _PAGCREDITO > 0 Then
                ListaComandi.WriteLine("1030;5;1;")
            End If

            ' The configured extra command is written verbatim as the last line before the close;
            ' a blank or whitespace-only setting adds nothing.
            If Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_ComandoAggiuntivoSuFiscalClose.Trim() <> "" Then
                ListaComandi.WriteLine(Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_ComandoAggiuntivoSuFiscalClose)
            End If

            ' After this, further lines for the receipt would need a new FIS_OPEN and would land
            ' in a different file.
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Documento"
    ''' <summary>
    ''' Opens a new file for a document addressed to a customer. The VAT number is preferred, and
    ''' the fiscal code is used only when the VAT number is empty.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String,
  ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer,
 ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try


            COM_OPEN()

            '// modalita' assolutamente fiscale
            Dim pIvaCfisc As String = partitaIva
            If (pIvaCfisc = "") Then
                pIvaCfisc = codiceFiscale
            End If

            ' With neither identifier, it writes the same 1020;1 start as FIS_OPEN (without the
            ' drawer command) and returns, so the following DOC_ADDART lines are written after
            ' that start line.
            If (pIvaCfisc = "") Then
                ListaComandi.WriteLine("1020;1")
                Exit Sub

            End If

            'chiudo eventuale fattura rimasta aperta E/O scontrino eventualmente rimasto aperto
            ListaComandi.WriteLine("1090;7;5;" & numeroFattura.ToString)

            ' Header fields are trimmed and joined with ';', with empty fields between them; the
            ' single identifier chosen above fills the tax-id slot.
            ListaComandi.WriteLine("1020;21;;;;" & Trim(denominazione) & ";" & Trim(indirizzo) & ";" & Trim(cap) & ";" & Trim(pIvaCfisc) & ";")


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike FIS_ADDART, the quantity is neither rounded nor checked for sign: a negative quantity
    ''' goes out on a 1021 line with its minus sign, formatted by Decimal.ToString.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
  ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal,
 Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try

            ListaComandi.WriteLine("1021;1;1;" & _
            reparto.ToString & ";;;" & _
            descrizione & ";" & _
            GestioneMatematica.stdFRM(prezzo) & ";" & _
            quantita.ToString)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes exactly the same lines as FIS_ADDSCOMAG for the same input, including the 1028; line
    ''' before an on-total variation.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try


            If variazione < 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("1028;")
                End If
                ListaComandi.WriteLine("1025;2;1;;" & GestioneMatematica.stdFRM(-variazione))
            ElseIf variazione > 0 Then
                If suTotale Then
                    ListaComandi.WriteLine("1028;")
                End If
                ListaComandi.WriteLine("1025;4;1;;" & GestioneMatematica.stdFRM(variazione))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Uses only the plain-cash form from FIS_CLOSE: there are no card or BANCOMAT variants, no
    ''' line for a zero cash amount and no configured extra command. Then the file is closed.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try


            If _PAGTICKET > 0 Then
                ListaComandi.WriteLine("1030;6;1;BUONO PASTO;" & GestioneMatematica.stdFRM(_PAGTICKET))
            End If

            If _PAGCONTANTE > 0 Then

                ' Example: a total of 50 paid with 50 cash gives 1030;1;1; with no amount, while
                ' 40 cash plus 20 credit on a total of 50 sums to 60 and so takes the form with
                ' stdFRM(40).
                If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then

                    ListaComandi.WriteLine("1030;1;1;")

                Else
                    ListaComandi.WriteLine("1030;1;1;;" & GestioneMatematica.stdFRM(_PAGCONTANTE))
                End If

            End If

            If _PAGCREDITO > 0 Then

                ListaComandi.WriteLine("1030;5;1;")

            End If


            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Non Fiscale"

    ''' <summary>
    ''' Starts a non-fiscal slip in a new file. The 1320 here is paired with the 1321 that
    ''' NFIS_CLOSE writes, and the heading row begins with '.', the same convention NFIS_FREEROW
    ''' applies to rows with leading spaces.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()


            '//comando che attiva le funzioni della stampante non fiscale
            ListaComandi.WriteLine("1320")
            ListaComandi.WriteLine("112;;0;1;1")
            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("112;.                             EURO;0;1;1")
                Case Else
                    ListaComandi.WriteLine("112;.                 EURO;0;1;1")
            End Select


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two rows per article: first "quantity X unit price", left aligned; then the
    ''' description in 26 (or 14) columns followed by the line amount right aligned in 10, which
    ''' fills 36 (or 24) exactly. A 30-character description on the wide layout is cut to 26.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
 ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
 Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try


            Dim RIGA As String


            Select Case _RULLO
                Case Is >= 80
                    RIGA = UniformaStringa(quantita.ToString() + " X " + GestioneMatematica.stdFRM(prezzo), 36)
                    ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")

                    RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                Case Else
                    RIGA = UniformaStringa(quantita.ToString() + " X " + GestioneMatematica.stdFRM(prezzo), 24)
                    ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")

                    RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one row. variazione reaches stdFRM with its sign intact, unlike FIS_ADDSCOMAG, and
    ''' zero prints nothing. The narrow labels are at most 13 characters, so they fit the 14-column
    ''' slot.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim RIGA As String
        Try
            Dim descrizione As String
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale Then
                            descrizione = "Sconto su totale"
                        Else
                            descrizione = "Sconto"
                        End If
                        RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizione = "Maggiorazione su totale"
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            descrizione = "Sco. su tot."
                        Else
                            descrizione = "Sconto"
                        End If
                        RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizione = "Magg. su tot."
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the slip opened by NFIS_OPEN with the total, the optional change rows, the order number
    ''' and a fixed farewell, then writes 1321, the drawer command and closes the file, in that
    ''' order.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try


            Dim RIGA As String = ""
            ' TOTALE
            Select Case _RULLO
                Case Is >= 80

                    ' The label literal is padded by hand instead of through UniformaStringa, so
                    ' changing its text means keeping its length. The third field is 8 here,
                    ' unlike the 0 of ordinary rows.
                    RIGA = "TOTALE EURO               " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";8;1;1")
                    ' The change rows appear only when SET_CLASS derived a positive change.
                    ' CONTANTE prints total plus change, which is all payments together: a total
                    ' of 18.40 with change of 1.60 prints 20.00.
                    If _RESTOCALCOLATO > 0 Then
                        RIGA = "CONTANTE                  " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                        '  // RESTO
                        RIGA = "RESTO                     " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    End If

                    ' The order row is printed only for positive numbers and is preceded by a
                    ' blank row.
                    If numeroOrdinazione > 0 Then
                        ListaComandi.WriteLine("112;;0;1;1")
                        RIGA = "ORDINAZIONE : " & numeroOrdinazione
                        ListaComandi.WriteLine("112;" & UniformaStringa(RIGA, 36, True) & ";0;1;1")
                    End If

                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;*****  ARRIVEDERCI E GRAZIE!   *****;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    '  // TOTALE
                    RIGA = "TOTALE EURO   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    ListaComandi.WriteLine("112;" & RIGA & ";8;1;1")
                    If _RESTOCALCOLATO > 0 Then
                        RIGA = "CONTANTE      " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")
                        '    // RESTO
                        RIGA = "RESTO         " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")
                    End If

                    If numeroOrdinazione > 0 Then
                        ListaComandi.WriteLine("112;;0;1;1")
                        RIGA = "ORDINAZIONE : " & numeroOrdinazione
                        ListaComandi.WriteLine("112;" & UniformaStringa(RIGA, 24, True) & ";0;1;1")
                    End If
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;  ARRIVEDERCI E GRAZIE!;0;1;1")
                    ListaComandi.WriteLine("112;;0;1;1")
            End Select

            ' //comando che disattiva le funzioni della stampante non fiscale
            ListaComandi.WriteLine("1321")
            ' The drawer command comes after 1321, outside the 1320/1321 block, and before the
            ' file is closed.
            FUNZ_OPENCASS()

            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A self-contained job: it opens its own file, writes a framed block inside 1320/1321 with
    ''' _DESCRESIDUOBP left aligned and _RESIDUOBP right aligned followed by " EURO", then closes.
    ''' Calling it mid-job replaces the shared writer, so the interrupted job's later writes hit a
    ''' closed writer.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()


            '  //comando che attiva le funzioni della stampante non fiscale
            ListaComandi.WriteLine("1320")

            Select Case _RULLO
                Case Is >= 80
                    With ListaComandi
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(_DESCRESIDUOBP, 36, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 36, False) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 36, True) & ";0;1;1")
                    End With
                Case Else
                    With ListaComandi
                        .WriteLine("112;;0;1;1")
                        ' The arrow row is cut to the 24-column width by UniformaStringa.
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(_DESCRESIDUOBP, 24, True) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO", 24, False) & ";0;1;1")
                        .WriteLine("112;;0;1;1")
                        .WriteLine("112;" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 24, True) & ";0;1;1")

                    End With

            End Select

            ''    //comando che disattiva le funzioni della stampante non fiscale
            ListaComandi.WriteLine("1321")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a free-text row. It is used directly and also by FIS_CLOSE and by every header and
    ''' footer loop, and the row is padded or cut to the paper width, left aligned.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim RIGA As String

        Try


            Select Case _RULLO
                Case Is >= 80
                    RIGA = UniformaStringa(stringa, 36, True)
                Case Else
                    RIGA = UniformaStringa(stringa, 24, True)
            End Select

            ' A row that starts with a space but has other text gets its first character replaced
            ' by '.': "   TITLE" becomes ".  TITLE". An all-blank row is left untouched, so blank
            ' rows stay blank.
            If (Mid(RIGA, 1, 1) = " ") Then
                For i As Integer = 2 To Len(RIGA)
                    If Mid(RIGA, i, 1) <> " " Then
                        RIGA = "." + Mid(RIGA, 2)
                        Exit For
                    End If
                Next
            End If

            ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Writes only the cut command; it does not close the file.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try

            FUNZ_CUT()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file but, unlike NFIS_OPEN, writes no 1320 line. The header is split on CR and
    ''' LF is removed from each piece, so CRLF and CR-only input both give one row per line; each
    ''' row is centred and then passed through NFIS_FREEROW.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try


            COM_OPEN()

            Select Case _RULLO
                Case Is >= 80
                    Dim righeIntestazione() As String = intestazioneProspetto.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        ' Centred rows start with spaces, so NFIS_FREEROW turns their first
                        ' character into '.'. An empty header line becomes an all-blank row and
                        ' stays blank, and NFIS_FREEROW cuts each row to the paper width.
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;.                             EURO;0;1;1")

                Case Else

                    Dim righeIntestazione() As String = intestazioneProspetto.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                    ListaComandi.WriteLine("112;.                 EURO;0;1;1")

            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Produces the same two rows as NFIS_ADDART for the same input.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim RIGA As String
        Try

            Select Case _RULLO
                Case Is >= 80
                    RIGA = UniformaStringa(quantita.ToString() + " X " + GestioneMatematica.stdFRM(prezzo), 36)
                    ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")

                    RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                Case Else
                    RIGA = UniformaStringa(quantita.ToString() + " X " + GestioneMatematica.stdFRM(prezzo), 24)
                    ListaComandi.WriteLine("112;" & RIGA & ";0;1;1")

                    RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA & ";0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Produces the same single row as NFIS_ADDSCOMAG, sign included.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim RIGA As String
        Try
            Dim descrizione As String
            Select Case _RULLO
                Case Is >= 80
                    If variazione < 0 Then
                        If suTotale Then
                            descrizione = "Sconto su totale"
                        Else
                            descrizione = "Sconto"
                        End If
                        RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizione = "Maggiorazione su totale"
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale Then
                            descrizione = "Sco. su tot."
                        Else
                            descrizione = "Sconto"
                        End If
                        RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    ElseIf variazione > 0 Then
                        If suTotale Then
                            descrizione = "Magg. su tot."
                        Else
                            descrizione = "Maggiorazione"
                        End If
                        RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Unless nascondiTotale is set, prints a dashed rule and the TOTALE row taken from
    ''' _TOTALESCONTRINO. It then writes the footer, centred like the header, followed by ten blank
    ''' rows, the cut and the file close.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try


            Dim RIGA As String = ""


            Select Case _RULLO
                Case Is >= 80
                    If nascondiTotale = False Then
                        ListaComandi.WriteLine("112;;0;1;1")
                        ListaComandi.WriteLine("112;------------------------------------;0;1;1")
                        ' "TOTALE" padded to 26 plus a 10-column amount fills the 36-column row,
                        ' lining up with the article rows; the narrow layout uses 14 plus 10.
                        RIGA = UniformaStringa("TOTALE", 26) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";8;1;1")
                        ListaComandi.WriteLine("112;;0;1;1")
                        ListaComandi.WriteLine("112;;0;1;1")

                    End If
                    Dim righeIntestazione() As String = codaProspetto.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    If nascondiTotale = False Then
                        ListaComandi.WriteLine("112;;0;1;1")
                        ListaComandi.WriteLine("112;------------------------;0;1;1")
                        RIGA = UniformaStringa("TOTALE", 14) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                        ListaComandi.WriteLine("112;" + RIGA + ";8;1;1")
                        ListaComandi.WriteLine("112;;0;1;1")
                        ListaComandi.WriteLine("112;;0;1;1")
                    End If
                    Dim righeIntestazione() As String = codaProspetto.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
            End Select

            ' Ten blank rows come before the cut, and the count is the same for both paper widths.
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")

            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file and writes the centred header rows the same way as NFIS_OPENPROS, but
    ''' without the EURO heading and without 1320.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try

            COM_OPEN()
            Select Case _RULLO
                Case Is >= 80
                    Dim righeIntestazione() As String = intestazioneComanda.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    Dim righeIntestazione() As String = intestazioneComanda.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Writes one row per item with no price: the description in 26 (or 14) columns, then " X "
    ''' plus the quantity formatted by stdFRM, right aligned in 10.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal,
 ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal,
 ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim RIGA As String
        Try

            Select Case _RULLO
                Case Is >= 80
                    RIGA = UniformaStringa(descrizione, 26) & UniformaStringa(" X " + GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
                Case Else
                    RIGA = UniformaStringa(descrizione, 14) & UniformaStringa(" X " + GestioneMatematica.stdFRM(quantita), 10, False)
                    ListaComandi.WriteLine("112;" + RIGA + ";0;1;1")
            End Select

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        '//variazioni a comanda non presenti
    End Sub

    ''' <summary>
    ''' Follows the pattern of NFIS_CLOSEPROS without a total: two blank rows, the centred footer
    ''' and one blank row, then the ten blank rows, the cut and the file close.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try




            Select Case _RULLO
                Case Is >= 80
                    ListaComandi.WriteLine("112;;0;1;1")

                    ListaComandi.WriteLine("112;;0;1;1")
                    Dim righeIntestazione() As String = codaComanda.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 36))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
                Case Else
                    ListaComandi.WriteLine("112;;0;1;1")

                    ListaComandi.WriteLine("112;;0;1;1")
                    Dim righeIntestazione() As String = codaComanda.Split(vbCr)
                    For i As Integer = 0 To UBound(righeIntestazione, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righeIntestazione(i), vbLf, ""), 24))
                    Next
                    ListaComandi.WriteLine("112;;0;1;1")
            End Select

            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")
            ListaComandi.WriteLine("112;;0;1;1")

            FUNZ_CUT()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "Display"

    ''' <summary>
    ''' Writes customer-display text into the currently open file. It does not open one, so a job
    ''' must be open and not yet closed.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try


            Dim stringaAllineata As String
            Dim r1 As String
            Dim r2 As String

            Select Case _DISPLAYSIZE
                Case 20

                    ' The message is forced to 40 characters and split at column 20, so a
                    ' 25-character message puts its last 5 characters on row 2, and anything past
                    ' 40 is dropped.
                    stringaAllineata = UniformaStringa(messaggio, 40)

                    r1 = Mid(stringaAllineata, 1, 20)
                    r2 = Mid(stringaAllineata, 21, 20)

                    '************* 1a riga
                    ListaComandi.WriteLine("212;1;" & r1)
                    '************ 2a riga
                    ListaComandi.WriteLine("212;2;" & r2)
                Case 16
                    ' The 16-column display gets only one row, and text beyond 16 characters is
                    ' lost.
                    stringaAllineata = UniformaStringa(messaggio, 16)
                    ListaComandi.WriteLine("212;1;" & stringaAllineata)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Pads or cuts each row to exactly the display width before joining them, so DISP_LOAD's split
    ''' at column 20 falls exactly between the two rows. On a 16 display r2 stays empty, so only the
    ''' first row is shown.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim r1 As String
        Dim r2 As String

        Try
            r1 = ""
            r2 = ""

            Select Case _DISPLAYSIZE
                Case 20

                    Dim n As Integer

                    ' Same effect as UniformaStringa(primaRiga, 20): a 25-character first row is
                    ' cut to 20 and never spills into row 2.
                    n = Len(primaRiga)
                    If n >= 20 Then
                        r1 = Mid(primaRiga, 1, 20)
                    Else
                        r1 = primaRiga + Space(20 - Len(primaRiga))
                    End If
                    n = Len(secondaRiga)
                    If n >= 20 Then
                        r2 = Mid(secondaRiga, 1, 20)
                    Else
                        r2 = secondaRiga + Space(20 - Len(secondaRiga))

                    End If
                Case 16

                    Dim n As Integer
                    n = Len(primaRiga)
                    If n >= 16 Then
                        r1 = Mid(primaRiga, 1, 16)
                    Else
                        r1 = primaRiga + Space(16 - Len(primaRiga))
                    End If
            End Select


            Call DISP_LOAD(r1 + r2)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' On a 20 display the two 20-character halves become row 1 with "TOTALE:" and the total, and
    ''' row 2 with "RESTO:" and the change from SET_CLASS. Each label is 10 characters and each
    ''' amount is right aligned in 10; the 16 display shows only the total.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try


            Dim r1 As String = ""
            Select Case _DISPLAYSIZE
                Case 20

                    r1 = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

                Case 16
                    r1 = "TOTAL:" & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)

            End Select

            Call DISP_LOAD(r1)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "Funzioni Varie"

    ''' <summary>
    ''' Writes a fixed pair of lines into the open file; like the other FUNZ methods, it neither
    ''' opens nor closes a file.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try


            ListaComandi.WriteLine("1070;1")
            ListaComandi.WriteLine("1081")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two fixed pairs of lines, each ending with 1081 as in FUNZ_RPTX.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("1080;1")
            ListaComandi.WriteLine("1081")

            ListaComandi.WriteLine("1080;10")
            ListaComandi.WriteLine("1081")

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' A non-blank configured command replaces the default 1029;1 and is written verbatim. FIS_OPEN
    ''' and NFIS_CLOSE call this, so it needs an open file.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try


            If Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_ComandoAlternativoAperturaCassetto.Trim() = "" Then
                ListaComandi.WriteLine("1029;1")
            Else
                ListaComandi.WriteLine(Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_ComandoAlternativoAperturaCassetto)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes 115 unless the setting disables it, in which case a cut produces no line at all.
    ''' </summary>
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

            If Libreria_Impostazioni._VG_REGISTRATORI_OLIVETTI_disabilitaComandoTaglierina115 = False Then
                ListaComandi.WriteLine("115")
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Always returns an empty string, since nothing is assigned in the Try block.
    ''' </summary>
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim nScontrino As String = ""
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return nScontrino
    End Function


    ''' <summary>
    ''' Always returns -1.
    ''' </summary>
    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String,
  ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim tipologia As Integer = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try

        Return tipologia
    End Function

    ''' <summary>
    ''' Returns exactly lun characters. Longer input keeps its first lun characters, and shorter
    ''' input is padded with spaces on the right when allSin is True (left aligned) or on the left
    ''' when False (right aligned), so "ABC" with lun 6 gives "ABC   " or "   ABC".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If allSin Then
                    ris = str & Space(lun - Len(str))
                Else
                    ris = Space(lun - Len(str)) & str
                End If
            End If
            Return ris
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Cuts the first line out of stringaLavoro: it scans from start to the first CR, returns the
    ''' text from position 1 up to that CR, and leaves stringaLavoro holding what follows it. "AB"
    ''' &amp; vbCr &amp; "CD" returns "AB" and leaves "CD"; with no CR the whole string is returned
    ''' and stringaLavoro becomes empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        ' toglie dalla stringa_lavoro affiu' del lf

        While ((Mid(stringaLavoro, start, 1) <> vbCr) _
                        And (start < Len(stringaLavoro)))
            start = start + 1
        End While
        Dim linea As String

        If (Mid(stringaLavoro, start, 1) = vbCr) Then
            linea = Mid(stringaLavoro, 1, start - 1)
        Else
            linea = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return linea
    End Function


    ''' <summary>
    ''' Text at least lun long is cut to lun, and an empty string becomes lun spaces; otherwise half
    ''' the shortfall goes on the left. CInt rounds that half to even, so shortfalls of 3 and of 5
    ''' both give 2 leading spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim ris As String = ""
        Try
            If Len(str) >= lun Then
                ris = Mid(str, 1, lun)
            Else
                If (Len(str) = 0) Then
                    ris = Space(lun)
                Else
                    Dim append As Integer = CInt((lun - Len(str)) / 2)

                    ris = Space(append) & str
                    ris = ris & Space(lun - Len(str))
                End If
            End If
            Return ris
        Catch ex As Exception
            Throw ex
        End Try

    End Function

End Class
