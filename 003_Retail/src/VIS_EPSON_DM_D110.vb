' Drives a serial-connected device behind the InterfacciaGenerale contract, using
' GestioneComunicazioneSeriale through its type name for every port operation. SET_CLASS must run
' first, because it stores the port settings, the payment amounts and the display width that the
' later calls read. The open-style methods (FIS_OPEN, DOC_OPEN, NFIS_OPEN, NFIS_OPENPROS,
' NFIS_OPENCMDA) call COM_OPEN, and the matching close-style methods call COM_CLOSE, so callers
' pair them around each document. The DISP_ methods turn text into a fixed 40-character block for
' a two-row, 20-column display and write it with InvioComandoSeriale. They never open the port
' themselves.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.IO.Ports

Public Class VIS_EPSON_DM_D110
    Implements InterfacciaGenerale

    ''' <summary>
    ''' Receipt amounts kept from SET_CLASS; of these, only the total and the four payment fields
    ''' feed into a later calculation (_RESTOCALCOLATO).
    ''' </summary>
    Dim _VARIAZIONESUTOT As Decimal = 0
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
    ''' <summary>
    ''' Filled from the SET_CLASS parameter named POTS, not from a parameter called STOP.
    ''' </summary>
    Dim _STOP As Integer = 0
    ''' <summary>
    ''' Turned into a port name by prefixing "COM", so 3 becomes "COM3" in COM_CTRL and COM_OPEN.
    ''' </summary>
    Dim _PORTA As Integer = 0
    ''' <summary>
    ''' InvioComandoSeriale compares this with 3 to choose the Boolean it passes to invioDati.
    ''' </summary>
    Dim _FLUSSO As Integer = 0
    Dim _PERCORSO As String = ""
    Dim _RULLO As Integer = 0
    ''' <summary>
    ''' Only the value 20 makes the DISP_ methods send anything; with any other width they skip
    ''' every write.
    ''' </summary>
    Dim _DISPLAYSIZE As Integer = 0
    Dim _DISPLAYRIGHE As Integer = 0
    Dim _PARTITAIVA As String = ""
    Dim _CODICEFISCALE As String = ""
    Dim _TABSCOPARLANTE As System.Data.DataTable = Nothing
    Dim _RESIDUOBP As Decimal = 0
    Dim _DESCRESIDUOBP As String = ""
    ''' <summary>
    ''' Derived in SET_CLASS from the payments minus the receipt total and clamped at zero;
    ''' DISP_LOADTOTRES shows it as the change.
    ''' </summary>
    Dim _RESTOCALCOLATO As Decimal = 0
    Dim _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Dim _FORMAPAGAMENTO_CODICE As String = ""
    Dim _TOTALE_COMPLESSIVO As Decimal = 0

    ''' <summary>
    ''' Copies every argument into its field and computes the change. Until this has run, the port
    ''' settings are zero or empty and the totals are zero.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, _
                         ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, _
                         ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, _
                         ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, _
                         ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, _
                         ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As System.Data.DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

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
            ' Needs the three payment fields and the total assigned above it. For example, total
            ' 12.50 with cash 20.00 and no ticket or credit gives 7.50.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
            ' An underpayment such as total 30.00 against 20.00 paid gives -10.00, which is stored
            ' as 0 so the display never shows negative change.
            If _RESTOCALCOLATO < 0 Then _RESTOCALCOLATO = 0
            _FORMAPAGAMENTO_DESCRIZIONE = FORMAPAGAMENTO_DESCRIZIONE
            _FORMAPAGAMENTO_CODICE = FORMAPAGAMENTO_CODICE
            _TOTALE_COMPLESSIVO = TOTALE_COMPLESSIVO

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "COMANDI SERIALI STAMPANTE"
    ''' <summary>
    ''' Tests the link by configuring, opening and closing the port without sending any bytes. It
    ''' returns 0 on success and 610 if any of the three steps throws, including the close.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        COM_CTRL = 0
        Try
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            GestioneComunicazioneSeriale.apriComunicazione()
            ' Leaves the shared connection closed again, so a later COM_OPEN starts from a closed
            ' port.
            COM_CLOSE()
        Catch ex As Exception
            COM_CTRL = 610
        End Try
    End Function

    ''' <summary>
    ''' Sets the port from the stored settings, opens it and then writes a fixed three-character
    ''' sequence. Every open-style method and NFIS_RESBP start with this.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try
            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, _PARITA, _DATO, _STOP)
            GestioneComunicazioneSeriale.apriComunicazione()
            ' The three characters are sent in this fixed order, each as a separate write through
            ' InvioComandoSeriale so they follow the same _FLUSSO choice.
            InvioComandoSeriale(ChrW(31))
            InvioComandoSeriale(ChrW(67))
            InvioComandoSeriale(ChrW(0))

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The only place that closes the connection; COM_CTRL and all close-style methods go through
    ''' here, and failures reach the caller.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try
            GestioneComunicazioneSeriale.chiudiComunicazione()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "COMANDI FISCALE"
    ''' <summary>
    ''' Only opens the serial link via COM_OPEN; the receipt arguments are not read here.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, _
                          ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, _
                          ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try


        Catch ex As Exception

            Throw ex
        End Try
    End Sub

    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try

        Catch ex As Exception

            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the link opened by FIS_OPEN; calling it without a prior open still calls
    ''' chiudiComunicazione.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Try


            COM_CLOSE()

        Catch ex As Exception

            Throw ex
        End Try
    End Sub

