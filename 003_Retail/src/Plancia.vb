' Sends sales data held in DataTables to fiscal printers, displays and system printers; each table
' row carries one device's connection settings next to the data to print. Every public entry point
' follows the same pattern: it selects rows sorted by PORTA descending, and for each device or
' port change it points the shared IfG field at a preconfigured device object through
' IMPLEMENTA_INTERFACCIA. It then configures that object with SET_CLASS and issues open, add-row
' and close calls in a fixed order. Receipts, non-fiscal slips, invoice copies, pre-bills, order
' tickets, free text, drawer/report/display commands, device checks and next-receipt-number
' queries all use this flow. IfG is cleared at the start and in the Finally of each device-driving
' entry point, so it holds a device only while one call runs.
Imports System.Data.SqlClient

''' <summary>
''' All members are Shared and the class is NotInheritable, so callers use the entry points
''' directly; the device objects and IfG below live for the whole process and are reused by every
''' call.
''' </summary>
Public NotInheritable Class Plancia
    '
    ' COSTANTI PER MISURATORI
    '
    Private Const MSGPREFX As String = "3001"
    ''' <summary>
    ''' Device names as they appear in the MISURATORE column; IMPLEMENTA_INTERFACCIA compares the
    ''' column text against these strings, so a row whose text matches none of them falls to its
    ''' Case Else and throws.
    ''' </summary>
    Private Const MIS_CUSTOM_KUBE_F As String = "CUSTOM KUBE F"
    Private Const MIS_OLIVETTI_PRT_100F As String = "OLIVETTI PRT 100F"
    Private Const MIS_EPSON_FPMATE As String = "EPSON FPMATE"
    Private Const MIS_DITRON_ZIP As String = "DITRON ZIP"
    Private Const MIS_RCH_SWING As String = "RCH SWING"

    Private Const MIS_RCH_GLOBE As String = "RCH GLOBE"
    Private Const MIS_OPOS_FISCAL_PRINTER As String = "OPOS FISCAL PRINTER"
    '.NET
    Private Const MIS_DATAPROCESS As String = "DATAPROCESS"
    Private Const MIS_XONXOFF As String = "XONXOFF"
    Private Const MIS_MICRELEC_EDIPOS As String = "MICRELEC EDIPOS"

    '
    Private Const VIS_EPSON_DM_D110 As String = "DISPLAY EPSON DM-D110"
    Private Const VIS_RCH_POS As String = "DISPLAY RCH POS"
    '
    Private Const STP_DI_SISTEMA As String = "STAMPANTE DI SISTEMA"
    Private Const STP_DI_SISTEMA_CM As String = "STAMPANTE DI SISTEMA CM"

    ''' <summary>
    ''' Two further device names, also dispatched in IMPLEMENTA_INTERFACCIA; EPSON T86F maps to its
    ''' own FIS_EPSONFPMATE instance, not to the EPSON FPMATE one.
    ''' </summary>
    Private Const MIS_RCH_MULTISERVIZIO As String = "RCH MULTISERVIZIO"
    Private Const MIS_EPSON_T86F As String = "EPSON T86F"
    '
    ' MODALITA' DEBUG_
    '
    Private Shared DEBUG_Controllo As Integer = 0
    '
    Private Shared DEBUG_ElaboraScontrino As Integer = 0
    Private Shared DEBUG_ElaboraNonFiscale As Integer = 0
    Private Shared DEBUG_ElaboraFattura As Integer = 0
    Private Shared DEBUG_ElaboraStampaLibera As Integer = 0
    Private Shared DEBUG_ElaboraProspetto As Integer = 0
    Private Shared DEBUG_ElaboraComanda As Integer = 0
    Private Shared DEBUG_ElaboraComando As Integer = 0
    '
    Private Shared DEBUG_RitornaNumeroScontrino As Integer = 0
    '
    ' DICHIARAZ. MISURATORI
    '
    Private Shared Classe_FIS_KUBEF As New FIS_KUBEF
    ''' <summary>
    ''' One object per device name, created once when the class is first used;
    ''' IMPLEMENTA_INTERFACCIA only points IfG at one of these and never creates a new one, so any
    ''' state a device object keeps from SET_CLASS or earlier calls is still there on the next call
    ''' for the same name.
    ''' </summary>
    Private Shared Classe_FIS_PRT100F As New FIS_PRT100F
    Private Shared Classe_FIS_EPSONFPMATE As New FIS_EPSONFPMATE
    Private Shared Classe_FIS_DITRON As New FIS_DITRON
    Private Shared Classe_FIS_RCH_SWING As New FIS_RCH_SWING

    Private Shared Classe_FIS_RCH_GLOBE As New FIS_RCH_GLOBE
    Private Shared Classe_FIS_OPOSFiscalPrinter As New FIS_OPOSFiscalPrinter
    Private Shared Classe_FIS_DATAPROCESS As New FIS_DATAPROCESS
    Private Shared Classe_FIS_XONXOFF As New FIS_XONXOFF
    Private Shared Classe_FIS_MICRELEC_EDIPOS As New FIS_MICRELEC
    '
    ' DICHIARAZ. VISUALIZZATORI
    '
    Private Shared Classe_VIS_EPSON_DM_D110 As New VIS_EPSON_DM_D110
    Private Shared Classe_VIS_RCH_POS As New VIS_RCH_POS
    '
    ' DICHIARAZ. STAMPANTI NON FISCALE
    '
    Private Shared Classe_NFI_DI_SISTEMA As New NFI_STAMPANTE_SISTEMA
    ''' <summary>
    ''' A second, separate instance of the same type as the plain system printer, so the STAMPANTE
    ''' DI SISTEMA and STAMPANTE DI SISTEMA CM entries never share one object.
    ''' </summary>
    Private Shared Classe_NFI_DI_SISTEMA_CM As New NFI_STAMPANTE_SISTEMA
    Private Shared Classe_FIS_RCH_MULTISERVIZIO As New FIS_RCH_MULTISERVIZIO
    ''' <summary>
    ''' Same type as Classe_FIS_EPSONFPMATE but a distinct object; _NProssimoScontrino skips
    ''' COM_OPEN and COM_CLOSE only for the EPSON FPMATE name, so a row configured as EPSON T86F
    ''' still gets both calls there.
    ''' </summary>
    Private Shared Classe_FIS_EPSON_T86F As New FIS_EPSONFPMATE
    '
    Private Shared IfG As InterfacciaGenerale = Nothing
    '
    ' IMPLEMENTA INTERFACCIA
    '
    Private Shared Sub IMPLEMENTA_INTERFACCIA(ByVal nomeDispositivo As String)
        ' Points the shared IfG field at the preconfigured object for nomeDispositivo; every entry
        ' point calls this before SET_CLASS, because all later device calls go through IfG. The
        ' object is only selected, not reset, so the following SET_CLASS is what configures it for
        ' the current row.
        Try
            Select Case nomeDispositivo
                ' MISURATORI
                Case MIS_CUSTOM_KUBE_F
                    IfG = Classe_FIS_KUBEF
                Case MIS_OLIVETTI_PRT_100F
                    IfG = Classe_FIS_PRT100F
                Case MIS_EPSON_FPMATE
                    IfG = Classe_FIS_EPSONFPMATE
                Case MIS_DITRON_ZIP
                    IfG = Classe_FIS_DITRON
                Case MIS_RCH_SWING
                    IfG = Classe_FIS_RCH_SWING

                Case MIS_RCH_GLOBE
                    IfG = Classe_FIS_RCH_GLOBE


                Case MIS_OPOS_FISCAL_PRINTER
                    IfG = Classe_FIS_OPOSFiscalPrinter
                Case MIS_DATAPROCESS
                    IfG = Classe_FIS_DATAPROCESS
                Case MIS_XONXOFF
                    IfG = Classe_FIS_XONXOFF
                Case MIS_MICRELEC_EDIPOS
                    IfG = Classe_FIS_MICRELEC_EDIPOS

                Case MIS_RCH_MULTISERVIZIO
                    IfG = Classe_FIS_RCH_MULTISERVIZIO

                Case MIS_EPSON_T86F
                    IfG = Classe_FIS_EPSON_T86F

                    ' VISUALIZZATORI
                Case VIS_EPSON_DM_D110
                    IfG = Classe_VIS_EPSON_DM_D110
                Case VIS_RCH_POS
                    IfG = Classe_VIS_RCH_POS

                    ' STAMPANTI DI SISTEMA
                Case STP_DI_SISTEMA
                    IfG = Classe_NFI_DI_SISTEMA
                Case STP_DI_SISTEMA_CM
                    IfG = Classe_NFI_DI_SISTEMA_CM

                ' An unknown device name aborts the whole operation: the exception propagates out
                ' of the calling entry point, whose Finally clears IfG; output already sent for
                ' earlier ports in the same call stays sent.
                Case Else
                    Throw New Exception("Unable to implement interface of device " & nomeDispositivo)
            End Select
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    '
    ' METODO DI CONTROLLO DISPOSITIVI
    '
    Public Shared Function _Controllo(ByVal tabella As DataTable, Optional ByVal ctrlCarta As Boolean = True) As Integer
        ' Checks each distinct port's device with COM_CTRL and returns the first positive code, or
        ' the last code seen when no device returns a positive one, 0 for an empty table. Only the
        ' connection columns are read; all money arguments to SET_CLASS are zero and ctrlCarta is
        ' passed through as the paper-check flag. _DecodeERR can turn the returned code into text.
        Dim ritorno As Integer = 0
        Try
            If DEBUG_Controllo = 1 Then ViewDT(tabella, "Controllo - DT tabella")
            '
            Dim SSMPorte As String
            SSMPorte = ""
            IfG = Nothing
            ' Sorting by PORTA descending keeps all rows of one port together; the loop configures
            ' a device only when PORTA differs from the previous row's, so further rows for the
            ' same port are ignored and their MISURATORE is never looked at.
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                ' Variabili connessioni dispositive
                For Each DR In DRLetti
                    '
                    ' IMPLEMENTO IL SISTEMA
                    '
                    If SSMPorte <> DR.Item("PORTA").ToString Then
                        ' A device name IMPLEMENTA_INTERFACCIA does not know throws here, before
                        ' SET_CLASS; the numeric columns go through Integer.Parse, so a DBNull or
                        ' non-numeric BAUD, DATO, STOP, PORTA, FLUSSO, RULLO, DISPLAYSIZE or
                        ' DISPLAYRIGHE also throws.
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        '
                        IfG.SET_CLASS(0, 0, 0, 0, 0, 0, False, DR.Item("MISURATORE").ToString, ctrlCarta, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                        '
                        ritorno = IfG.COM_CTRL()
                        If ritorno > 0 Then Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            ' Cleared even on failure, so no entry point starts with a device left over from
            ' another call.
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    ' METODO DECODE_ERR
    '
    Public Shared Function _DecodeERR(ByVal ERRcode As Integer) As String
        ' Maps a numeric code to an Italian message; the texts name the device family they belong
        ' to (1 to 5 CUSTOM, 11 to 13 OLIVETTI, 60 DITRON, 200 SWING, 250 GLOBE), followed by
        ' registry/port/call errors, port opening errors and 1000 for a missing system printer.
        ' Two-line messages put vbCr and vbLf between lines. Codes not listed, such as 4 or 14,
        ' fall to Case Else.
        Dim ritorno As String = ""
        Try
            '
            ' DECODIFICA ERRORE
            '
            Select Case ERRcode
                Case 0
                    ritorno = ritorno & "Nessun errore. "
                    '
                Case 1
                    ritorno = ritorno & "Impossibile stabilire la comunicazione " & vbCr & vbLf
                    ritorno = ritorno & "con il registratore di cassa CUSTOM."
                Case 2
                    ritorno = ritorno & "Chiudere lo sportello del registratore " & vbCr & vbLf
                    ritorno = ritorno & "di cassa CUSTOM."
                Case 3
                    ritorno = ritorno & "Carta del registratore di cassa CUSTOM esaurita."
                Case 5
                    ritorno = ritorno & "Errore generico."
                    '
                Case 11
                    ritorno = ritorno & "Registratore di cassa OLIVETTI occupato."
                Case 12
                    ritorno = ritorno & "Carta del registratore di cassa OLIVETTI esaurita."
                Case 13
                    ritorno = ritorno & "Chiudere lo sportello del registratore " & vbCr & vbLf
                    ritorno = ritorno & "di cassa OLIVETTI."
                    '
                Case 60
                    ritorno = ritorno & "Un precedente file, nella stessa posizione di quello " & vbCr & vbLf
                    ritorno = ritorno & "che deve essere creato, non è ancora stato prelevato." & vbCr & vbLf
                    ritorno = ritorno & "Controllare impostazioni SoEcrCom DITRON e riprovare..."
                    '
                Case 200
                    ritorno = ritorno & "Un precedente file, nella stessa posizione di quello " & vbCr & vbLf
                    ritorno = ritorno & "che deve essere creato, non è ancora stato prelevato." & vbCr & vbLf
                    ritorno = ritorno & "Controllare impostazioni Driver Server SWING e riprovare..."

                Case 250
                    ritorno = ritorno & "Un precedente file, nella stessa posizione di quello " & vbCr & vbLf
                    ritorno = ritorno & "che deve essere creato, non è ancora stato prelevato." & vbCr & vbLf
                    ritorno = ritorno & "Controllare impostazioni Driver Server GLOBE e riprovare..."

                Case 300
                    ritorno = ritorno & "Chiave di registro non trovata nel percorso specificato."
                Case 310
                    ritorno = ritorno & "Impossibile aprire la porta di comunicazione."
                Case 320
                    ritorno = ritorno & "Chiamata al dispositivo non riuscita."
                    '
                Case 400
                    ritorno = ritorno & "Apertura della porta non riuscita."
                Case 410
                    ritorno = ritorno & "Errore generico nell'apertura della comunicazione seriale."
                    '
                Case 600
                    ritorno = ritorno & "Apertura della porta non riuscita."
                Case 610
                    ritorno = ritorno & "Errore generico nell'apertura della comunicazione seriale."
                    '
                Case 700
                    ritorno = ritorno & "Apertura della porta non riuscita."
                Case 710
                    ritorno = ritorno & "Errore generico nell'apertura della comunicazione seriale."
                    '
                Case 1000
                    ritorno = ritorno & "Stampante di sistema non presente."
                    '
                Case Else
                    ' Example: ERRcode 4 returns "Errore non codificato nella libreria
                    ' registratori." followed by CR LF and "CODICE ERRORE : 4", so unlisted codes
                    ' still reach the user with their number.
                    ritorno = ritorno & "Errore non codificato nella libreria registratori." & vbCr & vbLf
                    ritorno = ritorno & "CODICE ERRORE : " & ERRcode.ToString
            End Select
        Catch ex As Exception
            Throw ex
        End Try
        '
        Return ritorno
    End Function
    '
    ' METODO ELABORA SCONTRINO
    '
    Public Shared Function _Scontrino(ByVal tabella As DataTable, ByVal partitaIva As String, ByVal codiceFiscale As String, ByVal tabellaScontrinoParlante As DataTable, ByVal descrizioneResiduoBuonoPasto As String, ByVal numeroOrdinazione As Integer, ByVal righeAggiuntive As String, ByVal descrizioneOrdinazione As String, ByVal restoRestoTicket As Decimal, ByVal FORMAPAGAMENTO_DESCRIZIONE As String, ByVal FORMAPAGAMENTO_CODICE As String, ByVal TOTALE_COMPLESSIVO As Decimal, ByVal numeroChiusuraFiscale As String, ByVal numeroScontrinoFiscale As String, ByVal dataScontrinoFiscale As Date, ByVal serialeStampanteFiscale As String) As Integer
        ' Prints one fiscal receipt per port. For each port group it calls IMPLEMENTA_INTERFACCIA,
        ' SET_CLASS with the first row's totals and payments, then FIS_OPEN with that row's
        ' ANNULLORESO and the given closure number, receipt number, date and serial; each row of
        ' the group then sends FIS_ADDART followed by its own FIS_ADDSCOMAG. The group ends with a
        ' total-level FIS_ADDSCOMAG, FIS_CLOSE and optionally NFIS_RESBP. The return value is
        ' always 0; failures surface as exceptions.
        Dim ritorno As Integer = 0
        Try
            If DEBUG_ElaboraScontrino = 1 Then ViewDT(tabella, "ElaboraScontrino - DT scontrino")
            '
            ' LO SCONTRINO NON VIENE DUPLICATO IF'S
            ' 
            Dim NOMODET As Boolean = True
            '
            ' ELABORA SCONTRINO
            '
            Dim SSMPorte As String
            ' SSMPorte holds the PORTA text of the receipt being built; empty means no receipt is
            ' open yet, which is why both close steps check it against an empty string.
            SSMPorte = ""
            IfG = Nothing
            ' The PORTA DESC sort is what makes each port's rows contiguous; rows of one port
            ' split by another port would open that port twice and produce two receipts.
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                ' DRPrec keeps the last row of the current group, which the in-loop close reads
                ' for VARIAZIONESUTOT and RESTOTICKET once DR has already moved to the next port's
                ' first row.
                Dim DRPrec As DataRow = Nothing
                ' On a port change SET_CLASS receives the row's VARIAZIONESUTOT, TOTALESCONTRINO,
                ' PAGTICKET, PAGCREDITO, PAGCONTANTE, RESTOTICKET and SCONTRINOFINALE, the device
                ' name, True for the paper check, the serial and display settings, then the
                ' customer's tax codes, tabellaScontrinoParlante, RESTOTICKET plus
                ' restoRestoTicket and the payment description, code and overall total.
                For Each DR In DRLetti
                    ' Every row then calls FIS_ADDART with its REPARTO, the FVU_Mod description,
                    ' characters 2 to 21 of the raw DESCRIZIONE trimmed, the amounts and NOMODET,
                    ' which is always True here; FIS_ADDSCOMAG then follows with the row's
                    ' VALORESCOMAG, False and the row's REPARTO.
                    If SSMPorte <> DR.Item("PORTA").ToString Then
                        '
                        ' SE UNA PORTA E' STATA ANALIZZATA CHIUDO PRECEDENTE CONNESSIONE
                        '
                        If SSMPorte <> "" Then
                            '
                            ' SE RESTO RESTOTICKET NON E' ZERO IMPLEMENTO CON ARTICOLO AD HOC
                            '
                            IfG.FIS_ADDSCOMAG(Decimal.Parse(DRPrec.Item("VARIAZIONESUTOT")), True, -1)
                            ' After FIS_CLOSE, NFIS_RESBP is sent only when
                            ' _VG_SCONTRINO_StampaResiduoBP is True and the group's RESTOTICKET
                            ' plus restoRestoTicket is above zero. Example: RESTOTICKET 1.50 with
                            ' restoRestoTicket 0.50 gives 2.00, so it prints; 0 and 0 gives 0, so
                            ' it does not.
                            IfG.FIS_CLOSE(numeroOrdinazione, righeAggiuntive, descrizioneOrdinazione)
                            '
                            ' STAMPO CODICE A BARRE RESIDUO BUONI PASTO ?
                            '
                            If _VG_SCONTRINO_StampaResiduoBP = True AndAlso Decimal.Parse(DRPrec.Item("RESTOTICKET") + restoRestoTicket) > 0 Then
                                '
                                IfG.NFIS_RESBP()
                                '
                            End If
                            '
                        End If
                        '
                        ' IMPLEMENTO IL NUOVO SISTEMA
                        '
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        '
                        IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), _
                                      Decimal.Parse(DR.Item("PAGTICKET")), _
                                      Decimal.Parse(DR.Item("PAGCREDITO")), _
                                      Decimal.Parse(DR.Item("PAGCONTANTE")), _
                                      Decimal.Parse(DR.Item("RESTOTICKET")), _
                                      Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, _
                                      True, Integer.Parse(DR.Item("BAUD")), _
                                      DR.Item("PARITA").ToString, _
                                      Integer.Parse(DR.Item("DATO")), _
                                      Integer.Parse(DR.Item("STOP")), _
                                      Integer.Parse(DR.Item("PORTA")), _
                                      Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, _
                                      Integer.Parse(DR.Item("RULLO")), _
                                      Integer.Parse(DR.Item("DISPLAYSIZE")), _
                                      Integer.Parse(DR.Item("DISPLAYRIGHE")), partitaIva, codiceFiscale, tabellaScontrinoParlante, _
                                      Decimal.Parse(DR.Item("RESTOTICKET") + restoRestoTicket), descrizioneResiduoBuonoPasto, FORMAPAGAMENTO_DESCRIZIONE, _
                                      FORMAPAGAMENTO_CODICE, TOTALE_COMPLESSIVO)
                        '
                        IfG.FIS_OPEN(DR.Item("ANNULLORESO").ToString, numeroChiusuraFiscale, numeroScontrinoFiscale, dataScontrinoFiscale, serialeStampanteFiscale)
                        '
                    End If
                    ' Aggiungo prima articolo
                    ' Poi scontro
                    '
                    IfG.FIS_ADDART(Integer.Parse(DR.Item("REPARTO")), FVU_Mod(DR.Item("DESCRIZIONE").ToString), Mid(DR.Item("DESCRIZIONE").ToString, 2, 20).Trim, Decimal.Parse(DR.Item("PREZZO")), Decimal.Parse(DR.Item("QUANTITA")), Decimal.Parse(DR.Item("PRZQTA")), Decimal.Parse(DR.Item("IVA")), NOMODET)
                    '
                    IfG.FIS_ADDSCOMAG(Decimal.Parse(DR.Item("VALORESCOMAG")), False, Integer.Parse(DR.Item("REPARTO")))
                    '
                    DRPrec = DR
                Next
                '
                ' DEVO CHIUDERE ULTIMO MISURATORE
                '
                If SSMPorte <> "" Then
                    ' After the loop DR still refers to the last row read, because it is declared
                    ' outside the For Each, so the last receipt is closed with that row's values
                    ' just as the in-loop close used DRPrec. An empty table never reaches this
                    ' point and no device is touched.
                    IfG.FIS_ADDSCOMAG(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), True, -1)
                    IfG.FIS_CLOSE(numeroOrdinazione, righeAggiuntive, descrizioneOrdinazione)
                    '
                    ' STAMPO CODICE A BARRE RESIDUO BUONI PASTO ?
                    '
                    If _VG_SCONTRINO_StampaResiduoBP = True AndAlso Decimal.Parse(DR.Item("RESTOTICKET") + restoRestoTicket) > 0 Then
                        '
                        IfG.NFIS_RESBP()
                        '
                    End If
                    '
                    SSMPorte = ""
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Public Shared Function _NonFiscale(ByVal tabella As DataTable, ByVal duplicazioneScontrino As Boolean, ByVal numeroOrdinazione As Integer, ByVal descrizioneOrdinazione As String, ByVal intestazionePersonalizzata As String) As Integer
        ' For each port, decides from the group's first row whether to print a non-fiscal slip.
        ' When it prints, every row goes through NFIS_ADDART and NFIS_ADDSCOMAG and the slip ends
        ' with the total variation, DISP_LOADTOTRES and NFIS_CLOSE. When it does not, the device
        ' only opens its cash drawer inside a COM_OPEN/COM_CLOSE pair and the group's rows are
        ' skipped. stampaNonFiscale starts as False by default; the return value is always 0.
        Dim stampaNonFiscale As Boolean
        Dim ritorno As Integer = 0
        Try
            If DEBUG_ElaboraNonFiscale = 1 Then ViewDT(tabella, "ElaboraNonFiscale - DT scontrino")
            '
            Dim SSMPorte As String = ""
            '
            Dim NOMODET As Boolean = True
            ' DRPrec supplies VARIAZIONESUTOT when a printed group is closed after the port has
            ' already changed.
            Dim DRPrec As DataRow = Nothing
            '
            IfG = Nothing
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                ' Variabili connessioni dispositive
                For Each DR In DRLetti
                    '
                    ' IMPLEMENTO IL SISTEMA
                    '
                    If SSMPorte <> DR.Item("PORTA").ToString Then
                        '
                        ' SE UNA PORTA E' STATA ANALIZZATA CHIUDO PRECEDENTE CONNESSIONE
                        '
                        If SSMPorte <> "" Then
                            '
                            ' SE RESTO RESTOTICKET NON E' ZERO IMPLEMENTO CON ARTICOLO AD HOC
                            '
                            If stampaNonFiscale Then
                                ' PRODOTTI NORMALI
                                ' 
                                IfG.NFIS_ADDSCOMAG(Decimal.Parse(DRPrec.Item("VARIAZIONESUTOT")), True, -1)
                                ' A group is closed here only if it was printed: at this point
                                ' stampaNonFiscale still holds the previous group's decision,
                                ' because it is reassigned only after the new device is
                                ' configured. A drawer-only group needs nothing here, since its
                                ' connection was already closed when it opened.
                                IfG.DISP_LOADTOTRES()
                                IfG.NFIS_CLOSE(numeroOrdinazione, descrizioneOrdinazione)
                            End If
                        End If
                        '
                        ' IMPLEMENTO IL NUOVO SISTEMA
                        '
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        '
                        IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), Decimal.Parse(DR.Item("PAGTICKET")), Decimal.Parse(DR.Item("PAGCREDITO")), Decimal.Parse(DR.Item("PAGCONTANTE")), Decimal.Parse(DR.Item("RESTOTICKET")), Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                        '
                        stampaNonFiscale = Boolean.Parse(DR.Item("NONFISCALE")) And Integer.Parse(DR.Item("REPARTO")) = 0 Or duplicazioneScontrino
                        ' stampaNonFiscale was just computed as (NONFISCALE And REPARTO = 0) Or
                        ' duplicazioneScontrino, because And binds tighter than Or. Example:
                        ' NONFISCALE True with REPARTO 5 and no duplication gives False, so only
                        ' the drawer opens; the same row with duplicazioneScontrino True gives
                        ' True and prints. Both sides of And are evaluated, so REPARTO is parsed
                        ' even when NONFISCALE is False.
                        If stampaNonFiscale Then
                            ' intestazionePersonalizzata goes to NFIS_OPEN; DISP_LOAD is then sent
                            ' an empty string before any row is added.
                            IfG.NFIS_OPEN(intestazionePersonalizzata)
                            IfG.DISP_LOAD("")
                        Else
                            IfG.COM_OPEN()
                            ' The Finally makes COM_CLOSE follow COM_OPEN even if the drawer
                            ' command throws; an exception from COM_OPEN itself skips both.
                            Try
                                IfG.FUNZ_OPENCASS()
                            Finally
                                IfG.COM_CLOSE()
                            End Try
                        End If
                    End If
                    ' Aggiungo prima articolo
                    ' Poi scontro
                    If stampaNonFiscale Then
                        ' Printed rows use FVU, so the description loses its 21-character prefix
                        ' and everything from the first §, and no "(VAR) " marker is added as
                        ' FVU_Mod can add in _Scontrino.
                        IfG.NFIS_ADDART(Integer.Parse(DR.Item("REPARTO")), FVU(DR.Item("DESCRIZIONE").ToString), Decimal.Parse(DR.Item("PREZZO")), Decimal.Parse(DR.Item("QUANTITA")), Decimal.Parse(DR.Item("PRZQTA")), Decimal.Parse(DR.Item("IVA")), NOMODET)
                        IfG.NFIS_ADDSCOMAG(Decimal.Parse(DR.Item("VALORESCOMAG")), False, Integer.Parse(DR.Item("REPARTO")))
                    End If
                    DRPrec = DR
                Next
                ' devo chiudere ultimo mis
                If SSMPorte <> "" Then
                    ' Same close as inside the loop, driven by the last group's decision and using
                    ' DR, which still holds the last row after the For Each.
                    If stampaNonFiscale Then
                        ' PRODOTTI NORMALI
                        ' 
                        IfG.NFIS_ADDSCOMAG(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), True, -1)
                        IfG.DISP_LOADTOTRES()
                        IfG.NFIS_CLOSE(numeroOrdinazione, descrizioneOrdinazione)
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Public Shared Function _Fattura(ByVal tabella As DataTable, ByVal tabellaScontrinoParlante As DataTable, ByVal partitaIva As String, ByVal codiceFiscale As String, ByVal denominazione As String, ByVal indirizzo As String, ByVal cap As String, ByVal numeroFattura As Integer, ByVal provenienza As String) As Integer
        ' Prints a non-fiscal invoice copy per port as a plain-text document. Each group opens
        ' with COM_OPEN and NFIS_OPENDOC and prints a header: document number from
        ' _VG_ADE_NumDocAttuale, today's date, the issuer for system printers, then the recipient
        ' from the arguments. One to three rows per item follow, then totals, the scontrino
        ' parlante rows, a disclaimer block, NFIS_CLOSEDOC and COM_CLOSE. Each printed text passes
        ' through two Replace calls that remove § and ç before NFIS_FREEROW. Always returns 0.
        Dim ritorno As Integer = 0
        Try
            If DEBUG_ElaboraFattura = 1 Then
                ViewDT(tabella, "ElaboraFattura - DT fattura")
                ViewDT(tabellaScontrinoParlante, "ElaboraFattura - DT scontrino parlante")
            End If
            '
            Dim SSMPorte As String
            SSMPorte = ""
            '
            Dim qtLarghezzaColonnaFattura As Integer = 30
            Dim DRPrec As DataRow = Nothing
            IfG = Nothing
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                For Each DR In DRLetti
                    ' A port change closes the previous document and opens the next, so one table
                    ' can yield several documents, one per port in PORTA descending order.
                    If SSMPorte <> DR.Item("PORTA").ToString Then
                        '
                        ' SE UNA PORTA E' STATA ANALIZZATA CHIUDO PRECEDENTE CONNESSIONE
                        '
                        If SSMPorte <> "" Then
                            '
                            ' STAMPO ULTIMA RIGHE FATTURA ( TOTALE )
                            '
                            Dim ult_totale As String
                            ' This closing block reads DRPrec, the last row of the finished group,
                            ' because DR already holds the next port's first row.
                            Dim ult_var_tot As Decimal
                            Dim ult_lable_var_tot As String
                            Dim ult_colonnine As String
                            '
                            ult_var_tot = Decimal.Parse(DRPrec.Item("VARIAZIONESUTOT"))
                            ' VARIAZIONESUTOT below zero prints a SCONTO SU TOTALE row, above zero
                            ' a MAGGIORAZIONE SU TOTALE row, and exactly zero prints nothing. Each
                            ' such row is the label passed to UniformaStringa with the column
                            ' width, followed by the stdFRM amount passed to UniformaStringa with
                            ' 10, the same layout as the item rows.
                            If Decimal.Compare(ult_var_tot, 0) < 0 Then
                                '
                                ult_lable_var_tot = UniformaStringa("SCONTO SU TOTALE", qtLarghezzaColonnaFattura, True)
                                ult_colonnine = UniformaStringa(stdFRM(ult_var_tot), 10, False)
                                ult_lable_var_tot = ult_lable_var_tot & ult_colonnine
                                '
                                IfG.NFIS_FREEROW(Replace(Replace(ult_lable_var_tot, "§", ""), "ç", ""), 2)
                            ElseIf Decimal.Compare(ult_var_tot, 0) > 0 Then
                                '
                                ult_lable_var_tot = UniformaStringa("MAGGIORAZIONE SU TOTALE", qtLarghezzaColonnaFattura, True)
                                ult_colonnine = UniformaStringa(stdFRM(ult_var_tot), 10, False)
                                ult_lable_var_tot = ult_lable_var_tot & ult_colonnine
                                '
                                IfG.NFIS_FREEROW(Replace(Replace(ult_lable_var_tot, "§", ""), "ç", ""), 2)
                            End If
                            '
                            IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                            '
                            '
                            ult_totale = UniformaStringa("TOTALE FATTURA EURO", qtLarghezzaColonnaFattura, True)
                            ' The total is TOTALESCONTRINO of the group's last row. This in-loop
                            ' close labels it "TOTALE FATTURA EURO" and always prints the
                            ' disclaimer; the close after the loop labels it "TOTALE DOC.    EURO"
                            ' and checks _VG_Documenti_SMALL_Type first.
                            ult_colonnine = UniformaStringa(stdFRM(Decimal.Parse(DRPrec.Item("TOTALESCONTRINO"))), 10, False)
                            ult_totale = ult_totale & ult_colonnine
                            '
                            IfG.NFIS_FREEROW(Replace(Replace(ult_totale, "§", ""), "ç", ""), 4)
                            '
                            ' STAMPO RIGA BIANCA E SCONTRINO PARLANTE PER RACCOMANDATA
                            '
                            IfG.NFIS_FREEROW(Replace(Replace(" ", "§", ""), "ç", ""), 8)

                            ' Every row of tabellaScontrinoParlante is printed from its RIGA
                            ' column with § and ç removed, and the same rows are printed for every
                            ' group; an empty table prints nothing.
                            Dim dr_sp() As DataRow = tabellaScontrinoParlante.Select()
                            If dr_sp.Length > 0 Then
                                Dim dr_columns As DataRow
                                For Each dr_columns In dr_sp
                                    IfG.NFIS_FREEROW(Replace(Replace(dr_columns.Item("RIGA"), "§", ""), "ç", ""), 8) ' giocoforza per la funzione stampano sempre 5cpi
                                Next
                            End If
                            '
                            If qtLarghezzaColonnaFattura >= 30 Then
                                ' A column width of 30 or more selects the six-line wording;
                                ' anything narrower selects the eight shorter lines below.
                                IfG.NFIS_FREEROW(Replace(Replace("Documento privo di valenza fiscale", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("ai sensi dell'art. 21 Dpr 633/72.", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("L'originale e' disponibile all'indirizzo", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("telematico da Lei fornito oppure", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("nella Sua area riservata", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("dell'Agenzia delle Entrate.", "§", ""), "ç", ""), 8)

                            Else
                                IfG.NFIS_FREEROW(Replace(Replace("Documento privo di valenza", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("fiscale ai sensi dell'art. 21", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("Dpr 633/72.", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("L'originale e' disponibile", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace(" all'indirizzo telematico da Lei", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("fornito oppure  nella Sua area ", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("riservata dell'Agenzia delle", "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("Entrate.", "§", ""), "ç", ""), 8)
                            End If
                            '
                            ' 
                            '
                            IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                            '
                            ' INTERVENTO AD HOC SU STAMPANTE DI SISTEMA
                            '
                            Select Case DRPrec.Item("MISURATORE").ToString
                                ' System printers get an extra blank row and the current date and
                                ' time from Now.ToString, in the current culture's format, before
                                ' the document is closed.
                                Case STP_DI_SISTEMA, STP_DI_SISTEMA_CM
                                    '
                                    IfG.NFIS_FREEROW(Replace(Replace(" ", "§", ""), "ç", ""), 8)
                                    IfG.NFIS_FREEROW(Replace(Replace(Now.ToString, "§", ""), "ç", ""), 8)
                            End Select
                            '
                            ' CHIUDE LA FATTURA
                            '
                            IfG.NFIS_CLOSEDOC()

                            '
                            ' CHIUSURA CONNESSIONE
                            '
                            IfG.COM_CLOSE()
                        End If
                        '
                        ' IMPLEMENTO IL NUOVO SISTEMA
                        '
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        '
                        IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), Decimal.Parse(DR.Item("PAGTICKET")), Decimal.Parse(DR.Item("PAGCREDITO")), Decimal.Parse(DR.Item("PAGCONTANTE")), Decimal.Parse(DR.Item("RESTOTICKET")), Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), partitaIva, codiceFiscale, tabellaScontrinoParlante, 0, "", "", "", 0)
                        '
                        ' APERTURA DELLA CONNESSIONE
                        '
                        IfG.COM_OPEN()

                        '
                        IfG.NFIS_OPENDOC()
                        '
                        ' STAMPO INTESTAZIONE FATTURA
                        '
                        'riduco se terminale stampaRidotto 
                        Select Case Integer.Parse(DR.Item("RULLO"))
                            ' RULLO 80 or more takes the width from
                            ' _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaLarga, anything
                            ' smaller from the Stretta setting. Example: RULLO 80 takes the wide
                            ' one, RULLO 58 the narrow one. The width holds for every row of this
                            ' group, including the closing block.
                            Case Is >= 80
                                qtLarghezzaColonnaFattura = _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaLarga
                            Case Else
                                qtLarghezzaColonnaFattura = _VG_REGISTRATORI_allineatoreSecondarioStampaFatturaStretta
                        End Select
                        '
                        ' INIZIO RIGA
                        '
                        IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                        IfG.NFIS_FREEROW(Replace(Replace("      DOCUMENTO                         ", "§", ""), "ç", ""), 4)
                        ' The number printed is _VG_ADE_NumDocAttuale as it stands at print time,
                        ' and the date is Now.Date, neither taken from the table.
                        IfG.NFIS_FREEROW(Replace(Replace("      NUMERO : " & _VG_ADE_NumDocAttuale, "§", ""), "ç", ""), 4)
                        IfG.NFIS_FREEROW(Replace(Replace("      DEL : " & Now.Date, "§", ""), "ç", ""), 4)
                        ' INTERVENTO AD HOC SU STAMPANTE DI SISTEMA
                        '
                        Select Case DR.Item("MISURATORE").ToString
                            ' Only system printers print the issuer block. The current Esercente
                            ' is found in _VG_Esercenti_LISTA with
                            ' listOfEsercenti.esercenteCorrente as the match, and
                            ' listOfEsercenti.ripristinaEsercenteCorrente is called once its rows
                            ' are printed, so the lookup and the restore call always come as a
                            ' pair on this path.
                            Case STP_DI_SISTEMA, STP_DI_SISTEMA_CM
                                '
                                Dim objEsercente As Esercente = _VG_Esercenti_LISTA.Find(AddressOf listOfEsercenti.esercenteCorrente)
                                '
                                IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                                IfG.NFIS_FREEROW(Replace(Replace("  EMITTENTE :", "§", ""), "ç", ""), 2)
                                ' 
                                With objEsercente
                                    Dim rigaEmittente As String = ""
                                    '
                                    If ._DA_denominazione.Trim <> String.Empty Then
                                        ' Denominazione is used when not blank after Trim;
                                        ' otherwise the row is cognome, " - ", nome. Example:
                                        ' blank denominazione, cognome "X" and nome "Y" print "X -
                                        ' Y".
                                        rigaEmittente = ._DA_denominazione.Trim
                                    Else
                                        rigaEmittente = ._DA_cognome.Trim & " - " & ._DA_nome.Trim
                                    End If
                                    If rigaEmittente <> "" Then
                                        IfG.NFIS_FREEROW(Replace(Replace(rigaEmittente, "§", ""), "ç", ""), 8)
                                    End If
                                    ' indirizzo standard
                                    rigaEmittente = ._DA_indirizzo & " n. " & ._DA_numCivico
                                    If rigaEmittente <> "" Then
                                        IfG.NFIS_FREEROW(Replace(Replace(rigaEmittente, "§", ""), "ç", ""), 8)
                                    End If
                                    ' comune cap provincia
                                    rigaEmittente = ._DA_cap & " " & ._DA_comune & "(" & ._DA_prov & ")"
                                    If rigaEmittente <> "" Then
                                        IfG.NFIS_FREEROW(Replace(Replace(rigaEmittente, "§", ""), "ç", ""), 8)
                                    End If
                                    ' PARTITA IVA
                                    If ._DA_codice.Trim <> "" Then
                                        ' Partita IVA and codice fiscale rows are printed only
                                        ' when the field is not blank after Trim; the partita IVA
                                        ' is uppercased, the codice fiscale printed as stored.
                                        rigaEmittente = "P.Iva  " & ._DA_codice.ToUpper
                                        If rigaEmittente <> "" Then
                                            IfG.NFIS_FREEROW(Replace(Replace(rigaEmittente, "§", ""), "ç", ""), 8)
                                        End If
                                    End If
                                    ' CODICE FISCALE
                                    If ._DA_cFiscale.Trim <> "" Then
                                        rigaEmittente = "C.Fis. " & ._DA_cFiscale
                                        If rigaEmittente <> "" Then
                                            IfG.NFIS_FREEROW(Replace(Replace(rigaEmittente, "§", ""), "ç", ""), 8)
                                        End If
                                    End If
                                    '
                                End With
                                '
                                ' RIPRISTINO ALL'ESERCENTE PRECEDENTE
                                '
                                listOfEsercenti.ripristinaEsercenteCorrente()
                                '
                                If Not IsNothing(objEsercente) Then objEsercente = Nothing
                        End Select
                        IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                        ' Recipient rows come from the arguments, trimmed; denominazione,
                        ' indirizzo and cap each get their own row even when empty.
                        IfG.NFIS_FREEROW(Replace(Replace("  DESTINATARIO :", "§", ""), "ç", ""), 2)
                        ' denominazione
                        IfG.NFIS_FREEROW(Replace(Replace(Trim(denominazione), "§", ""), "ç", ""), 8)
                        ' indirizzo standard
                        IfG.NFIS_FREEROW(Replace(Replace(Trim(indirizzo), "§", ""), "ç", ""), 8)
                        ' comune cap provincia
                        IfG.NFIS_FREEROW(Replace(Replace(Trim(cap), "§", ""), "ç", ""), 8)
                        ' PARTITA IVA
                        Dim stPI As String = partitaIva
                        ' The prefixes are added only to non-blank values; a blank argument keeps
                        ' its text, spaces included, which the Trim before printing removes.
                        ' Example: partitaIva "   " and codiceFiscale "ABC" give stPIVACF "    CF
                        ' ABC", printed as "CF ABC".
                        If partitaIva.Trim <> "" Then stPI = "PI " & partitaIva
                        ' CODICE FISCALE
                        Dim stCF As String = codiceFiscale
                        If codiceFiscale.Trim <> "" Then stCF = "CF " & codiceFiscale
                        ' 
                        Dim stPIVACF As String
                        ' Produces "PI x CF y" when both are present, only the one that is set
                        ' otherwise, and an empty row when both are blank. Both prefixes are added
                        ' to local copies, so the arguments keep their values.
                        stPIVACF = stPI
                        If stPIVACF = "" Then
                            stPIVACF = stCF
                        Else
                            stPIVACF = stPIVACF & " " & stCF
                        End If
                        IfG.NFIS_FREEROW(Replace(Replace(Trim(stPIVACF), "§", ""), "ç", ""), 8)

                        '
                        ' RIGA
                        '
                        IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                        ' Heading of the amount column: spaces as wide as the label column, then
                        ' the 10-character "  EURO    ", so the word sits over the 10-character
                        ' amount field of each item row.
                        IfG.NFIS_FREEROW(Replace(Replace(New String(" ", qtLarghezzaColonnaFattura) & "  EURO    ", "§", ""), "ç", ""), 8)
                        '
                    End If
                    '
                    ' CALCOLO UNITA' E PREZZO
                    '
                    Dim quantita As Decimal
                    Dim label_qt_prz As String
                    Dim valore_qt_prz As Decimal
                    '
                    quantita = Decimal.Parse(DR.Item("QUANTITA"))
                    label_qt_prz = ""
                    ' A quantity row is printed only when QUANTITA differs from 1. Example:
                    ' QUANTITA 3 and PREZZO 2.50 give "3 X " plus the stdFRM price in a 40-wide
                    ' field; QUANTITA 1 prints the item row alone.
                    If Decimal.Compare(quantita, 1) <> 0 Then
                        '
                        label_qt_prz = UniformaStringa(quantita.ToString & " X " & stdFRM(Decimal.Parse(DR.Item("PREZZO"))), 40, True)
                        IfG.NFIS_FREEROW(Replace(Replace(label_qt_prz, "§", ""), "ç", ""), 8)
                    End If

                    '
                    ' CALCOLO IMPORTO
                    '
                    label_qt_prz = UniformaStringa(FVU(DR.Item("DESCRIZIONE").ToString), qtLarghezzaColonnaFattura, True) & UniformaStringa(stdFRM(Decimal.Parse(DR.Item("PRZQTA"))), 10, False)
                    ' The item row is the FVU description in the label column followed by PRZQTA
                    ' in the 10-wide amount field; PRZQTA is printed as given, not recomputed from
                    ' PREZZO and QUANTITA.
                    IfG.NFIS_FREEROW(Replace(Replace(label_qt_prz, "§", ""), "ç", ""), 8)
                    '
                    ' GESTIONE VALORE SCONTO OMAGGIO
                    '
                    valore_qt_prz = Decimal.Parse(DR.Item("VALORESCOMAG"))
                    ' Per-row VALORESCOMAG: negative prints SCONTO, positive MAGGIORAZIONE, zero
                    ' nothing, each with the signed stdFRM amount.
                    If Decimal.Compare(valore_qt_prz, 0) < 0 Then
                        label_qt_prz = UniformaStringa("SCONTO", qtLarghezzaColonnaFattura, True) & UniformaStringa(stdFRM(valore_qt_prz), 10, False)
                        IfG.NFIS_FREEROW(Replace(Replace(label_qt_prz, "§", ""), "ç", ""), 8)
                    ElseIf Decimal.Compare(valore_qt_prz, 0) > 0 Then
                        label_qt_prz = UniformaStringa("MAGGIORAZIONE", qtLarghezzaColonnaFattura, True) & UniformaStringa(stdFRM(valore_qt_prz), 10, False)
                        IfG.NFIS_FREEROW(Replace(Replace(label_qt_prz, "§", ""), "ç", ""), 8)
                    End If
                    ' DRPrec is updated for every row so the close of this group can read its last
                    ' row after the port changes.
                    DRPrec = DR

                Next
                ' devo chiudere ultimo mis
                If SSMPorte <> "" Then
                    '
                    ' STAMPO ULTIMA RIGHE FATTURA ( TOTALE )
                    '
                    Dim ult_totale As String
                    Dim ult_var_tot As Decimal
                    Dim ult_lable_var_tot As String
                    Dim ult_colonnine As String
                    '
                    ult_var_tot = Decimal.Parse(DR.Item("VARIAZIONESUTOT"))
                    ' Final close for the last port, using DR, which still holds the last row
                    ' after the loop; the variation rules are the same as inside the loop.
                    If Decimal.Compare(ult_var_tot, 0) < 0 Then
                        '
                        ult_lable_var_tot = UniformaStringa("SCONTO SU TOTALE", qtLarghezzaColonnaFattura, True)
                        ult_colonnine = UniformaStringa(stdFRM(ult_var_tot), 10, False)
                        ult_lable_var_tot = ult_lable_var_tot & ult_colonnine
                        '
                        IfG.NFIS_FREEROW(Replace(Replace(ult_lable_var_tot, "§", ""), "ç", ""), 2)
                    ElseIf Decimal.Compare(ult_var_tot, 0) > 0 Then
                        '
                        ult_lable_var_tot = UniformaStringa("MAGGIORAZIONE SU TOTALE", qtLarghezzaColonnaFattura, True)
                        ult_colonnine = UniformaStringa(stdFRM(ult_var_tot), 10, False)
                        ult_lable_var_tot = ult_lable_var_tot & ult_colonnine
                        '
                        IfG.NFIS_FREEROW(Replace(Replace(ult_lable_var_tot, "§", ""), "ç", ""), 2)
                    End If
                    '
                    IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                    '
                    ult_totale = UniformaStringa("TOTALE DOC.    EURO", qtLarghezzaColonnaFattura, True)
                    ult_colonnine = UniformaStringa(stdFRM(Decimal.Parse(DR.Item("TOTALESCONTRINO"))), 10, False)
                    ult_totale = ult_totale & ult_colonnine
                    '
                    IfG.NFIS_FREEROW(Replace(Replace(ult_totale, "§", ""), "ç", ""), 4)
                    '
                    ' STAMPO RIGA BIANCA E SCONTRINO PARLANTE PER RACCOMANDATA
                    '
                    IfG.NFIS_FREEROW(Replace(Replace(" ", "§", ""), "ç", ""), 8)

                    Dim dr_sp() As DataRow = tabellaScontrinoParlante.Select()
                    If dr_sp.Length > 0 Then
                        Dim dr_columns As DataRow
                        For Each dr_columns In dr_sp
                            IfG.NFIS_FREEROW(Replace(Replace(dr_columns.Item("RIGA"), "§", ""), "ç", ""), 8) ' giocoforza per la funzione stampano sempre 5cpi
                        Next
                    End If

                    ' _VG_Documenti_SMALL_Type equal to 2 leaves out the disclaimer and the dashed
                    ' line after it; any other value prints them, choosing the wording by column
                    ' width.
                    If _VG_Documenti_SMALL_Type <> 2 Then
                        If qtLarghezzaColonnaFattura >= 30 Then
                            IfG.NFIS_FREEROW(Replace(Replace("Documento privo di valenza fiscale", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("ai sensi dell'art. 21 Dpr 633/72.", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("L'originale e' disponibile all'indirizzo", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("telematico da Lei fornito oppure", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("nella Sua area riservata", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("dell'Agenzia delle Entrate.", "§", ""), "ç", ""), 8)

                        Else
                            IfG.NFIS_FREEROW(Replace(Replace("Documento privo di", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("valenza fiscale ai sensi", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("dell'art.21 Dpr 633/72.", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("Originale disponibile", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("all'indirizzo telematico", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("da Lei fornito oppure", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("nella Sua area riservata", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace("in Agenzia delle Entrate.", "§", ""), "ç", ""), 8)
                        End If
                        ' 
                        ' 
                        '
                        IfG.NFIS_FREEROW(Replace(Replace(New String("-", 40), "§", ""), "ç", ""), 8)
                    End If
                    ' 
                    ' INTERVENTO AD HOC SU STAMPANTE DI SISTEMA
                    '
                    Select Case DR.Item("MISURATORE").ToString
                        Case STP_DI_SISTEMA, STP_DI_SISTEMA_CM
                            '
                            IfG.NFIS_FREEROW(Replace(Replace(" ", "§", ""), "ç", ""), 8)
                            IfG.NFIS_FREEROW(Replace(Replace(Now.ToString, "§", ""), "ç", ""), 8)
                    End Select
                    ' NFIS_CLOSEDOC comes before COM_CLOSE, the reverse of the COM_OPEN then
                    ' NFIS_OPENDOC order used when the group was opened.
                    IfG.NFIS_CLOSEDOC()

                    ' CHIUSURA CONNESSIONE
                    '
                    IfG.COM_CLOSE()
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Public Shared Function _StampaLibera(ByVal tabellaDispositivi As DataTable, ByVal tabellaStringhe As DataTable) As Integer
        ' Sends the same free text, the RIGA column of each row of tabellaStringhe, to every
        ' device row, each one opened, printed and closed on its own. Money arguments to SET_CLASS
        ' are zero. An empty strings table still opens and closes an empty document on each
        ' device. Always returns 0.
        Dim ritorno As Integer = 0
        Try
            If DEBUG_ElaboraStampaLibera = 1 Then
                ViewDT(tabellaDispositivi, "ElaboraStampaLibera - DT dispositivi")
                ViewDT(tabellaStringhe, "ElaboraStampaLibera - DT scontrino parlante")
            End If
            '
            Dim SSMPorte As String = ""
            ' The strings are selected once and reused for every device, so each device prints the
            ' same rows in the table's order.
            Dim DRLib() As DataRow = tabellaStringhe.Select
            IfG = Nothing
            ' There is no PORTA comparison here, so two rows for the same port print the text
            ' twice.
            Dim DRLetti() As DataRow = tabellaDispositivi.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                Dim DRRow As DataRow = Nothing
                Dim DRTemp As DataRow = Nothing
                ' Variabili connessioni dispositive
                For Each DR In DRLetti
                    IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                    '
                    IfG.SET_CLASS(0, 0, 0, 0, 0, 0, False, DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                    '
                    IfG.COM_OPEN()
                    '
                    Try
                    ' The inner Try starts after COM_OPEN: once the connection is open, COM_CLOSE
                    ' runs even if NFIS_OPENDOC, a row or NFIS_CLOSEDOC throws; the exception
                    ' still propagates and the remaining devices are not reached.
                    IfG.NFIS_OPENDOC()
                    '
                    If DRLib.Length > 0 Then
                        Select Case DR.Item("MISURATORE").ToString
                            ' System printers receive RIGA unchanged; every other device gets it
                            ' with § and ç removed. The second argument is 0 in both cases.
                            Case STP_DI_SISTEMA, STP_DI_SISTEMA_CM
                                For Each DRRow In DRLib
                                    IfG.NFIS_FREEROW(DRRow.Item("RIGA"), 0)
                                Next
                            Case Else
                                For Each DRTemp In DRLib
                                    IfG.NFIS_FREEROW(Replace(Replace(DRTemp.Item("RIGA"), "§", ""), "ç", ""), 0)
                                Next
                        End Select
                    End If
                    '
                    IfG.NFIS_CLOSEDOC()
                    '
                    ' CHIUSURA CONNESSIONE
                    '
                    Finally
                    IfG.COM_CLOSE()
                    End Try
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    ' METODO PROSPETTO
    '
    Public Shared Function _Prospetto(ByVal tabella As DataTable, ByVal Intestazione As String, ByVal Coda As String, ByVal CodiceArticoloCoperto As String) As Integer
        ' Prints a pre-bill on the devices or, when _VG_SCONTRINO_StampaProspettoSuReport is True,
        ' as a report in a modal viewer. On devices each port group opens with
        ' NFIS_OPENPROS(Intestazione), gets one NFIS_ADDARTPROS per row with its variants and
        ' NFIS_ADDSCOMAGPROS, and closes with the total variation and NFIS_CLOSEPROS(Coda plus an
        ' optional per-cover line). When _VG_SCONTRINO_NascondiCorpoProspetto is True only the
        ' opening and closing calls are made. Always returns 0.
        Dim ritorno As Integer = 0
        '
        '
        '
        If _VG_SCONTRINO_StampaProspettoSuReport = False Then
            '
            Try
                If DEBUG_ElaboraProspetto = 1 Then ViewDT(tabella, "ElaboraProspetto - DT prospetto")
                '
                ' ELABORA PROSPETTO
                '
                Dim SSMPorte As String
                ' tot_coperti counts the covers of the current group: the summed QUANTITA of rows
                ' whose trimmed CODARTICOLO equals the trimmed CodiceArticoloCoperto.
                Dim tot_coperti As Integer
                '
                ' CALCOLO DEL COPERTO
                '
                SSMPorte = ""
                tot_coperti = 0
                Dim DRPrec As DataRow = Nothing
                IfG = Nothing
                Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
                If DRLetti.Length > 0 Then
                    Dim DR As DataRow = Nothing

                    For Each DR In DRLetti
                        '
                        ' SE CAMBIA LA PORTA
                        '
                        If SSMPorte <> DR.Item("PORTA").ToString Then
                            '
                            ' SE UNA PORTA E' STATA IMPLEMENTATA CHIUDO PRECEDENTE PRECONTO LOGICO
                            '
                            If SSMPorte <> "" Then
                                '
                                ' SE RESTO RESTOTICKET NON E' ZERO IMPLEMENTO CON ARTICOLO AD HOC
                                '
                                Dim coperto_tot As String
                                coperto_tot = ""
                                ' With a visible body and more than one cover, Coda gets CR LF and
                                ' "Tot. a coperto: " with TOTALESCONTRINO divided by the covers.
                                ' Example: TOTALESCONTRINO 60 with 4 covers gives 15; with 1 cover
                                ' no line is added, and with 0 the division is never reached.
                                If Not _VG_SCONTRINO_NascondiCorpoProspetto Then
                                    IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(DRPrec.Item("VARIAZIONESUTOT")), True, -1)
                                    ' se esiste coperto imposta valore
                                    If tot_coperti > 1 Then coperto_tot = vbCr & vbLf & "Tot. a coperto: " & stdFRM(Decimal.Parse(DRPrec.Item("TOTALESCONTRINO")) / tot_coperti)
                                End If
                                '
                                ' TOGLIE IL TOTALE INVERTITO ( RAGNATELA )
                                '
                                IfG.NFIS_CLOSEPROS(Coda & coperto_tot, _VG_SCONTRINO_NascondiCorpoProspetto)
                            End If
                            '
                            ' IMPLEMENTO IL NUOVO SISTEMA
                            '
                            IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                            '
                            SSMPorte = DR.Item("PORTA").ToString
                            ' Reset before the new group's rows are counted, so each port's
                            ' per-cover figure uses only its own covers.
                            tot_coperti = 0
                            '
                            IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), Decimal.Parse(DR.Item("PAGTICKET")), Decimal.Parse(DR.Item("PAGCREDITO")), Decimal.Parse(DR.Item("PAGCONTANTE")), Decimal.Parse(DR.Item("RESTOTICKET")), Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                            '
                            IfG.NFIS_OPENPROS(Intestazione)
                            '
                        End If
                        '
                        If Not _VG_SCONTRINO_NascondiCorpoProspetto Then
                            If Trim(DR.Item("CODARTICOLO")) = Trim(CodiceArticoloCoperto) Then
                                ' QUANTITA is Decimal but tot_coperti is Integer, so the sum is
                                ' converted back to a whole number on assignment; only rows with a
                                ' visible body are counted.
                                tot_coperti = tot_coperti + Decimal.Parse(DR.Item("QUANTITA"))
                            End If
                            '
                            IfG.NFIS_ADDARTPROS(Integer.Parse(DR.Item("REPARTO")), FVU(DR.Item("DESCRIZIONE").ToString), Decimal.Parse(DR.Item("PREZZO")), Decimal.Parse(DR.Item("QUANTITA")), Decimal.Parse(DR.Item("PRZQTA")), Decimal.Parse(DR.Item("IVA")), True)
                            ' STAMPO SUL PROSPETTO LE VARIANTI ELETTRONICHE !!
                            If _VG_SCONTRINO_InibisciStampaVariantiPreconto = False Then
                                ' Variants are printed only when
                                ' _VG_SCONTRINO_InibisciStampaVariantiPreconto is False and the
                                ' description contains §; each segment after the first § is one
                                ' variant, printed as a free row right after its item.
                                If DR.Item("DESCRIZIONE").ToString.Contains("§") Then
                                    '
                                    ' CI SONO DELLE VARIANTI !
                                    '
                                    Dim TotVariante() As String = DR.Item("DESCRIZIONE").ToString.Split("§")
                                    If Not IsNothing(TotVariante) Then
                                        '
                                        ' CI SONO VARIANTI SULLA MODIFICA
                                        '
                                        Dim ind As Integer = 0
                                        ' Each segment has a fixed layout: characters 1 to 16 the
                                        ' variant code, looked up through
                                        ' GetDenominazioneVariante, 17 a sign, 18 a one-digit
                                        ' quantity, 19 to 23 the value in hundredths. Example:
                                        ' sign "+", quantity "2", value "00150" give
                                        ' ValoreVariante 1.50 and the row "(+1.50) ++ " followed
                                        ' by the name, with the current culture's decimal
                                        ' separator.
                                        For ind = 1 To UBound(TotVariante)
                                            Dim DenominazioneVariante As String = GetDenominazioneVariante(Mid(TotVariante(ind), 1, 16))
                                            Dim qtVariante As Integer = Mid(TotVariante(ind), 18, 1)
                                            Dim ValoreVariante As Decimal = Mid(TotVariante(ind), 19, 5) / 100
                                            Dim ValoreVarianteFRM As String = "(" & Mid(TotVariante(ind), 17, 1) & Format(ValoreVariante, "0.00") & ") "
                                            ' A zero value drops the bracketed amount; a "-" sign
                                            ' negates the quantity so minus signs are printed, and
                                            ' quantity 0 prints the name alone. A non-digit in the
                                            ' quantity or value positions makes the implicit
                                            ' conversion throw. A code with no name yields an
                                            ' empty string and the variant is skipped.
                                            If ValoreVariante = 0 Then ValoreVarianteFRM = ""
                                            If Mid(TotVariante(ind), 17, 1) = "-" Then qtVariante = 0 - qtVariante
                                            '
                                            ' STAMPO SU STAMPANTE FISCALE
                                            '
                                            If DenominazioneVariante <> "" Then
                                                If qtVariante > 0 Then
                                                    IfG.NFIS_FREEROW(ValoreVarianteFRM & New String("+", qtVariante) & " " & DenominazioneVariante, 0)
                                                Else
                                                    If qtVariante = 0 Then
                                                        IfG.NFIS_FREEROW(DenominazioneVariante, 0)
                                                    Else
                                                        IfG.NFIS_FREEROW(ValoreVarianteFRM & New String("-", -qtVariante) & " " & DenominazioneVariante, 0)
                                                    End If
                                                End If
                                            End If
                                        Next ind
                                    End If
                                End If
                            End If
                            '
                            ' GESTIONE VALORE SCONTO OMAGGIO
                            '
                            IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(DR.Item("VALORESCOMAG")), False, Integer.Parse(DR.Item("REPARTO")))
                        End If
                        '
                        DRPrec = DR
                    Next
                    ' devo chiudere ultimo mis ( Util per prospetto )
                    If SSMPorte <> "" Then
                        ' Closes the last group with DR, the last row after the loop; the
                        ' per-cover line uses the count gathered for that group only.
                        Dim coperto_tot As String
                        coperto_tot = ""
                        If Not _VG_SCONTRINO_NascondiCorpoProspetto Then
                            IfG.NFIS_ADDSCOMAGPROS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), True, -1)
                            ' se esiste coperto imposta valore
                            If tot_coperti > 1 Then coperto_tot = vbCr & vbLf & "Tot. a coperto: " & stdFRM(Decimal.Parse(DR.Item("TOTALESCONTRINO")) / tot_coperti)
                        End If
                        '
                        ' TOGLIE IL TOTALE INVERTITO ( RAGNATELA )
                        '
                        IfG.NFIS_CLOSEPROS(Coda & coperto_tot, _VG_SCONTRINO_NascondiCorpoProspetto)
                    End If
                End If
            Catch ex As Exception
                Throw ex
            Finally
                IfG = Nothing
            End Try
        Else
            ' STAMPA DEL PROSPETTO SU REPORT
            '
            Try
                If DEBUG_ElaboraProspetto = 1 Then ViewDT(tabella, "ElaboraProspetto - DT prospetto")
                '
                Dim par(2) As _Strutture.ParametroReport
                par(0).NomeCampo = "Intestazione"
                par(0).Valore = Intestazione
                par(1).NomeCampo = "Coda"
                par(1).Valore = Coda
                par(2).NomeCampo = "CodiceArticoloCoperto"
                par(2).Valore = CodiceArticoloCoperto
                'Dati
                Dim dsDati As DataSet = New DataSet("NEW_REPORT")
                ' tabella is added to a new DataSet named NEW_REPORT, so it must not already
                ' belong to another DataSet, since DataSet.Tables.Add throws in that case; the
                ' three named parameters pass Intestazione, Coda and CodiceArticoloCoperto to the
                ' report.
                dsDati.Tables.Add(tabella)
                Dim report_Viewer As NuovaReportViewer = New NuovaReportViewer(1)                 ' Istanza il nuovo report viewer 
                ' The template is read from this fixed path; ShowDialog blocks until the viewer is
                ' closed, so _Prospetto returns only then. No device and no IfG are used in this
                ' branch.
                Dim nomeReport As String = "C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\PRECONTO_SU_REPORT.rpt" ' Path e nome del Report 
                report_Viewer.VisualizzaReport(nomeReport, par, dsDati, "")        ' Chiamata del report 
                report_Viewer.ShowDialog()
            Catch ex As Exception
                Throw ex
            End Try
        End If
        '
        Return ritorno
    End Function
    '
    ' METODO COMANDA
    '
    Public Shared Function _Comanda(ByVal tabella As DataTable, ByVal Intestazione As String, ByVal Coda As String) As Integer
        ' Prints order tickets, starting a new ticket whenever the port or GRUPPOCOMANDA changes,
        ' so one port can receive several tickets. Each ticket opens with
        ' NFIS_OPENCMDA(Intestazione), prints a course heading when the course character changes,
        ' sends one NFIS_ADDARTCMDA per row plus its variants, and ends with NFIS_CLOSECMDA(Coda).
        ' Always returns 0.
        Dim ritorno As Integer = 0
        Try
            If DEBUG_ElaboraComanda = 1 Then ViewDT(tabella, "ElaboraComanda - DT comande")
            '
            Dim SSMPorte As String
            Dim Gruppo As String
            Dim qtRepartoUscita As String = ""

            SSMPorte = ""
            Gruppo = ""
            IfG = Nothing
            ' Sorting by port descending and then group ascending keeps each port and group pair
            ' contiguous. Example: rows for (port 2, group A), (2, B) and (1, A) give three
            ' tickets in that order.
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC,GRUPPOCOMANDA ASC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                ' 
                Dim comandoOmaggio As Boolean = False
                For Each DR In DRLetti
                    If DR.Item("QUANTITACOMANDA") > 0 Then
                        comandoOmaggio = True
                        Exit For
                    End If
                Next
                '
                For Each DR In DRLetti
                    ' COMANDA D'ASPORTO
                    If SSMPorte <> DR.Item("PORTA").ToString Or Gruppo <> DR.Item("GRUPPOCOMANDA").ToString Then
                        ' A change of either key closes the current ticket before the next device
                        ' is selected, even when only the group differs and the port stays the
                        ' same.
                        If SSMPorte <> "" Then
                            IfG.NFIS_CLOSECMDA(Coda)

                        End If
                        '
                        ' SE UNA PORTA E' STATA IMPLEMENTATA CHIUDO PRECEDENTE PRECONTO LOGICO
                        '
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        ' qtRepartoUscita is reset for every ticket, so a ticket whose first row
                        ' is in course "2" opens with that course heading.
                        Gruppo = DR.Item("GRUPPOCOMANDA").ToString
                        ' comanda d'asporto
                        qtRepartoUscita = ""
                        '
                        IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), Decimal.Parse(DR.Item("PAGTICKET")), Decimal.Parse(DR.Item("PAGCREDITO")), Decimal.Parse(DR.Item("PAGCONTANTE")), Decimal.Parse(DR.Item("RESTOTICKET")), Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                        '
                        ' bisogna aprirgli il contenitore dedicato
                        '
                        IfG.NFIS_OPENCMDA(Intestazione)
                    End If
                    ' 
                    ' comanda d'asporto
                    ' 
                    If qtRepartoUscita <> Mid(DR.Item("DESCRIZIONE").ToString, 1, 1) Then
                        ' The first character of DESCRIZIONE is read as the course, and a heading
                        ' framed by two blank rows is printed when it changes and is not "1".
                        ' Example: courses 1, 1, 2, 2, 3 print " ◁ 2° USCITA ▷" before the third
                        ' row and " ◁ 3° USCITA ▷" before the fifth.
                        qtRepartoUscita = Mid(DR.Item("DESCRIZIONE").ToString, 1, 1)
                        If qtRepartoUscita <> "1" Then
                            IfG.NFIS_FREEROW("          ", 0)
                            IfG.NFIS_FREEROW(" ◁ " & qtRepartoUscita & "° USCITA ▷", 0)
                            IfG.NFIS_FREEROW("          ", 0)
                        End If
                    End If
                    '
                    IfG.NFIS_ADDARTCMDA(Integer.Parse(DR.Item("REPARTO")), FVU(DR.Item("DESCRIZIONE").ToString), Decimal.Parse(DR.Item("PREZZO")), Decimal.Parse(DR.Item("QUANTITA")), Decimal.Parse(DR.Item("PRZQTA")), Decimal.Parse(DR.Item("IVA")), Boolean.Parse(DR.Item("DEDICATA")), True)
                    '
                    ' STAMPO SUL PROSPETTO LE VARIANTI ELETTRONICHE !!
                    '
                    If DR.Item("DESCRIZIONE").ToString.Contains("§") Then
                        '
                        ' CI SONO DELLE VARIANTI !
                        '
                        Dim TotVariante() As String = DR.Item("DESCRIZIONE").ToString.Split("§")
                        ' Variants use the same segment layout as in _Prospetto, code in
                        ' characters 1 to 16, sign 17, quantity 18, but the value is ignored; each
                        ' becomes three spaces, the plus or minus signs and the name.
                        If Not IsNothing(TotVariante) Then
                            '
                            ' CI SONO VARIANTI SULLA MODIFICA
                            '
                            Dim ind As Integer = 0
                            For ind = 1 To UBound(TotVariante)
                                Dim DenominazioneVariante As String = GetDenominazioneVariante(Mid(TotVariante(ind), 1, 16))
                                Dim qtVariante As Integer = Mid(TotVariante(ind), 18, 1)
                                If Mid(TotVariante(ind), 17, 1) = "-" Then qtVariante = 0 - qtVariante
                                Dim StampaAziendale As String = "   "
                                '
                                Select Case qtVariante
                                    Case Is > 0
                                        StampaAziendale = StampaAziendale & New String("+", qtVariante) & " " & DenominazioneVariante
                                    Case 0
                                        StampaAziendale = StampaAziendale & DenominazioneVariante
                                    Case Is < 0
                                        StampaAziendale = StampaAziendale & New String("-", -qtVariante) & " " & DenominazioneVariante
                                End Select
                                '
                                ' STAMPO SU STAMPANTE FISCALE
                                '
                                If DR.Item("MISURATORE").ToString = STP_DI_SISTEMA Then
                                    ' Only a device named STAMPANTE DI SISTEMA, not the CM one,
                                    ' receives variants as item rows through NFIS_ADDARTCMDA, with
                                    ' zero price and quantities and -101 where item rows pass IVA;
                                    ' every other device prints them with NFIS_FREEROW. An empty
                                    ' name skips the variant on both paths.
                                    If DenominazioneVariante <> "" Then
                                        IfG.NFIS_ADDARTCMDA(Integer.Parse(DR.Item("REPARTO")), StampaAziendale, 0, 0, 0, -101, Boolean.Parse(DR.Item("DEDICATA")), True)
                                    End If
                                Else
                                    If DenominazioneVariante <> "" Then
                                        IfG.NFIS_FREEROW(StampaAziendale, 0)
                                    End If
                                End If
                            Next ind
                        End If
                    End If
                Next
                '
                If SSMPorte <> "" Then
                    ' The last ticket is closed after the loop; an empty table opens and closes
                    ' nothing.
                    IfG.NFIS_CLOSECMDA(Coda)
                End If
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    ' METODO DI ATTIVAZIONE PULSANTIERA
    '
    Public Shared Function _Comando(ByVal tabellaDispositivi As DataTable, ByVal Comando As Integer, Optional ByVal Display1 As String = "", Optional ByVal Display2 As String = "") As Integer
        ' Runs one command on every device row, each inside its own COM_OPEN/COM_CLOSE: 1 opens
        ' the drawer, 2 calls FUNZ_RPTZ, 3 FUNZ_RPTX, 8 sends Display1 and Display2 to
        ' DISP_LOAD2R, and 16 calls DISP_LOADTOTRES only on the two display devices. Any other
        ' code opens and closes each device with no action. Rows are not grouped by port. Always
        ' returns 0.
        Dim ritorno As Integer = 0
        Try
            ' The debug branch only builds a caption for ViewDT; codes outside the listed ones
            ' leave it empty.
            If DEBUG_ElaboraComando = 1 Then
                ' Stampa messaggio
                Dim stampaComando As String = ""
                Select Case Comando
                    Case 1
                        stampaComando = "APERTURA CASSETTO"
                    Case 2
                        stampaComando = "RAPPORTO Z"
                    Case 3
                        stampaComando = "RAPPORTO X"
                    Case 8
                        stampaComando = "DISPLAY |" & Display1 & "|" & Display2 & "|"
                    Case 16
                        stampaComando = "DISPLAY EST |" & Display1 & "|" & Display2 & "|"
                End Select
                '
                ViewDT(tabellaDispositivi, "ElaboraComando - DT dispositivi " & stampaComando)
            End If
            '
            Dim Begin As Decimal = 0
            Dim Middle As Decimal = 0
            ' When both display strings are numeric they become amounts for SET_CLASS: Begin in
            ' the second argument and Begin plus Middle in the fifth, the positions other entry
            ' points fill from TOTALESCONTRINO and PAGCONTANTE. Example: "12" and "8" give 12 and
            ' 20. If either is not numeric both stay 0. Both checks and parses follow the current
            ' culture.
            If IsNumeric(Display1) And IsNumeric(Display2) Then
                Begin = Decimal.Parse(Display1)
                Middle = Decimal.Parse(Display2)
            End If
            '
            Dim SSMPorte As String
            SSMPorte = ""
            IfG = Nothing
            Dim DRLetti() As DataRow = tabellaDispositivi.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                '
                ' Variabili connessioni dispositive
                '
                For Each DR In DRLetti
                    '
                    ' IMPLEMENTO IL SISTEMA
                    '
                    IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                    '
                    ' inibizione display totale
                    '
                    IfG.SET_CLASS(0, Begin, 0, 0, Begin + Middle, 0, False, DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                    '
                    IfG.COM_OPEN()
                    '
                    Try
                    ' COM_CLOSE sits in a Finally, so the device is closed even if the command
                    ' throws, though the exception still stops the remaining devices.
                    Select Case Comando
                        Case 1
                            IfG.FUNZ_OPENCASS()
                        Case 2
                            IfG.FUNZ_RPTZ()
                        Case 3
                            IfG.FUNZ_RPTX()
                        Case 8
                            IfG.DISP_LOAD2R(Display1, Display2)
                        Case 16
                            ' Command 16 checks the device name, so a fiscal printer row in the
                            ' same table is opened and closed with nothing sent.
                            If DR.Item("MISURATORE").ToString = VIS_EPSON_DM_D110 Or DR.Item("MISURATORE").ToString = VIS_RCH_POS Then
                                IfG.DISP_LOADTOTRES()
                            End If
                            '
                    End Select
                    '
                    Finally
                    IfG.COM_CLOSE()
                    End Try
                Next
            End If
        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Public Shared Function _NProssimoScontrino(ByVal tabella As DataTable) As String
        ' Asks each port's device for its next receipt number through NEXT_NSCONTRINO and joins
        ' the non-empty answers with "/" in PORTA descending order. Example: ports 3 and 1
        ' answering "15" and "203" give "15/203"; an empty answer from port 3 gives "203". An
        ' empty table returns an empty string.
        Dim ritorno As String = ""
        '
        ' ELABORA SCONTRINO
        '
        Try
            If DEBUG_RitornaNumeroScontrino = 1 Then ViewDT(tabella, "RitornaNumeroScontrino - DT scontrino")
            Dim SSMPorte As String
            Dim numeroscontrino As String
            Dim DRPrec As DataRow = Nothing
            SSMPorte = ""
            IfG = Nothing
            Dim DRLetti() As DataRow = tabella.Select("", "PORTA DESC")
            If DRLetti.Length > 0 Then
                Dim DR As DataRow = Nothing
                For Each DR In DRLetti
                    '
                    ' SE CAMBIA LA PORTA
                    '
                    If SSMPorte <> DR.Item("PORTA").ToString Then
                        '
                        ' SE UNA PORTA E' STATA ANALIZZATA CHIUDO PRECEDENTE CONNESSIONE
                        '
                        If SSMPorte <> "" Then
                            ' Devices named EPSON FPMATE are queried without COM_OPEN and
                            ' COM_CLOSE; every other device is opened before the query and closed
                            ' when its port group ends. The close tests the name of the group's
                            ' last row, DRPrec here and DR after the loop, while the open tested
                            ' the first row's.
                            If DRPrec.Item("MISURATORE").ToString <> MIS_EPSON_FPMATE Then
                                IfG.COM_CLOSE()
                            End If
                        End If
                        '
                        ' IMPLEMENTO IL NUOVO SISTEMA
                        '
                        IMPLEMENTA_INTERFACCIA(DR.Item("MISURATORE").ToString)
                        '
                        SSMPorte = DR.Item("PORTA").ToString
                        '
                        IfG.SET_CLASS(Decimal.Parse(DR.Item("VARIAZIONESUTOT")), Decimal.Parse(DR.Item("TOTALESCONTRINO")), Decimal.Parse(DR.Item("PAGTICKET")), Decimal.Parse(DR.Item("PAGCREDITO")), Decimal.Parse(DR.Item("PAGCONTANTE")), Decimal.Parse(DR.Item("RESTOTICKET")), Boolean.Parse(DR.Item("SCONTRINOFINALE")), DR.Item("MISURATORE").ToString, True, Integer.Parse(DR.Item("BAUD")), DR.Item("PARITA").ToString, Integer.Parse(DR.Item("DATO")), Integer.Parse(DR.Item("STOP")), Integer.Parse(DR.Item("PORTA")), Integer.Parse(DR.Item("FLUSSO")), DR.Item("PERCORSO").ToString, Integer.Parse(DR.Item("RULLO")), Integer.Parse(DR.Item("DISPLAYSIZE")), Integer.Parse(DR.Item("DISPLAYRIGHE")), "", "", Nothing, 0, "", "", "", 0)
                        '
                        ' APERTURA DELLA CONNESSIONE
                        '
                        If DR.Item("MISURATORE").ToString <> MIS_EPSON_FPMATE Then
                            IfG.COM_OPEN()
                        End If
                        '
                        '  ~~|
                        ' RITORNO DEL NUMERO DI SCONTRINO CORRENTE
                        '
                        numeroscontrino = IfG.NEXT_NSCONTRINO()
                        If numeroscontrino <> "" Then
                            If ritorno <> "" Then
                                ritorno = ritorno & "/" & numeroscontrino
                            Else
                                ritorno = numeroscontrino
                            End If
                        End If
                        '
                        '  _|~~
                        ' FINE RITORNO
                        '

                    End If
                    DRPrec = DR
                Next
                ' devo chiudere ultimo mis
                If SSMPorte <> "" Then
                    If DR.Item("MISURATORE").ToString <> MIS_EPSON_FPMATE Then
                        IfG.COM_CLOSE()
                    End If
                End If
                '

            End If

        Catch ex As Exception
            Throw ex
        Finally
            IfG = Nothing
        End Try

        Return ritorno

    End Function
    '
    '
    '
    Private Shared Function FVU(ByVal descrizioneDaFiltrare As String) As String
        ' Returns the part of the description before the first § without its first 21 characters,
        ' since Mid starts at position 22. Example: a 21-character prefix followed by "CAFFE" and
        ' then "§" and a variant segment returns "CAFFE". An empty input, or a first part of 21
        ' characters or fewer, returns an empty string.
        Dim ritorno As String = ""
        Try
            If descrizioneDaFiltrare <> "" Then
                Dim elencoStringhe() As String = descrizioneDaFiltrare.Split("§")
                If Not IsNothing(elencoStringhe) Then
                    ritorno = Mid(elencoStringhe(0), 22)
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Private Shared Function FVU_Mod(ByVal descrizioneDaFiltrare As String) As String
        ' Same extraction as FVU; when _VG_LIBREG_VARSuScontrinoFiscale is True and the
        ' description holds a §, the result gets the prefix "(VAR) ", the only sign of variants on
        ' a fiscal receipt, since _Scontrino prints no variant rows.
        Dim ritorno As String = ""
        Try
            If descrizioneDaFiltrare <> "" Then
                Dim elencoStringhe() As String = descrizioneDaFiltrare.Split("§")
                If Not IsNothing(elencoStringhe) Then
                    ritorno = Mid(elencoStringhe(0), 22)
                End If
                If _VG_LIBREG_VARSuScontrinoFiscale Then
                    If descrizioneDaFiltrare.Contains("§") Then ritorno = "(VAR) " & ritorno
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
        '
        Return ritorno
    End Function
    '
    '
    '
    Private Shared Function GetDenominazioneVariante(ByVal codiceVariante As String) As String
        ' Opens a connection from CNS(0), runs SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE with the
        ' code as @codice (NChar, 16) and reads @denominazione (VarChar, 200) back from the output
        ' parameter. A DBNull output returns an empty string, which both callers treat as skip
        ' this variant. One connection and one procedure call are made for every variant segment
        ' printed.
        Dim ritorno As String = ""
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = CNS(0)
            cn.Open()
            '
            Dim vPar(1) As SqlParameter
            vPar(0) = GetPar__IN("@codice", codiceVariante, SqlDbType.NChar, 16)
            vPar(1) = GetPar_OUT("@denominazione", "", SqlDbType.VarChar, 200)
            EseguiSPInTransazione(cn, Nothing, "SP_VARIANTI_GET_DENOMINAZIONE_BY_CODICE", vPar, 0)
            If Not IsDBNull(vPar(1).Value) Then ritorno = vPar(1).Value
        Catch ex As Exception
            Throw ex
        Finally
            ' KillConn is called in Finally, so it runs whether the open or the procedure call
            ' succeeds or throws.
            KillConn(cn)
        End Try
        '
        Return ritorno
    End Function
End Class
