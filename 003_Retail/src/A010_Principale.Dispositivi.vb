' Handlers on the main form for the cash-handling devices, the fingerprint reader, the two card
' readers and the fast-navigation button. The cash button handler checks the devices in a fixed
' order: CashKeeper, CashGuard, VNE, CASHMATIC, MISTERUP, CASHLOGY, SafePay, GLORY, CashDro. A
' short click opens a device's dialog and a long click usually switches that device on or off, and
' the first branch that exits ends the click. Behaviour depends on the shared _VG_ flags, the
' _permessi permissions and the A012_Scontrino1 receipt control. The card handlers type a "BAY"
' code plus Enter as keystrokes, and fingerprint events reach the receipt or the customer form
' only after instanziaClasseImpronteBiometriche has attached its handlers.
Imports Microsoft.PointOfService
Imports System.IO
Imports System.IO.Ports
Imports System.Threading
Imports Retail.SINTAXT

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "definizioni"

#Region "generici"

#Region "pannello dinamico"
#End Region

#End Region

#Region "Finger GEST"

#End Region

#Region "MifareForMe"

#End Region
                                
#Region "HID reader"

#End Region

#End Region

#Region "sezioni"

#Region "ESPORTAZIONE DATI"

#Region "Avvio inventario"

#End Region

#End Region

#Region "FEDELTA'"

#End Region

#Region "PRENOTAZIONI"
#End Region

#Region "AZZURRA_ALTERNATIVA"

#End Region

#Region "dispositivi"

