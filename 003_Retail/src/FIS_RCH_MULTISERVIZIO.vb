' Drives a receipt printer through the RCH group's multi-model UPOS fiscal printer object, sending
' every instruction as a text command through its DirectIO call in SEND_CMD. SET_CLASS must run
' first, because it loads the totals, payments, connection path, display size and tax codes into
' fields that every later method reads. Each printed document follows an open, add, close
' sequence: the open methods call COM_OPEN and send the opening commands, the add methods send
' item, discount and free-text lines, and the close methods send payments or trailing lines and
' then call COM_CLOSE. The path string set in SET_CLASS picks the printer model and chooses
' between a serial, USB or network link. The same path also decides whether several methods send
' fiscal item commands or plain text lines. Padding helpers fix printed lines at 24, 32 or 40
' columns and customer display rows at 16 or 20.
Imports Microsoft.PointOfService
Imports Microsoft.PointOfService.RCHGROUP.UPOS
Imports System.Threading

''' <summary>
''' One instance holds one device object and the values of one document, so whatever SET_CLASS
''' stored stays in the fields from call to call until SET_CLASS runs again.
''' </summary>
Public Class FIS_RCH_MULTISERVIZIO
    Implements InterfacciaGenerale
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'VARIABILI LOCALI PER GESTIONE OPOS
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Friend WithEvents stampanteRCH As New Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter


    ''' <summary>
    ''' Holds the DirectIO result of the most recent SEND_CMD call; its Object member is the reply
    ''' that SEND_CMD hands back to callers such as NEXT_NSCONTRINO.
    ''' </summary>
    Dim IOUserData As Microsoft.PointOfService.DirectIOData
    ''' <summary>
    ''' Set by COM_OPEN to True when the path contains a space, which marks a network printer;
    ''' COM_CLOSE reads it to decide whether the device gets closed.
    ''' </summary>
    Dim _LANPARTY As Boolean = False
    ''' <summary>
    ''' Turned True by RispondiALANSocketEvent when the device raises its LAN socket event; COM_OPEN
    ''' polls it after OpenIP, and COM_CLOSE clears it on a network link.
    ''' </summary>
    Dim _LANPARTY_CONNECTED As Boolean = False

    'VARIABILI PER ANNULLO-RESO REGISTRATORE
    Dim _BUFFER_stringaAnnulliResi As String = ""

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'VARIABILI LOCALI 
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Dim _VARIAZIONESUTOT As Decimal = 0
    ''' <summary>
    ''' These amounts are filled by SET_CLASS: the close methods print the payment fields and the
    ''' receipt total, and DOC_OPEN also sends the receipt total as the invoice amount.
    ''' </summary>
    Dim _TOTALESCONTRINO As Decimal = 0
    Dim _PAGTICKET As Decimal = 0
    Dim _PAGCREDITO As Decimal = 0
    Dim _PAGCONTANTE As Decimal = 0
    Dim _RESTOTICKET As Decimal = 0
    Dim _SCONTRINOFINALE As Boolean = False
    Dim _MISURATORE As String = ""
    Dim _NONFISCALE As Boolean = False
    Dim _BAUD As Integer = 0
    Dim _PARITA As String = ""
    Dim _DATO As Integer = 0
    Dim _STOP As Integer = 0
    ''' <summary>
    ''' Serial port number used only when the path has no network part; COM_OPEN treats 51 and above
    ''' as a request for USB mode instead of a COM port.
    ''' </summary>
    Dim _PORTA As Integer = 0
    Dim _FLUSSO As Integer = 0
    ''' <summary>
    ''' The first space-separated word names the printer model; any text after the first space is a
    ''' dotted network address with an optional port. Several methods compare the whole string with
    ''' "SPOT" or "SWING", so a path carrying an address never matches those cases.
    ''' </summary>
    Dim _PERCORSO As String = ""
    Dim _RULLO As Integer = 0
    ''' <summary>
    ''' Width of the customer display; DISP_LOAD sends text only for 16 and 20, and DISP_LOAD2R
    ''' treats every value other than 16 as 20.
    ''' </summary>
    Dim _DISPLAYSIZE As Integer = 0
    Dim _DISPLAYRIGHE As Integer = 0
    Dim _PARTITAIVA As String = ""
    Dim _CODICEFISCALE As String = ""
    ''' <summary>
    ''' Rows that DOC_CLOSE prints one per line from the column "RIGA"; it must not be Nothing when
    ''' DOC_CLOSE takes its text branch.
    ''' </summary>
    Dim _TABSCOPARLANTE As DataTable = Nothing
    Dim _RESIDUOBP As Decimal = 0
    Dim _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Change due, computed in SET_CLASS from the payment fields and clamped at zero; NFIS_CLOSE
    ''' and DISP_LOADTOTRES print it.
    ''' </summary>
    Dim _RESTOCALCOLATO As Decimal = 0
    Dim _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Dim _FORMAPAGAMENTO_CODICE As String = ""
    Dim _TOTALE_COMPLESSIVO As Decimal = 0
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA SETTATURA/COSTRUZIONE DELLA CLASSE - DA EFFETTUARE SEMPRE PER PRIMA
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Sub SET_CLASS(
                  ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal _
                 , ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal _
                 , ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String _
                 , ByVal NONFISCALE As Boolean _
                 , ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String _
                 , ByVal RULLO As Integer _
                 , ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer _
                 , ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String _
                 , ByVal TABSCOPARLANTE As DataTable _
                 , ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String _
                 , ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String _
                 , ByVal TOTALE_COMPLESSIVO As Decimal _
                 ) Implements InterfacciaGenerale.SET_CLASS
        ' Every field is overwritten on each call, so nothing from a previous document survives a
        ' new SET_CLASS. The stop-bits value arrives in the parameter named POTS and is stored as
        ' _STOP.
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

            ' Change is all three payments minus the receipt total. Example: ticket 5, credit 0,
            ' cash 20 and total 22.30 give 2.70; with cash 10 instead the result is -7.30, which
            ' the next line turns into 0, so a short payment never shows negative change.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE

            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA GESTIONE DELLA COMUNICAZIONE
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim esito As Integer = 0
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return esito
    End Function

    ''' <summary>
    ''' The steps run in a fixed order: form mode is set, the path is parsed for a network address,
    ''' the model is chosen from the first word, and only then is the device opened through the
    ''' serial, USB or network call.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

            stampanteRCH.FormMode = True

            REM Caso della Stampante LAN
            Dim IpAddress As String = "192.168.1.10"
            Dim IPPort As Integer = 23
            ' A space marks a network printer. Mid is 1-based while IndexOf is 0-based, so IndexOf
            ' + 2 starts at the character right after the first space, and STRINGAIP holds
            ' everything after the model word.
            If _PERCORSO.Contains(" ") Then
                _LANPARTY = True
                Dim STRINGAIP As String = Mid(_PERCORSO, _PERCORSO.IndexOf(" ") + 2)
                Dim arrayByte() As String = STRINGAIP.Split(".")
                ' At least four dot-separated parts are needed, and the first four must all be
                ' numeric, or the default address stays. A fifth part, when present, is read as
                ' the port.
                If arrayByte.Length >= 4 Then
                    If IsNumeric(arrayByte(0)) And IsNumeric(arrayByte(1)) And IsNumeric(arrayByte(2)) And IsNumeric(arrayByte(3)) Then
                        Try
                            ' CByte turns each part into a number from 0 to 255, so a part written
                            ' "010" is rebuilt as "10". Any part outside that range throws, and
                            ' the empty Catch then keeps the default address.
                            Dim IP As String = CByte(arrayByte(0)) & "." & CByte(arrayByte(1)) & "." & CByte(arrayByte(2)) & "." & CByte(arrayByte(3))
                            IpAddress = IP
                        Catch ex As Exception
                        End Try
                        If arrayByte.Length >= 5 Then
                            Try
                                ' The port goes through CUShort, so only 0 to 65535 replaces the
                                ' default 23; anything else keeps 23.
                                Dim portaTelnet As String = CUShort(arrayByte(4))
                                IPPort = CInt(portaTelnet)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            Else
                _LANPARTY = False
            End If


            REM Caso della Stampante COM
            Dim array() As String

            ' The model comes from the first word for both serial and network paths. Case Select
            ' compares exactly, so a lower-case "globe" or any unknown word falls to Case Else and
            ' gets the GLOBE model.
            array = _PERCORSO.Split(" ")
            Select Case array(0)
                Case "IGLOBE"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_IGLOBE
                Case "ISWING"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_ISWING
                    stampanteRCH.BypassCTS = True 'Deve essere sempre TRUE altrimenti lo scarico della comanda rallenta la cassa PC
                Case "SWING"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_SWING
                    stampanteRCH.BypassCTS = True 'Deve essere sempre TRUE altrimenti lo scarico della comanda rallenta la cassa PC
                Case "FLEA"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_FLEA
                Case "GLOBE"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_GLOBE
                Case "TILL"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_TILL
                Case "ONDA"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_ONDA
                Case "PRINTF"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_PRINTF
                Case "SPOT"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_NONFISCALE_SPOT
                Case "OVER"
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_OVER
                Case Else
                    'Non gestito, eventualità non possibile per via del monitor appositamente realizzato
                    stampanteRCH.ECRModels = Microsoft.PointOfService.RCHGROUP.UPOS.MULTIFiscalPrinter.CurrentECRModels.UNIMODELLO_FISCALE_GLOBE
            End Select


            ' Serial or USB link: the server and LAN flags are cleared first. A port below 51
            ' builds the COM name, e.g. _PORTA 3 gives "COM3". For 51 and above USBComMode is
            ' switched on, and Open runs without ECRPortCOM being set here.
            If _LANPARTY = False Then
                stampanteRCH.IsServer = False
                stampanteRCH.IsLAN = False
                If _PORTA < 51 Then
                    stampanteRCH.USBComMode = False
                    stampanteRCH.ECRPortCOM = "COM" & _PORTA.ToString
                    stampanteRCH.Open()
                Else
                    stampanteRCH.USBComMode = True
                    stampanteRCH.Open()
                End If
            Else
                REM CASO STAMPANTE DI RETE 
                stampanteRCH.USBComMode = False
                stampanteRCH.IsServer = False
                stampanteRCH.IsLAN = True
                ' The port number is passed as text, e.g. 23 goes as "23".
                Call stampanteRCH.OpenIP(IpAddress, IPPort.ToString)


                'Attendi risposta da LAN
                Dim tempoRandom As Date = Now
                Dim tempoRandomRef As Integer = 2
                Do Until _LANPARTY_CONNECTED = True Or (DateDiff(DateInterval.Second, tempoRandom, Now) >= tempoRandomRef)
                    'Attesa risposta dal server
                Loop
                ' Both branches are empty, so opening carries on to the caller whichever way the
                ' wait ended.
                If _LANPARTY_CONNECTED Then
                Else
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Only a network link is closed, and its connection flag is reset so the next COM_OPEN waits
    ''' for a fresh socket event. A serial or USB device stays open between documents, as the
    ''' comment in the Else branch says, and the next COM_OPEN runs against it again.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            If _LANPARTY Then
                'REM CASO STAMPANTE LAN
                Call stampanteRCH.Close()
                _LANPARTY_CONNECTED = False
            Else
                'REM NON DISCONNETTO LA PORTA COM PER NON PERDERE I PARAMETRI
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA GESTIONE DELLO SCONTRINO FISCALE 
    '-------------------------------------------------------------------------------------------------------------------------------------------------

    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        ' Opens the connection and sends the two opening commands that every document here starts
        ' with. A tax code line follows: if both the VAT number and the fiscal code are set, only
        ' the VAT number is printed, and if neither is set, no line is printed.
        Try
            'INIZIALIZZAZIONE SCONTRINO FISCALE
            Call COM_OPEN()
            SEND_CMD("=K")
            SEND_CMD("=C1")

            'CODICE FISCALE o PARTITA IVA
            If Not _PARTITAIVA = "" Or Not _CODICEFISCALE = "" Then
                If _PARTITAIVA = "" Then
                    SEND_CMD("=" & Chr(34) & "/(CFIS: " & _CODICEFISCALE & ")")
                ElseIf _CODICEFISCALE = "" Then
                    SEND_CMD("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                Else
                    SEND_CMD("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                End If

            End If

            'VERIFICO EVENTUALE ANNULLO-RESO E IMPOSTO STRINGA DI COMANDO
            _BUFFER_stringaAnnulliResi = ""
            ' Builds the reference date as DDMMYY: day and month padded to two digits, then the
            ' year minus 2000 in two digits. Example: day 7 of month 11 gives "0711" followed by
            ' the two-digit year.
            Dim stringaDisponibileAnnulliResi_data As String = Format(dataScontrinoFiscale.Day, "00") & Format(dataScontrinoFiscale.Month, "00") & Format((dataScontrinoFiscale.Year - 2000), "00")

            ' Only "REFUND" or "VOID", after trimming and in upper case, sends a reference
            ' command; any other text sends nothing and leaves the buffer empty. CInt drops
            ' leading zeros, so closure "0012" goes out as "12", and a closure or receipt number
            ' that is not numeric throws. The printer serial is sent upper-cased.
            Select Case ANNULLORESO.Trim
                Case "REFUND"
                    _BUFFER_stringaAnnulliResi = "=r/&" & stringaDisponibileAnnulliResi_data & "/[" & CInt(numeroChiusuraFiscale).ToString & "/]" & CInt(numeroScontrinoFiscale).ToString & "/(" & serialeStampanteFiscale.ToUpper & ")"
                    SEND_CMD(_BUFFER_stringaAnnulliResi)
                Case "VOID"
                    _BUFFER_stringaAnnulliResi = "=k/&" & stringaDisponibileAnnulliResi_data & "/[" & CInt(numeroChiusuraFiscale).ToString & "/]" & CInt(numeroScontrinoFiscale).ToString & "/(" & serialeStampanteFiscale.ToUpper & ")"
                    SEND_CMD(_BUFFER_stringaAnnulliResi)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try
            If quantita >= 0 Then
                If quantita = 1 Then
                    SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*1/" & "(" & descrizione & ")")
                Else
                    ' Whatever decimal separator the current culture puts into the quantity, it
                    ' ends up as a dot, so 2,5 goes out as "2.5". A zero quantity also takes this
                    ' branch and goes out as "0".
                    SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
                End If

            Else
                Dim qt As Decimal = quantita * (-1)

                If qt = 1 Then
                    SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*1/" & "(" & descrizione & ")")
                Else
                    SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*" & Replace(qt.ToString, ",", ".") & "" & "/(" & descrizione & ")")
                End If

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try

            If variazione < 0 Then
                If suTotale = True Then
                    SEND_CMD("=S")
                    SEND_CMD("=V" & "/*" & (uniformaValoreGlobe(variazione * (-1))))
                Else
                    SEND_CMD("=V" & "/*" & (uniformaValoreGlobe(variazione * (-1))))
                End If
            ElseIf variazione > 0 Then
                If suTotale = True Then
                    SEND_CMD("=S")
                    SEND_CMD("=V+" & "/*" & (uniformaValoreGlobe((variazione * (1)))))
                Else
                    SEND_CMD("=V+" & "/*" & (uniformaValoreGlobe((variazione * (1)))))
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Footer lines are printed before the payments. A 24-dash rule opens the footer whenever any
    ''' of the three inputs has content. The order description takes precedence: the order number is
    ''' printed only when the description is blank.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Try
            Dim lunghezza As Integer = 24

            'RIGHE AGGIUNTIVE FOOTER ( RIGA AGGIUNTIVA LIBERA, NUMERO COMANDA, DESCRIZIONE COMANDA )
            If Not (descrizioneOrdinazione.Trim = "") Or numeroOrdinazione > 0 Or Not (righeAggiuntive.Trim = "") Then
                SEND_CMD("=" & Chr(34) & "/(" & New String(ChrW(45), lunghezza) & ")")

                If descrizioneOrdinazione.Trim <> "" Then
                    ' Each "§" starts a new footer line, and every piece is cut or padded to 24
                    ' columns, so "TAVOLO 4§SALA" prints as two lines.
                    If descrizioneOrdinazione.Contains("§") Then
                        Dim array() As String = descrizioneOrdinazione.Split("§")
                        If Not IsNothing(array) Then
                            For i = 0 To UBound(array, 1)
                                SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(array(i), lunghezza, True) & ")")
                            Next
                        End If
                    Else
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(descrizioneOrdinazione, lunghezza, True) & ")")
                    End If
                Else
                    If numeroOrdinazione > 0 Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("ORDINAZIONE : " & numeroOrdinazione, lunghezza, True) & ")")
                    End If
                End If

                If righeAggiuntive.Trim <> "" Then SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(righeAggiuntive, lunghezza, True) & ")")
            End If

            'TOTALI IMPOSTATI
            If _PAGTICKET > 0 Then SEND_CMD("=T4/$" & uniformaValoreGlobe(_PAGTICKET))
            ' Ticket (T4, line above) and then credit (T2) go out before cash, each only when its
            ' amount is above zero, so a zero field sends no command.
            If _PAGCREDITO > 0 Then SEND_CMD("=T2/$" & uniformaValoreGlobe(_PAGCREDITO))
            ' The cash field is tagged T3 when the payment description, upper-cased and trimmed,
            ' is one of the three card names; otherwise it is tagged T1. So "Bancomat " with a
            ' trailing space still counts as a card.
            If _PAGCONTANTE > 0 Then
                'VERIFICO LA FORMA DI PAGAMENTO SELEZIONATA DALL'UTENTE PER STAMPARE L'OPPORTUNO PRESSO EURO CHE IMPOSTERà
                'IL DRIVER SULLA PRIMA RIGA DELLA FOOTER
                If _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim = "CARTA DI CREDITO" Then
                    SEND_CMD("=T3/$" & uniformaValoreGlobe(_PAGCONTANTE))
                    ' SEND_CMD skips blank text, so this call and the matching ones below send
                    ' nothing to the printer.
                    SEND_CMD("")
                ElseIf _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim = "CARTA DI PAGAMENTO" Then
                    SEND_CMD("=T3/$" & uniformaValoreGlobe(_PAGCONTANTE))
                    SEND_CMD("")
                ElseIf _FORMAPAGAMENTO_DESCRIZIONE.ToUpper.Trim = "BANCOMAT" Then
                    SEND_CMD("=T3/$" & uniformaValoreGlobe(_PAGCONTANTE))
                    SEND_CMD("")
                Else
                    SEND_CMD("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE))
                    SEND_CMD("")
                End If
            End If


            ' The connection closes after the payments; on a serial or USB link COM_CLOSE leaves
            ' the device open.
            Call COM_CLOSE() 'CHIUSURA PORTA COMUNICAZIONE

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA GESTIONE DELLA FATTURA
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        ' Now.Date turned into a String follows the current culture's date format, and that text
        ' is what the invoice header prints.
        Dim datacorrente As String = Now.Date
        Try
            ' The whole path is compared, so only a path that is exactly "SPOT" or "SWING", with
            ' no network part, takes the first branch. That branch opens an ordinary receipt with
            ' the tax code line, as FIS_OPEN does, and prints no invoice header.
            Select Case _PERCORSO
                Case "SPOT", "SWING"

                    'INIZIALIZZAZIONE SCONTRINO FISCALE
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")

                    'CODICE FISCALE o PARTITA IVA
                    If Not _PARTITAIVA = "" Or Not _CODICEFISCALE = "" Then
                        If _PARTITAIVA = "" Then
                            SEND_CMD("=" & Chr(34) & "/(CFIS: " & _CODICEFISCALE & ")")
                        ElseIf _CODICEFISCALE = "" Then
                            SEND_CMD("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                        Else
                            SEND_CMD("=" & Chr(34) & "/(PIVA: " & _PARTITAIVA & ")")
                        End If

                    End If

                Case Else
                    'INIZIALIZZAZIONE SCONTRINO FISCALE
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")

                    ' With the numbering flag set, the command carries the invoice number minus
                    ' one, e.g. numeroFattura 15 sends ">C130/[14".
                    If _VG_REGISTRATORI_RCH_MULTISERVIZIO_CMDNumerazioneFatture Then SEND_CMD(">C130/[" & (numeroFattura - 1).ToString)


                    'INIZIALIZZAZIONE FATTURA (PAGAMENTO ZERO - RESTO ZERO - NO MODELLO - INTESTAZIONE VUOTA)
                    SEND_CMD("=F/*5/$" & uniformaValoreGlobe(_TOTALESCONTRINO) & "/&0/]1")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("FATTURA", 32, True) & ")")


                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    ' The number and date lines appear only when the print-number flag is set;
                    ' without it the header goes straight from the blank line to the recipient
                    ' block.
                    If _VG_REGISTRATORI_RCH_MULTISERVIZIO_StampaNumeroFattura Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("NUMERO : " & numeroFattura, 32, True) & ")")
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("DEL :    " & datacorrente, 32, True) & ")")
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    End If

                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("DESTINATARIO :", 32, True) & ")")
                    ' Customer fields are trimmed and then padded to 32. An empty field still
                    ' prints as a blank row, so the recipient block always has the same number of
                    ' rows.
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(Trim(denominazione), 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(Trim(indirizzo), 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(Trim(cap), 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(Trim(partitaIva), 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(Trim(codiceFiscale), 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("DESCRIZIONE DEI BENI E SERVIZI", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("------------------------------", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    ' This column heading is sent as written, without going through
                    ' UniformaStringa.
                    SEND_CMD("=" & Chr(34) & "/(" & "                            EURO" & ")")


            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' On "SPOT" or "SWING" an item is a fiscal "=R" command like FIS_ADDART, except that a
    ''' negative quantity keeps its minus sign here. Every other model gets three text lines:
    ''' quantity times unit price, description with the line amount, and VAT rate.
    ''' </summary>
    Public Sub DOC_ADDART(ByVal reparto As Integer,
                          ByVal descrizione As String,
                          ByVal prezzo As Decimal,
                          ByVal quantita As Decimal,
                          ByVal prezzoPerQuantita As Decimal,
                          ByVal aliquotaIVA As Decimal,
                          Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Dim STRINGA As String
        Try
            Select Case _PERCORSO
                Case "SPOT", "SWING"
                    If quantita = 1 Then
                        SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*1/(" & descrizione & ")")
                    Else
                        SEND_CMD("=R" & reparto.ToString & "/$" & uniformaValoreGlobe(prezzo) & "" & "/*" & Replace(quantita.ToString, ",", ".") & "/(" & descrizione & ")")
                    End If
                Case Else
                    ' Example: quantity 2 and price 1.5 give "2 X 1.50", padded to 32, using the
                    ' current culture's decimal separator.
                    STRINGA = UniformaStringa(quantita.ToString & " X " & Format(GestioneMatematica.stdRND(prezzo), "0.00"), 32, True)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    ' 22 left-aligned description columns plus 10 right-aligned amount columns
                    ' make exactly 32; a longer description is cut at 22 characters.
                    STRINGA = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    ' "IVA% : " has 7 characters and the rate is padded to 20, so this line is 27
                    ' columns wide.
                    STRINGA = "IVA% : " & UniformaStringa(Format(aliquotaIVA, "0.00"), 20, True)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fiscal models send "=V" or "=V+" by the same rules as FIS_ADDSCOMAG. Other models print one
    ''' text line whose label depends on the sign and on suTotale, and a zero value prints nothing.
    ''' </summary>
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Dim STRINGA As String
        Dim causale As String
        Try
            Select Case _PERCORSO
                Case "SPOT", "SWING"
                    If variazione < 0 Then
                        If suTotale = True Then
                            SEND_CMD("=S")
                            SEND_CMD("=V" & "/*" & (uniformaValoreGlobe(variazione * (-1))))
                        Else
                            SEND_CMD("=V" & "/*" & (uniformaValoreGlobe(variazione * (-1))))
                        End If
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            SEND_CMD("=S")
                            SEND_CMD("=V+" & "/*" & (uniformaValoreGlobe(variazione)))
                        Else
                            SEND_CMD("=V+" & "/*" & (uniformaValoreGlobe(variazione)))
                        End If
                    End If
                Case Else
                    If variazione < 0 Then
                        If suTotale = True Then
                            causale = "Sconto su totale"
                        Else
                            causale = "Sconto"
                        End If
                        ' The amount keeps its sign, so a discount of -2 prints "-2.00".
                        ' UniformaStringa also rewrites lower-case "totale", so "Sconto su totale"
                        ' prints as "Sconto su TOT.  ".
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            causale = "Maggiorazione su totale"
                        Else
                            causale = "Maggiorazione"
                        End If
                        ' "Maggiorazione su totale" has 23 characters, so the 22-column cut leaves
                        ' "Maggiorazione su total", which no longer matches the "totale" rewrite
                        ' and prints as cut.
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    End If

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Fiscal models send payments here with cash always tagged T1, whatever the payment
    ''' description, and then close. Other models print a rule, every row of _TABSCOPARLANTE, the
    ''' total, a fixed notice and the date line, then send "=c" and close.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Dim STRINGA As String
        Dim datacorrente As String
        Dim ora As String
        Try
            Select Case _PERCORSO
                Case "SPOT", "SWING"


                    If _PAGTICKET > 0 Then SEND_CMD("=T4/$" & uniformaValoreGlobe(_PAGTICKET))
                    If _PAGCREDITO > 0 Then SEND_CMD("=T2/$" & uniformaValoreGlobe(_PAGCREDITO))
                    If _PAGCONTANTE > 0 Then
                        SEND_CMD("=T1/$" & uniformaValoreGlobe(_PAGCONTANTE))
                        SEND_CMD("")
                    End If
                    Call COM_CLOSE() 'CHIUSURA PORTA COMUNICAZIONE

                Case Else
                    datacorrente = Now.Date
                    ' Hour and minute are joined without padding, so five past nine prints as
                    ' "9:5".
                    ora = Now.Hour & ":" & Now.Minute

                    ' The 40 dashes are cut to 32 by UniformaStringa.
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("----------------------------------------", 32, True) & ")")

                    ' Select with no filter returns every row, and each row's "RIGA" value is
                    ' printed on its own line. If SET_CLASS received Nothing for the table, this
                    ' line throws and the exception reaches the caller.
                    Dim righe As DataRow() = _TABSCOPARLANTE.Select
                    If righe.Length > 0 Then
                        For Each riga As DataRow In righe
                            SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(riga("RIGA"), 32, True) & ")")
                        Next
                    End If

                    STRINGA = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")/*2")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("Documento privo di valenza", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("fiscale ai sensi dell'art. 21", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("Dpr 633/72.", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("L'originale e' disponibile", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("all'indirizzo telematico da", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("Lei fornito oppure nella Sua", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("area riservata dell'Agenzia", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("delle Entrate.", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    If _VG_REGISTRATORI_RCH_MULTISERVIZIO_StampaNumeroFattura Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(datacorrente & "  " & ora, 32, True) & ")")
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    End If

                    ' "=c" is sent only on this text path, before the connection closes; the
                    ' fiscal branch above does not send it.
                    SEND_CMD("=c")
                    Call COM_CLOSE() 'CHIUSURA PORTA COMUNICAZIONE
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA GESTIONE DELLO PRESCONTRINO (=NON FISCALE)
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        ' On "SPOT" only the two opening commands go out. Every other path also sends "=o", then
        ' prints a blank line and a right-side "EURO" heading.
        Try
            Select Case _PERCORSO
                Case "SPOT"
                    'INIZIALIZZAZIONE SCONTRINO FISCALE
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                Case Else
                    'INIZIALIZZAZIONE SCONTRINO FISCALE
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                    SEND_CMD("=o")

                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    ' 28 spaces plus "EURO" fill the 32 columns exactly, so the word ends at the
                    ' last column, above the right-aligned amounts.
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("                            EURO", 32, True) & ")")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' On "SPOT" nothing is printed. Otherwise two lines go out. The unit price uses the plain
    ''' ToString of stdRND's result rather than the "0.00" format used for the line amount, so a
    ''' unit price of 1.5 may print as "1.5" while the amount shows two decimals.
    ''' </summary>
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Dim STRINGA As String
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    STRINGA = UniformaStringa(quantita.ToString & " X " & GestioneMatematica.stdRND(prezzo).ToString, 32, True)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    STRINGA = UniformaStringa(descrizione, 22, True) & UniformaStringa(Format(prezzoPerQuantita, "0.00"), 10, False)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")

            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Same rules as the text branch of DOC_ADDSCOMAG: the amount keeps its sign, the label follows
    ''' the sign and suTotale, zero prints nothing, and "SPOT" prints nothing.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Dim STRINGA As String
        Dim causale As String
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    If variazione < 0 Then
                        If suTotale = True Then
                            causale = "Sconto su totale"
                        Else
                            causale = "Sconto"
                        End If
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    ElseIf variazione > 0 Then
                        If suTotale = True Then
                            causale = "Maggiorazione su totale"
                        Else
                            causale = "Maggiorazione"
                        End If
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(Format(GestioneMatematica.stdRND(variazione), "0.00"), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' On "SPOT" this only closes the connection. Otherwise it prints the total, then cash and
    ''' change only when _RESTOCALCOLATO is above zero, then the order line, the greeting and "=c".
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Dim STRINGA As String = ""
        Try
            Select Case _PERCORSO
                Case "SPOT"
                    Call COM_CLOSE()
                Case Else


                    STRINGA = UniformaStringa("--------------------------------", 32, True)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")

                    STRINGA = UniformaStringa("TOTALE EURO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                    SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")/*2")

                    If _RESTOCALCOLATO > 0 Then
                        ' The cash figure is derived here as total plus change rather than read
                        ' from _PAGCONTANTE. Example: total 22.30 and change 2.70 print CONTANTE
                        ' 25.00.
                        STRINGA = UniformaStringa("CONTANTE", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO + _RESTOCALCOLATO), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")
                        STRINGA = UniformaStringa("RESTO", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
                        SEND_CMD("=" & Chr(34) & "/(" & STRINGA & ")")

                    End If

                    ' The description takes precedence over the number. The number is printed only
                    ' when the description is blank and the number is above zero; with neither, no
                    ' order line is printed.
                    If descrizioneOrdinazione.Trim <> "" Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                        STRINGA = "ORD : " & descrizioneOrdinazione
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(STRINGA, 32, True) & ")")
                    ElseIf numeroOrdinazione > 0 Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                        STRINGA = "ORDINAZIONE : " & numeroOrdinazione
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(STRINGA, 32, True) & ")")
                    Else

                    End If


                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    ' The greeting is exactly 32 characters, so padding leaves it as written.
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(" ***  ARRIVEDERCI E GRAZIE! *** ", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

                    SEND_CMD("=c")
                    Call COM_CLOSE() 'CHIUSURA PORTA COMUNICAZIONE
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' A complete document on its own: it opens, prints _DESCRESIDUOBP and _RESIDUOBP between two
    ''' arrow rules, sends "=c" and closes. Both values come from SET_CLASS. On "SPOT" nothing
    ''' happens.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                    SEND_CMD("=o")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(_DESCRESIDUOBP, 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    ' The amount is followed by " EURO" and seven spaces and then padded to 32,
                    ' which shifts the figure left of the line's end.
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(GestioneMatematica.stdFRM(_RESIDUOBP) & " EURO       ", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa(">>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>", 32, True) & ")")
                    SEND_CMD("=c")
                    Call COM_CLOSE()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sends the non-fiscal opening commands without calling COM_OPEN. Its partner NFIS_CLOSEDOC
    ''' sends "=c" without COM_CLOSE, so the pair works on whatever connection stampanteRCH already
    ''' holds, with NFIS_FREEROW printing the rows in between.
    ''' </summary>
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                    SEND_CMD("=o")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' With the resize flag off, the row is cut or padded to 32 columns, and "TOTALE" is rewritten
    ''' by UniformaStringa. With the flag on, the text goes out exactly as given, so longer rows
    ''' reach the printer uncut. "SPOT" prints nothing.
    ''' </summary>
    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Dim riga As String
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    If Not _VG_REGISTRATORI_DITRON_disabilitaRidimensionamento30 Then
                        riga = UniformaStringa(stringa, 32, True)
                    Else
                        riga = stringa
                    End If

                    SEND_CMD("=" & Chr(34) & "/(" & riga & ")")

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try
            Select Case _PERCORSO
                Case "SPOT"

                Case Else
                    SEND_CMD("=c")
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens a non-fiscal document, prints each heading line centered to 32, then a blank line and
    ''' the "EURO" column heading.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Dim righePresenti As String()
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                    SEND_CMD("=o")
                    ' The heading is split at line breaks, and any line feed left in a piece is
                    ' removed before centering, so each line prints without line feeds. An empty
                    ' heading still yields one piece, which prints as a blank centered row.
                    righePresenti = intestazioneProspetto.Split(vbCrLf)
                    For cont = 0 To UBound(righePresenti, 1)
                        ' CentraStringa already returns 32 columns, so with the resize flag off
                        ' NFIS_FREEROW only adds the "TOTALE" rewrite. With the flag on, the
                        ' centered row goes out unchanged.
                        NFIS_FREEROW(CentraStringa(Replace(righePresenti(cont), vbLf, ""), 32))
                    Next
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("                            EURO", 32, True) & ")")
            End Select
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Both lines go through NFIS_FREEROW and so follow its resize flag. Amounts use stdFRM rather
    ''' than the "0.00" format used by the receipt methods.
    ''' </summary>
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer,
                                ByVal descrizione As String,
                                ByVal prezzo As Decimal,
                                ByVal quantita As Decimal,
                                ByVal prezzoPerQuantita As Decimal,
                                ByVal aliquotaIva As Decimal,
                                Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS

        Dim STRINGA As String

        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    ' The quantity uses its plain ToString, so the current culture's decimal
                    ' separator appears, e.g. "2,5 X " under an Italian culture.
                    STRINGA = UniformaStringa(quantita.ToString & " X " & stdFRM(prezzo), 32, True)
                    NFIS_FREEROW(STRINGA)

                    STRINGA = UniformaStringa(descrizione, 22, True) & UniformaStringa(stdFRM(prezzoPerQuantita), 10, False)
                    NFIS_FREEROW(STRINGA)

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Labels follow the same sign and suTotale rules as NFIS_ADDSCOMAG. "Maggiorazione su tot."
    ''' has 21 characters, so it fits the 22 columns uncut, unlike the longer label used in the
    ''' other methods.
    ''' </summary>
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal,
                                 ByVal suTotale As Boolean,
                                 Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Dim STRINGA As String
        Dim causale As String
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    If variazione < 0 Then 'SCONTO
                        If suTotale = True Then
                            causale = "Sconto su totale"
                        Else
                            causale = "Sconto"
                        End If
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(STRINGA)
                    ElseIf variazione > 0 Then 'MAGGIORAZIONE
                        If suTotale = True Then
                            causale = "Maggiorazione su tot."
                        Else
                            causale = "Maggiorazione"
                        End If
                        STRINGA = UniformaStringa(causale, 22, True) & UniformaStringa(stdFRM(variazione), 10, False)
                        NFIS_FREEROW(STRINGA)
                    End If
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' With nascondiTotale True the blank lines, rule and total are skipped. The tail lines, "=c"
    ''' and the close are always sent.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Dim righePresenti As String()
        Dim STRINGA As String = ""
        Try
            Select Case _PERCORSO
                Case "SPOT"

                Case Else
                    If nascondiTotale = False Then
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                        ' This 40-dash rule goes through NFIS_FREEROW, so it prints as 32 dashes
                        ' with the resize flag off and all 40 with it on.
                        NFIS_FREEROW("----------------------------------------")

                        ' UniformaStringa rewrites "TOTALE", so the label prints as "TOT.", and
                        ' NFIS_FREEROW then applies the same rewrite a second time, with no
                        ' further change.
                        STRINGA = UniformaStringa("TOTALE", 22, True) & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False)
                        NFIS_FREEROW(STRINGA)
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                        SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    End If

                    ' The tail is split and centered the same way as the heading in NFIS_OPENPROS.
                    righePresenti = codaProspetto.Split(vbCrLf)
                    For cont = 0 To UBound(righePresenti, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righePresenti(cont), vbLf, ""), 32))
                    Next

                    SEND_CMD("=c")
                    Call COM_CLOSE()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Same opening as NFIS_OPENPROS: the heading lines are centered, then one blank line follows,
    ''' but no "EURO" column heading is printed.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Dim righePresenti As String()
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    Call COM_OPEN()
                    SEND_CMD("=K")
                    SEND_CMD("=C1")
                    SEND_CMD("=o")


                    righePresenti = intestazioneComanda.Split(vbCrLf)
                    For cont = 0 To UBound(righePresenti, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righePresenti(cont), vbLf, ""), 32))
                    Next

                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")

            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' One line per item: the description in 22 columns, then " X " and the quantity formatted by
    ''' stdFRM, right-aligned in 10. No price is printed.
    ''' </summary>
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer,
                               ByVal descrizione As String,
                               ByVal prezzo As Decimal,
                               ByVal quantita As Decimal,
                               ByVal prezzoPerQuantita As Decimal,
                               ByVal aliquotaIva As Decimal,
                               ByVal dedicata As Boolean,
                               Optional ByVal rigaMultipla As Boolean = True
                              ) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Dim STRINGA As String
        Try
            Select Case _PERCORSO
                Case "SPOT"
                Case Else
                    STRINGA = UniformaStringa(descrizione, 22, True) & UniformaStringa(" X " & stdFRM(quantita), 10, False)
                    NFIS_FREEROW(STRINGA)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub
    ''' <summary>
    ''' Two blank rows come before the centered tail lines; then "=c" ends the document and the
    ''' connection closes.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Dim righePresenti As String()
        Dim cont As Integer


        Try
            Select Case _PERCORSO
                Case "SPOT"

                Case Else

                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    SEND_CMD("=" & Chr(34) & "/(" & UniformaStringa("", 32, True) & ")")
                    righePresenti = codaComanda.Split(vbCrLf)
                    For cont = 0 To UBound(righePresenti, 1)
                        NFIS_FREEROW(CentraStringa(Replace(righePresenti(cont), vbLf, ""), 32))
                    Next
                    SEND_CMD("=c")
                    Call COM_CLOSE()
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA GESTIONE DELLO DISPLAY ESTERNO VFD
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        ' Pads or cuts the message to two display rows and sends each with its own "=D1" or "=D2"
        ' command, waiting 150 ms after each. Example on a 16-column display: a 20-character
        ' message is padded to 32, characters 1 to 16 go to row 1, and characters 17 to 20 plus 12
        ' spaces go to row 2. Any size other than 16 or 20 sends nothing. Because UniformaStringa
        ' is used, "TOTALE" in the message shows as "TOT.  ".
        Try

            Dim STRINGA As String

            Select Case _DISPLAYSIZE
                Case 16
                    '2X16
                    STRINGA = UniformaStringa(messaggio, 32, True)
                    SEND_CMD("=D1" & "/(" & Mid(STRINGA, 1, 16) & ")")
                    Thread.Sleep(150)
                    SEND_CMD("=D2" & "/(" & Mid(STRINGA, 17, 16) & ")")
                    Thread.Sleep(150)


                Case 20
                    '2X20
                    STRINGA = UniformaStringa(messaggio, 40, True)
                    SEND_CMD("=D1" & "/(" & Mid(STRINGA, 1, 20) & ")")
                    Thread.Sleep(150)
                    SEND_CMD("=D2" & "/(" & Mid(STRINGA, 21, 20) & ")")
                    Thread.Sleep(150)
            End Select

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Each row is padded or cut to the row width and the two are joined, so the split in DISP_LOAD
    ''' falls exactly on the boundary. Example on a 16-column display: "CAFFE" becomes 5 letters
    ''' plus 11 spaces, and the second row starts at character 17. Sizes other than 16 are handled
    ''' as 20, and DISP_LOAD shows them only when the size is really 20.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim riga1 As String
        Dim riga2 As String
        Dim lPrimaRiga As Integer
        Dim lSecondaRiga As Integer
        Try
            riga1 = ""
            riga2 = ""
            lPrimaRiga = Len(primaRiga)
            lSecondaRiga = Len(secondaRiga)
            ' Each row is forced to 16 characters on a 16-column display and to 20 otherwise, so
            ' each row lands on its own display row.
            Dim larghezzaRiga As Integer = If(_DISPLAYSIZE = 16, 16, 20)
            If lPrimaRiga >= larghezzaRiga Then riga1 = Mid(primaRiga, 1, larghezzaRiga) Else riga1 = primaRiga & Space(larghezzaRiga - Len(primaRiga))

            If lSecondaRiga >= larghezzaRiga Then riga2 = Mid(secondaRiga, 1, larghezzaRiga) Else riga2 = secondaRiga & Space(larghezzaRiga - Len(secondaRiga))
            DISP_LOAD(riga1 & riga2)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Only a 20-column display gets content. The "TOTALE:   " and "RESTO:    " labels are 10
    ''' characters each, and each is followed by a 10-column right-aligned amount, giving two rows
    ''' of exactly 20. Any other size passes an empty string, which a 16-column display shows as two
    ''' blank rows. In DISP_LOAD, UniformaStringa rewrites the first label to "TOT.  :   ".
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim STRINGA As String
        Try
            STRINGA = ""
            Select Case _DISPLAYSIZE
                Case 20
                    STRINGA = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)


            End Select
            DISP_LOAD(STRINGA)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA FUNZIONE DI REPORT X
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        ' Neither opens nor closes the connection; the commands go out in a fixed order on
        ' whatever connection stampanteRCH currently holds.
        Try

            SEND_CMD("=K")
            SEND_CMD("=C2")
            SEND_CMD("=C10")
            SEND_CMD("=C1")
            SEND_CMD("=K")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA FUNZIONE DI REPORT Z
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        ' With the flag set, the same three middle commands as FUNZ_RPTX run first, then the Z
        ' sequence. The Z sequence matches the X one except that "=C3" replaces "=C2". As with
        ' FUNZ_RPTX, the connection is neither opened nor closed here.
        Try

            SEND_CMD("=K")
            If _VG_REGISTRATORI_EPSONFPMATE_XbeforeZ Then
                SEND_CMD("=C2")
                SEND_CMD("=C10")
                SEND_CMD("=C1")
            End If


            SEND_CMD("=C3")
            SEND_CMD("=C10")
            SEND_CMD("=C1")
            SEND_CMD("=K")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA FUNZIONE DI APERTURA CASSETTO
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        ' Like the report routines, this sends its commands on the current connection without
        ' calling COM_OPEN.
        Try
            SEND_CMD("=K")
            SEND_CMD("=C1")
            SEND_CMD("=C86")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA FUNZIONE DI CUT
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Sub FUNZ_CUT(Optional ByVal taglioCompleto As Boolean = False) Implements InterfacciaGenerale.FUNZ_CUT
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA FUNZIONE DI NUMERAZIONE SCONTRINO
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        ' Reads the counter from characters 16 to 19 of the reply and adds one: if those
        ' characters are "0041", the result is "42". A short or non-numeric reply makes CInt
        ' throw, and the inner Catch turns that into an empty string. A Nothing reply also yields
        ' an empty string.
        Dim nScontrino As String = ""
        Dim risposta As Object
        Try
            Try
                risposta = SEND_CMD("<</?s")
                If Not IsNothing(risposta) Then
                    nScontrino = (CInt(Mid(risposta.ToString, 16, 4)) + 1).ToString
                End If
            Catch ex As Exception
                nScontrino = ""
            End Try
        Catch ex As Exception
            Throw ex
        End Try
        Return nScontrino
    End Function


    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER L'ANNULLO SCONTRINO O RESO
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim BUFFER_RISPOSTAREGISTRATORE As Integer = -1
        Try
        Catch ex As Exception
            Throw ex
        End Try
        Return BUFFER_RISPOSTAREGISTRATORE
    End Function
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER ASCOLTO RICEZIONE EVENTO DIRECTIO, STATUS UPDATE E ERRORE DA PARTE DEL REGISTRATORE
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Private Sub RispondiAEvento(ByVal o As Object, ByVal e As Microsoft.PointOfService.DirectIOEventArgs) Handles stampanteRCH.DirectIOEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub RispondiAEventoStatusUpdate(ByVal o As Object, ByVal e As Microsoft.PointOfService.StatusUpdateEventArgs) Handles stampanteRCH.StatusUpdateEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub RispondiAErrorEvent(ByVal o As Object, ByVal e As Microsoft.PointOfService.DeviceErrorEventArgs) Handles stampanteRCH.ErrorEvent
        Dim debug As String = ""
        Dim debug2 As String = ""
        Try
            debug = e.ErrorCode.ToString
            debug2 = e.ErrorCodeExtended.ToString

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub RispondiATimeOutEvent(ByVal Messaggio As String) Handles stampanteRCH.TimeOutEvent
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Any socket message from the device sets the flag that COM_OPEN waits on. The flag stays True
    ''' until COM_CLOSE clears it on a network link.
    ''' </summary>
    Private Sub RispondiALANSocketEvent(ByVal Messaggio As String) Handles stampanteRCH.LANSocketEvent
        Try
            _LANPARTY_CONNECTED = True
        Catch ex As Exception
            _LANPARTY_CONNECTED = False
            Throw ex
        End Try
    End Sub
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER L'INVIO DEL COMANDO
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function SEND_CMD(ByVal stringaComando As String) As Object
        ' Blank or whitespace-only commands return Nothing without touching the device, which is
        ' why the SEND_CMD("") calls elsewhere send nothing.
        Dim BUFFER_RISPOSTAREGISTRATORE As Object = Nothing

        Try
            If stringaComando.Trim <> "" Then

                ' The two triangle characters become "<" and ">", the degree sign becomes an
                ' apostrophe, and lower-case "à" becomes a plain "a". Other accented letters and
                ' upper-case "À" pass through unchanged.
                stringaComando = stringaComando.Replace("◁", "<")
                stringaComando = stringaComando.Replace("▷", ">")
                stringaComando = stringaComando.Replace("°", "'")
                stringaComando = stringaComando.Replace("à", "a")

                ' The reply is the Object member of the DirectIO result, which is also kept in
                ' IOUserData. Any exception from the device is rethrown to the caller, so a failed
                ' command aborts the whole document method.
                IOUserData = Me.stampanteRCH.DirectIO(0, 0, stringaComando)

                BUFFER_RISPOSTAREGISTRATORE = IOUserData.Object

            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return BUFFER_RISPOSTAREGISTRATORE
    End Function
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    'ROUTINE PER LA UNIFORMAZIONE DELLA STRINGA DA STAMPARE SU CARTA
    '-------------------------------------------------------------------------------------------------------------------------------------------------
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional allSin As Boolean = True) As String
        ' allSin True left-aligns (pads on the right) and False right-aligns. Example: ("12,50",
        ' 10, False) gives 5 spaces followed by "12,50". Text longer than lun keeps only its first
        ' lun characters.
        Dim STRUNI As String = ""
        Try
            If Len(str) >= lun Then
                STRUNI = Mid(str, 1, lun)
            Else
                If allSin = True Then
                    STRUNI = str & Space(lun - Len(str))
                Else
                    STRUNI = Space(lun - Len(str)) & str
                End If
            End If
            ' The rewrite runs after padding, and both words have six characters, so the width
            ' never changes. Only all-upper or all-lower "TOTALE" is replaced; "Totale" stays as
            ' it is.
            STRUNI = Replace(STRUNI, "TOTALE", "TOT.  ")
            STRUNI = Replace(STRUNI, "totale", "TOT.  ")

        Catch ex As Exception
            Throw ex
        End Try
        Return STRUNI
    End Function
    ''' <summary>
    ''' Moves from start to the first carriage return or the end of the text. It returns the text
    ''' before that return and leaves in stringaLavoro only what follows it. Example: "AB", CR, "CD"
    ''' with start 1 returns "AB" and leaves "CD". Without a CR, the whole text is returned and
    ''' stringaLavoro becomes empty.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        Do Until Mid(stringaLavoro, start, 1) = Chr(13) Or start >= (Len(stringaLavoro))
            start += 1
        Loop

        Dim dato As String
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            dato = Mid(stringaLavoro, 1, start - 1)
        Else
            dato = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, (Len(stringaLavoro)))
        Return dato
    End Function

    ''' <summary>
    ''' Text at or above lun is cut to its first lun characters. An empty string becomes lun spaces;
    ''' anything else gets about half the leftover space on the left and the rest on the right.
    ''' </summary>
    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim STRUNI As String = ""
        Try
            If Len(str) >= lun Then
                STRUNI = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    STRUNI = Space(lun)
                Else
                    'lunghezza da uniformare: 32
                    'lunghezza stringa = 10
                    'spazi : 32 - 10 = 22
                    'nspazi da spezzare in due = 11
                    'DOPO STRINGA = 11
                    'PRIMA STRINGA = 11

                    Dim SpaziPrima As Integer = (lun - Len(str)) / 2
                    ' SpaziPrima comes from a Double assigned to an Integer, which rounds halves
                    ' to even: 23/2 = 11.5 gives 12 and 21/2 = 10.5 gives 10. An odd leftover can
                    ' therefore put the extra space on either side. The next line fills the right
                    ' side up to lun.
                    STRUNI = Space(SpaziPrima) & str
                    STRUNI = STRUNI & Space(lun - Len(STRUNI))
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        Return STRUNI
    End Function

    ''' <summary>
    ''' Walks leftwards from start, removing spaces until blankToRemove reaches zero or the first
    ''' character is passed. Example: ("A B C", 5, 1) skips the "C" at position 5, removes the space
    ''' at 4 and returns "A BC". A start beyond the text is clamped to its length, and a start of 0
    ''' returns the text unchanged.
    ''' </summary>
    Private Function RemoveBlankFromRightToLeft(ByVal stringa As String, ByVal start As Integer, ByVal blankToRemove As Integer) As String
        If start > Len(stringa) Then start = Len(stringa)
        Dim pos As Integer = start
        Dim stringaLavoro As String = stringa
        Do Until start = 0
            If blankToRemove > 0 And pos > 0 Then
                If Mid(stringaLavoro, pos, 1) = " " Then
                    stringaLavoro = rimuoviCarattere(stringaLavoro, pos)
                    blankToRemove -= 1
                End If
                pos -= 1
            Else
                start = 0
            End If
        Loop
        Return stringaLavoro
    End Function

    ''' <summary>
    ''' A position outside 1 to the text length returns the text unchanged. Otherwise it joins the
    ''' parts before and after that character, e.g. ("ABC", 2) gives "AC".
    ''' </summary>
    Private Function rimuoviCarattere(ByVal stringa As String, ByVal posizione As Integer) As String
        Dim rimossa As String = stringa
        Dim pos As Integer = posizione
        If pos >= 1 AndAlso pos <= Len(stringa) Then
            If pos = 1 Then
                rimossa = Mid(stringa, 2, Len(stringa) - 1)
            ElseIf pos = Len(stringa) Then
                rimossa = Mid(stringa, 1, Len(stringa) - 1)
            Else
                rimossa = Mid(stringa, 1, posizione - 1) & Mid(stringa, posizione + 1, Len(stringa) - posizione)
            End If
        End If
        Return rimossa
    End Function

    ''' <summary>
    ''' Produces the amount in whole cents with no separator: the value from stdRND is formatted
    ''' with two decimals, then both comma and dot are removed. If stdRND returns 12.5, the result
    ''' is "1250" under either decimal separator. A negative value keeps its minus sign, e.g.
    ''' "-150".
    ''' </summary>
    Private Function uniformaValoreGlobe(ByVal numero As Decimal) As String
        Return Replace(Replace(Format(GestioneMatematica.stdRND(numero), "0.00"), ",", ""), ".", "")
    End Function

End Class
