' Writes the command stream for a receipt printer into text files instead of sending it to a
' device, one file per document. The caller first loads the sale totals, payments and settings
' with SET_CLASS, then calls an opener (FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_OPENPROS,
' NFIS_OPENCMDA) which calls COM_OPEN to create a new file, then the matching add methods, and
' finally the matching closer, which calls COM_CLOSE. Every method writes to the one shared
' StreamWriter, so openers and closers must be paired and the add methods only work between them.
' Text rows go through UniformaStringa, which fixes their width and abbreviates TOTALE.
Option Explicit On

Imports System.IO


''' <summary>
''' Implements InterfacciaGenerale. The display, report, drawer and free-row methods write to
''' whatever file is currently open and never open one themselves.
''' </summary>
Public Class FIS_RCH_GLOBE
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Shared writer for the current document: created by COM_OPEN, closed by COM_CLOSE, and used
    ''' by every method that writes commands.
    ''' </summary>
    Private ListaComandi As StreamWriter
    ''' <summary>
    ''' Rebuilt by each COM_OPEN as Scontrino_[stamp].txt; the starting value is only a placeholder
    ''' until then.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"
    ''' <summary>
    ''' Per-instance sequence number appended to each file name. It keeps names distinct when two
    ''' documents open in the same millisecond and wraps back to 1 after reaching 999999.
    ''' </summary>
    Private contatoreScontrini As Integer = 1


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
    ''' <summary>
    ''' Rows read by DOC_CLOSE from the column RIGA. It must hold a table, even an empty one, before
    ''' DOC_CLOSE runs.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    ' informazioni variabili nel tempo per memorizzare il residuo non 
    ' corrisposto dal cliente al cassiere durante l'emissione di uno scontrino 
    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Change owed to the customer, derived in SET_CLASS from the payments and never negative.
    ''' NFIS_CLOSE and DISP_LOADTOTRES print it.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0

    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""

    Private _TOTALE_COMPLESSIVO As Decimal = 0

    ''' <summary>
    ''' Stores every value the later calls read, so it must run before a document is opened or
    ''' closed. The values stay until the next call, so a document built without a new SET_CLASS
    ''' reuses the previous sale's totals.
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
                         ByVal TABSCOPARLANTE As DataTable, _
                         ByVal RESIDUOBP As Decimal, _
                         ByVal DESCRESIDUOBP As String, _
                         ByVal FORMAPAGAMENTO_DESCRIZIONE As String, _
                         ByVal FORMAPAGAMENTO_CODICE As String, _
                         ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS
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

            ' memorizza inizializza percorso (path)
            Me._PERCORSO = PERCORSO

            ' memorizza dati per gestione rullo di carta
            Me._RULLO = RULLO
            Me._DISPLAYSIZE = DISPLAYSIZE
            Me._DISPLAYRIGHE = DISPLAYRIGHE

            ' memorizza dati partita IVA e codice fiscale
            Me._PARTITAIVA = PARTITAIVA
            Me._CODICEFISCALE = CODICEFISCALE

            ' memorizza tabella scontomagpariante
            Me._TABSCOPARLANTE = TABSCOPARLANTE

            ' impostazione residuobollinopeso
            Me._RESIDUOBP = RESIDUOBP
            Me._DESCRESIDUOBP = DESCRESIDUOBP

            ' impostazione restocalcolato
            Me._RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0

            ' impostazione formaPagamento
            Me._FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            Me._FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE

            ' totale complessivo
            Me._TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim out As Integer = 0
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return out
    End Function

    ''' <summary>
    ''' Starts a new output file and closes any writer left open, so a document that was never
    ''' closed does not keep its file locked. Calling this in the middle of a document abandons the
    ''' rest of that document.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            ' The stamp is day, month, year, minute, second and millisecond plus the counter,
            ' joined by dashes inside square brackets.
            Dim marcaOraria As String = "[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            contatoreScontrini += 1
            If contatoreScontrini = 1000000 Then
                contatoreScontrini = 1
            End If

            NOME_FILE = "Scontrino_" & marcaOraria & ".txt"

            If ListaComandi IsNot Nothing Then ListaComandi.Dispose()
            ' The folder and name are joined by plain concatenation, so _PERCORSO must already end
            ' with a path separator. Append mode adds to a file of the same name instead of
            ' replacing it.
            ListaComandi = New StreamWriter(_PERCORSO + NOME_FILE, True)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes and disposes the current writer. It fails if COM_OPEN has never run, because the
    ''' field is still Nothing.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            Me.ListaComandi.Close()
            Me.ListaComandi.Dispose()
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

