' Turns point-of-sale print and display requests into lines of "=" commands appended to a text
' file, one new file per job, in the folder held in _PERCORSO. SET_CLASS must run first: it stores
' the folder, payment amounts, receipt total, tax identifiers and the footer table, and it derives
' the change that the closing and display routines later read. A job normally goes through an open
' routine (FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_OPENPROS, NFIS_OPENCMDA, NFIS_RESBP), which calls
' COM_OPEN to create the file, then item and discount routines, then the matching close routine,
' which calls COM_CLOSE. Printed text rows are padded or cut to fixed widths by UniformaStringa,
' and amounts for fiscal commands are converted by uniformaValoreGlobe. NFIS_OPENDOC,
' NFIS_FREEROW, NFIS_CLOSEDOC, the DISP_ routines and the FUNZ_ routines write to the current
' writer without opening one, so a file must already be open when they are called.
Imports System.IO

Public Class FIS_RCH_SWING
    Implements Retail.InterfacciaGenerale

    ''' <summary>
    ''' Shared writer for the current job; COM_OPEN replaces it and COM_CLOSE closes it, but the
    ''' reference is kept afterwards, so a write after COM_CLOSE goes to a closed writer.
    ''' </summary>
    Private ListaComandi As StreamWriter
    ''' <summary>
    ''' Initial value is overwritten by every COM_OPEN, which puts a bracketed time stamp and
    ''' counter in its place.
    ''' </summary>
    Private NOME_FILE As String = "Scontrino_XXX.txt"
    ''' <summary>
    ''' Appended to each file name so that two jobs opened within the same millisecond still get
    ''' different names; wraps back to 1 in COM_OPEN.
    ''' </summary>
    Private contatoreScontrini As Int32 = 1
    Private _VARIAZIONESUTOT As Decimal = Decimal.Zero
    Private _TOTALESCONTRINO As Decimal = Decimal.Zero
    Private _PAGTICKET As Decimal = Decimal.Zero
    Private _PAGCREDITO As Decimal = Decimal.Zero
    Private _PAGCONTANTE As Decimal = Decimal.Zero
    Private _RESTOTICKET As Decimal = Decimal.Zero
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
    ''' Footer rows printed by DOC_CLOSE, one per DataRow, read from its "RIGA" column.
    ''' </summary>
    Private _TABSCOPARLANTE As DataTable = Nothing
    Private _RESIDUOBP As Decimal = Decimal.Zero
    Private _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change owed, derived in SET_CLASS and read by NFIS_CLOSE and DISP_LOADTOTRES; never
    ''' negative.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = Decimal.Zero
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    Private _TOTALE_COMPLESSIVO As Decimal = Decimal.Zero

    Public Sub New()

    End Sub

    ''' <summary>
    ''' Copies every argument into its field so that later calls can use them; the POTS argument is
    ''' stored in _STOP. It must be called again before each job whose totals or payments differ,
    ''' because FIS_CLOSE, DOC_CLOSE, NFIS_CLOSE, NFIS_CLOSEPROS and DISP_LOADTOTRES read only these
    ''' fields.
    ''' </summary>
    Public Sub SET_CLASS(VARIAZIONESUTOT As Decimal,
                        TOTALESCONTRINO As Decimal,
                        PAGTICKET As Decimal,
                        PAGCREDITO As Decimal,
                        PAGCONTANTE As Decimal,
                        RESTOTICKET As Decimal,
                        SCONTRINOFINALE As Boolean,
                        MISURATORE As String,
                        NONFISCALE As Boolean,
                        BAUD As Integer,
                        PARITA As String,
                        DATO As Integer,
                        POTS As Integer,
                        PORTA As Integer,
                        FLUSSO As Integer,
                        PERCORSO As String,
                        RULLO As Integer,
                        DISPLAYSIZE As Integer,
                        DISPLAYRIGHE As Integer,
                        PARTITAIVA As String,
                        CODICEFISCALE As String,
                        TABSCOPARLANTE As DataTable,
                        RESIDUOBP As Decimal,
                        DESCRESIDUOBP As String,
                        FORMAPAGAMENTO_DESCRIZIONE As String,
                        FORMAPAGAMENTO_CODICE As String,
                        TOTALE_COMPLESSIVO As Decimal) Implements Retail.InterfacciaGenerale.SET_CLASS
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
            ' Change equals all tendered amounts minus the receipt total, e.g. credit 0 + ticket
            ' 5.00 + cash 20.00 − total 22.50 = 2.50.
            _RESTOCALCOLATO = (_PAGCREDITO + _PAGTICKET + _PAGCONTANTE) - _TOTALESCONTRINO
            ' An underpayment, e.g. 20.00 tendered against 22.50, would give −2.50; it is clamped
            ' to zero so that no RESTO row is printed and the display shows 0.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = Decimal.Zero
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Public Function COM_CTRL() As Integer Implements Retail.InterfacciaGenerale.COM_CTRL
        Dim esito As Integer = 0
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' Starts a new output file for each job; the name combines day, month, year, minute, second,
    ''' millisecond and the counter, e.g. "Scontrino_[5-3-2024-12-7-41-17].txt".
    ''' </summary>
    Public Sub COM_OPEN() Implements Retail.InterfacciaGenerale.COM_OPEN
        Try
            Dim data As String = "[" & Now.Day & "-" & Now.Month & "-" & Now.Year & "-" & Now.Minute & "-" & Now.Second & "-" & Now.Millisecond & "-" & contatoreScontrini & "]"
            ' Counter advances before the next job and wraps from 999999 back to 1, so the counter
            ' part of the name stays at six digits or fewer.
            contatoreScontrini = contatoreScontrini + 1
            If contatoreScontrini = 1000000 Then contatoreScontrini = 1
            NOME_FILE = "Scontrino_" & data & ".txt"
            ' Disposes any writer left from the previous job before replacing it; an IOException
            ' raised while doing so is ignored so that the new file can still be opened.
            If ListaComandi IsNot Nothing Then
                Try
                    ListaComandi.Dispose()
                Catch exChiusura As IOException
                End Try
            End If
            ' _PERCORSO is joined to the name by plain concatenation, so it has to end with a path
            ' separator for the file to be created inside that folder. The True argument opens in
            ' append mode, so a repeated name adds to the existing file instead of truncating it.
            ListaComandi = New StreamWriter(_PERCORSO & NOME_FILE, True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Flushes and releases the current file; throws if no COM_OPEN has run yet, because
    ''' ListaComandi is then Nothing.
    ''' </summary>
    Public Sub COM_CLOSE() Implements Retail.InterfacciaGenerale.COM_CLOSE
        Try
            ListaComandi.Close()
            ListaComandi.Dispose()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a fiscal receipt: new file, the two start commands, then at most one header row with
    ''' the customer's tax identifier.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) Implements Retail.InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ' When both identifiers are filled in, only the PIVA row is written; the CFIS row
            ' appears only when the VAT number is empty.
            If _PARTITAIVA <> "" Or _CODICEFISCALE <> "" Then
                If _PARTITAIVA = "" Then
                    ListaComandi.WriteLine("=" & Chr(34) & "/(CFIS: " & _CODICEFISCALE & ")")
                ElseIf _CODICEFISCALE = "" Then
                    ListaComandi.WriteLine("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                Else
                    ListaComandi.WriteLine("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one sale line as department, price in hundredths, quantity and description; a
    ''' negative quantity writes nothing.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements Retail.InterfacciaGenerale.FIS_ADDART
        Try
            'Scrittura campi su file
            If quantita >= 0 Then
                ' A quantity of exactly 1 is written as "*1"; any other value uses its own text
                ' with a comma turned into a period, so 2.5 printed as "2,5" under an Italian
                ' culture becomes "*2.5".
                If quantita = 1 Then
                    ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & Me.uniformaValoreGlobe(prezzo) & "/*1/(" & descrizione & ")")
                Else
                    ListaComandi.WriteLine("=R" & reparto.ToString & "/$" & Me.uniformaValoreGlobe(prezzo) & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements Retail.InterfacciaGenerale.FIS_ADDSCOMAG
        Try
            If variazione < 0 Then
                ' SCONTO
                If suTotale Then
                    ' For an adjustment on the whole receipt, an "=S" line is written first, ahead
                    ' of the "=V" line.
                    ListaComandi.WriteLine("=S")
                    ListaComandi.WriteLine("=V" & "/*" & uniformaValoreGlobe(-variazione))
                Else
                    ListaComandi.WriteLine("=V" & "/*" & uniformaValoreGlobe(-variazione))
                End If
            ElseIf variazione > 0 Then
                ' MAGGIORAZIONE
                If suTotale Then
                    ListaComandi.WriteLine("=S")
                    ListaComandi.WriteLine("=V+" & "/*" & uniformaValoreGlobe(variazione))
                Else
                    ListaComandi.WriteLine("=V+" & "/*" & uniformaValoreGlobe(variazione))
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Finishes a fiscal receipt: optional order and extra rows, then one payment line per non-zero
    ''' amount set by SET_CLASS, then closes the file. righeAggiuntive must not be Nothing, because
    ''' Trim is called on it.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements Retail.InterfacciaGenerale.FIS_CLOSE
        Try
            ' Width used for the separator and note rows of this receipt.
            Dim lungstr As Integer = 24
            If numeroOrdinazione > 0 Or righeAggiuntive.Trim <> "" Then
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & New String("-"c, lungstr) & ")")
                If numeroOrdinazione > 0 Then
                    ListaComandi.WriteLine("=" & Chr(34) & "/(" & Me.UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, lungstr, True) & ")")
                End If
                If righeAggiuntive.Trim <> "" Then
                    ListaComandi.WriteLine("=" & Chr(34) & "/(" & Me.UniformaStringa(righeAggiuntive, lungstr, True) & ")")
                End If

            End If
            ' Payment lines come in a fixed order: ticket (T4), credit (T2), then cash as T1 or
            ' T3.
            If _PAGTICKET > Decimal.Zero Then
                ListaComandi.WriteLine("=T4/$" & Me.uniformaValoreGlobe(_PAGTICKET))
            End If
            If _PAGCREDITO > Decimal.Zero Then
                ListaComandi.WriteLine("=T2/$" & Me.uniformaValoreGlobe(_PAGCREDITO))
            End If
            If _PAGCONTANTE > Decimal.Zero Then
                ' The description is upper-cased and trimmed before matching, so " bancomat " or
                ' "Carta di credito" selects T3; any other text, including an empty one, selects
                ' T1.
                Select Case _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim
                    Case "CARTA DI CREDITO", "CARTA DI PAGAMENTO"
                        ListaComandi.WriteLine("=T3/$" & Me.uniformaValoreGlobe(_PAGCONTANTE))
                    Case "BANCOMAT"
                        ListaComandi.WriteLine("=T3/$" & Me.uniformaValoreGlobe(_PAGCONTANTE))
                    Case Else
                        ListaComandi.WriteLine("=T1/$" & Me.uniformaValoreGlobe(_PAGCONTANTE))
                End Select
            End If
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens an invoice printout as plain 32-character text rows: title, number, date, recipient
    ''' block and column heading.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements Retail.InterfacciaGenerale.DOC_OPEN
        ' Now.Date is converted to text by the current culture, so the printed date layout follows
        ' the machine's regional settings.
        Dim letDATA As String = Now.Date
        Try
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            ' The VAT number is printed when present; otherwise the fiscal code takes its place on
            ' the same row.
            Dim lCF As String = partitaIva
            If lCF = "" Then lCF = codiceFiscale

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("FATTURA", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("DEL :    " & letDATA, 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("DESTINATARIO :", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(Trim(denominazione), 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(Trim(indirizzo), 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(Trim(cap), 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(Trim(lCF), 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("------------------------------", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ' Right-aligned column heading written directly; its spacing puts "EURO" at the end of
            ' the 32-character row.
            ListaComandi.WriteLine("=" & Chr(34) & "/(                            EURO)")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two rows per invoice item: quantity times rounded unit price, then the description in
    ''' 22 columns followed by the line amount right-aligned in 10.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements Retail.InterfacciaGenerale.DOC_ADDART
        Dim stringaScrittura As String
        Try
            'write linea 1
            stringaScrittura = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 32, True)

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            ' Example: "PANE" and 3.5 give "PANE" followed by 18 spaces, then "      3.50", with
            ' the decimal separator taken from the current culture.
            stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a labelled adjustment row on the invoice; the amount keeps its sign, so a discount of
    ''' −1.5 shows as "-1.50", and zero writes nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements Retail.InterfacciaGenerale.DOC_ADDSCOMAG
        Try
            Dim stringaScrittura As String
            Dim descrizione As String
            If variazione < 0 Then
                ' SCONTO
                If suTotale Then descrizione = "Sconto su totale" Else descrizione = "Sconto"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            ElseIf variazione > 0 Then
                ' MAGGIORAZIONE
                If suTotale Then descrizione = "Maggiorazione su totale" Else descrizione = "Maggiorazione"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends the invoice: separator, footer rows from _TABSCOPARLANTE, total, date and time, then
    ''' closes the file. _TABSCOPARLANTE must have been set through SET_CLASS, because Select is
    ''' called on it.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements Retail.InterfacciaGenerale.DOC_CLOSE
        Dim stringaScrittura As String
        Dim letDATA As String
        Dim letORA As String
        Try
            letDATA = Now.Date
            ' Hour and minute are joined without zero padding, so 9:05 prints as "9:5".
            letORA = Now.Hour & ":" & Now.Minute
            ' The 40-dash literal is cut to 32 by UniformaStringa, matching the other rows.
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("----------------------------------------", 32, True) & ")")
            Dim drArr As DataRow() = _TABSCOPARLANTE.Select()
            If drArr.Length > 0 Then
                For Each dr As DataRow In drArr
                    ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(CType(dr("RIGA"), String), 32, True) & ")")
                Next
            End If
            ' The label passes through UniformaStringa, which rewrites "TOTALE" to "TOT.  ", so
            ' the row reads "TOT.   EURO" followed by the amount.
            stringaScrittura = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")" & "/*2")

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(letDATA & "  " & letORA, 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a non-fiscal receipt with the start commands, a blank row and the EURO column heading;
    ''' intestazionePersonalizzata is not written.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements Retail.InterfacciaGenerale.NFIS_OPEN
        Try
            'Registrazione sul file di testo
            COM_OPEN()
            'Prima riga
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("                              EURO", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same two-row layout as DOC_ADDART: quantity × rounded price, then the description in 22
    ''' columns and the amount in 10.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements Retail.InterfacciaGenerale.NFIS_ADDART
        Dim stringaScrittura As String = ""
        Try
            'Registrazione sul file di testo
            'write linea 1
            stringaScrittura = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 32, True)

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            'scrittura descr
            stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same adjustment rows as DOC_ADDSCOMAG, with the sign kept and zero skipped.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements Retail.InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
            Dim stringaScrittura As String
            Dim descrizione As String
            If variazione < 0 Then
                ' SCONTO
                If suTotale Then descrizione = "Sconto su totale" Else descrizione = "Sconto"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            ElseIf variazione > 0 Then
                ' MAGGIORAZIONE
                If suTotale Then descrizione = "Maggiorazione su totale" Else descrizione = "Maggiorazione"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a non-fiscal receipt with the total, the cash and change rows, an optional order number
    ''' and a greeting, then closes the file.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements Retail.InterfacciaGenerale.NFIS_CLOSE
        Dim stringaScrittura As String = ""
        Try
            'totale euro
            stringaScrittura = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")" & "/*2")
            ' The change rows appear only when SET_CLASS computed a positive change. CONTANTE
            ' shows total plus change, which equals the sum tendered: 22.50 + 2.50 prints 25.00.
            If _RESTOCALCOLATO > Decimal.Zero Then
                stringaScrittura = UniformaStringa("CONTANTE", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
                stringaScrittura = UniformaStringa("RESTO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")
            End If
            'ordinazione
            If numeroOrdinazione > 0 Then
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                stringaScrittura = "ORDINAZIONE : " & numeroOrdinazione
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(stringaScrittura, 32, True) & ")")
            End If

            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ' The greeting is exactly 32 characters, so it is written unchanged.
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

            ListaComandi.WriteLine("=o")
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a standalone slip showing the residual description and amount stored by SET_CLASS
    ''' between two rows of '&gt;' characters, in its own file.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements Retail.InterfacciaGenerale.NFIS_RESBP
        Try
            'Registrazione dati su printer
            COM_OPEN()
            'Prima riga
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            'Scrittura dati
            With ListaComandi
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(_DESCRESIDUOBP, 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ' Amount and " EURO" are left-aligned in 32 columns; the trailing spaces in the
                ' literal are kept unless the amount text is long enough to push them past column
                ' 32.
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
            End With
            ListaComandi.WriteLine("=o")

            'Chiusura file
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the start commands into the file that is already open; unlike the other open routines
    ''' it does not call COM_OPEN.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements Retail.InterfacciaGenerale.NFIS_OPENDOC
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one free text row, padded or cut to 32 characters; the "TOTALE" rewrite in
    ''' UniformaStringa applies here as well.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements Retail.InterfacciaGenerale.NFIS_FREEROW
        Try
            Dim stringaScrittura As String = UniformaStringa(stringa, 32, True)
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & stringaScrittura & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes only the "=o" command and leaves the file open; a later COM_CLOSE or close routine
    ''' has to release it.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements Retail.InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            ListaComandi.WriteLine("=o")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens a summary printout whose header may span several lines: the text is split on carriage
    ''' returns and each piece is centred as its own row.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements Retail.InterfacciaGenerale.NFIS_OPENPROS
        Try
            'Registrazione dati su printer
            COM_OPEN()
            'Prima riga
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            'Scrittura dati
            Dim stringheScrittura() As String = intestazioneProspetto.Split(Chr(13))
            For jj As Integer = 0 To UBound(stringheScrittura)
                ' Line feeds are stripped from each piece, so "A" CR LF "B" yields the rows "A"
                ' and "B"; a trailing CR adds one blank row.
                NFIS_FREEROW(CentraStringa(Replace(stringheScrittura(jj), Chr(10), ""), 32))
            Next
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("                              EURO", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes two summary rows per item through NFIS_FREEROW, formatting amounts with
    ''' GestioneMatematica.stdFRM instead of "0.00".
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements Retail.InterfacciaGenerale.NFIS_ADDARTPROS
        Dim stringaScrittura As String
        Try
            'write linea 1
            stringaScrittura = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdFRM(prezzo), 32, True)
            NFIS_FREEROW(stringaScrittura)

            stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
            NFIS_FREEROW(stringaScrittura)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Summary adjustment row; a zero variation writes nothing. The surcharge label is shortened to
    ''' "Maggiorazione su tot." so that it fits in 22 columns.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements Retail.InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try
            Dim stringaScrittura As String
            Dim descrizione As String
            If variazione < 0 Then
                ' SCONTO
                If suTotale Then descrizione = "Sconto su totale" Else descrizione = "Sconto"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(stringaScrittura)
            ElseIf variazione > 0 Then
                ' MAGGIORAZIONE
                If suTotale Then descrizione = "Maggiorazione su tot." Else descrizione = "Maggiorazione"
                stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)
                Me.NFIS_FREEROW(stringaScrittura)

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a summary: an optional total block, then the centred footer lines, then closes the
    ''' file. With nascondiTotale set, the footer follows the items directly.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements Retail.InterfacciaGenerale.NFIS_CLOSEPROS
        Dim stringaScrittura As String = ""
        Try
            Dim stringheScrittura() As String
            If nascondiTotale = False Then
                'totale euro
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ' The 40-dash string is cut to 32 by NFIS_FREEROW.
                NFIS_FREEROW("----------------------------------------")
                stringaScrittura = UniformaStringa("TOTALE", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                Me.NFIS_FREEROW(stringaScrittura)
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            End If

            ' Footer splitting follows the same carriage-return and line-feed handling as the
            ' header in NFIS_OPENPROS.
            stringheScrittura = codaProspetto.Split(Chr(13))
            For jj As Integer = 0 To UBound(stringheScrittura)
                NFIS_FREEROW(CentraStringa(Replace(stringheScrittura(jj), Chr(10), ""), 32))
            Next
            ListaComandi.WriteLine("=o")

            'Chiusura dati
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens an order ticket in its own file with a centred multi-line header followed by one blank
    ''' row.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements Retail.InterfacciaGenerale.NFIS_OPENCMDA
        Try
            'riga formattazione caratteri_modello
            COM_OPEN()
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=o")

            Dim stringheScrittura() As String = intestazioneComanda.Split(Chr(13))
            For jj As Integer = 0 To UBound(stringheScrittura)
                NFIS_FREEROW(CentraStringa(Replace(stringheScrittura(jj), Chr(10), ""), 32))
            Next
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes one ticket row: the description in 22 columns and " X " plus the formatted quantity
    ''' right-aligned in 10; no price is printed.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements Retail.InterfacciaGenerale.NFIS_ADDARTCMDA
        Try
            Dim stringaScrittura As String
            stringaScrittura = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & GestioneMatematica.stdFRM(quantita), 10, False)
            NFIS_FREEROW(stringaScrittura)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements Retail.InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Ends an order ticket with two blank rows, the centred footer lines and "=o", then closes the
    ''' file.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements Retail.InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            'Scrittura dati
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

            'coda comanda
            ListaComandi.WriteLine("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
            Dim stringheScrittura() As String = codaComanda.Split(Chr(13))
            For jj As Integer = 0 To UBound(stringheScrittura)
                NFIS_FREEROW(CentraStringa(Replace(stringheScrittura(jj), Chr(10), ""), 32))
            Next
            ListaComandi.WriteLine("=o")
            'Chiusura COM
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Sends a 40-character message to the customer display as two 20-character rows, D1 with
    ''' characters 1–20 and D2 with characters 21–40.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements Retail.InterfacciaGenerale.DISP_LOAD
        Try
            ' Shorter messages are padded with spaces and longer ones are cut. Because
            ' UniformaStringa rewrites "TOTALE", the display never shows that word.
            Dim mess As String = UniformaStringa(messaggio, 40, True)
            'scrittura su testata
            ListaComandi.WriteLine("=D1/(" & Mid(mess, 1, 20) & ")")
            ListaComandi.WriteLine("=D2/(" & Mid(mess, 21, 20) & ")")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fits each row to exactly 20 characters before joining them, so the second text always starts
    ''' at character 21 and lands on D2.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements Retail.InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim prima As String = ""
            Dim seconda As String = ""
            Dim lungstr As Integer = Len(primaRiga)
            If lungstr >= 20 Then
                prima = Mid(primaRiga, 1, 20)
            Else
                prima = primaRiga & Space(20 - Len(primaRiga))
            End If
            lungstr = Len(secondaRiga)
            If lungstr >= 20 Then
                seconda = Mid(secondaRiga, 1, 20)
            Else
                seconda = secondaRiga & Space(20 - Len(secondaRiga))
            End If

            Me.DISP_LOAD(prima & seconda)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds a total and change message for a 20-column display; for any other _DISPLAYSIZE the
    ''' message stays empty and DISP_LOAD clears both rows with spaces.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements Retail.InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim messaggiodainviare As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    ' Each half is 10 label characters plus a 10-character amount, e.g. "TOTALE:
                    ' " becomes "TOT.  :   " followed by a right-aligned 22.50 on D1, with RESTO
                    ' on D2.
                    messaggiodainviare = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            Me.DISP_LOAD(messaggiodainviare)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes a fixed command sequence into the open file; FUNZ_RPTZ differs only in using "=C3"
    ''' where this one uses "=C2".
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements Retail.InterfacciaGenerale.FUNZ_RPTX
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C2")
            ListaComandi.WriteLine("=C10")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=K")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTZ() Implements Retail.InterfacciaGenerale.FUNZ_RPTZ
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C3")
            ListaComandi.WriteLine("=C10")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=K")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes the start commands followed by "=C86" into the file that is already open.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements Retail.InterfacciaGenerale.FUNZ_OPENCASS
        Try
            ListaComandi.WriteLine("=K")
            ListaComandi.WriteLine("=C1")
            ListaComandi.WriteLine("=C86")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements Retail.InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Function NEXT_NSCONTRINO() As String Implements Retail.InterfacciaGenerale.NEXT_NSCONTRINO
        Dim nscontrino As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return nscontrino
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) As Integer Implements Retail.InterfacciaGenerale.FIS_ANNULLO
        Dim errore As Integer = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return errore
    End Function

    ''' <summary>
    ''' Left-aligns with trailing spaces or right-aligns with leading spaces to width lun, cutting
    ''' longer text to lun. Afterwards it replaces "TOTALE" and "totale" with "TOT.  "; both are six
    ''' characters, so the width is preserved, e.g. "Sconto su totale" becomes "Sconto su TOT.  ".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim stringaArrivo As String = ""
        Try
            If Len(str) >= lun Then
                stringaArrivo = Mid(str, 1, lun)
            Else
                If allSin Then
                    stringaArrivo = str & Space(lun - Len(str))
                Else
                    stringaArrivo = Space(lun - Len(str)) & str
                End If
            End If
            stringaArrivo = Replace(stringaArrivo, "TOTALE", "TOT.  ")
            stringaArrivo = Replace(stringaArrivo, "totale", "TOT.  ")
        Catch ex As Exception
            Throw ex
        End Try
        Return stringaArrivo
    End Function

    ''' <summary>
    ''' Returns the text from position 1 up to, but not including, the first carriage return at or
    ''' after start, and removes that text and the carriage return from stringaLavoro through ByRef.
    ''' For "AB" CR "CD" with start 1, it returns "AB" and leaves "CD".
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Do Until Mid(stringaLavoro, start, 1) = Chr(13) Or start >= Len(stringaLavoro)
            start += 1
        Loop
        Dim linea As String = ""
        ' When no carriage return is found, the scan stops at the last character, the whole string
        ' is returned and stringaLavoro becomes empty.
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            linea = Mid(stringaLavoro, 1, start - 1)
        Else
            linea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return linea
    End Function

    ''' <summary>
    ''' Empty text gives lun spaces and text at least lun long is cut to lun.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim stringaArrivo As String = ""
        Try
            If Len(str) >= lun Then
                stringaArrivo = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    stringaArrivo = Space(lun)
                Else
                    ' Left padding is half of the free space, rounded by CInt to the nearest even
                    ' number on a tie: with lun 32, a 5-character string gets (27/2 = 13.5) → 14
                    ' spaces, and a 4-character string gets 14.
                    Dim numSpaziSx As Integer = CInt((lun - Len(str)) / 2)
                    stringaArrivo = Space(numSpaziSx) & str
                    stringaArrivo = stringaArrivo & Space(lun - Len(str))
                End If

            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return stringaArrivo
    End Function

    ''' <summary>
    ''' Deletes up to blankToRemove spaces, scanning leftwards from start, which is clamped to the
    ''' string length. Because the scan moves left, each deletion only shifts characters that have
    ''' already been checked. Example: "A B C" with start 5 and one blank removes the space at
    ''' position 4, giving "A BC".
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String

        If start > Len(stringa) Then
            start = Len(stringa)
        End If
        Dim myStart As Integer = start
        Dim myString As String = stringa
        Do While blankToRemove > 0 And myStart > 0
            If Mid(myString, myStart, 1) = " " Then
                myString = rimuoviCarattere(myString, myStart)
                blankToRemove = blankToRemove - 1
            End If
            myStart = myStart - 1
        Loop
        Return myString
    End Function

    ''' <summary>
    ''' Removes the character at the 1-based position; a position below 1 or beyond the length
    ''' returns the string unchanged.
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim stringaArrivo As String = stringa
        Dim pos As Integer = posizione
        If pos >= 1 Then
            If pos <= Len(stringa) Then
                If pos = 1 Then
                    stringaArrivo = Mid(stringa, 2, Len(stringa) - 1)
                ElseIf pos = Len(stringa) Then
                    stringaArrivo = Mid(stringa, 1, Len(stringa) - 1)
                Else
                    stringaArrivo = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
                End If
            End If
        End If
        Return stringaArrivo
    End Function

    ''' <summary>
    ''' Converts an amount into the digits-only form used by the fiscal commands: the
    ''' GestioneMatematica.stdRND result is formatted with two decimals, then commas and periods are
    ''' removed, so 12.5 becomes "12.50" or "12,50" and then "1250".
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        Return Replace(Replace(Format(GestioneMatematica.stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function


End Class
