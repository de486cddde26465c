''' <summary>
''' Writes receipts, invoices, non-fiscal slips, summaries, kitchen orders and display messages as
''' text lines into a numbered file in a configured folder. SET_CLASS first loads totals, payments,
''' tax codes and a footer table into fields. An OPEN method (FIS_OPEN, DOC_OPEN, NFIS_OPEN,
''' NFIS_OPENPROS, NFIS_OPENCMDA) creates the file through COM_OPEN, the ADD methods append lines to
''' the shared StreamWriter, and the matching CLOSE method writes totals and footer and closes the
''' writer through COM_CLOSE. Fiscal-mode lines are numbered command records whose fields are joined
''' with cS. The other modes write fixed-width text built by UniformaStringa and CentraStringa.
''' </summary>
Public Class FIS_DATAPROCESS
    Implements InterfacciaGenerale

    ''' <summary>
    ''' The one writer that all output methods append to. It is Nothing until the first COM_OPEN, so
    ''' calling an ADD, display or FUNZ method before any OPEN method throws a
    ''' NullReferenceException.
    ''' </summary>
    Private ListaComandi As System.IO.StreamWriter
    ''' <summary>
    ''' COM_OPEN replaces this value each time it runs. It is joined to _PERCORSO by plain
    ''' concatenation, so _PERCORSO must already end with a path separator.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_001.txt"

    'STRINGHE CARATTERI DI CONTROLLO STAMPANTE
    Private Const cS As Char = ChrW(127)
    ''' <summary>
    ''' cS goes between the fields of a fiscal command line, as in 1, description, 1000, cents,
    ''' department. cS2 follows the code 17 before the row index, and appears three times at the end
    ''' of each 30 line in NFIS_RESBP.
    ''' </summary>
    Private Const cS2 As String = ChrW(127) & ChrW(127)    'GRASSETTO EU
    ''' <summary>
    ''' cS3 to cS8 are appended as line endings. Some writes differ only in which one they use: cS3
    ''' after article lines, cS6 after a discount on total, cS7 after the cash payment and after
    ''' blank numbered rows.
    ''' </summary>
    Private Const cS3 As String = ""    'ESCAPE GRASSETTO US
    Private Const cS4 As String = ""    'AVANZO CUT EU
    Private Const cS5 As String = ""    'AVANZO CUT NORMALE
    Private Const cS6 As String = ""    'AVANZO 1 RIGA
    Private Const cS7 As String = ""    'AVANZO 2 RIGHE
    Private Const cS8 As String = ""    'AVANZO 3 RIGHE

    'DIMENSIONI CARATTERI
    Private Const cS9 As String = ""    'FONT LARGE

    'VARIABILI DI CLASSE
    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Printed as the total by DOC_CLOSE, NFIS_CLOSE, NFIS_CLOSEPROS and DISP_LOADTOTRES, and
    ''' subtracted from the payments when SET_CLASS derives the change.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' Each of these three payment fields that is above zero produces its own payment line in
    ''' FIS_CLOSE. Their sum feeds _RESTOCALCOLATO.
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
    ''' <summary>
    ''' The folder prefix that COM_OPEN searches for free file numbers and writes into.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0

    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0

    ''' <summary>
    ''' If either of these two fields is not empty, FIS_CLOSE adds a blank row, the tax code rows
    ''' and the rows of _TABSCOPARLANTE.
    ''' </summary>
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""

    ''' <summary>
    ''' Read through its column "RIGA". It must hold a table before DOC_CLOSE runs, and before
    ''' FIS_CLOSE runs with a VAT number or fiscal code set, because both call Select on it.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing

    ''' <summary>
    ''' Printed only by NFIS_RESBP: the description above, the amount below it.
    ''' </summary>
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Set only by SET_CLASS. It is never negative. NFIS_CLOSE and DISP_LOADTOTRES read it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""

    Private _TOTALE_COMPLESSIVO As Decimal = 0

    ''' <summary>
    ''' Copies every argument into its field and derives the change. It must run before any close or
    ''' display method that prints totals, because those read only these fields. The POTS argument
    ''' is stored in _STOP.
    ''' </summary>
    Public Sub SET_CLASS( _
        ByVal VARIAZIONESUTOT As Decimal, _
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
        ByVal TABSCOPARLANTE As DataTable, _
        ByVal RESIDUOBP As Decimal, _
        ByVal DESCRESIDUOBP As String, _
        ByVal FORMAPAGAMENTO_DESCRIZIONE As String, _
        ByVal FORMAPAGAMENTO_CODICE As String, _
        ByVal TOTALE_COMPLESSIVO As Decimal) _
        Implements InterfacciaGenerale.SET_CLASS
        Try
            Me._VARIAZIONESUTOT = VARIAZIONESUTOT
            Me._TOTALESCONTRINO = TOTALESCONTRINO
            Me._PAGTICKET = PAGTICKET
            Me._PAGCREDITO = PAGCREDITO
            Me._PAGCONTANTE = PAGCONTANTE
            Me._RESTOTICKET = RESTOTICKET
            Me._SCONTRINOFINALE = SCONTRINOFINALE
            Me._MISURATORE = MISURATORE
            Me._NONFISCALE = NONFISCALE
            Me._BAUD = BAUD
            Me._PARITA = PARITA
            Me._DATO = DATO
            Me._STOP = POTS
            Me._PORTA = PORTA
            Me._FLUSSO = FLUSSO
            Me._PERCORSO = PERCORSO
            Me._RULLO = RULLO

            Me._DISPLAYSIZE = DISPLAYSIZE
            Me._DISPLAYRIGHE = DISPLAYRIGHE

            Me._PARTITAIVA = PARTITAIVA
            Me._CODICEFISCALE = CODICEFISCALE

            Me._TABSCOPARLANTE = TABSCOPARLANTE

            Me._RESIDUOBP = RESIDUOBP
            Me._DESCRESIDUOBP = DESCRESIDUOBP

            ' Change is everything paid minus the total. For example, credit 0, ticket 5.00 and
            ' cash 20.00 against a total of 22.50 give 2.50.
            Me._RESTOCALCOLATO = (Me._PAGCREDITO + Me._PAGTICKET + Me._PAGCONTANTE) - Me._TOTALESCONTRINO
            ' Underpayment clamps the change to zero. For example, 10.00 paid against 22.50 gives
            ' -12.50, stored as 0, so NFIS_CLOSE prints no CONTANTE/RESTO lines.
            If Me._RESTOCALCOLATO < 0 Then
                Me._RESTOCALCOLATO = 0
            End If

            Me._FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            Me._FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE

            Me._TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns FR, which stays 0 because the Try block holds no statements.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim FR As Integer = 0

        Try
            'INSERIRE QUESTA DOVE NECESSARIO PER VERIFICARE L'AVVENUTA CHIUSURA DEL DOCUMENTO CALSSE
        Catch ex As Exception
            Throw ex
        End Try

        Return FR
    End Function

    ''' <summary>
    ''' Picks the first file number not already present in _PERCORSO. For example, if
    ''' Scontrino_001.txt and Scontrino_002.txt exist, the output goes to Scontrino_003.txt. The
    ''' "000" format keeps at least three digits, so 1000 becomes Scontrino_1000.txt.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            Dim NMAX As Integer = 1
            Me.NOME_FILE = "Scontrino_" + Format(NMAX, "000") + ".txt"
            Do While System.IO.File.Exists(Me._PERCORSO & Me.NOME_FILE) = True
                NMAX = NMAX + 1
                Me.NOME_FILE = "Scontrino_" + Format(NMAX, "000") + ".txt"
            Loop

            ' Releases a writer left over from an earlier document before replacing it. Opening a
            ' document while another is still open ends the first one's output.
            If Me.ListaComandi IsNot Nothing Then Me.ListaComandi.Dispose()
            ' Append mode is passed, but the loop has already chosen a name that does not exist,
            ' so a new file is created.
            Me.ListaComandi = New System.IO.StreamWriter(Me._PERCORSO & Me.NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The field keeps pointing at the closed writer. Any write after this throws
    ''' ObjectDisposedException until the next COM_OPEN. A second COM_CLOSE with no open in between
    ''' runs Close and Dispose on an already closed writer.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            Me.ListaComandi.Close()
            Me.ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Starts a fiscal receipt only by creating a new output file. Article, variation and payment
    ''' lines follow through FIS_ADDART, FIS_ADDSCOMAG and FIS_CLOSE.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements Interfacciagenerale.FIS_OPEN
        Try
            Call Me.COM_OPEN()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal barcode As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIva As Decimal, _
        Optional ByVal rigaMultipla As Boolean = True) _
        Implements Interfacciagenerale.FIS_ADDART
        Try
            ' A negative quantity writes nothing at all. Zero still writes the article line and,
            ' because 0 differs from 1, the quantity line too.
            If quantita >= 0 Then
                ' The line amount is sent in whole cents. For example, a prezzoPerQuantita of 3.50
                ' becomes "350" after passing through stdRND and being multiplied by 100.
                Dim prezzocent As String = Format(stdRND(prezzoPerQuantita) * 100, "0")
                'RIGA ARTICOLO
                ListaComandi.WriteLine("1" & cS & UniformaStringa(descrizione, 16) & cS & "1000" & cS & prezzocent & cS & reparto.ToString & cS3)
                ' Only quantities other than 1 get the extra 24 line showing unit price and
                ' quantity, such as "1.20 X 3.00".
                If quantita <> 1 Then
                    'QUANTITA X PREZZO
                    ListaComandi.WriteLine("24" & cS & Format(stdRND(prezzo), "0.00") & " X " & Format(stdRND(quantita), "0.00") & cS8)
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The sign of variazione picks the branch. Negative is written as a discount, positive as a
    ''' surcharge, and zero writes nothing.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            'variazione e  negativa ? note negative = sconto
            If variazione < 0 Then
                'singolo
                'cS2 = stampa grassetto
                'cS7 = stampa 2 righe
                If suTotale Then
                    ' The discount is negated before conversion to cents, so a variazione of -1.50
                    ' is written as "150".
                    ListaComandi.WriteLine("" & Format(-stdRND(variazione) * 100, "0") & cS6)   'sconto su totale
                Else
                    ListaComandi.WriteLine("" & Format(-stdRND(variazione) * 100, "0") & cS3)   'sconto  su singolo
                End If

            ElseIf variazione > 0 Then
                'singolo
                'cS2 = stampa grassetto
                'cS7 = stampa 2 righe
                If suTotale Then    'maggiorazione su totale
                    ' A surcharge uses the same 1 command as an article line, with a fixed text
                    ' and 1000. The total form has no department field. The single form writes
                    ' Reparto, which is "-1" when the caller omits it.
                    ListaComandi.WriteLine("1" & cS & "Magg. su tot." & cS & "1000" & cS & "" & Format(stdRND(variazione) * 100, "0") & cS3)
                Else
                    'maggiorazione singolo
                    ListaComandi.WriteLine("1" & cS & "Magg. su singolo" & cS & "1000" & cS & Format(stdRND(variazione) * 100, "0") & cS & Reparto.ToString & cS3)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Index numbers the 17 rows one after another across both blocks. For example, order 12, extra
    ''' text, a VAT number and two table rows produce rows 1 order, 2 extra, 3 blank, 4 blank, 5
    ''' VAT, 6 and 7 table rows. It is reset before the payments.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements Interfacciagenerale.FIS_CLOSE
        Try
            Dim Index As Integer = 1

            ' righeAggiuntive must not be Nothing, because Trim is called on it here and again
            ' below.
            If numeroOrdinazione > 0 Or righeAggiuntive.Trim <> "" Then
                If numeroOrdinazione > 0 Then
                    'numero ordinazione
                    ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS & "ORDINAZIONE : " & numeroOrdinazione & cS6)
                    Index += 1
                End If
                If righeAggiuntive.Trim <> "" Then
                    'righe aggiuntive
                    ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS & righeAggiuntive & cS6)
                    Index += 1
                End If
                'riga  vuota
                ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS7)
                Index += 1
            End If


            If Me._PARTITAIVA <> "" Or Me._CODICEFISCALE <> "" Then
                'riga  vuota
                ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS7)
                Index += 1
                If Me._PARTITAIVA <> "" Then
                    ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS & "PARTITA IVA: " & _PARTITAIVA & cS6)
                    Index += 1
                End If
                If Me._CODICEFISCALE <> "" Then
                    ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS & "CODICE FISC: " & _CODICEFISCALE & cS6)
                    Index += 1
                End If

                ' Footer rows from the table are printed only inside this tax-code block. With no
                ' VAT number or fiscal code, the table is not read.
                Dim dr() As DataRow = Me._TABSCOPARLANTE.Select()
                If dr.Length > 0 Then
                    Dim r As DataRow
                    For Each r In dr
                        ListaComandi.WriteLine("17" & cS2 & Index.ToString & cS & r("RIGA") & cS6)
                        Index += 1
                    Next

                End If
            End If

            'SEZIONE PAGAMENTI
            Index = 1

            ' Payment amounts go to cents directly from the stored fields, without the stdRND call
            ' used for articles.
            If Me._PAGTICKET > 0 Then
                'CHIUSURA TICKET RISTORANTE ---> tagli non fiscali  
                ListaComandi.WriteLine("14" & cS & Format(Me._PAGTICKET * 100, "0") & cS3)
            End If
            If Me._PAGCREDITO > 0 Then
                'CHIUSURA TICKET RISTORANTE ---> tagli fiscali  
                ListaComandi.WriteLine("")
            End If
            ' The cash payment is the command 2 with field 1, then cents. For example, 20.00
            ' becomes "2000".
            If Me._PAGCONTANTE > 0 Then
                ListaComandi.WriteLine("2" & cS & "1" & cS & Format(Me._PAGCONTANTE * 100, "0") & cS7)
            End If


            ' FIS_CLOSE ends the file itself, so the caller must not call COM_CLOSE after it.
            Call Me.COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file and writes the invoice header at 32 columns. Articles added with DOC_ADDART
    ''' follow it, and DOC_CLOSE ends it.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, _
                        ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        ' Now.Date has a midnight time, and converting such a Date to String in VB yields only the
        ' date part in the current culture's format.
        Dim dataFattura As String = Now.Date

        Try
            Call COM_OPEN()
            With ListaComandi
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("" & UniformaStringa("FATTURA", 32) & cs3)
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("" & UniformaStringa("NUMERO : " & numeroFattura, 32) & cs3)
                ListaComandi.WriteLine("" & UniformaStringa("DEL :    " & dataFattura, 32) & cs3)
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("" & UniformaStringa("DESTINATARIO :", 32) & cs3)
                ListaComandi.WriteLine("" & UniformaStringa(Trim(denominazione), 32) & cs3)
                ListaComandi.WriteLine("" & UniformaStringa(Trim(indirizzo), 32) & cs3)
                ListaComandi.WriteLine("" & UniformaStringa(Trim(cap), 32) & cs3)

                ' The VAT number is printed when present. The fiscal code is used only when
                ' partitaIva equals "".
                Dim codice As String = partitaIva
                If codice = "" Then
                    codice = codiceFiscale
                End If

                ListaComandi.WriteLine("" & UniformaStringa(Trim(codice), 32) & cs3)
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32) & cs3)
                ListaComandi.WriteLine("" & UniformaStringa("------------------------------", 32) & cs3)
                ListaComandi.WriteLine("")


                ' The label is 28 spaces plus EURO, exactly 32 characters, so EURO sits at the
                ' right edge above the 10-wide amount column.
                ListaComandi.WriteLine("" & UniformaStringa("                            EURO", 32) & cs3)
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two rows: "quantity X price" padded to 32, then the description fit to 26 followed by
    ''' the line amount right-aligned in 10. For example, "ACQUA" with 3 gives the description
    ''' padded to 26 and then "      3.00".
    ''' </summary>
    Public Sub DOC_ADDART( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIVA As Decimal, _
        Optional ByVal rigaMultipla As Boolean = True) _
        Implements Interfacciagenerale.DOC_ADDART
        Try
            Dim riga As String

            riga = Me.UniformaStringa(quantita.ToString & " X " & stdRND(prezzo).ToString, 32)
            ListaComandi.WriteLine("" & riga & cS3)
            riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("" & riga & cS3)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Unlike FIS_ADDSCOMAG, the amount is not negated before formatting, so a discount keeps its
    ''' minus sign. A variazione of zero writes nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            If variazione < 0 Then
                'riga sconto
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Sconto su totale"
                Else
                    descrizione = "Sconto"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & riga & cS3)
            ElseIf variazione > 0 Then
                'riga maggiorazione
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Maggiorazione su totale"
                Else
                    descrizione = "Maggiorazione"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & riga & cS3)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the closing separator, the footer table rows, the total, and the date and time, then
    ''' the drawer line, and closes the file.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            Dim dataFattura As String
            Dim oraFattura As String
            Dim dr() As DataRow
            Dim riga As DataRow
            Dim strtot As String

            Dim data As Date = Now
            dataFattura = data.Date
            ' Hour and minute are not zero-padded, so 9:05 prints as "9:5".
            oraFattura = Now.Hour & ":" & Now.Minute

            With ListaComandi
                ' The 40-dash string is cut to 32 by UniformaStringa.
                .WriteLine("" & UniformaStringa("----------------------------------------", 32) & cS3)

                dr = Me._TABSCOPARLANTE.Select()
                If dr.Length > 0 Then
                    For Each riga In dr
                        ListaComandi.WriteLine("" & UniformaStringa(riga("RIGA"), 32) & cS3)
                    Next
                End If


                ' The label takes 22 columns and the amount is right-aligned in 10, so the total
                ' row is 32 wide.
                strtot = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                .WriteLine("" & strtot & cS3)

                .WriteLine("")
                .WriteLine("" & UniformaStringa(dataFattura & "  " & oraFattura, 32) & cS3)
                .WriteLine("")
                .WriteLine("")
            End With
            'accodiamo vuota nell'emulazione file stampa
            ListaComandi.WriteLine("")

            ' FUNZ_OPENCASS writes through ListaComandi, so it must come before COM_CLOSE. After
            ' the close, the write would throw.
            Call FUNZ_OPENCASS()    'APRIRE CASSETTO IN COMANDA PROSPETTO
            Call COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file for a non-fiscal slip and writes the EURO column header. NFIS_ADDART and
    ''' NFIS_ADDSCOMAG add rows, and NFIS_CLOSE ends the slip.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            Call COM_OPEN()
            With ListaComandi
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("" & UniformaStringa("                            EURO", 32) & cs3)
            End With
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same two-row layout as DOC_ADDART: quantity and price at 32, then description 26
    ''' plus amount 10.
    ''' </summary>
    Public Sub NFIS_ADDART( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIva As Decimal, _
        Optional ByVal rigaMultipla As Boolean = True) _
        Implements Interfacciagenerale.NFIS_ADDART
        Try
            Dim riga As String

            riga = Me.UniformaStringa(quantita.ToString & " X " & stdRND(prezzo).ToString, 32)
            ListaComandi.WriteLine("" & riga & cS3)
            riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("" & riga & cS3)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same labels and widths as DOC_ADDSCOMAG, with the amount's sign kept and nothing written for
    ''' zero.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                'riga sconto
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Sconto su totale"
                Else
                    descrizione = "Sconto"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & riga & cS3)
            ElseIf variazione > 0 Then
                'riga maggiorazione
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Maggiorazione su totale"
                Else
                    descrizione = "Maggiorazione"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 26) & UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("" & riga & cS3)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints the total, cash and change when change was derived, the order number, and a greeting.
    ''' It then writes the drawer line and closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements Interfacciagenerale.NFIS_CLOSE
        Try
            Dim riga As String = ""
            Dim strTotale As String

            With ListaComandi
                riga = ""
                strTotale = UniformaStringa("TOTALE EURO", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                .WriteLine("" & strTotale & cS3)

                ' The cash shown is the total plus the change, which equals the full amount paid.
                ' For example, a total of 22.50 with change of 2.50 prints CONTANTE 25.00 and
                ' RESTO 2.50.
                If Me._RESTOCALCOLATO > 0 Then
                    riga = UniformaStringa("CONTANTE", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO + Me._RESTOCALCOLATO), 10, False)
                    .WriteLine("" & riga & cS3)
                    riga = UniformaStringa("RESTO", 22) & UniformaStringa(stdFRM(Me._RESTOCALCOLATO), 10, False)
                    .WriteLine("" & riga & cS3)
                End If

                ' The order row appears only for numbers above zero.
                If numeroOrdinazione > 0 Then
                    ListaComandi.WriteLine("")
                    riga = "ORDINAZIONE : " & numeroOrdinazione
                    .WriteLine("" & UniformaStringa(riga, 32) & cS3)
                End If
                .WriteLine("")
                .WriteLine("")
                .WriteLine("" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32) & cs3)
                .WriteLine("")
                .WriteLine("")
            End With

            'accodiamo vuota nell'emulazione file stampa
            ListaComandi.WriteLine("")

            ' The drawer line must be written before COM_CLOSE, for the same reason as in
            ' DOC_CLOSE.
            Call FUNZ_OPENCASS()    'APRIRE CASSETTO IN COMANDA PROSPETTO

            Call COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    'STAMPA RESIDUO BUONO PASTO NON FISCALE
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        ' Self-contained: it opens its own file and closes it. Calling it while another document
        ' is open disposes that document's writer in COM_OPEN.
        Try
            Call COM_OPEN()
            'controllo carattere fine pagina per stampa automatica su file(backdoor)
            ListaComandi.WriteLine("")

            With ListaComandi
                .WriteLine("")
                ' The residue block is framed by two identical 30 lines. The description and the
                ' amount are each fit to 36 columns.
                .WriteLine("30" & cS & "1" & cS & "1" & cS & ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>" & cS2 & cS2 & cS2)
                .WriteLine("")
                Dim STR As String = UniformaStringa(Me._DESCRESIDUOBP, 36) & cs3
                .WriteLine("" & STR)
                .WriteLine("")
                STR = UniformaStringa(stdFRM(Me._RESIDUOBP) & " EURO       ", 36) & cs3
                .WriteLine("" & STR)
                .WriteLine("")
                .WriteLine("30" & cS & "1" & cS & "1" & cS & ">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>" & cS2 & cS2 & cS2)
            End With

            'ACCODIAMO VUOTA NEL FILE
            ListaComandi.WriteLine("")


            Call COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line to the writer already open and creates no file, so an OPEN method must
    ''' precede it.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            'ACCODIAMO VUOTA NEL FILE
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every summary and kitchen-order row passes through here and is fit to 36. For example, a
    ''' 32-wide row built by UniformaStringa gets 4 trailing spaces, and a longer string is cut at
    ''' 36.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            'SE SI VUOLE PERSONALIZZARE LA STRINGA PER OPZIONI 1
            '    APPLICARE QUI TRAMITE PARAMETRO OPZIONI.

            'NON COMPATIBILE CON COMANDA PROSPETTO
            'SCRITTURA STRINGA LIBERA SENZA SUCCESSIVO RITORNO CARROZZINA
            Dim riga As String = UniformaStringa(stringa, 36)
            ListaComandi.WriteLine("" & riga & cS3)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line but does not close the file. COM_CLOSE or a CLOSE method must still end the
    ''' document.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            'NECESSARIO A SPECIFICARE LA FINE DI UNA  SCRITTURA LIBERA
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file and writes the header text one centred row per input line, then the EURO
    ''' column header. It is followed by NFIS_ADDARTPROS, NFIS_ADDSCOMAGPROS and NFIS_CLOSEPROS.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim r() As String
        Dim i As Integer
        Try
            Call COM_OPEN()
            ListaComandi.WriteLine("")

            'strutturazione prospetto come comanda, pero senza proprieta particolari
            r = intestazioneProspetto.Split(vbCrLf)
            ' Each piece has vbLf removed before centring, so no line-feed character reaches a
            ' row. It is then centred in 32 and written through NFIS_FREEROW.
            For i = 0 To UBound(r)
                NFIS_FREEROW(Me.CentraStringa(Replace(r(i), vbLf, ""), 32))
            Next i
            ListaComandi.WriteLine("")
            ' The header is written directly, not through NFIS_FREEROW, so it stays 32 wide plus
            ' cS3.
            ListaComandi.WriteLine("" & UniformaStringa("                            EURO", 32) & cS3)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The amounts here use stdFRM, and the description is fit to 22. With the 10-wide amount, the
    ''' row is 32 before NFIS_FREEROW widens it to 36.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIva As Decimal, _
        Optional ByVal rigaMultipla As Boolean = True) _
        Implements Interfacciagenerale.NFIS_ADDARTPROS
        Try
            'QUANTITA X PREZZO
            Dim riga As String
            riga = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 32)

            Call NFIS_FREEROW(riga)
            riga = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
            Call NFIS_FREEROW(riga)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' "Maggiorazione su tot." is 21 characters, so it fits the 22-column label. DOC_ADDSCOMAG's
    ''' "Maggiorazione su totale" has 23 characters and fits only because that layout allows 26.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            If variazione < 0 Then
                'riga sconto
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Sconto su totale"
                Else
                    descrizione = "Sconto"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(riga)
            ElseIf variazione > 0 Then
                'riga maggiorazione
                Dim descrizione As String
                If suTotale Then
                    descrizione = "Maggiorazione su tot."
                Else
                    descrizione = "Maggiorazione"
                End If
                Dim riga As String
                riga = UniformaStringa(descrizione, 22) & UniformaStringa(stdFRM(variazione), 10, False)
                Call NFIS_FREEROW(riga)
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' When nascondiTotale is True, the separator and total rows are skipped and only the centred
    ''' tail is printed. Either way, the file is closed at the end.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim strTotale As String
        Dim r() As String
        Dim i As Integer
        Try

            strTotale = ""
            If nascondiTotale = False Then
                ListaComandi.WriteLine("")
                ' The 40 dashes are cut to 36 by NFIS_FREEROW.
                NFIS_FREEROW("----------------------------------------")
                strTotale = UniformaStringa("TOTALE", 22) & UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
                NFIS_FREEROW(strTotale)
                ListaComandi.WriteLine("")
                ListaComandi.WriteLine("")
            End If
            'strutturazione prospetto come comanda, pero senza proprieta particolari
            r = codaProspetto.Split(vbCrLf)
            For i = 0 To UBound(r)
                NFIS_FREEROW(Me.CentraStringa(Replace(r(i), vbLf, ""), 32))
            Next i
            ListaComandi.WriteLine("")

            Call COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a new file for a kitchen order and writes the centred header rows. Unlike
    ''' NFIS_OPENPROS, there is no EURO header because order rows carry no prices.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim r() As String
        Dim i As Integer
        Try

            Call COM_OPEN()
            ListaComandi.WriteLine("")

            'strutturazione prospetto come comanda, pero senza proprieta particolari
            r = intestazioneComanda.Split(vbCrLf)
            For i = 0 To UBound(r)
                NFIS_FREEROW(Me.CentraStringa(Replace(r(i), vbLf, ""), 32))
            Next i
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a single row with no price: the description in 22 columns and " X quantity"
    ''' right-aligned in 10.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA( _
        ByVal reparto As Integer, _
        ByVal descrizione As String, _
        ByVal prezzo As Decimal, _
        ByVal quantita As Decimal, _
        ByVal prezzoPerQuantita As Decimal, _
        ByVal aliquotaIva As Decimal, _
        ByVal dedicata As Boolean, _
        Optional ByVal rigaMultipla As Boolean = True) _
        Implements Interfacciagenerale.NFIS_ADDARTCMDA
        Try
            'DEDICATA OPZIONALI NON UTILI
            Dim riga As String
            riga = UniformaStringa(descrizione, 22) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
            Call NFIS_FREEROW(riga)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
        'NON ESISTE SCONTO E MAGGIORAZIONE IN COMANDA CUCINA
    End Sub

    ''' <summary>
    ''' Writes two spacing lines, then the centred tail rows, and closes the file. No total is
    ''' printed.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim strTotale As String
        Dim r() As String
        Dim i As Integer
        Try

            strTotale = ""
            ListaComandi.WriteLine("")
            ListaComandi.WriteLine("")

            'strutturazione prospetto come comanda, pero senza proprieta particolari
            r = codaComanda.Split(vbCrLf)
            For i = 0 To UBound(r)
                Call NFIS_FREEROW(Me.CentraStringa(Replace(r(i), vbLf, ""), 32))
            Next i
            ListaComandi.WriteLine("")

            Call COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Display text is written as a 23 line into the same open file. It is fit to 32, so calling it
    ''' with no writer open throws.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            'CONTROLLARE CARATTERI FINE RIGO E A CAPO
            Dim riga As String = UniformaStringa(messaggio, 32)
            ListaComandi.WriteLine("23" & cS & riga & cS8)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each row is fit to exactly 16 characters, so the two together fill the 32 columns that
    ''' DISP_LOAD expects. For example, "TOTALE" becomes "TOTALE" followed by 10 spaces.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim riga1 As String = ""
        Dim riga2 As String = ""
        Dim lun As Integer
        Try

            lun = Len(primaRiga)
            If lun >= 16 Then
                riga1 = Mid(primaRiga, 1, 16)
            Else
                riga1 = primaRiga & Space(16 - Len(primaRiga))
            End If
            lun = Len(secondaRiga)
            If lun >= 16 Then
                riga2 = Mid(secondaRiga, 1, 16)
            Else
                riga2 = secondaRiga & Space(16 - Len(secondaRiga))
            End If
            'DEFINA IL PARTICOLARE SISTEMA DI CODIFICA DELLA STAMPANTE

            Me.DISP_LOAD(riga1 & riga2)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Builds two 16-character halves: "TOT. :" with the total right-aligned in 10, then "RESTO:"
    ''' with the change right-aligned in 10, giving 32 in all.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim stringaDisplay As String = ""
            stringaDisplay = "TOT. :" & UniformaStringa(Format(stdRND(_TOTALESCONTRINO), "0.00"), 10, False) & "RESTO:" & UniformaStringa(Format(stdRND(_RESTOCALCOLATO), "0.00"), 10, False)
            Me.DISP_LOAD(stringaDisplay)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line to the open writer. The X report, like the Z report below, needs an OPEN
    ''' beforehand and does not close the file.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

            'STAMPA SU DISPOSITIVO FISCALE      X
            ListaComandi.WriteLine("")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line to the open writer and leaves the file open.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            'STAMPA SU DISPOSITIVO FISCALE      Z
            ListaComandi.WriteLine("")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one line to the writer still open. DOC_CLOSE and NFIS_CLOSE call it just before
    ''' COM_CLOSE.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            'APERTURA CASSETTO IN COMANDA CUCINA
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

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        NEXT_NSCONTRINO = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns -1 without writing any line.
    ''' </summary>
    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, _
                                ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        FIS_ANNULLO = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Cuts str to lun characters or pads it with spaces. allSin True pads on the right
    ''' (left-aligned); False pads on the left (right-aligned). For example, ("ABC", 5, False) gives
    ''' "  ABC" and ("ABCDEFG", 5) gives "ABCDE". Len of Nothing is 0, so a Nothing input yields lun
    ''' spaces.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        UniformaStringa = ""
        Try
            If Len(str) >= lun Then
                UniformaStringa = Mid(str, 1, lun)
            Else
                If allSin Then
                    UniformaStringa = str & Space(lun - Len(str))
                Else
                    UniformaStringa = Space(lun - Len(str)) & str
                End If
            End If
            Return UniformaStringa
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Do While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start = start + 1
        Loop
        If Mid(stringaLavoro, start, 1) = vbCr Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function

    ''' <summary>
    ''' Cuts str to lun characters when it is too long, and returns lun spaces for an empty string.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        CentraStringa = ""
        Try
            If Len(str) >= lun Then
                CentraStringa = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    CentraStringa = Space(lun)
                Else
                    Dim spazio As Integer
                    ' The half is assigned to an Integer, so VB rounds it to even. For example,
                    ' "ABCDE" in 32 gives 27 / 2 = 13.5, which becomes 14 leading spaces.
                    spazio = (lun - Len(str)) / 2
                    CentraStringa = Space(spazio) & str
                    CentraStringa = CentraStringa & Space(lun - Len(str))
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return CentraStringa
    End Function
End Class