#Region "'Gestione scontrino fiscale'"
    ''' <summary>
    ''' Opens a fiscal receipt: a new file, the start command =K, the receipt-open command =C1, then
    ''' at most one tax-identity line.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            'Inizio prima cosa apertura della trasmissione
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            'Fine prima cosa apertura della trasmissione
            Me.ListaComandi.WriteLine("=C1") 'Apro emissione scontrino

            ' inserisce partita iva e codice fiscale
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                ' When only the fiscal code is set it is printed as CFIS. In every other case
                ' where an identity is present, including when both are set, the VAT number is
                ' printed as PIVA.
                If _PARTITAIVA = "" Then
                    Me.ListaComandi.WriteLine("=""/(CFIS: " + _CODICEFISCALE + ")")
                ElseIf _CODICEFISCALE = "" Then
                    Me.ListaComandi.WriteLine("=""/(PIVA: " + _PARTITAIVA + ")")
                Else
                    Me.ListaComandi.WriteLine("=""/(PIVA: " + _PARTITAIVA + ")")
                End If
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, _
                            ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART

        Try


            ' A negative quantity writes nothing, so returns cannot be registered through this
            ' method.
            If quantita >= 0 Then

                ' Quantity 1 is written as a literal 1. Any other quantity uses the culture's
                ' ToString with commas turned into dots, so 1,5 in an Italian culture becomes 1.5.
                If quantita = 1 Then
                    Me.ListaComandi.WriteLine("=R" + reparto.ToString + "/$" + uniformaValoreGlobe(prezzo) + "/*1/(" + descrizione + ")")
                Else
                    ' impostazione normale
                    Me.ListaComandi.WriteLine("=R" + reparto.ToString + "/$" + uniformaValoreGlobe(prezzo) + "/*" + Replace(quantita.ToString, ",", ".") + "/(" + descrizione + ")")
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Turns a signed variation into a discount (=V) or a surcharge (=V+), always passing the
    ''' absolute amount in cents. A zero variation writes nothing, and Reparto is ignored.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try

            If variazione < 0 Then
                ' For a variation on the whole receipt, the =S line is written first, and the
                ' discount or surcharge follows it.
                If suTotale Then
                    Me.ListaComandi.WriteLine("=S")
                    Me.ListaComandi.WriteLine("=V/*" + uniformaValoreGlobe(-variazione))
                Else
                    Me.ListaComandi.WriteLine("=V/*" + uniformaValoreGlobe(-variazione))
                End If
            ElseIf variazione > 0 Then
                If suTotale Then
                    Me.ListaComandi.WriteLine("=S")
                    Me.ListaComandi.WriteLine("=V+/*" + uniformaValoreGlobe(variazione))
                Else
                    Me.ListaComandi.WriteLine("=V+/*" + uniformaValoreGlobe(variazione))
                End If
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a fiscal receipt. It writes optional order lines, then one payment line per non-zero
    ''' tender, then closes the file. descrizioneOrdinazione is not printed, and righeAggiuntive
    ''' must not be Nothing, because it is trimmed.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Dim larghezzaIntestazione As Integer
        Try

            ' Width of the order block lines. It is narrower than the 32 columns used by the
            ' non-fiscal documents.
            larghezzaIntestazione = 24

            ' legge un numero di ordinazione

            If numeroOrdinazione > 0 Or righeAggiuntive.Trim <> "" Then
                ' A row of 24 dashes separates the order block. It is written only when there is
                ' an order number above 0 or extra text.
                Me.ListaComandi.WriteLine("=""/(" + New String("-"c, larghezzaIntestazione) + ")")
                If numeroOrdinazione > 0 Then
                    Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, larghezzaIntestazione, True) + ")")
                End If
                If righeAggiuntive.Trim <> "" Then
                    Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(righeAggiuntive, larghezzaIntestazione, True) + ")")
                End If
            End If

            ' Tenders are written in a fixed order: vouchers (T4), then credit (T2), then the cash
            ' amount as card (T3) or cash (T1). A tender that is zero or negative is skipped.
            If _PAGTICKET > 0 Then
                ' stampa il valore dei buoni d'acquisto 
                Me.ListaComandi.WriteLine("=T4/$" + uniformaValoreGlobe(_PAGTICKET))
            End If

            If _PAGCREDITO > 0 Then
                ' stampa il valore del credito carta
                Me.ListaComandi.WriteLine("=T2/$" + uniformaValoreGlobe(_PAGCREDITO))
            End If

            If _PAGCONTANTE > 0 Then
                ' The match trims the payment description and ignores its case, so " bancomat"
                ' still selects T3. Any description that is not in the list falls back to cash.
                Select Case _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim
                    Case "CARTA DI CREDITO"
                        Me.ListaComandi.WriteLine("=T3/$" + uniformaValoreGlobe(_PAGCONTANTE))
                    Case "CARTA DI PAGAMENTO"
                        Me.ListaComandi.WriteLine("=T3/$" + uniformaValoreGlobe(_PAGCONTANTE))
                    Case "BANCOMAT"
                        Me.ListaComandi.WriteLine("=T3/$" + uniformaValoreGlobe(_PAGCONTANTE))
                    Case Else
                        ' stampa il valore di contante
                        Me.ListaComandi.WriteLine("=T1/$" + uniformaValoreGlobe(_PAGCONTANTE))
                End Select
            End If

            ' The file is closed only after the payment lines. An exception earlier in this method
            ' leaves the writer open until the next COM_OPEN.
            Me.COM_CLOSE()

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "'Gestione documento non fiscale'"

    ''' <summary>
    ''' Prints an invoice. The invoice header uses numeroFattura minus 1 padded to four digits, so
    ''' invoice 15 sends 0014, followed by the receipt total in cents and a 32-column heading block.
    ''' The heading shows the number, today's date, the addressee and a tax identity. provenienza is
    ''' not printed.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Dim dataFattura As String = CStr(Now.Date)
        Dim idFiscale As String
        Try

            ' Starts its own file, so DOC_ADDART, DOC_ADDSCOMAG and DOC_CLOSE must follow without
            ' another opener in between.
            COM_OPEN()

            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1") 'Apro emissione scontrino

            ' stampa il simbolo della fattura
            Me.ListaComandi.WriteLine(">>/?F/*2/$" + Format(numeroFattura - 1, "0000"))
            ' stampa il simbolo con il totale
            Me.ListaComandi.WriteLine("=F/*5/$" + uniformaValoreGlobe(_TOTALESCONTRINO) + "/&0/]1")

            ' The VAT number is preferred, and the fiscal code is used only when the VAT number is
            ' an empty string.
            idFiscale = partitaIva
            If idFiscale = "" Then idFiscale = codiceFiscale

            ' cuore documento
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("FATTURA", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("NUMERO : " & numeroFattura, 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("DEL :    " + dataFattura, 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("DESTINATARIO :", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(Trim(denominazione), 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(Trim(indirizzo), 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(Trim(cap), 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(Trim(idFiscale), 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("------------------------------", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(                            EURO)")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, _
                            ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, _
                            Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim strRiga As String
        Try

            ' stampa la prima riga: quantità x prezzo unitario
            strRiga = UniformaStringa(quantita.ToString + " X " + stdRND(prezzo).ToString, 32, True)
            ' Quantity and price use the current culture's ToString, so in an Italian culture 2 at
            ' 1.5 prints as 2 X 1,5 (the exact digits depend on stdRND).
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")

            ' stampa la seconda riga: descrizione + prezzo per quantità
            strRiga = UniformaStringa(descrizione, 22, True) + UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ' The second row is the description cut or padded to 22 columns, plus the line total
            ' right-aligned in 10. A longer description is cut, not wrapped.
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a variation as a text row with its sign kept. Labels longer than 22 are cut, so
    ''' Maggiorazione su totale (23 characters) prints as Maggiorazione su total. Sconto su totale
    ''' becomes Sconto su TOT. because of the abbreviation in UniformaStringa.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim strDesc As String
            Dim strRiga As String

            If variazione < 0 Then
                If suTotale Then
                    strDesc = "Sconto su totale"
                Else
                    strDesc = "Sconto"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
            ElseIf variazione > 0 Then
                If suTotale Then
                    strDesc = "Maggiorazione su totale"
                Else
                    strDesc = "Maggiorazione"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the invoice. It writes a separator, the rows from _TABSCOPARLANTE, the total, and the
    ''' date and time, then sends =c and closes the file.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim strRiga As String
        Dim dataFattura As String
        Dim oraFattura As String

        Try

            dataFattura = CStr(Now.Date)
            oraFattura = Now.Hour & ":" & Now.Minute

            ' completa la prima parte della fattura
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("----------------------------------------", 32, True) + ")")

            'Sconto/Maggiorazione 
            Dim righe() As DataRow
            Dim riga As DataRow
            ' Select() with no filter returns every row, in table order. Each row's RIGA value is
            ' printed as a 32-column line, and a Nothing table throws before anything else is
            ' written.
            righe = _TABSCOPARLANTE.Select()

            If righe.Length > 0 Then
                For Each riga In righe
                    Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(CStr(riga("RIGA")), 32, True) + ")")
                Next
            End If

            ' UniformaStringa turns TOTALE EURO into TOT.   EURO. The replacement has the same
            ' length, so the total still starts at column 23.
            strRiga = UniformaStringa("TOTALE EURO", 22, True) + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")/*2")

            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            ' Hour and minute are joined as plain integers, e.g. 9 and 5 print as 9:5.
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(dataFattura + "  " + oraFattura, 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=c") 'Chiudo scontrino

            Me.COM_CLOSE()

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "'Gestione documento non fiscale'"

    ''' <summary>
    ''' Opens a non-fiscal receipt in a new file, with =o after the usual start commands and a blank
    ''' row plus an EURO heading row. intestazionePersonalizzata is not printed.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1") 'Apro emissione scontrino

            Me.ListaComandi.WriteLine("=o")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("                              EURO", 32, True) + ")")


        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same two-row layout as DOC_ADDART: quantity X unit price on the first row, then a 22-column
    ''' description and a 10-column line total. Department, VAT rate and rigaMultipla are ignored.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, _
                            ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, _
                            Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim strRiga As String
        Try

            strRiga = UniformaStringa(quantita.ToString + " X " + stdRND(prezzo).ToString, 32, True)
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")

            strRiga = UniformaStringa(descrizione, 22, True) + UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same label and sign rules as DOC_ADDSCOMAG; a zero variation prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            Dim strDesc As String
            Dim strRiga As String

            If variazione < 0 Then
                If suTotale Then
                    strDesc = "Sconto su totale"
                Else
                    strDesc = "Sconto"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
            ElseIf variazione > 0 Then
                If suTotale Then
                    strDesc = "Maggiorazione su totale"
                Else
                    strDesc = "Maggiorazione"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(Format(stdRND(variazione), "0.00"), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a non-fiscal receipt with the total, the tendered amount and the change when there is
    ''' change, an optional order number and a closing greeting, then sends =c and closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            Dim strRiga As String = ""

            ' stampo il totale dello scontrino a due righe
            strRiga = UniformaStringa("TOTALE EURO", 22, True) + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")/*2")

            ' modifica circa l'introduzione del pagamento
            If _RESTOCALCOLATO > 0 Then
                ' The tendered amount is rebuilt as total plus change, so it is the sum of all
                ' three payments, not only cash. Total 23.40 with change 6.60 prints CONTANTE
                ' 30.00 and RESTO 6.60.
                strRiga = UniformaStringa("CONTANTE", 22, True) + UniformaStringa(stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
                strRiga = UniformaStringa("RESTO", 22, True) + UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
                Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")
            End If

            ' Order numbers of 0 or below print nothing.
            If (numeroOrdinazione > 0) Then
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                strRiga = "ORDINAZIONE : " & numeroOrdinazione
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(strRiga, 32, True) + ")")
            End If
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=c")

            Me.COM_CLOSE()
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prints a standalone slip in its own file, showing the stored residual description and amount
    ''' between rows of &gt; characters. It reads only the values last passed to SET_CLASS.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1") 'Apro emissione scontrino


            Me.ListaComandi.WriteLine("=o")

            With Me.ListaComandi
                ' prima cosa viene stampata l'intestazione personalizzata
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(_DESCRESIDUOBP, 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(stdFRM(_RESIDUOBP) + " EURO       ", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) + ")")
            End With

            Me.ListaComandi.WriteLine("=c")

            Me.COM_CLOSE()

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the start commands into the writer that is already open, without calling COM_OPEN. It
    ''' fails if no file has been opened yet.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1") 'Apro emissione scontrino

            Me.ListaComandi.WriteLine("=o")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Every free row is cut or padded to exactly 32 columns, and it also gets the TOTALE
    ''' abbreviation. opzioni is ignored.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim strRiga As String
            strRiga = UniformaStringa(stringa, 32, True)
            Me.ListaComandi.WriteLine("=""/(" + strRiga + ")")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            Me.ListaComandi.WriteLine("=c")
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

#End Region

#Region "'Gestione prospetto non fiscale'"

    ''' <summary>
    ''' Opens a statement in a new file. The header text is split on carriage returns, line feeds
    ''' are stripped, and each line is printed centred, so text with Windows line breaks prints one
    ''' row per line.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim vetStringhe() As String
        Dim i As Integer
        Try
            COM_OPEN()
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1")
            Me.ListaComandi.WriteLine("=o")

            ' prima cosa viene stampata l'intestazione personalizzata
            vetStringhe = intestazioneProspetto.Split(Chr(13))
            For i = 0 To UBound(vetStringhe)
                ' CentraStringa returns more than 32 characters for a non-empty line. NFIS_FREEROW
                ' cuts the result back to 32, so only the leading spaces decide the position.
                Me.NFIS_FREEROW(CentraStringa(Replace(vetStringhe(i), Chr(10), ""), 32))
            Next

            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("                              EURO", 32, True) + ")")


        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Like NFIS_ADDART, but amounts go through stdFRM instead of Format, and the rows are sent
    ''' through NFIS_FREEROW.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, _
                            ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, _
                            Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Dim strRiga As String
        Try

            ' stampa la prima riga: quantità x prezzo unitario
            strRiga = UniformaStringa(quantita.ToString + " X " + stdFRM(prezzo), 32, True)
            Me.NFIS_FREEROW(strRiga)

            ' stampa la seconda riga: descrizione + prezzo per quantità
            strRiga = UniformaStringa(descrizione, 22, True) + UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
            Me.NFIS_FREEROW(strRiga)

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            Dim strDesc As String
            Dim strRiga As String

            If variazione < 0 Then
                If suTotale Then
                    strDesc = "Sconto su totale"
                Else
                    strDesc = "Sconto"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(strRiga)
            ElseIf variazione > 0 Then
                If suTotale Then
                    ' Shortened to 21 characters so the label fits the 22-column field without
                    ' being cut.
                    strDesc = "Maggiorazione su tot."
                Else
                    strDesc = "Maggiorazione"
                End If

                strRiga = UniformaStringa(strDesc, 22, True) + UniformaStringa(stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(strRiga)
            End If

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a statement. When nascondiTotale is False it prints a separator and the total, then the
    ''' centred tail lines, then sends =c and closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim strRiga As String
        Dim vetStringhe As String()
        Dim i As Integer
        Try
            strRiga = ""

            If Not nascondiTotale Then
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                ' 40 dashes are cut to 32 by NFIS_FREEROW.
                Me.NFIS_FREEROW("----------------------------------------")
                strRiga = UniformaStringa("TOTALE", 22, True) + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False)

                Me.NFIS_FREEROW(strRiga)
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
                Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            End If

            ' coda del prospetto
            vetStringhe = codaProspetto.Split(Chr(13))
            ' An empty tail still prints one blank centred row, because Split on an empty string
            ' returns one element.
            For i = 0 To UBound(vetStringhe)
                Me.NFIS_FREEROW(CentraStringa(Replace(vetStringhe(i), Chr(10), ""), 32))
            Next

            Me.ListaComandi.WriteLine("=c")

            Me.COM_CLOSE()

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub


