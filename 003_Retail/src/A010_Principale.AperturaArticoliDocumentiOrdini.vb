' Opens each secondary window of the main A010_Principale form through one OPEN_ method per
' window, plus one event handler that routes a request from the fast-order window into the full
' order window. Every opener follows the same sequence. It checks edition, module flags or
' operator permissions and exits early if they fail, and may switch the dynamic panel to
' DISATTIVO. It then shows the wait cursor, suspends layout, sets its indexed panel-button entry
' to False, constructs the window with Me as both first arguments and position 0, 0, makes it
' visible, and finally resumes layout and restores the cursor. Each constructed window is kept in
' a form-level field, which the handler later reads to decide whether an order window already
' exists. Any exception is formatted by GestioneErrori.TraceErr with _VG_errRoot and _VG_errMode
' and shown through Msg.Err.
Imports FiscalPrinterServer.Classi
Imports FiscalPrinterServer.Classi.Fidelity
Imports FiscalPrinterServer.Classi.Promozioni
Imports FiscalPrinterServer.Classi.Schedulatore
Imports FiscalPrinterServer.Classi.TelematicServices


Partial Public Class A010_Principale
    Inherits System.Windows.Forms.Form

#Region "<APERTURA FORMS>"


    ''' <summary>
    ''' Gate order matters: the Standard edition check runs before the permission check, so a
    ''' Standard user always gets the localized notice even without TASTO_CARDS, while a missing
    ''' permission alone exits silently.
    ''' </summary>
    Public Sub OPEN_StampaCards()

        Try

            If _Versione = Versioni.Standard Then
                ' The notice joins three localized strings with vbCrLf; every edition and module
                ' refusal in this region shows this same text.
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_CARDS Then Exit Sub

            ' All gates are evaluated before the wait cursor and SuspendLayout, so an early Exit
            ' Sub leaves nothing to undo.
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            ' Sets the form's default indexed property for the SETTAGGI state and Pulsante_05 to
            ' False before the window is created. Pairs are distinct per opener within a state:
            ' SETTAGGI uses 02, 05, 06, 07 and 08, ARTICOLI uses 01 to 05, ANAGRAFICHE uses 09 and
            ' 11, and DOCUMENTI uses 01 to 10.
            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_05) = False

            ' A fresh A084_StampaCards is built on every call and assigned to _formStampaCards,
            ' replacing any earlier reference held in that field.
            _formStampaCards = New A084_StampaCards(Me, Me, 0, 0)
            _formStampaCards.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The module check is inverted relative to the other openers: the window is refused when
    ''' _Mod_SHOP is True and allowed otherwise, and no operator permission is consulted.
    ''' </summary>
    Public Sub OPEN_AggiornamentoTabacchi()

        Try

            If _Mod_SHOP Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_06) = False

            _formAggiornamentoTabacchi = New A086_GestioneRemotaProdotti(Me, Me, 0, 0)
            _formAggiornamentoTabacchi.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' disattivaPannello defaults to False, so callers that pass nothing leave the dynamic panel as
    ''' it is; only True switches it to StatiPanDin.DISATTIVO. Access needs TASTO_ARTICOLI, and
    ''' failure exits without any message.
    ''' </summary>
    Public Sub OPEN_ArticoliAnagrafica(Optional ByVal disattivaPannello As Boolean = False)

        Try

            If Not Operatore._permessi.TASTO_ARTICOLI Then Exit Sub

            If disattivaPannello Then ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_01) = False

            _formArticoliAnagrafica = New A030_ArticoliAnagrafica(Me, Me, 0, 0)
            _formArticoliAnagrafica.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Reuses the TASTO_ARTICOLI permission, so any operator who can open the article registry can
    ''' also open this window, whose button lives in the ANAGRAFICHE state.
    ''' </summary>
    Public Sub OPEN_AnagraficheVarianti()

        Try

            If Not Operatore._permessi.TASTO_ARTICOLI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_09) = False

            _formAnagraficaVarianti = New A045_AnagraficheVarianti(Me, Me, 0, 0)
            _formAnagraficaVarianti.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Two gates in order: a non-Standard edition, reported with the localized notice, then
    ''' TASTO_ARTICOLIFORNITORI, which fails silently.
    ''' </summary>
    Public Sub OPEN_Multifornitori()

        Try

            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_ARTICOLIFORNITORI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_02) = False

            _formMultifornitori = New A031_Multifornitori(Me, Me, 0, 0)
            _formMultifornitori.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub OPEN_ArticoliComposti()

        Try

            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ' Passes when at least one of _Mod_BAR, _Mod_RISTORANTE or _Mod_SHOP is True. With
            ' only _Mod_SHOP set, the expression is True And True And False, which is False, so
            ' execution continues. With all three False the same notice as the edition check is
            ' shown.
            If Not _Mod_BAR And Not _Mod_RISTORANTE And Not _Mod_SHOP Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_03) = False

            _formArticoliComposti = New A032_ArticoliComposti(Me, Me, 0, 0)
            _formArticoliComposti.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Needs only TASTO_BARCODES; there is no edition or module gate, so Standard installations can
    ''' open it.
    ''' </summary>
    Public Sub OPEN_GestioneBarcodes()

        Try

            If Not Operatore._permessi.TASTO_BARCODES Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_04) = False

            _formGestioneBarcodes = New A202_New_Gestione_Barcodes(Me, Me, 0, 0)
            _formGestioneBarcodes.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub OPEN_Marche()

        Try

            ' The Standard edition is rejected with the notice before TASTO_MARCHE is checked.
            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_MARCHE Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ARTICOLI, PulsantiPanDin.Pulsante_05) = False

            _formMarche = New A034_Marche(Me, Me, 0, 0)
            _formMarche.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Handles ORDINI_FAST_APRI_ORDINI raised by whatever window is currently held in
    ''' _formOrdiniFast. It works with OPEN_Ordini, which stores the window it builds in
    ''' _formNewOrdini, and OPEN_Ordini's own edition and permission checks still apply on this
    ''' path.
    ''' </summary>
    Private Sub APRI_ORDINI_DA_ORDINI_FAST(codOrdine As String, codFornitore As String, numeroOrdine As Long) Handles _formOrdiniFast.ORDINI_FAST_APRI_ORDINI

        Try

            ' If an order window is already referenced, it is only brought to the front, and the
            ' incoming order code, supplier and number are ignored.
            If Not IsNothing(_formNewOrdini) Then
                _formNewOrdini.BringToFront()
            Else
                ' A non-empty codOrdine forwards all three values. An empty one calls OPEN_Ordini
                ' with its defaults, so codFornitore and numeroOrdine are dropped even if set. For
                ' example, ("", "F1", 5) opens an order window with no preselected order.
                If codOrdine <> "" Then
                    OPEN_Ordini(codOrdine, codFornitore, numeroOrdine)
                Else
                    OPEN_Ordini()
                End If
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Requires TASTO_DOCUMENTIFISCALI. Unlike the article openers, it always sets the dynamic
    ''' panel to DISATTIVO before the cursor and layout changes.
    ''' </summary>
    Public Sub OPEN_Documentistica()

        Try

            If Not Operatore._permessi.TASTO_DOCUMENTIFISCALI Then Exit Sub

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_01) = False

            _formDocumentistica = New A135_Documentistica(Me, Me, 0, 0)
            _formDocumentistica.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Has no edition, module or permission gate; any caller reaching this method disables the
    ''' dynamic panel and opens A131_FatturazioneDifferita.
    ''' </summary>
    Public Sub OPEN_FatturaDifferita()

        Try

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_03) = False

            _formFatturaDifferita = New A131_FatturazioneDifferita(Me, Me, 0, 0)
            _formFatturaDifferita.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Has no gate at all and, unlike OPEN_FatturaDifferita, leaves the dynamic panel untouched.
    ''' </summary>
    Public Sub OPEN_CassettiOperatoriBackOffice()

        Try

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_07) = False

            _formCassettiOpBackOffice = New A212_CassettiOperatoriBackOffice(Me, Me, 0, 0)
            _formCassettiOpBackOffice.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Three gates in order: a non-Standard edition, then _Mod_BAR, both reported with the same
    ''' notice, then TASTO_DOCUMENTIFISCALI, which fails silently. For example, a non-Standard
    ''' install without _Mod_BAR sees the notice and never reaches the permission check.
    ''' </summary>
    Public Sub OPEN_FatturazioneBuoniPasto()

        Try

            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not _Mod_BAR Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_DOCUMENTIFISCALI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_05) = False

            _formFatturazioneBuoniPasto = New A132_FatturazioneBuoniPasto(Me, Me, 0, 0)
            _formFatturazioneBuoniPasto.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Shares TASTO_ORDINI with OPEN_Ordini, so the same operators can open both windows.
    ''' </summary>
    Public Sub OPEN_ResoFornitore()

        Try

            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_ORDINI Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_06) = False

            _formresoFornitore = New A207_ResoFornitore(Me, Me, 0, 0)
            _formresoFornitore.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' SETTAGGI_IMPOSTAZIONI also guards OPEN_Esercente and OPEN_AdEPannello, so a change to this
    ''' permission affects all three windows.
    ''' </summary>
    Public Sub OPEN_Impostazioni()

        Try
            If (Operatore._permessi.SETTAGGI_IMPOSTAZIONI = False) Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_07) = False

            _formImpostazioni = New A140_Impostazioni(Me, Me, 0, 0)
            _formImpostazioni.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Public Sub OPEN_Esercente()

        Try

            If (Operatore._permessi.SETTAGGI_IMPOSTAZIONI = False) Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_08) = False

            ' A213_Esercente takes a fifth argument, passed as False here; OPEN_AdEPannello passes
            ' False in the same position to its window.
            _formEsercente = New A213_Esercente(Me, Me, 0, 0, False)
            _formEsercente.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Has no gate and no panel change. Because APRI_ORDINI_DA_ORDINI_FAST is bound with Handles on
    ''' _formOrdiniFast, assigning the new window to that field is what attaches the handler to its
    ''' event.
    ''' </summary>
    Public Sub OPEN_OrdiniFast()

        Try

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_08) = False

            _formOrdiniFast = New A185_OrdiniFast(Me, Me, 0, 0)
            _formOrdiniFast.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' The defaults "", "" and 0 open the order window with no preselected order, while
    ''' APRI_ORDINI_DA_ORDINI_FAST may pass real values through. The edition notice comes first,
    ''' then TASTO_ORDINI is checked silently.
    ''' </summary>
    Public Sub OPEN_Ordini(Optional ByVal codOrdine As String = "", Optional ByVal codFornitore As String = "", Optional ByVal numeroOrdine As Int64 = 0)

        Try

            If _Versione = Versioni.Standard Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            If Not Operatore._permessi.TASTO_ORDINI Then Exit Sub

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)
            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_02) = False

            ' Storing the window in _formNewOrdini is what lets APRI_ORDINI_DA_ORDINI_FAST bring
            ' it to the front on later requests instead of creating another.
            _formNewOrdini = New A190_New_Ordini(Me, Me, 0, 0, codOrdine, codFornitore, numeroOrdine)
            _formNewOrdini.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub OPEN_OrdiniRicevuti()

        Try

            ' Requires _Mod_MULTIAZIENDA, reported with the localized notice; no operator
            ' permission is checked.
            If Not _Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_04) = False

            ' When _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ is False, the panel has already been set to
            ' DISATTIVO and the button entry to False. No window is created, so the call ends with
            ' those changes and nothing shown.
            If _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ Then
                _formMultiazOrdiniRicevuti = New A187_MultiAzOrdiniRicevuti(Me, Me, 0, 0)
                _formMultiazOrdiniRicevuti.Visible = True
            End If

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub OPEN_LabelSystem()

        Try

            ' Requires _Mod_LABELSYSTEM; failure shows the notice, and no operator permission is
            ' checked.
            If (_Mod_LABELSYSTEM = False) Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.SETTAGGI, PulsantiPanDin.Pulsante_02) = False

            _formLabelSystem = New A300_LabelSystem(Me, Me, 0, 0)
            _formLabelSystem.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Public Sub OPEN_Promozioni()

        Try
            ' Unlike the module checks above, a False _VG_PROMOZIONI_State exits without any
            ' message.
            If (_VG_PROMOZIONI_State = False) Then Exit Sub

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.ANAGRAFICHE, PulsantiPanDin.Pulsante_11) = False

            _formPromozioni = New A048_Promozioni(Me, Me, 0, 0)
            _formPromozioni.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Works like OPEN_OrdiniRicevuti: same _Mod_MULTIAZIENDA gate and same dependency on
    ''' _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ, with the panel and button changes applied even when no
    ''' window is built.
    ''' </summary>
    Public Sub OPEN_MultiazNotaDiCredito()

        Try

            If Not _Mod_MULTIAZIENDA Then
                Msg.Info(Localizzazione._DG("88880602") & vbCrLf & Localizzazione._DG("88880603") & vbCrLf & Localizzazione._DG("88880604"), True, 0)
                Exit Sub
            End If

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_09) = False

            If _VG_NEW_FORM_ORDINI_INTERNI_MULTIAZ Then
                _formMultiazNotaDiCredito = New A187_MultiAz_NoteCredito(Me, Me, 0, 0)
                _formMultiazNotaDiCredito.Visible = True
            End If

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Gated by SETTAGGI_IMPOSTAZIONI like the settings openers, but its button sits in the
    ''' DOCUMENTI state at Pulsante_10, and it disables the dynamic panel first.
    ''' </summary>
    Public Sub OPEN_AdEPannello()

        Try
            If Operatore._permessi.SETTAGGI_IMPOSTAZIONI = False Then Exit Sub

            ImpostaPannelloDinamico(StatiPanDin.DISATTIVO)

            Cursor.Current = Cursors.WaitCursor
            Me.SuspendLayout()

            Me(StatiPanDin.DOCUMENTI, PulsantiPanDin.Pulsante_10) = False

            _formAdEPannello = New A214_AdE_Pannello(Me, Me, 0, 0, False)
            _formAdEPannello.Visible = True

            Me.ResumeLayout()
            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "DICHIARAZIONE FORMS"

#End Region

End Class
