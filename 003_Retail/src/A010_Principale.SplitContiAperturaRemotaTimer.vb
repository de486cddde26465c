' Runs the main form's part of bill splitting, plus a set of remote-open handlers and timers. A
' timer button toggles between the receipt and one of two split panels: the plain split panel on a
' short click, or the evenly divided bill panel on a long click. Events raised by those panels
' reload, sell into, close or cancel accounts on the receipt control. The static idContoSplitta in
' the toggle remembers which account was being split, so closing either panel reloads it. The rest
' opens product, composite-article and customer forms on request, checks the licence, scrolls the
' title text, logs out idle operators and shows alerts for FE documents.
Imports rg = Retail.A010_Principale

Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region " *** FORM SCONTRINO "
    '=========================

    Private Sub _pbp_X07_Timer_ClickPlus(ByVal sender As Object, ByVal e As System.EventArgs, ByVal longClick As Boolean) Handles _pbp_X07_Timer.ClickPlus
        Try

            ' Static, so it keeps its value between clicks and starts at 1. It is written when a
            ' panel opens and read back when that panel closes.
            Static idContoSplitta As Int64 = 1

            'errore reported
            'object reference not set to instance of object
            'al momento del click on spaccatura
            'possibile regime delle prenotazioni

            'chi vuole conto separato? ! cliente !

            If Not IsNothing(A012_Scontrino1) AndAlso A012_Scontrino1.Visible Then

                'vado in pannello di split
                If (Not A018_SplitScontrino1.Visible And Not A025_ContoSuddiviso1.Visible) Then

                    ' A short click opens the plain split panel. A long click opens the
                    ' divided-bill panel, but only after the checks below pass.
                    If Not longClick Then
                        ' The current account id is saved before the split flags are set and the
                        ' fixed account 5000 is loaded, so the close branches can return to it.
                        idContoSplitta = A012_Scontrino1.idContoAttuale
                        A012_Scontrino1._MODESPLIT = True
                        A012_Scontrino1._IDCONTOSPLIT = idContoSplitta
                        A012_Scontrino1.CaricaDatiContoAttivo(5000)
                        A018_SplitScontrino1.IDCONTO = idContoSplitta
                        A018_SplitScontrino1.IDCONTO_DEST = -1
                        A018_SplitScontrino1.Visible = True
                        A018_SplitScontrino1.BringToFront()
                    Else

                        'se mi trovo in modalita di scontrino separato imposto il codice articolo del pasto
                        If _VG_SCONTRINO_ArticoloPastoUnico.Trim = "" Then
                            ' Exit Sub inside the Try also skips the REFOCUS call at the end of
                            ' the method.
                            Msg.Info("Impostare l'articolo utilizzato per la divisione dei conti.", True, 0)
                            Exit Sub
                        End If
                        'se sto provando a dividere un conto vuoto lo comunico all'utente
                        If A012_Scontrino1.TOTCONTO < 2 Then
                            Msg.Info("Conto troppo esiguo per essere diviso.", True, 0)
                            Exit Sub
                        End If
                        If A012_Scontrino1.SELRILIA_articoliSelriliaPresentiInContoAttuale = True Then
                            Msg.Info("Impossibile effettuare il conto separato in presenza di articoli spiaggia.", True, 0)
                            Exit Sub
                        End If
                        ' impongo cliente generico e verifico se serve una ulteriore gestione
                        A012_Scontrino1.SetClienteGenerico(False, False)
                        ' The bill is split at least two ways. With 0 or 1 covers, copertiFinali
                        ' stays 2; with 4 covers it becomes 4.
                        Dim numCoperti As Integer = A012_Scontrino1.REMOTE_GetNumeroCoperti()
                        Dim copertiFinali As Integer = 2
                        If numCoperti > 2 Then
                            copertiFinali = numCoperti
                        End If
                        ' Every figure is assigned before AGGIORNA_CONTEGGIO so the count uses the
                        ' new total and split number. The receipt and divide counts are equal, and
                        ' the other document counters start at zero.
                        With A025_ContoSuddiviso1
                            .FORMAT_ELENCO()
                            ._idCA = A012_Scontrino1.idContoAttuale
                            ._TOTALEConto = A012_Scontrino1.TOTCONTO
                            ._DIVIDIPER = copertiFinali
                            ._PRECONTI = 0
                            ._SCONTRINI = copertiFinali
                            ._SCONTRINIPARLANTI = 0
                            ._CNR = 0
                            ._FATTUREIMMEDIATE = 0

                            .AGGIORNA_CONTEGGIO()
                        End With

                        idContoSplitta = A012_Scontrino1.idContoAttuale
                        A012_Scontrino1._MODESPLIT = True
                        A012_Scontrino1._IDCONTOSPLIT = idContoSplitta
                        A012_Scontrino1.CaricaDatiContoAttivo(5000)
                        A025_ContoSuddiviso1.Visible = True
                        A025_ContoSuddiviso1.BringToFront()

                    End If
                ElseIf A018_SplitScontrino1.Visible Then
                    ' Closing either panel clears split mode and reloads the account saved when
                    ' the panel opened. If both panels are visible, only the plain split panel is
                    ' handled.
                    A012_Scontrino1._MODESPLIT = False
                    A012_Scontrino1.CaricaDatiContoAttivo(idContoSplitta)
                    A018_SplitScontrino1.Visible = False

                ElseIf A025_ContoSuddiviso1.Visible Then
                    A012_Scontrino1._MODESPLIT = False
                    A012_Scontrino1.CaricaDatiContoAttivo(idContoSplitta)
                    A025_ContoSuddiviso1.Visible = False
                End If

            End If

            A012_Scontrino1.REFOCUS(Nothing, Nothing)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads whichever account the split panel names. It does nothing when the receipt control is
    ''' absent.
    ''' </summary>
    Private Sub A018_SplitScontrino1_RILEGGICONTO(ByVal idContoDaRileggere As Int64) Handles A018_SplitScontrino1.RILEGGICONTO
        Try
            If IsNothing(A012_Scontrino1) Then Exit Sub

            A012_Scontrino1.CaricaDatiContoAttivo(idContoDaRileggere)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A018_SplitScontrino1_ULTIMOCONTO() Handles A018_SplitScontrino1.ULTIMOCONTO
        Try
            ' This reuses the toggle as a short click. When the split panel is visible, that takes
            ' the branch that hides it and reloads the saved account.
            Call _pbp_X07_Timer_ClickPlus(Nothing, Nothing, False)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A018_SplitScontrino1_CONTOVUOTO(ByVal contoVuoto As Int64) Handles A018_SplitScontrino1.CONTOVUOTO
        Try
            Static idContoBase As Int64 = 1

            Call _pbp_X07_Timer_ClickPlus(Nothing, Nothing, False)

            If IsNothing(A012_Scontrino1) Then Exit Sub

            idContoBase = A012_Scontrino1.idContoAttuale

            ' Loads the emptied account, sets a generic customer on it, cancels it and concludes
            ' its reservation.
            A012_Scontrino1.CaricaDatiContoAttivo(contoVuoto)
            A012_Scontrino1.SetClienteGenerico(False, False)
            A012_Scontrino1.CTRLREMOTO_CancellaConto(False)
            A012_Scontrino1.Concludi_Prenotazione(AppParameters.Radice, AppParameters.Azienda, contoVuoto)
            ' Returns to the base account unless that was the one just cancelled. For example,
            ' base 7 and empty 12 reloads 7, while base 12 and empty 12 loads account 1.
            If idContoBase <> contoVuoto Then A012_Scontrino1.CaricaDatiContoAttivo(idContoBase) Else A012_Scontrino1.CaricaDatiContoAttivo(1)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " *** FORM SCONTO E SCONTO FINALE "
    '=========================================

    '--------------------------------------------------------- FORM A012_SCONTRINO1
    Private Sub A012_Scontrino1_RILEGGICONTOSPLIT() Handles A012_Scontrino1.RILEGGICONTOSPLIT
        Try
            If IsNothing(A018_SplitScontrino1) Then Exit Sub

            ' Refreshes the split panel whenever the receipt asks for it, keeping both views
            ' consistent.
            A018_SplitScontrino1.AGGIORNA()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " *** GESTIONE SPLITTAMENTO CONTI "

    ''' <summary>
    ''' Sells an article into the account on behalf of the divided-bill panel.
    ''' </summary>
    Private Sub A025_ContoSuddiviso1_richiestaVendita(ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal codiceArticolo As String) Handles A025_ContoSuddiviso1.richiestaVendita
        Try
            ' The free-sell and department flags are set before the simulated key press that adds
            ' the article. The price, and any quantity other than 1, are then applied to that
            ' current article.
            A012_Scontrino1.nextArticleFreeSell = True
            A012_Scontrino1.venditaDaVenditaReparti = True

            A012_Scontrino1.CodiceArticolo = codiceArticolo
            A012_Scontrino1.CallTxtCodArticoloKeyPress()
            A012_Scontrino1.ImpostaPrezzoArticoloCorrente(prezzo)
            If _VG_SCONTRINO_UsaOperatoreIniziale Then
                ' When this setting is on, the new row is tagged with the id of the account being
                ' split.
                Call A012_Scontrino1.WriteNewIDSPLITGEMELLA_RIGA_IMPROPRIO_ArticoloCorrente(A012_Scontrino1._IDCONTOSPLIT)
            End If
            If quantita <> 1 Then A012_Scontrino1.ImpostaQuantitaArticoloCorrente(quantita, False)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A025_ContoSuddiviso1_chiudiConto(infoSec As Boolean, PIVA As String, CFIS As String) Handles A025_ContoSuddiviso1.chiudiConto
        Try


            'inserimento cliente generico
            A012_Scontrino1.SetClienteGenerico(False, False)

            'salvo per ritorno
            Dim _idcontoback As Int64 = A012_Scontrino1.idContoAttuale

            ' The attach switch is called only when the state reads detached, so an already
            ' attached station is left as it is.
            If infoSec Then
                'se infosec e a disattivo
                If Not DBG_COMMON.INFOSEC_GetAttachState(AppParameters.Postazione) Then
                    DBG_COMMON.INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                End If
            End If

            ' A speaking receipt is issued when either the VAT number or the fiscal code is
            ' non-blank.
            If Not (PIVA.Trim = "") Or Not (CFIS.Trim = "") Then
                A012_Scontrino1.CTRLREMOTO_ScontrinoParlante(PIVA, CFIS)
            End If

            A012_Scontrino1.GestioneChiusuraDelConto()

            ' After the closure, the receipt goes back to the account saved before closing.
            A012_Scontrino1.CaricaDatiContoAttivo(_idcontoback)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A025_ContoSuddiviso1_chiudiContoCNR(ByVal codCliente As String) Handles A025_ContoSuddiviso1.chiudiContoCNR
        Try
            A012_Scontrino1.SetClienteCorrente(codCliente, True, False)
            Dim _idcontoback As Int64 = A012_Scontrino1.idContoAttuale
            ' CNRimmediato is on only for this one closure and is cleared straight after, so later
            ' closures run normally.
            A012_Scontrino1.CNRimmediato = True

            A012_Scontrino1.GestioneChiusuraDelConto()

            A012_Scontrino1.CNRimmediato = False
            A012_Scontrino1.CaricaDatiContoAttivo(_idcontoback)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A025_ContoSuddiviso1_chiudiContoFAI(ByVal codCliente As String) Handles A025_ContoSuddiviso1.chiudiContoFAI
        Try
            A012_Scontrino1.SetClienteCorrente(codCliente, True, False)
            Dim _idcontoback As Int64 = A012_Scontrino1.idContoAttuale
            ' Same pattern as the CNR closure, using the FAI flag instead.
            A012_Scontrino1.FAI = True

            A012_Scontrino1.GestioneChiusuraDelConto()

            A012_Scontrino1.FAI = False
            A012_Scontrino1.CaricaDatiContoAttivo(_idcontoback)

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub A025_ContoSuddiviso1_chiudiContoSenzaVendita() Handles A025_ContoSuddiviso1.chiudiContoSenzaVendita
        Try
            ' The panel is hidden through the toggle first, so the closure without sale runs on
            ' the restored account.
            Call _pbp_X07_Timer_ClickPlus(Nothing, Nothing, False)

            A012_Scontrino1.SetClienteGenerico(False, False)
            A012_Scontrino1.GestioneChiusuraDelContoSenzaVendita()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region "apertura form remoti"

    ''' apre il form di gestione anagrafica articoli
    Private Sub ApriAnagraficaProdotto_REMOTA(ByVal codiceProdotto As String, ByVal disattivaPannello As Boolean) Handles A013_Touch1.richiestaAperturaRemotaAnagraficaProdotto, _
                                                                                                                           A019_TouchTabacchi1.richiestaAperturaRemotaAnagraficaProdotto, _
                                                                                                                           _formSituazioneArticoli.richiestaAperturaRemotaAnagraficaProdotto, _
                                                                                                                           _formNewOrdini.richiestaAperturaRemotaAnagraficaProdotto
        Try
            ' Operators without the articles permission get no response at all.
            If Not Operatore._permessi.TASTO_ARTICOLI Then Exit Sub

            ' Selezione Settore Articoli
            ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)

            ' Apre il form
            If Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) Then
                OPEN_ArticoliAnagrafica(disattivaPannello)
            Else
                _formArticoliAnagrafica.BringToFront()
            End If

            ''''aggiunto per popolare la ricerca in modo automatico
            _formArticoliAnagrafica.Articolo = GetArticoloFromCode(codiceProdotto)
            _formArticoliAnagrafica._bnQta.Enabled = True
            _formArticoliAnagrafica._bnArtFornitore.Enabled = True

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Restituisce l'articolo
    ''' </summary>
    ''' <param name="code"></param>
    ''' <remarks></remarks>
    Private Function GetArticoloFromCode(ByVal code As String) As _Strutture.Article
        ' Created before the Try, so a lookup failure returns an empty article instead of Nothing.
        Dim articolo As New _Strutture.Article
        Try
            ' The generalized search object is built only to resolve the code and is released
            ' straight after.
            Dim RIC_GEN As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "", _Enumerazioni.ValueCallerToReturned.Settore, _Enumerazioni.ModalityQuery.General, "")
            articolo = RIC_GEN.GetArticoloFromCode(code)
            RIC_GEN = Nothing

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return articolo
    End Function