#End Region

#Region "'Gestione comanda non fiscale'"

    ''' <summary>
    ''' Opens an order ticket in a new file, printing a centred header in the same way as
    ''' NFIS_OPENPROS, followed by one blank row.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim vetStringhe() As String
        Dim i As Integer
        Try
            COM_OPEN()
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C1")
            Me.ListaComandi.WriteLine("=o")

            ' prima cosa viene stampata l'intestazione personalizzata
            vetStringhe = intestazioneComanda.Split(Chr(13))
            For i = 0 To UBound(vetStringhe)
                Me.NFIS_FREEROW(CentraStringa(Replace(vetStringhe(i), Chr(10), ""), 32))
            Next

            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, _
                            ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, _
                            ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim strRiga As String
        Try

            ' stampa la prima riga: descrizione x quantità
            strRiga = UniformaStringa(descrizione, 22, True) + UniformaStringa(" X " + stdFRM(quantita), 10, False)
            ' One row per item: the description in 22 columns, then X and the quantity formatted
            ' by stdFRM, right-aligned in 10. Prices are not printed.
            Me.NFIS_FREEROW(strRiga)

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Ends an order ticket with two blank rows and the centred tail lines, then sends =c and
    ''' closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim strRiga As String
        Dim vetStringhe As String()
        Dim i As Integer

        Try
            strRiga = ""

            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")
            Me.ListaComandi.WriteLine("=""/(" + UniformaStringa("", 32, True) + ")")

            ' coda della comanda
            vetStringhe = codaComanda.Split(Chr(13))
            For i = 0 To UBound(vetStringhe)
                Me.NFIS_FREEROW(CentraStringa(Replace(vetStringhe(i), Chr(10), ""), 32))
            Next


            Me.ListaComandi.WriteLine("=c")

            Me.COM_CLOSE()

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' Drives a two-row customer display of 20 characters per row. The message is fitted to 40
    ''' characters, and characters 1 to 20 go to =D1 and 21 to 40 to =D2, so text does not wrap at
    ''' word boundaries.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Dim strRiga As String
            strRiga = UniformaStringa(messaggio, 40, True)
            Me.ListaComandi.WriteLine("=D1/(" + Mid(strRiga, 1, 20) + ")")
            Me.ListaComandi.WriteLine("=D2/(" + Mid(strRiga, 21, 20) + ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim strPrimaRiga As String = ""
            Dim strSecondaRiga As String = ""
            Dim lunghezza As Integer

            lunghezza = Len(primaRiga)
            ' Each row is fitted to exactly 20 characters, so the second argument always starts on
            ' display row 2, whatever the first row's length.
            If lunghezza >= 20 Then
                strPrimaRiga = Mid(primaRiga, 1, 20)
            Else
                strPrimaRiga = primaRiga + Space(20 - Len(primaRiga))
            End If

            lunghezza = Len(secondaRiga)
            If lunghezza >= 20 Then
                strSecondaRiga = Mid(secondaRiga, 1, 20)
            Else
                strSecondaRiga = secondaRiga + Space(20 - Len(secondaRiga))
            End If

            DISP_LOAD(strPrimaRiga + strSecondaRiga)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the total on row 1 and the change on row 2. Only a display size of 20 is handled; any
    ''' other size sends two blank rows.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim stringa As String = ""

            Select Case _DISPLAYSIZE
                Case 20
                    ' Each row is a 10-character label plus a 10-character amount. UniformaStringa
                    ' later turns TOTALE: into TOT.  : of the same length.
                    stringa = "TOTALE:   " + UniformaStringa(stdFRM(_TOTALESCONTRINO), 10, False) _
                                + "RESTO:    " + UniformaStringa(stdFRM(_RESTOCALCOLATO), 10, False)
            End Select

            DISP_LOAD(stringa)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the periodic report command sequence into the already-open writer, ending with =K.
    ''' The method never opens or closes a file itself.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C2") 'Apro report X
            Me.ListaComandi.WriteLine("=C501") 'Apro report X
            Me.ListaComandi.WriteLine("=C1") 'Apro report X
            Me.ListaComandi.WriteLine("=K") 'Chiudo evenutali documenti non fiscali aperti

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as FUNZ_RPTX, with the Z report commands.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try
            Me.ListaComandi.WriteLine("=K") 'inizializzo la comunicazione
            Me.ListaComandi.WriteLine("=C3") 'Apro report Z
            Me.ListaComandi.WriteLine("=C10") 'Apro report Z
            Me.ListaComandi.WriteLine("=C1") 'Apro report Z
            Me.ListaComandi.WriteLine("=K") 'Chiudo evenutali documenti non fiscali aperti

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the drawer command into the already-open writer, which must exist.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try
            Me.ListaComandi.WriteLine("=K")
            Me.ListaComandi.WriteLine("=C1")
            Me.ListaComandi.WriteLine("=C86")
        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As System.Exception
            Throw ex
        End Try
    End Sub

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim out As String = ""
        Try


        Catch ex As System.Exception
            Throw ex
        End Try
        Return out
    End Function

    ' ritorna 0 se la cancellazione e' andata a buon fine 
    ' ritorna <> 0 se la cancellazione incontra un errore
    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim out As Integer = -1

        Try


        Catch ex As System.Exception
            Throw ex
        End Try

        Return out
    End Function

    ''' <summary>
    ''' Cuts the text to lun characters, or pads it with spaces on the right (allSin True) or on the
    ''' left. It then replaces TOTALE and totale with TOT.  of the same six-character length. The
    ''' replacement is case-sensitive, so Totale is left alone.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim out As String = ""
        Dim pointStr, pointOut, i As Integer

        Try
            ' Text of exactly lun characters passes unchanged, apart from the abbreviation.
            If Len(str) >= lun Then
                out = Mid(str, 1, lun)
            ElseIf allSin Then
                out = str + Space(lun - Len(str))
            Else
                out = Space(lun - Len(str)) + str
            End If

            out = Replace(out, "TOTALE", "TOT.  ")
            out = Replace(out, "totale", "TOT.  ")

        Catch ex As System.Exception
            Throw ex
        End Try

        Return out
    End Function

    ''' <summary>
    ''' Returns the text from the first character up to the first carriage return after start, and
    ''' removes that text plus the return from the ByRef argument. With AB, CR, CD and start 1, it
    ''' returns AB and leaves CD; without a return it returns and consumes the whole string.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) _
                                As String
        Dim output As String

        ' The scan also stops at the last character, so the final piece is taken whole even though
        ' it has no return.
        Do While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start = start + 1
        Loop

        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            output = Mid(stringaLavoro, 1, start - 1)
        Else
            output = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return output
    End Function

    ''' <summary>
    ''' Centres text by adding leading spaces. Text at least lun long is cut, and empty text becomes
    ''' lun spaces.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim out As String = ""
        Dim spaziDavanti, pointStr, pointOut, i As Integer

        Try
            If Len(str) >= lun Then
                out = Mid(str, 1, lun)
            ElseIf Len(str) = 0 Then
                out = Space(lun)
            Else
                ' CInt rounds halves to even: 27/2 = 13.5 gives 14, while 25/2 = 12.5 gives 12.
                spaziDavanti = CInt((lun - Len(str)) / 2)
                out = Space(spaziDavanti) + str
                ' The trailing padding is lun minus the text length, so the result is lun plus the
                ' leading spaces long. E.g. CIAO at 32 gives 14 + 4 + 28 = 46 characters, and
                ' callers cut it back to 32.
                out = out + Space(lun - Len(str))

            End If

        Catch ex As System.Exception
            Throw ex
        End Try

        Return out
    End Function

    ''' <summary>
    ''' Walks left from start, clamped to the string length, and deletes up to blankToRemove spaces.
    ''' E.g. A B C with start 5 and one blank removes the space before C, giving A BC.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        If start > Len(stringa) Then start = Len(stringa)
        Dim s As Integer = start
        Dim stringaLav As String = stringa

        Do While blankToRemove > 0 And s > 0
            If Mid(stringaLav, s, 1) = " " Then
                stringaLav = rimuoviCarattere(stringaLav, s)
                blankToRemove -= 1
            End If
            s -= 1
        Loop

        Return stringaLav
    End Function

    ''' <summary>
    ''' Removes the character at a 1-based position. A position outside 1 to the length returns the
    ''' string unchanged.
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim out As String = stringa
        Dim pos As Integer = posizione

        If pos >= 1 AndAlso pos <= Len(stringa) Then
            If pos = 1 Then
                out = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf pos = Len(stringa) Then
                out = Mid(stringa, 1, Len(stringa) - 1)
            Else
                out = Mid(stringa, 1, posizione - 1) + Mid(stringa, posizione + 1, Len(stringa) - posizione)
            End If
        End If

        Return out
    End Function

    ''' <summary>
    ''' Produces the cents form used in the device commands. The amount is rounded by stdRND,
    ''' formatted with two decimals, and stripped of both comma and dot, so 12.5 becomes 1250 in any
    ''' culture.
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        Return Replace(Replace(Format(stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function

End Class