#Region "CASH KEEPER"
    ''' <summary>
    ''' Inner failures are logged with TraceErr and then rethrown with a short Italian message. The
    ''' outer Catch shows that message through Msg.Err, so one dialog reports any device's failure.
    ''' </summary>
    Private Sub _pbp_X12_ClickPlus(sender As Object, e As EventArgs, longClick As Boolean) Handles _pbp_X12.ClickPlus
        Try
            ' Disabling the form blocks further clicks while a modal dialog or question is open.
            ' The Finally block turns it back on for every way out of the handler, including each
            ' Exit Sub.
            Me.Enabled = False

            ' The CASHLOGY_FUNZIONI permission is in this test too, so a user with that permission
            ' gets past it even when every device is off. That lets a long click switch CASHLOGY
            ' on further down.
            If Not _VG_CashKeeper_Enable And Not _VG_CASHMATIC_state And Not _VG_CASHLOGY_state And Not _permessi.CASHLOGY_FUNZIONI And Not _VG_GLORYCashEVO_state And Not _VG_SafePay_state And Not _VG_CashGuard_Enable And Not _VG_VNEAutomaticCash_Enable And Not _VG_MISTERUP_state And Not _VG_CashDro_Enabled Then 'Launch1Key bottone inserimento denaro 
                Msg.Info("Gestione a ciclo chiuso del denaro" & vbNewLine &
                         "Il cassiere non tocca mai il denaro" & vbNewLine &
                         "Azzeramento delle differenze di cassa e degli ammanchi" & vbNewLine &
                         "Chiamare per informazioni",
                         True, 0)
                Exit Sub
            End If

            ' The Static local keeps its value between clicks. It is True only when CashKeeper was
            ' switched off from this button, so only that case lets a later long click switch it
            ' back on. If CashKeeper is off for any other reason, the click falls through to the
            ' devices below.
            Static _temp_disattivazione_forzata_CashKeeper_OFF_PresaInElnolor As Boolean = False
            ' A short click opens the CashKeeper dialog. A long click asks whether to disable or
            ' re-enable it. With CashKeeper off, a short click goes on to the next device.
            If Not longClick Then
                If _VG_CashKeeper_Enable Then
                    Try
                        If Not _permessi.CASHKEEPER_FUNZIONI Then
                            Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                            Exit Sub
                        End If
                        Me.SuspendLayout()
                        ' The Using block disposes the dialog as soon as ShowDialog returns.
                        ' SuspendLayout and ResumeLayout wrap the dialog the same way in every
                        ' device branch.
                        Using formDispositivoCashKeeper = New B064_DispositivoCustomCashKeeper(Me, Nothing, 0D, 0D, 1, 0)
                            formDispositivoCashKeeper.ShowDialog(Me)
                        End Using
                        Me.ResumeLayout()
                    Catch ex As Exception
                        GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                        Throw New Exception("Apertura gestione CashKeeper non riuscita")
                    End Try
                    Exit Sub
                End If
            Else
                If _VG_CashKeeper_Enable Then
                    Try
                        If Not _permessi.CASHKEEPER_FUNZIONI Then
                            Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                            Exit Sub
                        End If
                        If (Msg.Question("Disabilitare il dispositivo CashKeeper?", True, 0)) Then
                            ' Only the in-memory flag changes here. Unlike the CASHLOGY branch,
                            ' nothing is written to the settings file.
                            _VG_CashKeeper_Enable = False
                            _temp_disattivazione_forzata_CashKeeper_OFF_PresaInElnolor = True
                        End If
                    Catch ex As Exception
                        GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                        Throw New Exception("Disabilitaione CashKeeper non riuscita")
                    End Try
                    Exit Sub
                Else
                    If _temp_disattivazione_forzata_CashKeeper_OFF_PresaInElnolor And Not _VG_CashKeeper_Enable Then
                        Try
                            If Not _permessi.CASHKEEPER_FUNZIONI Then
                                Msg.Info("Permessi CashKeeper insufficenti.", True, 0)
                                Exit Sub
                            End If
                            If (Msg.Question("Abilitare il dispositivo CashKeeper?", True, 0)) Then
                                _VG_CashKeeper_Enable = True
                                _temp_disattivazione_forzata_CashKeeper_OFF_PresaInElnolor = False
                            End If
                        Catch ex As Exception
                            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                            Throw New Exception("Abilitaione CashKeeper non riuscita")
                        End Try
                        Exit Sub
                    End If
                End If
            End If

            ' CashGuard and VNE react the same way to short and long clicks. Both use the
            ' CASHKEEPER_FUNZIONI permission.
            If _VG_CashGuard_Enable Then
                Try
                    If Not _permessi.CASHKEEPER_FUNZIONI Then 'Gestione permessi periferiche sconosciute a Cinema
                        Msg.Info("Permessi CashGuard insufficenti.", True, 0)
                        Exit Sub
                    End If
                    Me.SuspendLayout()
                    Using formDispositivoCashKeeper As Retail.B066_DispositivoCashGuard = New Retail.B066_DispositivoCashGuard(Me, Nothing, 0, 0, 1, 0)
                        formDispositivoCashKeeper.ShowDialog(Me)
                    End Using
                    Me.ResumeLayout()
                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                    Throw New Exception("Apertura gestione CashGuard non riuscita")
                End Try
                Exit Sub
            End If

            If _VG_VNEAutomaticCash_Enable Then
                Try
                    If Not _permessi.CASHKEEPER_FUNZIONI Then 'Gestione permessi periferiche sconosciute a Cinema
                        Msg.Info("Permessi VNEAutomaticCash insufficenti.", True, 0)
                        Exit Sub
                    End If
                    Me.SuspendLayout()
                    Using formDispositivoCashKeeper As Retail.B068_DispositivoVNEAutomaticCash = New Retail.B068_DispositivoVNEAutomaticCash(Me, Nothing, 0, 0, 1, 0)
                        formDispositivoCashKeeper.ShowDialog(Me)
                    End Using
                    Me.ResumeLayout()
                Catch ex As Exception
                    GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                    Throw New Exception("Apertura gestione VNE AutomaticCash non riuscita")
                End Try
                Exit Sub
            End If


            If _VG_CASHMATIC_state Then
                ' The CASHMATIC folder is created if it is missing, before the dialog opens, so
                ' the dialog always finds it.
                If Not Directory.Exists(_VG_CASHMATIC_path) Then Directory.CreateDirectory(_VG_CASHMATIC_path)
                Me.SuspendLayout()
                Using form = New B052_DispositivoCashMaticCassetto(Me, Nothing, 0D, 0D)
                    form.ShowDialog(Me)
                End Using
                Me.ResumeLayout()
                Exit Sub
            End If

            ' The skip trigger is set before GestioneChiusuraDelConto is called, so closing the
            ' bill sees it. There is no Exit Sub here, so the click then goes on to the CASHLOGY
            ' checks.
            If _VG_MISTERUP_state AndAlso Msg.Question("Chiudere il conto senza utilizzare il dispositivo?", True, 0) Then
                A012_Scontrino1._trigger_TransazioneMISTERUPSKIP = True
                A012_Scontrino1.GestioneChiusuraDelConto()
            End If
            '==============================================================================================================
            If Not _VG_CASHLOGY_state And _permessi.CASHLOGY_FUNZIONI And longClick Then
                ' A long click with CASHLOGY off and the permission granted enables it. The change
                ' is written to the CASHLOGY_state text node of Impostazioni.xml and to the
                ' in-memory flag. The relative path is resolved from the process working
                ' directory.
                If Msg.Question("Abilitare il dispositivo CASHLOGY?", True, 0) Then
                    Dim gesXml As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                    gesXml.SetValue("//CASHLOGY_state/text()", "True")
                    _VG_CASHLOGY_state = True
                End If
                Exit Sub
            ElseIf _VG_CASHLOGY_state Then
                ' A short click sends the user's CASHLOGY permissions to the device server. A long
                ' click offers to disable the device.
                If Not longClick Then
                    If _permessi.CASHLOGY_FUNZIONI Then
                        Try
                            ' The message is "#G#" followed by 13 flags, each "1#" or "0#", in a
                            ' fixed order. For example, if only STATUS and SEELOG are allowed, the
                            ' message is "#G#1#0#0#0#0#0#0#0#1#0#0#0#0#". The receiver reads each
                            ' flag by its position, so reordering these lines changes what each
                            ' flag means.
                            Dim dataString As String = "#G#"
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_STATUS, "1#", "0#")                               '= comando #STATO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_ADDCHANGE, "1#", "0#")                           '= comando #INSERISCI RESTO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_ADDCHANGEONECENT, "1#", "0#")                    '= comando #INSERISCI RESTO (una moneta per tutte le monete oppure i tagli max - euro 5)
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_REMOVECASH, "1#", "0#")                          '= comando #PRELEVA DENARO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_REMOVESTACKER, "1#", "0#")                        '= comando #PRELEVA STACKER
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_COMPLETEEMPTY, "1#", "0#")                       '= comando #ACCOMPLISH
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_GIVECHANGE, "1#", "0#")                          '= comando #RESTITUISCI RESTO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_CLOSETILLFLOAT, "1#", "0#")                      '= comando #CHIUDI AMMANCO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_SEELOG, "1#", "0#")                              '= comando #RILEGGI TRANSAZIONI
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_SETTHECOINTOZERO, "1#", "0#")                   '= comando #AZZERA DISPOSITIVO
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_STATISTICS, "1#", "0#")                         '= comando #STATISTICHE MISURABILE
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_SCREENONTOP, "1#", "0#")                        '= comando #SCHERMO AGGIUNTA DENARO TOP MOST
                            dataString &= IIf(_permessi.CASHLOGY_ABILITA_MAINTENANCE, "1#", "0#")                        '= comando #GESTIONE MANUTENZIONE

                            Dim returnString As String
                            ' When SocketAlwaysOn is off, each command opens its own connection,
                            ' with 5 as the last argument. Otherwise the shared client in
                            ' _VG_CASHLOGY_SocketTCPClient sends it over the persistent link.
                            If Not _VG_CASHLOGY_SocketAlwaysOn Then returnString = Cls_SocketTCPClient.INVIA_Indipendente(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, dataString, 5) Else returnString = _VG_CASHLOGY_SocketTCPClient.INVIA(_VG_CASHLOGY_serverIP, _VG_CASHLOGY_serverPort, dataString)
                        Catch ex As Exception
                            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                            Throw New Exception("Comunicazione con CASHLOGY non riuscita")
                        End Try
                    End If
                Else
                    ' Disabling mirrors enabling: "False" is written to the same XML node and the
                    ' in-memory flag is cleared.
                    If _permessi.CASHLOGY_FUNZIONI AndAlso Msg.Question("Disabilitare il dispositivo CASHLOGY?", True, 0) Then
                        Dim gesXml As New SostitutoHandlerXml("..\..\Configs\Impostazioni.xml")
                        gesXml.SetValue("//CASHLOGY_state/text()", "False")
                        _VG_CASHLOGY_state = False
                    End If
                End If
            End If
            '==============================================================================================================
            If _VG_SafePay_state = True Then 'Attivazione dispositivo SafePay. Lancio1Key sulla voce "Acquisto tessere SOCI e/o ricariche"
                ' SafePay actions run only when _VG_SafePay_diagnostic is 3. With any other value
                ' this block does nothing, even when SafePay is on.
                If _VG_SafePay_diagnostic = 3 Then
                    'ricarica tessera del socio
                    If Not longClick Then
                        If _permessi.SAFEPAY_FORM_FUNZIONI Then
                            Me.SuspendLayout()
                            _formDispositivoSafePay = New B041_DispositivoSafePay(Me, Nothing, 0D, 0D)
                            _formDispositivoSafePay.ShowDialog(Me)
                            Me.ResumeLayout()
                        Else
                            Msg.Info("Permessi insufficenti", True, 0)
                        End If
                        'verifica che ci sia una restituzione di denaro
                    Else
                        ' A long click reads the deposit currently held. If it is positive, the
                        ' user is offered a refund. If it is zero or less, the configured web link
                        ' is opened and the handler ends.
                        Dim deposito As Decimal = CType(DISPOSITIVO_SafePay.SafePay_DEPOSITO(), Decimal)
                        If deposito > 0 Then
                            If Msg.Question("Restituire il deposito inserito?", True, 0) Then Dim erro As Integer = DISPOSITIVO_SafePay.SafePay_RESTITUISCI_DEPOSITO()
                        Else
                            ' The link counts as unset when it is "." or blank. Otherwise
                            ' Process.Start launches the configured browser with the link as its
                            ' argument.
                            If Not (_VG_SafePay_collegamento_web = "." Or _VG_SafePay_collegamento_web.Trim = "") Then
                                Process.Start(_VG_SafePay_web_browser, _VG_SafePay_collegamento_web)
                            End If
                            Exit Sub
                        End If
                    End If

                End If
            Else
                ' With SafePay off, the link is still opened whenever one is set, on either click
                ' type. The handler then goes on to GLORY and CashDro.
                If Not (_VG_SafePay_collegamento_web = "." Or _VG_SafePay_collegamento_web.Trim = "") Then
                    Process.Start(_VG_SafePay_web_browser, _VG_SafePay_collegamento_web)
                End If
            End If

            If _VG_GLORYCashEVO_state = True And _permessi.GLORYCASHEVO_FUNZIONI Then
                Me.SuspendLayout()
                ' The main form stays hidden during remote control unless debug mode is on. It is
                ' always shown again afterwards.
                Me.Visible = Not _VG_GLORYCashEVO_debugMode
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_GLORYCashEVO(1, 0) 'Visualizzazione denaro inserito dal ragazzino del bar traducendo le info nei decimali del totalone (riga 8). Sul pulsante del cash evo visualizzare il denaro inserito e la sua destinazione.
                Me.Visible = True
                Me.ResumeLayout()
            End If

            ' CashDro follows the same short and long click pattern as CashKeeper. It has its own
            ' Static flag and also uses the CASHKEEPER_FUNZIONI permission.
            Static _temp_disattivazione_forzata_CashDro_OFF_PresaInElnolor As Boolean = False
            If Not longClick Then
                If _VG_CashDro_Enabled Then
                    Try
                        If Not _permessi.CASHKEEPER_FUNZIONI Then
                            Msg.Info("Permessi CashDro insufficenti.", True, 0)
                            Exit Sub
                        End If
                        Me.SuspendLayout()
                        Using formDispositivoCashKeeper = New B065_DispositivoCashDro(Me, Nothing, 0D, 0D, 1, 0)
                            formDispositivoCashKeeper.ShowDialog(Me)
                        End Using
                        Me.ResumeLayout()
                    Catch ex As Exception
                        GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                        Throw New Exception("Apertura gestione CashDro non riuscita")
                    End Try
                    Exit Sub
                End If
            Else
                If _VG_CashDro_Enabled Then
                    Try
                        If Not _permessi.CASHKEEPER_FUNZIONI Then
                            Msg.Info("Permessi CashDro insufficenti.", True, 0)
                            Exit Sub
                        End If
                        If (Msg.Question("Disabilitare il dispositivo CashDro?", True, 0)) Then
                            _VG_CashDro_Enabled = False
                            _temp_disattivazione_forzata_CashDro_OFF_PresaInElnolor = True
                        End If
                    Catch ex As Exception
                        GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                        Throw New Exception("Disabilitaione CashDro non riuscita")
                    End Try
                    Exit Sub
                Else
                    If _temp_disattivazione_forzata_CashDro_OFF_PresaInElnolor And Not _VG_CashDro_Enabled Then
                        Try
                            If Not _permessi.CASHKEEPER_FUNZIONI Then
                                Msg.Info("Permessi CashDro insufficenti.", True, 0)
                                Exit Sub
                            End If
                            If (Msg.Question("Abilitare il dispositivo CashDro?", True, 0)) Then
                                _VG_CashDro_Enabled = True
                                _temp_disattivazione_forzata_CashDro_OFF_PresaInElnolor = False
                            End If
                        Catch ex As Exception
                            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
                            Throw New Exception("Abilitaione CashDro non riuscita")
                        End Try
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            ' This also catches the rethrown device exceptions, so their short messages reach the
            ' user here.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            Me.Enabled = True
        End Try
    End Sub
