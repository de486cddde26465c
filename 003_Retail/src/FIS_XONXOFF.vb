' Drives a serial receipt printer and its customer display by building text commands and passing
' them one at a time through InvioComandoSeriale to the shared GestioneComunicazioneSeriale
' channel. SET_CLASS must run first, because it copies the sale totals, payment split, port
' settings and printer path into the private fields that the other methods read, and it works out
' the change to print. Most jobs follow an open, add, close order: FIS_OPEN, DOC_OPEN, NFIS_OPEN,
' NFIS_OPENPROS or NFIS_OPENCMDA open the port through COM_OPEN, the add methods send one row or
' amount per call, and the matching close method ends the document and calls COM_CLOSE. The string
' in _PERCORSO selects printer-specific command variants and description widths, and decides which
' methods send nothing. Fiscal amounts go out as whole numbers of hundredths, while non-fiscal
' rows are fixed 32-character text lines built with UniformaStringa and CentraStringa.
Option Explicit On


''' <summary>
''' Holds the state of one sale at a time. The fields persist between calls, so each new SET_CLASS
''' replaces the totals and payments of the previous sale before the next job starts.
''' </summary>
Public Class FIS_XONXOFF
    Implements InterfacciaGenerale

    'INFORMAZIONI COMUNI DA ESTERNO
    Private _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' Sale total in currency units. FIS_CLOSE compares it with the payment sum, and NFIS_CLOSE,
    ''' NFIS_CLOSEPROS and DISP_LOADTOTRES print it.
    ''' </summary>
    Private _TOTALESCONTRINO As Decimal = 0
    ''' <summary>
    ''' Ticket, credit and cash amounts. FIS_CLOSE sends each nonzero one with its own suffix, and
    ''' SET_CLASS adds all three to work out _RESTOCALCOLATO.
    ''' </summary>
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""

    'INFORMAZIONI PER SERIALE
    Private _NONFISCALE As Boolean = False
    ''' <summary>
    ''' Serial settings passed unchanged to GestioneComunicazioneSeriale.settaComunicazione by
    ''' COM_OPEN and COM_CTRL.
    ''' </summary>
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    ''' <summary>
    ''' Only the port number is stored. The open methods prefix it with "COM", so 3 becomes "COM3".
    ''' </summary>
    Private _PORTA As Integer = 0

    'INFORMAZIONI COMUNI
    Private _FLUSSO As Integer = 0
    ''' <summary>
    ''' Printer path string that every Select Case in the class switches on. The value "Cassetto"
    ''' makes InvioComandoSeriale drop every command except the drawer command.
    ''' </summary>
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' Display width in characters. DISP_LOAD, DISP_LOAD2R and DISP_LOADTOTRES act only on 16 and
    ''' 20 and send nothing for other values.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    ''' <summary>
    ''' Read only by DISP_LOAD on one 16-column path. The value 1 sends both halves of the message
    ''' as a single command.
    ''' </summary>
    Private _DISPLAYRIGHE As Integer = 0

    'INFORMAZIONI PER LA FISCALE
    Private _PARTITAIVA As String = ""
    ''' <summary>
    ''' FIS_CLOSE prints this upper-cased only when _PARTITAIVA is empty.
    ''' </summary>
    Private _CODICEFISCALE As String = ""

    'INFORMAZIONI PER LO SCOPAR
    Private _TABSCOPARLANTE As DataTable = Nothing

    'INFORMAZIONI PER I BUONI PREGRESSI
    Private _RESIDUOBP As Decimal = 0
    ''' <summary>
    ''' Text and amount printed on the separate slip built by NFIS_RESBP.
    ''' </summary>
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Change to print. SET_CLASS clamps it at zero, so later code can test it with &gt; 0 and
    ''' never prints a negative change.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0 'Utilizzato per il resto da stamapre sulla non fiscale
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = "" 'Utilizzato per il resto da stamapre sulla non fiscale
    Private _FORMAPAGAMENTO_CODICE As String = "" 'Utilizzato per il resto da stamapre sulla non fiscale

    'INFORMAZIONI TOTALE COMPLESSIVO
    Private _TOTALE_COMPLESSIVO As Decimal = 0

    ''' <summary>
    ''' Must be called before any print or display method, because they all read the fields set
    ''' here. The parameter POTS fills _STOP, and the change is derived here from the payments
    ''' rather than passed in.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, _
    ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, _
    ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, _
    ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, _
    ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, _
    ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As DataTable, _
    ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, _
    ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

        Try
            'Passaggio Parametri comuni e non
            _VARIAZIONESUTOT = VARIAZIONESUTOT
            _TOTALESCONTRINO = TOTALESCONTRINO

            _PAGTICKET = PAGTICKET
            _PAGCREDITO = PAGCREDITO
            _PAGCONTANTE = PAGCONTANTE
            _RESTOTICKET = RESTOTICKET

            _SCONTRINOFINALE = SCONTRINOFINALE
            _MISURATORE = MISURATORE

            'Passaggio Parametri NON comuni
            _NONFISCALE = NONFISCALE
            _BAUD = BAUD
            _PARITA = PARITA
            _DATO = DATO
            ' The stop-bits field is filled from the parameter named POTS.
            _STOP = POTS
            _PORTA = PORTA

            'Passaggio Parametri comuni
            _FLUSSO = FLUSSO
            _PERCORSO = PERCORSO
            _RULLO = RULLO
            _DISPLAYSIZE = DISPLAYSIZE
            _DISPLAYRIGHE = DISPLAYRIGHE

            'Passaggio della informazioni per la stampante fiscale
            _PARTITAIVA = PARTITAIVA
            _CODICEFISCALE = CODICEFISCALE

            'Passaggio delle strutture dello Scoper
            _TABSCOPARLANTE = TABSCOPARLANTE

            'Passaggio delle strutture per i buoni pregressi
            _RESIDUOBP = RESIDUOBP
            _DESCRESIDUOBP = DESCRESIDUOBP

            ' Change is all payments minus the total. With ticket 5.00, credit 0 and cash 20.00
            ' against a total of 22.30, it is 2.70.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO 'Utilizzato per il resto da stamapre sulla non fiscale
            ' Underpayment or an exact match leaves 0. For example, 10.00 paid on 22.30 gives
            ' -12.30, which becomes 0.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE 'Utilizzato per il resto da stamapre sulla non fiscale
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE 'Utilizzato per il resto da stamapre sulla non fiscale

            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens and then closes the port to test the settings. It returns 0 on success and 410 when
    ''' settaComunicazione, apriComunicazione or COM_CLOSE throws, and the exception is swallowed
    ''' rather than passed on.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL

        Dim flagRitorno As Integer = 0

        Try

            'Setto i valori per l'apertura della comunicazione
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)

            'Apertura Porta COM
            GestioneComunicazioneSeriale.apriComunicazione()

            'Chiusura della Porta Seriale
            COM_CLOSE()

        Catch ex As Exception

            ' Any failure during the test, including one while closing, is reported only through
            ' this return value.
            flagRitorno = 410

        End Try

        Return flagRitorno

    End Function

    ''' <summary>
    ''' Configures and opens the port, then sends a reset on most paths. The open methods for each
    ''' kind of document call this first.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN

        Try

            'Setto i valori per l'apertura della comunicazione
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)

            'Apertura Porta COM
            GestioneComunicazioneSeriale.apriComunicazione()

            ' One path receives no reset here, and FIS_OPEN sends it for that path instead. On the
            ' path where InvioComandoSeriale filters out "Kc", the reset in Case Else never
            ' reaches the device.
            Select Case _PERCORSO

                Case "3i"
                    'Reset
                    'Kc senza end

                Case Else
                    'Reset
                    'Nel caso fasy per non stampare pubblicita resettare
                    InvioComandoSeriale("Kc")

            End Select

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Closes the shared channel. The close methods of each document type end with this, so a later
    ''' job must reopen the port through COM_OPEN.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE

        Try

            'Chiusura della Porta Seriale
            GestioneComunicazioneSeriale.chiudiComunicazione()

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Starts a fiscal receipt by opening the port. It then sends the reset that COM_OPEN skipped
    ''' for one path and, when the setting is on, an operator line.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN

        Try

            COM_OPEN()

            Select Case _PERCORSO

                ' This path is exempt from the reset in COM_OPEN, so the reset is sent here once
                ' the port is open.
                Case "3i"
                    'RESET
                    InvioComandoSeriale("Kc")

                Case Else

            End Select

            ' Prints "Oper: " followed by Operatore._nome as a quoted text row when the global
            ' setting Libreria_Impostazioni._VG_SCONTRINO_OperatoreSuScontrinoFiscale is True.
            If Libreria_Impostazioni._VG_SCONTRINO_OperatoreSuScontrinoFiscale = True Then
                InvioComandoSeriale("""Oper: " & Operatore._nome & """@39F")
            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Sends one sale line to the fiscal printer. The description is cut to a path-specific width
    ''' and trimmed, and the amount is sent in hundredths followed by "H", the department number and
    ''' "R". Negative quantities take the "9M"-prefixed variant.
    ''' </summary>
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART

        Try

            ' The default width is 32. Two paths use 30 and one uses 12, and UniformaStringa cuts
            ' anything longer.
            Dim lunghezzaDescrizione As Integer = 32
            Dim comando As String
            Dim comando2 As String

            Select Case _PERCORSO

                Case "3i"
                    lunghezzaDescrizione = 30

                Case "RCH ONDA SPOT"
                    lunghezzaDescrizione = 12

                Case "Fasy"
                    lunghezzaDescrizione = 30

            End Select

            ' A quantity of zero falls into the positive branch and is handled like a multiple
            ' quantity.
            If quantita >= 0 Then 'Le quantita sono positive

                Select Case quantita

                    Case 1

                        Select Case _PERCORSO

                            Case "Fasy"


                                ' Example: price 2.50 in department 1 gives the description in
                                ' quotes, then "250H1R". Both inner cases build the same command.
                                comando = """" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(GestioneMatematica.stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"

                                InvioComandoSeriale(comando)

                            Case Else


                                comando = """" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(GestioneMatematica.stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"

                                InvioComandoSeriale(comando)

                        End Select


                    ' For any quantity other than 1, the line total prezzoPerQuantita is charged,
                    ' and a second row shows the unit price and the quantity.
                    Case Else

                        'Stampa Comando senza prezzo per la fiscale (es. Fasy)
                        comando = """" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(prezzoPerQuantita * 100, "0") & "H" & reparto.ToString & "R"

                        InvioComandoSeriale(comando)

                        ' The quantity row is built, for example "2.50 X 3", and sent as a quoted
                        ' row ending in "@". Format and ToString use the current culture's decimal
                        ' separator.
                        comando = """" & UniformaStringa(Format(prezzo, "0.00") & " X " & quantita.ToString, lunghezzaDescrizione, True).Trim & """@"

                        InvioComandoSeriale(comando)

                End Select

            Else 'Quantità negative come reso

                Select Case quantita

                    ' A quantity of exactly -1 sends the unit price with the "9M" prefix, so
                    ' prezzo is expected as a positive amount here.
                    Case -1

                        comando2 = "9M""" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(GestioneMatematica.stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"

                        InvioComandoSeriale(comando2)

                    ' The line total is multiplied by -100, so a prezzoPerQuantita of -7.50 is
                    ' sent as 750. The row that follows shows the negative quantity, for example
                    ' "2.50 X -3".
                    Case Else


                        'Stampa Comando senza prezzo per la fiscale (es. Fasy)
                        comando2 = "9M""" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(prezzoPerQuantita * -100, "0") & "H" & reparto.ToString & "R"

                        InvioComandoSeriale(comando2)

                        comando2 = """" & UniformaStringa(Format(prezzo, "0.00") & " X " & quantita.ToString, lunghezzaDescrizione, True).Trim & """@"

                        InvioComandoSeriale(comando2)

                End Select

            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Sends a discount when variazione is below 0 or a surcharge when it is above 0, always as a
    ''' positive amount in hundredths. suTotale adds a leading "=" and picks a different suffix. A
    ''' zero variation sends nothing.
    ''' </summary>
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG

        Try

            Dim comando As String

            If variazione < 0 Then 'Sconto

                If suTotale = True Then

                    ' Example: variazione -1.50 on the total gives "=150H4M". The same value on a
                    ' line gives "150H3M". A surcharge uses 8M or 7M instead.
                    comando = "=" & Format(GestioneMatematica.stdRND(variazione * -1) * 100, "0") & "H4M"

                    InvioComandoSeriale(comando)

                Else

                    comando = Format(GestioneMatematica.stdRND(variazione * -1) * 100, "0") & "H3M"

                    InvioComandoSeriale(comando)

                End If

            ElseIf variazione > 0 Then 'Maggiorazione

                If suTotale = True Then

                    comando = "=" & Format(GestioneMatematica.stdRND(variazione) * 100, "0") & "H8M"

                    InvioComandoSeriale(comando)

                Else

                    comando = Format(GestioneMatematica.stdRND(variazione) * 100, "0") & "H7M"

                    InvioComandoSeriale(comando)

                End If

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub


    ''' <summary>
    ''' Ends a fiscal receipt. It sends at most one customer or order row, then the payments held
    ''' from SET_CLASS, opens the drawer on the "Cassetto" path, and closes the port.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE

        Try

            ' Only the first non-empty value is printed: partita IVA, then codice fiscale, then
            ' the order rows chosen per path below.
            If _PARTITAIVA <> "" Then

                InvioComandoSeriale("""" & _PARTITAIVA & """@39F")

            ElseIf _CODICEFISCALE <> "" Then

                InvioComandoSeriale("""" & _CODICEFISCALE.ToUpper & """@39F")

            Else

                ' Within the order rows the precedence is the description, then the order number
                ' if it is above 0, then righeAggiuntive. Only one of them is sent.
                Select Case _PERCORSO

                    Case "RCH ONDA SPOT"

                        If descrizioneOrdinazione.Trim <> "" Then

                            InvioComandoSeriale("""" & descrizioneOrdinazione & """@39F")
                        ElseIf numeroOrdinazione > 0 Then

                            InvioComandoSeriale("""ORDINAZIONE : " & numeroOrdinazione & """@39F")
                        ElseIf righeAggiuntive.Trim <> "" Then

                            InvioComandoSeriale("""" & righeAggiuntive & """@39F")
                        End If

                    ' These two paths print no order row on the fiscal receipt.
                    Case "3i"

                    Case "Fasy"

                    Case Else

                        If descrizioneOrdinazione.Trim <> "" Then

                            InvioComandoSeriale("""" & descrizioneOrdinazione & """@39F")
                        ElseIf numeroOrdinazione > 0 Then

                            InvioComandoSeriale("""ORDINAZIONE : " & numeroOrdinazione & """@39F")
                        ElseIf righeAggiuntive.Trim <> "" Then

                            InvioComandoSeriale("""" & righeAggiuntive & """@39F")
                        End If

                End Select
            End If

            ' Payments are sent in the order ticket, cash, credit, each as hundredths with its own
            ' suffix. For example, ticket 5.00 becomes "500H4T".
            If _PAGTICKET > 0 Then

                InvioComandoSeriale(Format((_PAGTICKET * 100), "0") & "H4T")

            End If

            If _PAGCONTANTE > 0 Then

                ' When the payments add up exactly to the total, cash is sent as a bare "1T" with
                ' no amount, so the printer closes on the remaining balance. Otherwise the exact
                ' cash amount is sent.
                If _TOTALESCONTRINO = _PAGTICKET + _PAGCREDITO + _PAGCONTANTE Then
                    InvioComandoSeriale("1T")
                Else
                    InvioComandoSeriale(Format((_PAGCONTANTE * 100), "0") & "H1T")
                End If

            End If

            If _PAGCREDITO > 0 Then

                InvioComandoSeriale(Format((_PAGCREDITO * 100), "0") & "H5T")

            End If

            ' If SET_CLASS received no payments at all, a bare "1T" still closes the receipt.
            If _PAGTICKET = 0 AndAlso _PAGCONTANTE = 0 AndAlso _PAGCREDITO = 0 Then

                InvioComandoSeriale("1T")

            End If

            ' Under "Cassetto" the filter in InvioComandoSeriale drops every earlier command in
            ' this method, so only the drawer opening gets through.
            If _PERCORSO = "Cassetto" Then

                FUNZ_OPENCASS()

            End If

            ' Closes the port opened by FIS_OPEN. Any row sent after this needs a new COM_OPEN.
            COM_CLOSE()

        Catch ex As Exception

            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Opens an invoice-style document. Each of three paths sends the invoice number and customer
    ''' fields in its own command layout, and the other paths only open the port. codiceFiscale and
    ''' provenienza are not sent.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN

        Try

            COM_OPEN()

            Select Case _PERCORSO

                Case "3i"

                    Dim numeroFatturaFormattato As String

                    ' The number is zero-padded to four digits, so 7 becomes "0007". Larger
                    ' numbers are kept in full.
                    numeroFatturaFormattato = Format(numeroFattura, "0000")

                    InvioComandoSeriale("""" & numeroFatturaFormattato & """19F")
                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32, True) & """192F")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32, True) & """193F")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32, True) & """194F")
                    ' The VAT number is padded or cut to exactly 11 characters. The other customer
                    ' fields are padded or cut to 32.
                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11, True) & """195F")

                Case "E.D.it"

                    Dim numeroFatturaFormattato As String

                    numeroFatturaFormattato = Format(numeroFattura, "0000")

                    InvioComandoSeriale("""" & numeroFatturaFormattato & """@99F")
                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32, True) & """@")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32, True) & """@")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32, True) & """@")

                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11, True) & """@")

                    ' After the header rows, this path sends a fixed closing command for the
                    ' header.
                    InvioComandoSeriale("93" & "7F")

                Case "Fasy"

                    InvioComandoSeriale("""" & UniformaStringa(denominazione, 32, True) & """@38F")
                    InvioComandoSeriale("""" & UniformaStringa(indirizzo, 32, True) & """@38F")
                    InvioComandoSeriale("""" & UniformaStringa(cap, 32, True) & """@38F")
                    InvioComandoSeriale("""" & UniformaStringa(partitaIva, 11, True) & """@38F")

                    ' This path sends the unpadded invoice number after the customer rows.
                    InvioComandoSeriale("""" & numeroFattura & """101M")

            End Select

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Invoice version of FIS_ADDART, with the same width rules. Quantity 1 charges the rounded
    ''' unit price, and any other quantity, including negatives, charges prezzoPerQuantita and adds
    ''' a "price X qty" row.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART

        Try

            Dim lunghezzaDescrizione As Integer = 32
            Dim comando As String

            Select Case _PERCORSO

                Case "3i"
                    lunghezzaDescrizione = 30

                Case "Fasy"
                    lunghezzaDescrizione = 30

                Case "RCH ONDA SPOT"
                    lunghezzaDescrizione = 12

            End Select

            If quantita = 1 Then

                comando = """" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(GestioneMatematica.stdRND(prezzo) * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(comando)

            Else

                comando = """" & UniformaStringa(descrizione, lunghezzaDescrizione, True).Trim & """" & Format(prezzoPerQuantita * 100, "0") & "H" & reparto.ToString & "R"
                InvioComandoSeriale(comando)

                ' The price in this row comes from Decimal.ToString, not Format "0.00", so 2.5
                ' prints as "2.5" rather than "2.50".
                comando = """" & UniformaStringa(prezzo.ToString & " X " & quantita.ToString, lunghezzaDescrizione, True).Trim & """@"
                InvioComandoSeriale(comando)

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Sends the same discount and surcharge commands as FIS_ADDSCOMAG for invoice documents, with
    ''' the same sign and suTotale rules.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG

        Try

            Dim comando As String

            If variazione < 0 Then 'Sconto

                If suTotale = True Then

                    comando = "=" & Format(GestioneMatematica.stdRND(variazione * -1) * 100, "0") & "H4M"

                    InvioComandoSeriale(comando)

                Else

                    comando = Format(GestioneMatematica.stdRND(variazione * -1) * 100, "0") & "H3M"

                    InvioComandoSeriale(comando)

                End If

            ElseIf variazione > 0 Then 'Maggiorazione

                If suTotale = True Then

                    comando = "=" & Format(GestioneMatematica.stdRND(variazione) * 100, "0") & "H8M"

                    InvioComandoSeriale(comando)

                Else

                    comando = Format(GestioneMatematica.stdRND(variazione) * 100, "0") & "H7M"

                    InvioComandoSeriale(comando)

                End If

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Closes the invoice with a bare "1T" on every path, and one path adds a further closing
    ''' command. It then opens the drawer on "Cassetto" and closes the port.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE

        Try

            Select Case _PERCORSO

                Case "3i"

                    InvioComandoSeriale("1T")
                    InvioComandoSeriale("191F")

                Case "E.D.it"

                    InvioComandoSeriale("1T")

                Case Else

                    InvioComandoSeriale("1T")

            End Select

            If _PERCORSO = "Cassetto" Then

                FUNZ_OPENCASS()

            End If

            COM_CLOSE()

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Opens a non-fiscal receipt. It opens the port, sends "j" and prints a right-aligned "EURO"
    ''' heading over the amount column.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN

        Try

            Dim lunghezzaDescrizione As Integer = 32

            COM_OPEN()

            ' This path keeps the port open but prints nothing. NFIS_CLOSE then closes the port
            ' for it.
            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            InvioComandoSeriale("j")
            ' UniformaStringa with allSin False gives 28 spaces followed by "EURO", which lines up
            ' with the right-aligned 10-character amounts in the rows below.
            InvioComandoSeriale("""" & UniformaStringa("EURO", lunghezzaDescrizione, False) & """@")

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Adds a text row of 32 characters: the description padded or cut to 22, followed by the
    ''' amount right-aligned in 10. A multiple quantity first prints a "price X qty" row.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART

        Try

            Dim comando As String
            Dim lunghezzaDescrizione As Integer

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            lunghezzaDescrizione = 32

            If quantita = 1 Then

                ' Example: "ACQUA" at 1.20 gives "ACQUA" plus 17 spaces, then "      1.20".
                comando = UniformaStringa(descrizione, lunghezzaDescrizione - 10, True) & UniformaStringa(Format(GestioneMatematica.stdRND(prezzo), "0.00"), 10, False)

                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

            Else

                comando = UniformaStringa(GestioneMatematica.stdRND(prezzo).ToString & " X " & quantita.ToString, lunghezzaDescrizione, True)

                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

                ' The second row prints the line total, so 3 x 1.20 shows "1.2 X 3" and then the
                ' description with 3.60.
                comando = UniformaStringa(descrizione, lunghezzaDescrizione - 10, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)

                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Prints a discount or surcharge as a non-fiscal row. The value keeps its sign, so -1.50 shows
    ''' as "     -1.50". The label is cut to 22 characters, so "Maggiorazione su totale" prints as
    ''' "Maggiorazione su total".
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG

        Try

            Dim comando As String
            Dim lunghezzaDescrizione As Integer

            Dim descrizione As String

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            lunghezzaDescrizione = 32

            If variazione < 0 Then 'Sconto

                If suTotale = True Then

                    descrizione = "Sconto su totale"

                Else

                    descrizione = "Sconto"

                End If

                comando = UniformaStringa(descrizione, lunghezzaDescrizione - 10, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)

                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

            ElseIf variazione > 0 Then 'Maggiorazione

                If suTotale = True Then

                    descrizione = "Maggiorazione su totale"

                Else

                    descrizione = "Maggiorazione"

                End If

                comando = UniformaStringa(descrizione, lunghezzaDescrizione - 10, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)

                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Prints the total block, the cash tendered and the change when there is change, and one order
    ''' row. It then ends the document with "J", opens the drawer and closes the port.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE

        Try

            Dim comando As String
            Dim lunghezzaDescrizione As Integer

            ' This path printed nothing since NFIS_OPEN, so only the port opened there is closed
            ' here.
            If _PERCORSO = "RCH ONDA SPOT" Then

                COM_CLOSE()

                Exit Sub

            End If

            lunghezzaDescrizione = 32


            ' A negative total skips the whole total, cash and change block.
            If _TOTALESCONTRINO >= 0 Then

                comando = UniformaStringa("TOTALE EURO           ", lunghezzaDescrizione - 10, True) & UniformaStringa(Format(_TOTALESCONTRINO, "0.00"), 10, False)
                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

                If _RESTOCALCOLATO > 0 Then

                    ' The cash row is rebuilt as total plus change. A total of 22.30 with change
                    ' 2.70 prints CONTANTE 25.00 and RESTO 2.70.
                    comando = UniformaStringa("CONTANTE              ", lunghezzaDescrizione - 10, True) & UniformaStringa(Format(_TOTALESCONTRINO + _RESTOCALCOLATO, "0.00"), 10, False)
                    InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

                    comando = UniformaStringa("RESTO                 ", lunghezzaDescrizione - 10, True) & UniformaStringa(Format(_RESTOCALCOLATO, "0.00"), 10, False)
                    InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

                End If

                ' A quoted single space followed by "@" prints a blank row. The same pattern
                ' separates blocks throughout the non-fiscal methods.
                InvioComandoSeriale("""" & " " & """@")

            End If

            ' The order description wins over the number, and a number of 0 or less prints
            ' nothing.
            If descrizioneOrdinazione.Trim <> "" Then

                InvioComandoSeriale("""" & " " & """@")

                comando = "ORD : " & descrizioneOrdinazione
                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")

            ElseIf numeroOrdinazione > 0 Then

                InvioComandoSeriale("""" & " " & """@")

                comando = "ORDINAZIONE : " & numeroOrdinazione
                InvioComandoSeriale("""" & UniformaStringa(comando, lunghezzaDescrizione, True) & """@")
            End If

            InvioComandoSeriale("""" & " " & """@")

            ' "J" ends the non-fiscal document that was started by "j" in the open methods.
            InvioComandoSeriale("J")

            ' On this path the total and change are also shown on the customer display before the
            ' drawer opens.
            If _PERCORSO = "E.D.it" Then

                DISP_LOADTOTRES()

            End If

            ' The drawer opens on every path that reaches this line, not only on "Cassetto".
            FUNZ_OPENCASS()

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Prints a stand-alone slip with the residue description and amount between two rows of "&gt;"
    ''' characters. It opens and closes the port itself.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP

        Try

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            ' The port is opened here, after the path check, so the path that skips non-fiscal
            ' output never touches the port.
            COM_OPEN()

            InvioComandoSeriale("j")
            InvioComandoSeriale("""" & " " & """@")
            'Nome CLIENTE, Spazio, Importo e Spazio
            InvioComandoSeriale("""" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & """@")
            InvioComandoSeriale("""" & " " & """@")
            InvioComandoSeriale("""" & UniformaStringa(_DESCRESIDUOBP, 32, True) & """@")
            InvioComandoSeriale("""" & " " & """@")
            ' The amount is formatted by GestioneMatematica.stdFRM, followed by " EURO  ", and
            ' right-aligned in 32 characters.
            InvioComandoSeriale("""" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO  ", 32, False) & """@")
            InvioComandoSeriale("""" & " " & """@")
            InvioComandoSeriale("""" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & """@")
            InvioComandoSeriale("""" & " " & """@")
            InvioComandoSeriale("J")

            COM_CLOSE()

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Starts a free-text non-fiscal document without opening the port. The caller must already
    ''' have called COM_OPEN, for example through another open method.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC

        Try

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            InvioComandoSeriale("j")

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Prints one quoted row padded or cut to 32 characters. The header, line and tail rows of the
    ''' summary and order-ticket methods all go through here.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW

        Try

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            InvioComandoSeriale("""" & UniformaStringa(stringa, 32, True) & """@")

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Ends a free-text document and opens the drawer on "Cassetto", but leaves the port open for
    ''' the caller to close.
    ''' </summary>
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC

        Try

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            InvioComandoSeriale("J")

            If _PERCORSO = "Cassetto" Then

                FUNZ_OPENCASS()

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Opens a summary document. It opens the port, starts the non-fiscal document, prints each
    ''' header line centered in 32 characters, and ends with a blank row and a right-aligned "EURO"
    ''' heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS

        Try

            Dim arrayStringheIntestazione() As String
            Dim i As Integer

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            COM_OPEN()

            InvioComandoSeriale("j")

            ' The header is split on carriage returns, and each line's leftover line feed is
            ' removed before centering, so both CR and CRLF line endings work.
            arrayStringheIntestazione = intestazioneProspetto.Split(vbCr)

            For i = 0 To UBound(arrayStringheIntestazione)

                NFIS_FREEROW(CentraStringa(Replace(arrayStringheIntestazione(i), vbLf, ""), 32), 0)

            Next

            InvioComandoSeriale("""" & " " & """@")

            InvioComandoSeriale("""" & UniformaStringa("EURO", 32, False) & """@")

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Summary line: first "qty X unit price", then the description in 22 characters and the line
    ''' total right-aligned in 10.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS

        Try

            Dim stringaDaStampare As String

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            ' The quantity uses Decimal.ToString and the price uses stdFRM, so 2 at 1.50 prints as
            ' roughly "2 X " followed by the stdFRM text.
            stringaDaStampare = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdFRM(prezzo), 32, True)
            NFIS_FREEROW(stringaDaStampare, 0)

            stringaDaStampare = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(prezzoPerQuantita), 10, False)
            NFIS_FREEROW(stringaDaStampare, 0)

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Summary version of NFIS_ADDSCOMAG, using the same labels and the same 22 + 10 layout, but
    ''' formatting through stdFRM and NFIS_FREEROW.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS

        Try

            Dim stringaDaStampare As String
            Dim descrizione As String

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            If variazione < 0 Then 'Sconto

                If suTotale = True Then

                    descrizione = "Sconto su totale"

                Else

                    descrizione = "Sconto"

                End If

                stringaDaStampare = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)

                NFIS_FREEROW(stringaDaStampare, 0)

            ElseIf variazione > 0 Then 'Maggiorazione

                If suTotale = True Then

                    descrizione = "Maggiorazione su totale"

                Else

                    descrizione = "Maggiorazione"

                End If

                stringaDaStampare = UniformaStringa(descrizione, 22, True) & UniformaStringa(GestioneMatematica.stdFRM(variazione), 10, False)

                NFIS_FREEROW(stringaDaStampare, 0)

            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Closes a summary document. It prints a rule, a TOTALE row and blank rows unless
    ''' nascondiTotale is True, then the centered tail lines and "J", and closes the port.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS

        Try

            Dim stringaDaStampare As String = ""
            Dim arrayStringheCoda() As String
            Dim i As Integer

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            ' When nascondiTotale is True, the sale total is left out, but the tail text still
            ' prints.
            If nascondiTotale = False Then

                InvioComandoSeriale("""" & " " & """@")

                NFIS_FREEROW("--------------------------------", 0)

                stringaDaStampare = UniformaStringa("TOTALE", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                NFIS_FREEROW(stringaDaStampare, 0)

                InvioComandoSeriale("""" & " " & """@")
                InvioComandoSeriale("""" & " " & """@")

            End If

            ' Tail lines are split and cleaned the same way as the header in NFIS_OPENPROS.
            arrayStringheCoda = codaProspetto.Split(vbCr)

            For i = 0 To UBound(arrayStringheCoda)

                NFIS_FREEROW(CentraStringa(Replace(arrayStringheCoda(i), vbLf, ""), 32), 0)

            Next

            InvioComandoSeriale("""" & " " & """@")

            InvioComandoSeriale("J")

            If _PERCORSO = "Cassetto" Then

                InvioComandoSeriale("a")

            End If

            ' Closes the port opened by NFIS_OPENPROS.
            COM_CLOSE()

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Opens an order ticket. It opens the port, starts the non-fiscal document, prints the
    ''' centered header lines and adds one blank row, with no currency heading.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA

        Try

            Dim arrayStringheIntestazione() As String
            Dim i As Integer

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            COM_OPEN()

            InvioComandoSeriale("j")

            arrayStringheIntestazione = intestazioneComanda.Split(vbCr)

            For i = 0 To UBound(arrayStringheIntestazione)

                NFIS_FREEROW(CentraStringa(Replace(arrayStringheIntestazione(i), vbLf, ""), 32), 0)

            Next

            InvioComandoSeriale("""" & " " & """@")

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Order-ticket line with no price: the description in 22 characters and " X " followed by the
    ''' quantity, right-aligned in 10.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA

        Try

            Dim stringaDaStampare As String

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            ' Example: "PIZZA" with quantity 2 gives "PIZZA" padded to 22, then " X " and the
            ' stdFRM text of 2, right-aligned.
            stringaDaStampare = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & GestioneMatematica.stdFRM(quantita), 10, False)
            NFIS_FREEROW(stringaDaStampare, 0)

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Closes an order ticket. It prints two blank rows, the centered tail lines and "J", and then
    ''' closes the port opened by NFIS_OPENCMDA.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA

        Try

            Dim arrayStringheCoda() As String
            Dim i As Integer

            If _PERCORSO = "RCH ONDA SPOT" Then

                Exit Sub

            End If

            InvioComandoSeriale("""" & " " & """@")
            InvioComandoSeriale("""" & " " & """@")

            ' The tail is split on carriage returns like the header, and each part loses its line
            ' feed before centering.
            arrayStringheCoda = codaComanda.Split(vbCr)

            For i = 0 To UBound(arrayStringheCoda)

                NFIS_FREEROW(CentraStringa(Replace(arrayStringheCoda(i), vbLf, ""), 32), 0)

            Next

            InvioComandoSeriale("""" & " " & """@")

            InvioComandoSeriale("J")

            If _PERCORSO = "Cassetto" Then

                InvioComandoSeriale("a")

            End If


            COM_CLOSE()

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Writes a message to the customer display, split into two rows by _DISPLAYSIZE and formatted
    ''' for each path. It opens no port itself, so the port must be open when it is called.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD

        Try

            Dim testoOriginale As String
            Dim riga1 As String
            Dim riga2 As String

            ' For width 16 the message is padded or cut to 32 and split into 16 + 16. For width 20
            ' it is split 20 + 20 from 40. Widths 17 to 19 and all others send nothing.
            Select Case _DISPLAYSIZE

                Case 16 'Display a 16 credo

                    Select Case _PERCORSO

                        Case "RCH ONDA SPOT"

                            testoOriginale = UniformaStringa(messaggio, 32, True)

                            riga1 = Mid(testoOriginale, 1, 16)
                            riga2 = Mid(testoOriginale, 17, 16)

                            ' This path addresses the rows with "2%" and "1%" before the text and
                            ' sends both rows twice.
                            InvioComandoSeriale("2%""" & riga1 & """")
                            InvioComandoSeriale("1%""" & riga2 & """")

                            InvioComandoSeriale("2%""" & riga1 & """")
                            InvioComandoSeriale("1%""" & riga2 & """")

                        Case "3i"

                            testoOriginale = UniformaStringa(messaggio, 32, True)

                            riga1 = Mid(testoOriginale, 1, 16)
                            riga2 = Mid(testoOriginale, 17, 16)

                            ' With a single-row setting the two halves go out in one command.
                            ' Otherwise each half goes to its own row number.
                            If _DISPLAYRIGHE = 1 Then

                                InvioComandoSeriale("""" & riga1 & riga2 & """1%")

                            Else

                                InvioComandoSeriale("""" & riga1 & """1%")
                                InvioComandoSeriale("""" & riga2 & """2%")

                            End If

                        Case "E.D.it"

                            testoOriginale = UniformaStringa(messaggio, 32, True)

                            riga1 = Mid(testoOriginale, 1, 16)
                            riga2 = Mid(testoOriginale, 17, 16)

                            ' These paths send both halves in one command with a space between
                            ' them, which gives 33 characters.
                            InvioComandoSeriale("""" & riga1 & " " & riga2 & """1%")

                        Case "Fasy"

                            testoOriginale = UniformaStringa(messaggio, 32, True)

                            riga1 = Mid(testoOriginale, 1, 16)
                            riga2 = Mid(testoOriginale, 17, 16)

                            InvioComandoSeriale("""" & riga1 & " " & riga2 & """1%")

                        Case Else

                            ' The remaining paths show only the first 16 characters of the message
                            ' and append "Kc" to the command. The "Kc" reset filter in
                            ' InvioComandoSeriale does not apply, because it matches only a
                            ' command that is exactly "Kc".
                            InvioComandoSeriale("1%""" & UniformaStringa(messaggio, 16, True) & """" & "Kc")
                            InvioComandoSeriale("1%""" & UniformaStringa(messaggio, 16, True) & """" & "Kc")

                    End Select

                Case 17

                Case 18

                Case 19

                Case 20 'Display a 20 credo 

                    Select Case _PERCORSO
                        ' At width 20 this path sends nothing to the display.
                        Case "RCH ONDA SPOT"

                        Case "E.D.it"


                            testoOriginale = UniformaStringa(messaggio, 40, True)

                            riga1 = Mid(testoOriginale, 1, 20)
                            riga2 = Mid(testoOriginale, 21, 20)

                            InvioComandoSeriale("1%""" & riga1 & """")
                            InvioComandoSeriale("2%""" & riga2 & """")

                        Case "Fasy"

                            testoOriginale = UniformaStringa(messaggio, 40, True)

                            riga1 = Mid(testoOriginale, 1, 20)
                            riga2 = Mid(testoOriginale, 21, 20)

                            InvioComandoSeriale("1%""" & riga1 & """")
                            InvioComandoSeriale("2%""" & riga2 & """")

                        Case Else

                            testoOriginale = UniformaStringa(messaggio, 40, True)

                            riga1 = Mid(testoOriginale, 1, 20)
                            riga2 = Mid(testoOriginale, 21, 20)

                            InvioComandoSeriale("1%""" & riga1 & """" & "Kc")
                            InvioComandoSeriale("2%""" & riga2 & """" & "Kc")

                    End Select

            End Select

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Builds a two-row display message by padding or cutting each row to the display width and
    ''' joining them, so that DISP_LOAD splits it back at the same column.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R

        Try

            Dim prima As String = ""
            Dim seconda As String = ""

            Select Case _DISPLAYSIZE

                Case 20

                    ' Example at width 20: "TOTALE" becomes "TOTALE" followed by 14 spaces. A row
                    ' longer than 20 characters is cut at 20.
                    If Len(primaRiga) >= 20 Then
                        prima = Mid(primaRiga, 1, 20)
                    Else
                        prima = primaRiga & Space(20 - Len(primaRiga))
                    End If

                    If Len(secondaRiga) >= 20 Then
                        seconda = Mid(secondaRiga, 1, 20)
                    Else
                        seconda = secondaRiga & Space(20 - Len(secondaRiga))
                    End If

                Case 16

                    If Len(primaRiga) >= 16 Then
                        prima = Mid(primaRiga, 1, 16)
                    Else
                        prima = primaRiga & Space(16 - Len(primaRiga))
                    End If

                    If Len(secondaRiga) >= 16 Then
                        seconda = Mid(secondaRiga, 1, 16)
                    Else
                        seconda = secondaRiga & Space(16 - Len(secondaRiga))
                    End If

            End Select

            ' For widths other than 16 and 20 both rows stay empty, so DISP_LOAD receives an empty
            ' message.
            DISP_LOAD(prima & seconda)

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Shows the total and the change on the customer display from the fields set by SET_CLASS. The
    ''' layout depends on the display width and, at width 16, on the path.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES

        Try

            Dim stringaPerDisplay As String = ""

            Select Case _DISPLAYSIZE

                Case 20

                    ' Each half is exactly 20 characters, a 10-character label plus a 10-character
                    ' right-aligned amount, so TOTALE goes on row 1 and RESTO on row 2.
                    ' InvioComandoSeriale later rewrites "TOTALE" as "TOT.  ", which keeps the
                    ' width.
                    stringaPerDisplay = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

                Case 16

                    Select Case _PERCORSO

                        Case "E.D.it"

                            ' At width 16 the shortened label "TOTAL:" plus 10 characters fills
                            ' row 1 exactly, and this path also shows the change on row 2.
                            stringaPerDisplay = "TOTAL:" & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:" & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)

                        Case Else

                            stringaPerDisplay = "TOTAL:" & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)

                    End Select

            End Select

            DISP_LOAD(stringaPerDisplay)

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Sends the report command, which has one form for one path and another form for all other
    ''' paths. The port is not opened or closed here.
    ''' </summary>
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX

        Try

            Select Case _PERCORSO

                Case "Fasy"

                    InvioComandoSeriale("1f")

                Case Else

                    InvioComandoSeriale("Kx1F")

            End Select

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as FUNZ_RPTX, with the other report command. The caller must have the port
    ''' open.
    ''' </summary>
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ

        Try

            Select Case _PERCORSO

                Case "Fasy"

                    InvioComandoSeriale("1F")

                Case Else

                    InvioComandoSeriale("Kz1F")

            End Select

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

    ''' <summary>
    ''' Sends "a" followed by Chr(7). This is the only command that InvioComandoSeriale lets through
    ''' on the "Cassetto" path.
    ''' </summary>
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS

        Try

            'apro il cassetto
            InvioComandoSeriale("a" & Chr(7))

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

        Dim risultato As String = ""

        Try

        Catch ex As Exception

            Throw ex

        End Try

        Return risultato

    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO

        Dim risultato As Integer = -1

        Try


        Catch ex As Exception

            Throw ex

        End Try

        Return risultato

    End Function

    ''' <summary>
    ''' Returns exactly lun characters: longer text is cut from the left end, and shorter text is
    ''' padded with spaces on the right, or on the left when allSin is False.
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String

        '*************************************************************************************************
        'Uniformo la stringa con la Lunghezza Fissata 
        '	Allineandola a Sinistra o Destra con l'ausilio di Spazi 
        'Richiesta: Stringa, Lunghezza, Orientamento (DEF Sin) 
        'Ritorno: Stringa Formattata 
        '*************************************************************************************************

        Dim stringaFormattata As String = ""

        Try

            'Se la stringa è già più lunga della lunghezza richiesta non appendo niente
            If Len(str) >= lun Then
                stringaFormattata = Mid(str, 1, lun)
            Else
                If allSin Then
                    stringaFormattata = str & Space(lun - Len(str))
                Else
                    ' Right alignment puts the spaces first, so UniformaStringa("1.20", 10, False)
                    ' gives six spaces followed by "1.20".
                    stringaFormattata = Space(lun - Len(str)) & str
                End If
            End If
            UniformaStringa = stringaFormattata

        Catch ex As Exception

            Throw ex

        End Try


    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        Do While Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro)
            start += 1
        Loop

        Dim ris As String

        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            ris = Mid(stringaLavoro, 1, start - 1)
        Else
            ris = Mid(stringaLavoro, 1, start)
        End If

        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))

        Return ris

    End Function

    ''' <summary>
    ''' Fits text to lun characters with the slack split around it. Empty text returns lun spaces,
    ''' and text of lun characters or more is cut to lun.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String

        '*************************************************************************************************
        'Uniformo la stringa con la Lunghezza Fissata 
        '	Allineandola nel centro inserendo spazi sulla sinistra e su destra
        'Richiesta: Stringa, Lunghezza
        'Ritorno: Stringa Formattata 
        '*************************************************************************************************

        Dim stringaFormattata As String = ""
        Dim spaziDaAggiungere As Integer

        Try

            'Se la stringa è già più lunga della lunghezza richiesta non appendo niente
            If Len(str) >= lun Then
                stringaFormattata = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    stringaFormattata = Space(lun)
                Else
                    ' The Double result of the division is converted to Integer with banker's
                    ' rounding, so 27 / 2 gives 14 leading spaces and 29 / 2 also gives 14.
                    spaziDaAggiungere = (lun - Len(str)) / 2
                    stringaFormattata = Space(spaziDaAggiungere) & str
                    stringaFormattata = stringaFormattata & Space(lun - Len(str))
                End If
            End If

            CentraStringa = stringaFormattata

        Catch ex As Exception
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Single exit point for every device command. It applies the path filters, rewrites "TOTALE"
    ''' and passes the text to GestioneComunicazioneSeriale.invioDati.
    ''' </summary>
    Private Sub InvioComandoSeriale(ByVal comando As String)

        Try

            ' On this path a command that is exactly "Kc" is dropped silently. Commands that
            ' merely contain "Kc", such as display rows, still go out.
            If _PERCORSO = "Fasy" Then

                If comando = "Kc" Then

                    'niente reset display

                    Exit Sub

                End If

            End If

            ' On "Cassetto" everything except the exact drawer command is dropped without an
            ' error, so print calls have no effect on that path.
            If _PERCORSO = "Cassetto" Then

                If comando <> "a" & Chr(7) Then

                    Exit Sub

                End If

            End If

            ' "TOTALE" is replaced by "TOT.  ", which has the same six characters, so fixed-width
            ' rows keep their columns. This also applies to descriptions that contain the word.
            comando = Replace(comando, "TOTALE", "TOT.  ")

            ' A _FLUSSO value of 3 makes invioDati receive True as its second argument, and every
            ' other value sends False.
            If _FLUSSO = 3 Then
                GestioneComunicazioneSeriale.invioDati(comando, True)
            Else
                GestioneComunicazioneSeriale.invioDati(comando, False)
            End If

        Catch ex As Exception

            Throw ex

        End Try

    End Sub

End Class