#End Region

#Region " apertura articoli composti "

    ''' <summary>
    ''' apre la gestione degli articoli composti 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub _formArticoliAnagrafica_AperturaFormArticoliComposti(ByVal codiceArticoloComposto As String) Handles _formArticoliAnagrafica.AperturaFormArticoliComposti
        Try
            ' The form is opened only when the indexed check is true. In every case, the parent
            ' code is set on the form if it exists.
            If Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_03) Then
                ImpostaPannelloDinamico(StatiPanDin.ARTICOLI)
                OPEN_ArticoliComposti()
            End If

            If Not IsNothing(_formArticoliComposti) Then
                _formArticoliComposti.ArticoloCompostoPadreByCode = codiceArticoloComposto
                _formArticoliComposti.BringToFront()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub


#End Region

#Region "aggiornamento scontrino"

    Public Sub aggiornaScontrinoDaRemoto()
        Try
            Call A012_Scontrino1.AggiornaContoCorrenteDaRemoto()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "apertura remoti"
    ''' apre il form di gestione dei clienti
    Private Sub ApriAnagraficaClienti_REMOTA(ByVal disattivaPannello As Boolean)
        Try
            ' Same open-or-bring-to-front pattern as the product form, this time for customers.
            If Not Operatore._permessi.TASTO_CLIENTI Then Exit Sub

            ImpostaPannelloDinamico(StatiPanDin.PERSONE)

            If Me(StatiPanDin.PERSONE, PulsantiPanDin.Pulsante_02) Then
                OPEN_Clienti()
            Else
                _formClienti.BringToFront()
            End If

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region " *** SELRILIA CONSOLE INIT-REFRESH-EXIT "
    '==============================================

    Public Sub SELRILIA_REFRESH()
        Try
            _panSELRILIAConsole.REMOTE_MAPPA_DB_LOAD()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub SELRILIA_HIDE_HAND(ByVal value As Boolean)
        Try
            _panSELRILIAConsole.HIDE_HAND = value

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

#Region "Timers controllo attivazione shareware, inattivita, livello carica batteria carrello con bilance, gestione visualizzazione messaggi"

    Private Sub CONTROLLO_ATTIVAZIONE(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerShareware.Tick
        Try

            ' Runs on each tick. Every fatal result disables the timer first so no further tick
            ' runs, then shows a message, logs it, and ends the process with End after
            ' Application.Exit.
            Select Case Guardian.PASSAGGIO_GUARDIA()
                Case Guardian.Rapporto_Guardia.ERRORE_GENERICO
                    _timerShareware.Enabled = False
                    Msg.Info(_DG("00400571") & vbCr & _DG("00400572"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.ERRORE_GENERICO", "", False)
                    Application.Exit()
                    End

                Case Guardian.Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO
                    _timerShareware.Enabled = False
                    Msg.Info(_DG("00400560") & vbCr & _DG("00400561"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.AGGIORNAMENTO_CONTATORE_NON_RIUSCITO", "", False)
                    Application.Exit()
                    End

                Case Guardian.Rapporto_Guardia.CONTATORE_NON_VALIDO
                    _timerShareware.Enabled = False
                    Msg.Info(_DG("00400571") & vbCr & _DG("00400572"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.CONTATORE_NON_VALIDO", "", False)
                    Application.Exit()
                    End

                Case Guardian.Rapporto_Guardia.DEMO_TERMINATA
                    _timerShareware.Enabled = False
                    Msg.Info(_DG("00400556") & vbCr & _DG("00400557"), True, 0)
                    TraceMsg(_VG_errRoot, "Rapporto_Guardia.DEMO_TERMINATA", "", False)
                    Application.Exit()
                    End

                ' Expired services and an OK result both fall through to the title update. Any
                ' value not listed is treated as fatal.
                Case Guardian.Rapporto_Guardia.SERVIZI_SCADUTI

                Case Guardian.Rapporto_Guardia.RAPPORTO_OK

                Case Else
                    _timerShareware.Enabled = False
                    Msg.Info(_DG("00400571") & vbCr & _DG("00400572"), True, 0)
                    TraceMsg(_VG_errRoot, "RISULTATO IMPREVISTO", "", False)
                    Application.Exit()
                    End
            End Select

            ' The warning threshold is 8 in the demo version and 30 otherwise. For example, 5
            ' remaining in demo starts the scrolling warning, while 20 remaining in the full
            ' version also does. Nothing here turns it off again.
            _tempoRimanente = Guardian._TempoResiduo
            If Guardian._Versione = Guardian.Versioni.Demo Then
                If _tempoRimanente < 8 Then _timerTesto.Enabled = True
            Else
                If _tempoRimanente < 30 Then _timerTesto.Enabled = True
            End If

            ' The date and time title is written only while the scrolling warning is off, so the
            ' two never overwrite each other.
            If Not _timerTesto.Enabled Then _lblBarraTitolo.Text = _stringaTitolo & "    | " & F_Data.GetNomeGiorno(Now.DayOfWeek, 0) & ", " & Format(Now.Day, "00") & "/" & Format(Now.Month, "00") & "/" & Now.Year & " - " & Now.Hour & ":" & Format(Now.Minute, "00")

            'alert documenti fe

            Try

                If _VG_ADE_serviceEnabled AndAlso _VG_ADE_servicePostazioneEnabled Then

                    Dim msgStr As String = String.Empty
                    If AlertDocumentiFe(msgStr) Then
                        _lblWarningFatture.Text = msgStr
                        _lblWarningFatture.Visible = True
                    Else
                        _lblWarningFatture.Visible = False
                    End If

                Else
                    _lblWarningFatture.Visible = False
                End If

            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try

        Catch ex As Exception
            ' Any other exception during the licence check ends the program.
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Application.Exit()
            End
        End Try
    End Sub

    Private Sub timerTestoTitolo(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerTesto.Tick
        Try
            ' A remaining time of -1 or less shows a different message with no number.
            If _tempoRimanente > -1 Then _lblBarraTitolo.Text = _stringaTitolo & "    " & shifterString(_DG("00400575") & _tempoRimanente & _DG("00400576")) Else _lblBarraTitolo.Text = _stringaTitolo & "    " & shifterString(_DG("00400577"))
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function shifterString(ByVal stringaStatica As String) As String

        Dim risposta As String = ""
        Try
            ' The text is padded to 100 characters, so every rotation has the same length.
            stringaStatica = stringaStatica & Space(100 - Len(stringaStatica))

            ' Static and shared by both calls in timerTestoTitolo, so switching messages does not
            ' restart the scroll.
            Static shift As Integer = 1

            ' Text from position shift onward, followed by the whole string and cut to 100
            ' characters, rotates the text left by shift-1. For example, shift 3 gives characters
            ' 3 to 100 followed by the first two.
            risposta = Mid(stringaStatica, shift) & stringaStatica
            risposta = Mid(risposta, 1, 100)

            ' shift climbs to one past the length, where Mid returns an empty string and the text
            ' shows unrotated, then wraps back to 1.
            If shift > Len(stringaStatica) Then shift = 1 Else shift += 1
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return risposta
    End Function

    Private Sub _timerInattivita_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _timerInattivita.Tick
        Try

            ' Nothing is measured while no operator is connected.
            If Not Operatore._connesso Then
                'Operatore scollegato dal sistema
                'Timer deve essere spento
                Exit Try
            End If


            ' cbSize must be set to the structure size before GetLastInputInfo, which the Windows
            ' API requires.
            lastInputInf.cbSize = Runtime.InteropServices.Marshal.SizeOf(lastInputInf)
            lastInputInf.dwTime = 0

            'Prende l'ultima chiamata di sistema
            GetLastInputInfo(lastInputInf)
            ' Idle seconds are the tick difference divided by 1000 and rounded by CInt. For
            ' example, 125400 ms gives 125.
            _btnTEST.Text = CInt((Environment.TickCount - lastInputInf.dwTime) / 1000).ToString

            ' Logout happens only when idle time is strictly greater than the setting. The panel
            ' is switched before the login click so the next operator starts on sales or registry,
            ' depending on permission.
            If CInt((Environment.TickCount - lastInputInf.dwTime) / 1000) > _VG_LOGOUT_AUTOMATICO Then
                ' The SELRILIA console is closed before the panels change.
                If _panSELRILIAConsole.Visible Then
                    _panSELRILIAConsole.GOODBYE_FROM_SELRILIA()
                End If
                'time out TOUCH
                If Operatore._permessi.MAIN_VENDITA Then
                    'rendo visibile la tastiera e lo scontrino
                    ImpostaPannelloDinamico(StatiPanDin.VENDITA)
                Else
                    ImpostaPannelloDinamico(StatiPanDin.ANAGRAFICHE)
                End If

                _pbp_LOGIN_Click(Nothing, Nothing)
            End If

        Catch ex As Exception
            ' The timer is stopped so a repeating error is not reported again on every tick.
            _timerInattivita.Stop()
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#End Region

#Region "gestione form informazioni"

    Public Sub visualizzaMessaggioTemporaneo(ByVal messaggio As String, ByVal durata As Integer)
        Try
            ' Records the text, start time and duration in the form's fields, then shows the
            ' label.
            _lblMessaggiTemporanei.Text = messaggio
            _inizioVisualizzazioneMessaggioTemporaneo = Now
            _durataVisualizzazioneMessaggioTemporaneo = durata
            _lblMessaggiTemporanei.Visible = True
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