#End Region

#Region "Gestione del Timer sui click del mouse"

#End Region

#Region "impronte biometriche"

    ''' <summary>
    ''' proco di codice estratto per uniformità con la gestione
    ''' effettuata nel click dell'immagine delle impronte biometriche
    ''' </summary>
    ''' <remarks></remarks>
    Private Function instanziaClasseImpronteBiometriche() As Integer

        ' The return value is -1 when fingerprint handling is off, 100 when setup fails and 0 on
        ' success. Each call creates a new device object and attaches its identified and unknown
        ' events to the two handlers below.
        Try
            'se la gestione finger gest non è stata attivata allora non vado avanti
            If (Not _VG_NEUROTEC_stato) Then Return -1

            'creazione dove gestire il dispositivo di lettura delle impronte
            _fingerGest = New DISPOSITIVO_NEUROTEC(_VG_NEUROTEC_DBPath, _VG_NEUROTEC_DBFile, Me)

            'associazione agli eventi del disposotivo
            AddHandler _fingerGest.improntaIdentificata, AddressOf soggettoIdentificato
            AddHandler _fingerGest.improntaSconosciuta, AddressOf soggettoNonIdentificato

        Catch ex As Exception
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            Return 100
        End Try

        Return 0
    End Function


    ''' <summary>
    ''' devo essere aperta da questo form e non posso accedervi iniziando dalla classe
    ''' richiamata dal questa procedura
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks></remarks>
    Private Sub soggettoIdentificato(ID As Integer)
        ' The choice depends only on whether _formImpronteBiometriche is Nothing. Whatever code
        ' sets and clears that field decides where each identified ID goes.
        Try

            If IsNothing(_formImpronteBiometriche) Then
                'gestione che viene effettuata nel form di scontrino continuo
                A012_Scontrino1.IDImpronta = ID
            Else
                'gestione richiamata dalla gestione clienti
                _formImpronteBiometriche.IDImprontaEsistente = ID
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub soggettoNonIdentificato()
        Try
            ' After the user confirms, the device object stores the new fingerprint and returns
            ' its ID. That ID is passed to the customer form when one is open.
            If Msg.Question(_DG("00400504"), True, 0) Then
                'esegue la creazione dell'utente e ne ottiene l'id
                Dim IDImpronta As Integer = _fingerGest.AggiungiImprontaDB()

                If IsNothing(_formImpronteBiometriche) Then

                Else
                    'setting del nuovo valore così da identificare effettivamente l'utente che viene cercato
                    _formImpronteBiometriche.IDImprontaEsistente = IDImpronta
                End If
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "MifareForMe"

    ''' <summary>
    ''' Codes from the MifareForMe reader are typed into the focused control as if someone had
    ''' entered them by hand. A blank code is ignored.
    ''' </summary>
    Private Sub MifareForMe_cartaAggiunta(ByVal codice As String) Handles MifareForMeClass.cartaAggiunta
        Try
            If codice.Trim = "" Then Exit Sub
            ' A 12-character code loses its first two characters and gets six zeros in front,
            ' making 16. For example, "AB1234567890" becomes "0000001234567890". Codes of any
            ' other length are sent unchanged.
            If codice.Length = 12 Then codice = "000000" & Mid(codice, 3)
            'comando per il rientro della carta:      loose_card_mfm_inoutside

            If System.Windows.Forms.Control.IsKeyLocked(Keys.CapsLock) Then
                SendKeys.Send("{CAPSLOCK}")
                SendKeys.Send("BAY" & codice)
                SendKeys.Send("{ENTER}")
                SendKeys.Send("{CAPSLOCK}")
            Else
                SendKeys.Send("BAY" & codice)
                SendKeys.Send("{ENTER}")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "HID reader"

    ''' <summary>
    ''' Only the UID is used. It gets the same "BAY" prefix and the same Enter as the Mifare codes.
    ''' </summary>
    Private Sub HID_cartaAggiunta(lettore As String, stato As Integer, UID As String, ATR As String) Handles HIDClass.cartaAggiunta
        Try
            If UID.Trim = "" Then Exit Sub
            ' An 8-character UID gets eight zeros in front, making 16 characters like the Mifare
            ' path. For example, "1A2B3C4D" becomes "000000001A2B3C4D".
            If UID.Length = 8 Then UID = "00000000" & UID

            If System.Windows.Forms.Control.IsKeyLocked(Keys.CapsLock) Then
                SendKeys.Send("{CAPSLOCK}")
                SendKeys.Send("BAY" & UID)
                SendKeys.Send("{ENTER}")
                SendKeys.Send("{CAPSLOCK}")
            Else
                SendKeys.Send("BAY" & UID)
                SendKeys.Send("{ENTER}")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "AZZURRA_ALTERNATIVA"



#End Region

#Region "navigazione veloce automatica"

    Public Sub _pbp_X02_Click(sender As Object, e As EventArgs) Handles _pbp_X02.DoubleClick, _pbp_X02.Click

    End Sub
    ''' <summary>
    ''' When the reset-ticket option is on, any click resets the ticket on the receipt control.
    ''' Otherwise a short click switches the dynamic panel between DISATTIVO and VENDITA, and a long
    ''' click opens the Azzurra dialog.
    ''' </summary>
    Public Sub _pbp_X02_ClickPlus(sender As Object, e As EventArgs, longClick As Boolean) Handles _pbp_X02.ClickPlus
        If _VG_SCONTRINO_RESTTICKET_Attiva Then 'Implementazione RESET TICKET col tasto più sul tasto pulisci
            Try
                If Not IsNothing(A012_Scontrino1) Then A012_Scontrino1.CTRLREMOTO_RestTicket() 'Implementazione RESET TICKET col tasto più sul tasto pulisci
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        Else

            ' When _Mod_PLAYA is off, three messages are shown joined by new lines and nothing
            ' else happens.
            If Not _Mod_PLAYA Then
                Msg.Info(_DG("88880602") & vbNewLine &
                         _DG("88880603") & vbNewLine &
                         _DG("88880604"), True, 0)
                Return
            End If

            ' The click does nothing while the split receipt or the divided bill is visible, so
            ' the panel never changes underneath them.
            If A018_SplitScontrino1.Visible = True Or A025_ContoSuddiviso1.Visible = True Then Return

            Try
                If Not longClick Then
                    If _VG_EXCELSIOR_State = False Then
                        ' On the way to DISATTIVO, the panel is switched and the form repainted
                        ' before the console's welcome runs. On the way back, the goodbye runs
                        ' before the panel returns to VENDITA. The EXCELSIOR flag picks which
                        ' console is used.
                        If _statoPannelloDinamico <> StatiPanDin.DISATTIVO Then
                            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
                            Me.Refresh()
                            _panSELRILIAConsole.WELCOME_TO_SELRILIA()
                        Else
                            _panSELRILIAConsole.GOODBYE_FROM_SELRILIA()
                            ImpostaPannelloDinamico(StatiPanDin.VENDITA)
                        End If
                    Else
                        If _statoPannelloDinamico <> StatiPanDin.DISATTIVO Then
                            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
                            Me.Refresh()
                            _panEXCELSIORConsole.WELCOME_TO_EXCELSIOR()
                        Else
                            _panEXCELSIORConsole.GOODBYE_FROM_EXCELSIOR()
                            ImpostaPannelloDinamico(StatiPanDin.VENDITA)
                        End If
                    End If
                Else
                    ' A long click opens the Azzurra dialog only when the reader is active and the
                    ' device object exists. Otherwise the long click does nothing.
                    If _VG_AZZURRAREADER_ATTIVO AndAlso Not IsNothing(_AZZURRA_Device) Then 'Azzurra alternativo. Lancio1key: gestione 
                        Me.SuspendLayout()
                        _formDispositivoAzzurra = New B040_DispositivoAzzurra(Me, Nothing, 0, 0)
                        _formDispositivoAzzurra.ShowDialog(Me)
                        Me.ResumeLayout()
                    End If

                End If
            Catch ex As Exception
                Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try


        End If
    End Sub
#End Region

#End Region

#End Region

End Class