#End Region

#Region "COMANDI DOCUMENTO"
    ''' <summary>
    ''' Opens the serial link like FIS_OPEN; the customer and invoice arguments are not read.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String,
                        ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try
            COM_OPEN()

        Catch ex As Exception

            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                          ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try

        Catch ex As Exception

            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Ends a document by closing the link opened in DOC_OPEN.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try
            COM_CLOSE()

        Catch ex As Exception

            Throw ex
        End Try
    End Sub
#End Region

#Region "COMANDI NON FISCALE"
    ''' <summary>
    ''' Opens the link for a non-fiscal receipt; the header text is not read.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                           ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAG
        Try
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the link opened by NFIS_OPEN.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Opens the port, which sends the three-character startup sequence, and closes it again at
    ''' once. It does not read _RESIDUOBP or _DESCRESIDUOBP.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#Region "COMANDI COMANDA TESTUALE"
    Public Sub NFIS_OPENDOC() Implements InterfacciaGenerale.NFIS_OPENDOC
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_FREEROW(ByVal stringa As String, Optional ByVal opzioni As Integer = 0) Implements InterfacciaGenerale.NFIS_FREEROW
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_CLOSEDOC() Implements InterfacciaGenerale.NFIS_CLOSEDOC
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "COMANDI PRO FORMA"
    ''' <summary>
    ''' Opens the link for a pro-forma statement in the same way as the other open-style methods.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, _
                               ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the link; codaProspetto and nascondiTotale are not read.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try
            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "COMANDI COMANDA GRAFICA"
    ''' <summary>
    ''' Opens the link for an order ticket through COM_OPEN.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try
            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal,
                               ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA

    End Sub

    ''' <summary>
    ''' Closes the link opened by NFIS_OPENCMDA.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try
            COM_CLOSE()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "DISPLAY"
    ''' <summary>
    ''' Writes to the display over the already-open link. It pads or cuts the message to 40
    ''' characters, splits that into two 20-character rows and sends them after character 12.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Dim messaggioFormattato As String
        Dim primaRiga As String
        Dim secondaRiga As String

        Try
            Select Case _DISPLAYSIZE
                Case 20
                    ' A short message is padded on the right. For example, "CIAO" becomes "CIAO"
                    ' plus 36 spaces, so the first row is "CIAO" plus 16 spaces and the second row
                    ' is all spaces. Characters past 40 are dropped. A Nothing message has length
                    ' 0 in VB, so it becomes 40 spaces.
                    messaggioFormattato = UniformaStringa(messaggio, 40, True)
                    primaRiga = Mid(messaggioFormattato, 1, 20)
                    secondaRiga = Mid(messaggioFormattato, 21, 20)

                    InvioComandoSeriale(ChrW(12))
                    ' The two rows are joined again, so exactly 40 characters go out in one write
                    ' rather than two.
                    InvioComandoSeriale(primaRiga & secondaRiga)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Fits each row to exactly 20 characters before calling DISP_LOAD, so the first row never
    ''' spills into the second. For example, "TOTALE" becomes "TOTALE" plus 14 spaces, and a
    ''' 25-character row keeps only its first 20 characters.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Dim primaRigaFinale As String
        Dim secondaRigaFinale As String

        Try
            primaRigaFinale = ""
            secondaRigaFinale = ""

            Select Case _DISPLAYSIZE
                Case 20
                    If Len(primaRiga) >= 20 Then
                        primaRigaFinale = Mid(primaRiga, 1, 20)
                    Else
                        primaRigaFinale = primaRiga & Space(20 - Len(primaRiga))
                    End If

                    If Len(secondaRiga) >= 20 Then
                        secondaRigaFinale = Mid(secondaRiga, 1, 20)
                    Else
                        secondaRigaFinale = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
            End Select

            ' With a width other than 20 both rows stay empty, and DISP_LOAD then sends nothing
            ' because it checks the same width.
            DISP_LOAD(primaRigaFinale & secondaRigaFinale)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Shows the receipt total and the computed change, one per row, using values stored by
    ''' SET_CLASS.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Dim messaggio As String

        Try
            messaggio = ""

            Select Case _DISPLAYSIZE
                Case 20
                    ' Each label is 10 characters long and each amount is right-aligned in 10
                    ' more, which fills each 20-column row exactly. An amount longer than 10
                    ' characters is cut to its leftmost 10 by UniformaStringa.
                    messaggio = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select

            DISP_LOAD(messaggio)

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

#Region "FUNZIONI"
    Public Sub FUNZ_RPTX() Implements InterfacciaGenerale.FUNZ_RPTX
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_RPTZ() Implements InterfacciaGenerale.FUNZ_RPTZ
        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub FUNZ_OPENCASS() Implements InterfacciaGenerale.FUNZ_OPENCASS
        Try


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
#End Region

#Region "ALTRO"
    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        'Preimposto lo stato della variabile che contiene il numero scontrino
        NEXT_NSCONTRINO = ""

        Try

        Catch ex As Exception

            Throw ex
        End Try
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        FIS_ANNULLO = -1

        Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region


#Region "FUNZIONI PRIVATE"
    Private Function Hex2Dec(ByVal numero) As Object
        Dim ind
        Dim num
        Dim dec
        Dim i

        Try
            dec = 0
            ind = Len(numero)

            For i = 1 To ind
                dec = dec * 16
                num = Mid(numero, i, 1)
                dec = dec + InStr("0123456789ABCDEF", num) - 1
            Next

            Hex2Dec = dec

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns exactly lun characters: longer input is cut to its leftmost lun, and shorter input
    ''' is padded with spaces on the side chosen by allSin. For example, ("7.50", 10, False) gives
    ''' six spaces followed by "7.50".
    ''' </summary>
    Private Function UniformaStringa(ByVal str As String, ByVal lun As Integer, Optional ByVal allSin As Boolean = True) As String
        Dim riga As String

        Try
            riga = ""
            If Len(str) >= lun Then
                riga = Mid(str, 1, lun)
            Else
                'Proseguo a stampare partendo da sinistra o da destra
                If allSin Then
                    'se allineato a sinistra aggiungo gli spazi in fondo
                    riga = str & Space(lun - Len(str))
                Else
                    'se allineato a destra aggiungo gli spazi davanti
                    riga = Space(lun - Len(str)) & str
                End If
            End If
            Return riga
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String

        Dim primaStringa As String
        While Mid(stringaLavoro, start, 1) <> vbCr And start < Len(stringaLavoro)
            start = start + 1
        End While

        If Mid(stringaLavoro, start, 1) = vbCr Then
            primaStringa = Mid(stringaLavoro, 1, start - 1)
        Else
            primaStringa = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
        Return primaStringa
    End Function

    Private Function CentraStringa(ByVal str As String, ByVal lun As Integer) As String
        Dim riga As String
        Dim numeroSpazi As Integer

        Try
            riga = ""
            If Len(str) >= lun Then
                riga = Mid(str, 1, lun)
            Else
                If Len(str) = 0 Then
                    riga = Space(lun)
                Else
                    numeroSpazi = CInt((lun - Len(str)) / 2)
                    riga = Space(numeroSpazi) & str
                    riga = riga & Space(lun - Len(riga))
                End If
            End If
            Return riga
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Every write to the device goes through here. When _FLUSSO is 3 the second argument to
    ''' invioDati is True, and for any other value it is False.
    ''' </summary>
    Private Sub InvioComandoSeriale(ByVal comando As String)
        Try
            If _FLUSSO = 3 Then
                GestioneComunicazioneSeriale.invioDati(comando, True)
            Else
                GestioneComunicazioneSeriale.invioDati(comando, False)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

End Class
