''' <summary>
''' Drives a serial display through the InterfacciaGenerale contract. SET_CLASS stores the port
''' settings, display size and sale amounts in private fields, and later calls read them from there.
''' COM_OPEN configures and opens the port through GestioneComunicazioneSeriale and sends a fixed
''' start-up command sequence, while COM_CLOSE shuts the port. FIS_OPEN, DOC_OPEN, NFIS_OPEN,
''' NFIS_OPENPROS and NFIS_OPENCMDA each just call COM_OPEN, and their matching CLOSE methods call
''' COM_CLOSE, so the port stays open between them. Text reaches the display only through DISP_LOAD,
''' which produces output only when the display size is 20.
''' </summary>
Public Class VIS_RCH_POS

    Implements InterfacciaGenerale

    ''' <summary>
    ''' Amounts of the current sale, set by SET_CLASS. The receipt total and the three payment
    ''' amounts feed _RESTOCALCOLATO.
    ''' </summary>
    Private _VARIAZIONESUTOT As Decimal = 0
    Private _TOTALESCONTRINO As Decimal = 0
    Private _PAGTICKET As Decimal = 0
    Private _PAGCREDITO As Decimal = 0
    Private _PAGCONTANTE As Decimal = 0
    Private _RESTOTICKET As Decimal = 0
    Private _SCONTRINOFINALE As Boolean = False
    Private _MISURATORE As String = ""
    Private _NONFISCALE As Boolean = False
    ''' <summary>
    ''' COM_CTRL and COM_OPEN pass _BAUD, _PARITA, _DATO, _STOP and _PORTA to settaComunicazione.
    ''' _PORTA is appended to "COM", so 3 selects "COM3" and the default 0 selects "COM0".
    ''' </summary>
    Private _BAUD As Integer = 0
    Private _PARITA As String = ""
    Private _DATO As Integer = 0
    Private _STOP As Integer = 0
    Private _PORTA As Integer = 0
    ''' <summary>
    ''' _FLUSSO sets the second argument of every invioDati call made by InvioComandoSeriale; that
    ''' argument is True only when _FLUSSO equals 3.
    ''' </summary>
    Private _FLUSSO As Integer = 0
    Private _PERCORSO As String = ""
    Private _RULLO As Integer = 0
    ''' <summary>
    ''' _DISPLAYSIZE picks the branch taken in the DISP_ methods. Only 20 is handled, so with the
    ''' default 0 nothing reaches the display.
    ''' </summary>
    Private _DISPLAYSIZE As Integer = 0
    Private _DISPLAYRIGHE As Integer = 0
    Private _PARTITAIVA As String = ""
    Private _CODICEFISCALE As String = ""
    Private _TABSCOPARLANTE As System.Data.DataTable = Nothing

    Private _RESIDUOBP As Decimal = 0
    Private _DESCRESIDUOBP As String = ""

    ''' <summary>
    ''' Change due, derived in SET_CLASS and shown by DISP_LOADTOTRES; it is never below zero.
    ''' </summary>
    Private _RESTOCALCOLATO As Decimal = 0
    Private _FORMAPAGAMENTO_DESCRIZIONE As String = ""
    Private _FORMAPAGAMENTO_CODICE As String = ""
    Private _TOTALE_COMPLESSIVO As Decimal = 0

    ''' <summary>
    ''' Leaves every field at its default (0, empty string, False or Nothing). SET_CLASS should run
    ''' before the port or display methods, because they read their settings from these fields.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Copies every argument into its matching field, so each call replaces all settings at once;
    ''' the argument named POTS is stored in _STOP. It then derives the change due from the stored
    ''' amounts.
    ''' </summary>
    Public Sub SET_CLASS(ByVal VARIAZIONESUTOT As Decimal, ByVal TOTALESCONTRINO As Decimal, ByVal PAGTICKET As Decimal, ByVal PAGCREDITO As Decimal, ByVal PAGCONTANTE As Decimal, ByVal RESTOTICKET As Decimal, ByVal SCONTRINOFINALE As Boolean, ByVal MISURATORE As String, ByVal NONFISCALE As Boolean, ByVal BAUD As Integer, ByVal PARITA As String, ByVal DATO As Integer, ByVal POTS As Integer, ByVal PORTA As Integer, ByVal FLUSSO As Integer, ByVal PERCORSO As String, ByVal RULLO As Integer, ByVal DISPLAYSIZE As Integer, ByVal DISPLAYRIGHE As Integer, ByVal PARTITAIVA As String, ByVal CODICEFISCALE As String, ByVal TABSCOPARLANTE As System.Data.DataTable, ByVal RESIDUOBP As Decimal, ByVal DESCRESIDUOBP As String, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal) Implements InterfacciaGenerale.SET_CLASS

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

            ' Change is the sum of all payments minus the receipt total, clamped at zero when the
            ' payments fall short. For example, credit 0 + ticket 5.00 + cash 20.00 − total 22.50
            ' gives 2.50. Cash 10.00 alone against 22.50 gives −12.50, which is stored as 0.
            _RESTOCALCOLATO = _PAGCREDITO + _PAGTICKET + _PAGCONTANTE - _TOTALESCONTRINO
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
    ''' <summary>
    ''' Tests the port by configuring, opening and closing it without sending any command. It
    ''' returns 0 on success and 710 if any of the three steps throws, so a failure comes back as a
    ''' code instead of an exception.
    ''' </summary>
    Public Function COM_CTRL() As Integer Implements InterfacciaGenerale.COM_CTRL
        Dim ret As Integer = 0
        Try

            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, Me._PARITA, Me._DATO, Me._STOP)
            GestioneComunicazioneSeriale.apriComunicazione()
            COM_CLOSE()

        Catch ex As Exception
            ret = 710
        End Try
        Return ret
    End Function
    ''' <summary>
    ''' Configures and opens the port from the fields stored by SET_CLASS, then sends five fixed hex
    ''' commands in this order before any other output. Any failure is rethrown to the caller.
    ''' </summary>
    Public Sub COM_OPEN() Implements InterfacciaGenerale.COM_OPEN
        Try

            GestioneComunicazioneSeriale.settaComunicazione("COM" & _PORTA.ToString, _BAUD, Me._PARITA, Me._DATO, Me._STOP)
            GestioneComunicazioneSeriale.apriComunicazione()

            ' These five commands go out on every COM_OPEN, so each open method and NFIS_RESBP
            ' resends them; "0C" is also the first command DISP_LOAD sends before its characters.
            InvioComandoSerialeEsadecimale("1B40")
            InvioComandoSerialeEsadecimale("1B5200")
            InvioComandoSerialeEsadecimale("0C")
            InvioComandoSerialeEsadecimale("1F7200")
            InvioComandoSerialeEsadecimale("1F4500")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Closes the connection through GestioneComunicazioneSeriale. FIS_CLOSE, DOC_CLOSE,
    ''' NFIS_CLOSE, NFIS_CLOSEPROS, NFIS_CLOSECMDA, COM_CTRL and NFIS_RESBP all call it.
    ''' </summary>
    Public Sub COM_CLOSE() Implements InterfacciaGenerale.COM_CLOSE
        Try

            GestioneComunicazioneSeriale.chiudiComunicazione()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' None of the arguments are read; the method only opens the connection and sends the start-up
    ''' sequence.
    ''' </summary>
    Public Sub FIS_OPEN(ByVal ANNULLORESO As String, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) Implements InterfacciaGenerale.FIS_OPEN
        Try

            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal barcode As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.FIS_ADDART
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub FIS_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.FIS_ADDSCOMAG
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Only closes the connection opened by FIS_OPEN; its arguments are not read.
    ''' </summary>
    Public Sub FIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.FIS_CLOSE
        Try

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Works like FIS_OPEN: its arguments are not read, and only COM_OPEN runs.
    ''' </summary>
    Public Sub DOC_OPEN(ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal codiceFiscale As String, ByVal partitaIva As String, ByVal numeroFattura As Integer, ByVal provenienza As String) Implements InterfacciaGenerale.DOC_OPEN
        Try

            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DOC_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIVA As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.DOC_ADDART
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub DOC_ADDSCOMAG(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.DOC_ADDSCOMAG
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Closes the connection opened by DOC_OPEN.
    ''' </summary>
    Public Sub DOC_CLOSE() Implements InterfacciaGenerale.DOC_CLOSE
        Try

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Opens the connection that NFIS_CLOSE later closes; intestazionePersonalizzata is not read.
    ''' </summary>
    Public Sub NFIS_OPEN(ByVal intestazionePersonalizzata As String) Implements InterfacciaGenerale.NFIS_OPEN
        Try

            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDART(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDART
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
    ''' Closes the connection opened by NFIS_OPEN; neither argument is read.
    ''' </summary>
    Public Sub NFIS_CLOSE(ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String) Implements InterfacciaGenerale.NFIS_CLOSE
        Try

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the port and closes it at once, so the only output is COM_OPEN's start-up sequence.
    ''' The stored _RESIDUOBP and _DESCRESIDUOBP are not read here.
    ''' </summary>
    Public Sub NFIS_RESBP() Implements InterfacciaGenerale.NFIS_RESBP
        Try
            COM_OPEN()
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
    ''' <summary>
    ''' Opens the connection that NFIS_CLOSEPROS later closes; intestazioneProspetto is not read.
    ''' </summary>
    Public Sub NFIS_OPENPROS(ByVal intestazioneProspetto As String) Implements InterfacciaGenerale.NFIS_OPENPROS
        Try
            COM_OPEN()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTPROS(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTPROS
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGPROS(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGPROS
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Closes the connection opened by NFIS_OPENPROS.
    ''' </summary>
    Public Sub NFIS_CLOSEPROS(ByVal codaProspetto As String, ByVal nascondiTotale As Boolean) Implements InterfacciaGenerale.NFIS_CLOSEPROS
        Try

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Opens the connection that NFIS_CLOSECMDA later closes.
    ''' </summary>
    Public Sub NFIS_OPENCMDA(ByVal intestazioneComanda As String) Implements InterfacciaGenerale.NFIS_OPENCMDA
        Try

            COM_OPEN()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDARTCMDA(ByVal reparto As Integer, ByVal descrizione As String, ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal prezzoPerQuantita As Decimal, ByVal aliquotaIva As Decimal, ByVal dedicata As Boolean, Optional ByVal rigaMultipla As Boolean = True) Implements InterfacciaGenerale.NFIS_ADDARTCMDA
        Try




        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub NFIS_ADDSCOMAGCMDA(ByVal variazione As Decimal, ByVal suTotale As Boolean, Optional ByVal Reparto As Integer = -1) Implements InterfacciaGenerale.NFIS_ADDSCOMAGCMDA
    End Sub
    ''' <summary>
    ''' Closes the connection opened by NFIS_OPENCMDA.
    ''' </summary>
    Public Sub NFIS_CLOSECMDA(ByVal codaComanda As String) Implements InterfacciaGenerale.NFIS_CLOSECMDA
        Try

            COM_CLOSE()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' When _DISPLAYSIZE is 20, writes the message as two halves of 20 characters; for any other
    ''' size nothing is sent. The method does not open the port itself; it writes through
    ''' GestioneComunicazioneSeriale as it stands, for example after COM_OPEN.
    ''' </summary>
    Public Sub DISP_LOAD(ByVal messaggio As String) Implements InterfacciaGenerale.DISP_LOAD
        Try
            Select Case _DISPLAYSIZE
                Case 20
                    ' Cuts or right-pads the message to exactly 40 characters, so both halves are
                    ' 20 long and every Mid call below returns one character. For example, "CIAO"
                    ' becomes "CIAO" plus 36 spaces: the first half is "CIAO" plus 16 spaces and
                    ' the second half is 20 spaces.
                    Dim trattato As String = UniformaStringa(messaggio, 40, True)
                    Dim trattato1 As String = Mid(trattato, 1, 20)
                    Dim trattato2 As String = Mid(trattato, 21, 20)
                    ' Sends "0C" first, then each of the 40 characters on its own, each preceded
                    ' by its own hex command. These commands differ only in their last two bytes:
                    ' the third byte steps from 01 to 14 hex with the character's index, and the
                    ' fourth byte is 01 for the first half and 02 for the second.
                    InvioComandoSerialeEsadecimale("0C")
                    InvioComandoSerialeEsadecimale("1F240101")
                    InvioComandoSeriale(Mid(trattato1, 1, 1))
                    InvioComandoSerialeEsadecimale("1F240201")
                    InvioComandoSeriale(Mid(trattato1, 2, 1))
                    InvioComandoSerialeEsadecimale("1F240301")
                    InvioComandoSeriale(Mid(trattato1, 3, 1))
                    InvioComandoSerialeEsadecimale("1F240401")
                    InvioComandoSeriale(Mid(trattato1, 4, 1))
                    InvioComandoSerialeEsadecimale("1F240501")
                    InvioComandoSeriale(Mid(trattato1, 5, 1))
                    InvioComandoSerialeEsadecimale("1F240601")
                    InvioComandoSeriale(Mid(trattato1, 6, 1))
                    InvioComandoSerialeEsadecimale("1F240701")
                    InvioComandoSeriale(Mid(trattato1, 7, 1))
                    InvioComandoSerialeEsadecimale("1F240801")
                    InvioComandoSeriale(Mid(trattato1, 8, 1))
                    InvioComandoSerialeEsadecimale("1F240901")
                    InvioComandoSeriale(Mid(trattato1, 9, 1))
                    InvioComandoSerialeEsadecimale("1F240A01")
                    InvioComandoSeriale(Mid(trattato1, 10, 1))
                    InvioComandoSerialeEsadecimale("1F240B01")
                    InvioComandoSeriale(Mid(trattato1, 11, 1))
                    InvioComandoSerialeEsadecimale("1F240C01")
                    InvioComandoSeriale(Mid(trattato1, 12, 1))
                    InvioComandoSerialeEsadecimale("1F240D01")
                    InvioComandoSeriale(Mid(trattato1, 13, 1))
                    InvioComandoSerialeEsadecimale("1F240E01")
                    InvioComandoSeriale(Mid(trattato1, 14, 1))
                    InvioComandoSerialeEsadecimale("1F240F01")
                    InvioComandoSeriale(Mid(trattato1, 15, 1))
                    InvioComandoSerialeEsadecimale("1F241001")
                    InvioComandoSeriale(Mid(trattato1, 16, 1))
                    InvioComandoSerialeEsadecimale("1F241101")
                    InvioComandoSeriale(Mid(trattato1, 17, 1))
                    InvioComandoSerialeEsadecimale("1F241201")
                    InvioComandoSeriale(Mid(trattato1, 18, 1))
                    InvioComandoSerialeEsadecimale("1F241301")
                    InvioComandoSeriale(Mid(trattato1, 19, 1))
                    InvioComandoSerialeEsadecimale("1F241401")
                    InvioComandoSeriale(Mid(trattato1, 20, 1))
                    ' The second half follows the same pattern, with the fourth byte set to 02 and
                    ' the characters taken from trattato2.
                    InvioComandoSerialeEsadecimale("1F240102")
                    InvioComandoSeriale(Mid(trattato2, 1, 1))
                    InvioComandoSerialeEsadecimale("1F240202")
                    InvioComandoSeriale(Mid(trattato2, 2, 1))
                    InvioComandoSerialeEsadecimale("1F240302")
                    InvioComandoSeriale(Mid(trattato2, 3, 1))
                    InvioComandoSerialeEsadecimale("1F240402")
                    InvioComandoSeriale(Mid(trattato2, 4, 1))
                    InvioComandoSerialeEsadecimale("1F240502")
                    InvioComandoSeriale(Mid(trattato2, 5, 1))
                    InvioComandoSerialeEsadecimale("1F240602")
                    InvioComandoSeriale(Mid(trattato2, 6, 1))
                    InvioComandoSerialeEsadecimale("1F240702")
                    InvioComandoSeriale(Mid(trattato2, 7, 1))
                    InvioComandoSerialeEsadecimale("1F240802")
                    InvioComandoSeriale(Mid(trattato2, 8, 1))
                    InvioComandoSerialeEsadecimale("1F240902")
                    InvioComandoSeriale(Mid(trattato2, 9, 1))
                    InvioComandoSerialeEsadecimale("1F240A02")
                    InvioComandoSeriale(Mid(trattato2, 10, 1))
                    InvioComandoSerialeEsadecimale("1F240B02")
                    InvioComandoSeriale(Mid(trattato2, 11, 1))
                    InvioComandoSerialeEsadecimale("1F240C02")
                    InvioComandoSeriale(Mid(trattato2, 12, 1))
                    InvioComandoSerialeEsadecimale("1F240D02")
                    InvioComandoSeriale(Mid(trattato2, 13, 1))
                    InvioComandoSerialeEsadecimale("1F240E02")
                    InvioComandoSeriale(Mid(trattato2, 14, 1))
                    InvioComandoSerialeEsadecimale("1F240F02")
                    InvioComandoSeriale(Mid(trattato2, 15, 1))
                    InvioComandoSerialeEsadecimale("1F241002")
                    InvioComandoSeriale(Mid(trattato2, 16, 1))
                    InvioComandoSerialeEsadecimale("1F241102")
                    InvioComandoSeriale(Mid(trattato2, 17, 1))
                    InvioComandoSerialeEsadecimale("1F241202")
                    InvioComandoSeriale(Mid(trattato2, 18, 1))
                    InvioComandoSerialeEsadecimale("1F241302")
                    InvioComandoSeriale(Mid(trattato2, 19, 1))
                    InvioComandoSerialeEsadecimale("1F241402")
                    InvioComandoSeriale(Mid(trattato2, 20, 1))
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Builds the 40-character string that DISP_LOAD expects from two rows, each cut or
    ''' right-padded to 20 characters. For example, "TOT" and "12,50" give "TOT" + 17 spaces +
    ''' "12,50" + 15 spaces, and a row passed as Nothing counts as length 0 and becomes 20 spaces.
    ''' </summary>
    Public Sub DISP_LOAD2R(ByVal primaRiga As String, ByVal secondaRiga As String) Implements InterfacciaGenerale.DISP_LOAD2R
        Try
            Dim rigaSopra As String = ""
            Dim rigaSotto As String = ""
            Select Case _DISPLAYSIZE
                Case 20
                    If Len(primaRiga) >= 20 Then
                        rigaSopra = Mid(primaRiga, 1, 20)
                    Else
                        rigaSopra = primaRiga & Space(20 - Len(primaRiga))
                    End If
                    If Len(secondaRiga) >= 20 Then
                        rigaSotto = Mid(secondaRiga, 1, 20)
                    Else
                        rigaSotto = secondaRiga & Space(20 - Len(secondaRiga))
                    End If
            End Select
            ' For any size other than 20, both rows stay empty and DISP_LOAD receives an empty
            ' string, which it also ignores for that size.
            DISP_LOAD(rigaSopra & rigaSotto)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Shows the stored receipt total in the first half and the change computed by SET_CLASS in the
    ''' second, so SET_CLASS must already have run for the current sale.
    ''' </summary>
    Public Sub DISP_LOADTOTRES() Implements InterfacciaGenerale.DISP_LOADTOTRES
        Try
            Dim rigaSopra As String = ""

            Select Case _DISPLAYSIZE
                Case 20
                    ' Each label is exactly 10 characters and each amount is right-aligned in 10,
                    ' which gives two halves of 20 characters. If stdFRM returns "22,50", the
                    ' first half is "TOTALE:   ", five spaces and then "22,50". An amount longer
                    ' than 10 characters is cut to its first 10.
                    rigaSopra = "TOTALE:   " & UniformaStringa(GestioneMatematica.stdFRM(_TOTALESCONTRINO), 10, False) & "RESTO:    " & UniformaStringa(GestioneMatematica.stdFRM(_RESTOCALCOLATO), 10, False)
            End Select
            DISP_LOAD(rigaSopra)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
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

    Public Function NEXT_NSCONTRINO() As String Implements InterfacciaGenerale.NEXT_NSCONTRINO
        Dim prossimoNumeroScontrino As String = ""
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return prossimoNumeroScontrino
    End Function

    Public Function FIS_ANNULLO(ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As DateTime, ByVal serialeStampanteFiscale As String) As Integer Implements InterfacciaGenerale.FIS_ANNULLO
        Dim risultato As Integer = -1
        Try

        Catch ex As Exception
            Throw ex
        End Try
        Return risultato
    End Function

#Region "Funzioni proprietarie"

    ''' <summary>
    ''' Forces str to exactly lun characters. Longer input keeps its first lun characters; shorter
    ''' input is padded with spaces on the right when allSin is True and on the left otherwise. For
    ''' example, ("AB", 5, True) gives "AB   " and ("AB", 5, False) gives "   AB". Nothing counts as
    ''' length 0 and yields lun spaces.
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
    ''' <summary>
    ''' Cuts the first line off the ByRef stringaLavoro. It scans forward from start to the first
    ''' Chr(13) or to the last character, returns the text from position 1 up to just before that
    ''' Chr(13), and leaves stringaLavoro holding what follows it. For example, "AB" &amp; Chr(13)
    ''' &amp; "CD" with start 1 returns "AB" and leaves "CD". "ABC" with no Chr(13) returns "ABC"
    ''' and leaves an empty string.
    ''' </summary>
    Private Function substringLinea(ByRef stringaLavoro As String, ByVal start As Integer) As String
        ' The scan stops at Chr(13) or when start reaches Len(stringaLavoro), whichever comes
        ' first. An empty string stops at once and returns an empty string.
        While (Mid(stringaLavoro, start, 1) <> Chr(13) And start < Len(stringaLavoro))
            start = start + 1
        End While
        If Mid(stringaLavoro, start, 1) = Chr(13) Then
            substringLinea = Mid(stringaLavoro, 1, start - 1)
        Else
            substringLinea = Mid(stringaLavoro, 1, start)
        End If
        stringaLavoro = Mid(stringaLavoro, start + 1, Len(stringaLavoro))
    End Function
    ''' <summary>
    ''' Centres str in a field of lun characters. Longer input is cut to its first lun characters,
    ''' and empty input becomes lun spaces. The left indent (lun − Len(str)) / 2 is a Double
    ''' converted to Integer with round-half-to-even, so "ABC" in 10 gets 3.5 → 4 spaces before and
    ''' 3 after. "A" in 10 gets 4.5 → 4 spaces before and 5 after, because the right side takes
    ''' whatever remains.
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
                    Dim indent As Integer = (lun - Len(str)) / 2
                    CentraStringa = Space(indent) & str
                    CentraStringa = CentraStringa & Space(lun - Len(CentraStringa))
                End If
            End If
            Return CentraStringa
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Sends text unchanged through invioDati, with True as the second argument only when _FLUSSO
    ''' is 3. DISP_LOAD calls it once for each character.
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
    ''' <summary>
    ''' Passes a hex command string straight to invioDatiEsadecimali. COM_OPEN uses it for the
    ''' start-up sequence and DISP_LOAD for the command before each character.
    ''' </summary>
    Private Sub InvioComandoSerialeEsadecimale(ByVal comandoEsadecimale As String)
        Try
            GestioneComunicazioneSeriale.invioDatiEsadecimali(comandoEsadecimale)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

#End Region

End Class
