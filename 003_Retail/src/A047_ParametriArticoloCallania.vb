' Lets the user view and edit a caller's article parameter set held in the caller's _parCALLANIA,
' where the caller must be an A030_ArticoliAnagrafica. The constructor sizes the form, attaches it
' to the MDI container when one is given, and builds the rescaler. It then runs VisualizzaDati to
' copy the caller's fields into the controls. Quantity and price labels are edited through a modal
' V006_CommonKeypad, whose events fill two buffer fields that each click handler resets before
' opening it and reads after it closes. The tipologia radio buttons keep _lblTipologia in step,
' and InnestoDati copies the controls back to the caller when Conferma is pressed.
Imports Retail.Funzioni

''' <summary>
''' Edits the caller's _parCALLANIA: fields are loaded on creation and written back only on a
''' successful Conferma.
''' </summary>
Public Class A047_ParametriArticoloCallania

#Region "Proprieta' locali della Form"

    ''' <summary>
    ''' Created in the constructor and disposed and cleared in Me_FormClosed, so its lifetime
    ''' matches the form's.
    ''' </summary>
    Private _CLSrescaleForm As RidimensionamentoForm = Nothing

    Private Const NOMEFORM As String = "A047_ParametriArticoloCallania" 'mettere il nome della FORM
    Private Const MSGPREFX As String = "----"


    Private _contenitoreMDI As Form = Nothing
    ''' <summary>
    ''' VisualizzaDati and InnestoDati cast this with CType to A030_ArticoliAnagrafica, so any other
    ''' form type fails with an InvalidCastException. The constructor and Conferma report that error
    ''' through Msg.Err.
    ''' </summary>
    Private _chiamante As Form = Nothing

    ''' <summary>
    ''' Both offsets are added to the title height and border width given to the rescaler. They are
    ''' forced to 0 when there is no MDI container.
    ''' </summary>
    Private _offsetMDIX As Decimal = Nothing
    Private _offsetMDIY As Decimal = Nothing

    ''' <summary>
    ''' Shown only in _lblDenominazione and never written back to the caller.
    ''' </summary>
    Private _denominazioneArticolo As String = ""

    ''' <summary>
    ''' Holds the last value confirmed on the keypad. Each label click handler resets it to 0
    ''' (Decimal Nothing) before opening the keypad.
    ''' </summary>
    Private _bufferTastierino As Decimal
    ''' <summary>
    ''' Set True only by the keypad's annullamento event. While it is True, the click handler leaves
    ''' the label as it was.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

#End Region

#Region "Init della Form"

    ''' <summary>
    ''' The order of steps matters: the controls must exist before anything touches them, the
    ''' offsets must be settled before the rescaler is built, and the description must be stored
    ''' before VisualizzaDati runs. Any exception, including one rethrown by VisualizzaDati, is
    ''' reported here, and the form may then be only partly filled.
    ''' </summary>
    Public Sub New(ByVal chiamante As Form, ByVal contenitoreMDI As Form, ByVal offsetMDIX As Decimal, ByVal offsetMDIY As Decimal, ByVal denominazioneArticolo As String)

        Try
            ' This call is required by the Windows Form Designer.
            ' Chiamata richiesta da Progettazione Windows Form.
            InitializeComponent()

            ' Add any initialization after the InitializeComponent() call.
            ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata
            ' a InitializeComponent().

            _chiamante = chiamante
            _contenitoreMDI = contenitoreMDI

            _offsetMDIX = offsetMDIX
            _offsetMDIY = offsetMDIY

            With Me
                .Width = 610 'form.width
                .Height = 450 'form._Height
                .Font = New Font(.Font.FontFamily, Convert.ToSingle(8.25D), .Font.Style)
                .Location = New Point(207, 144) 'su 0.0 oppure nella posizione del chiamante secondo logiche di interfaccia
                ' Without an MDI parent there is no client-area offset to compensate for, so both
                ' offsets are zeroed before the rescaler reads them.
                If Not IsNothing(._contenitoreMDI) Then
                    .MdiParent = ._contenitoreMDI 'assegnare al parent del form la main form corrente
                Else
                    ._offsetMDIX = 0
                    ._offsetMDIY = 0
                End If
            End With

            ' Receives a 1024x768 reference resolution and the 610x450 design size that matches
            ' the Width and Height set above.
            _CLSrescaleForm = New RidimensionamentoForm(Me, 1024, 768,
                                                         _VG_SCALING_titoloHeightFTW + _offsetMDIY, _VG_SCALING_bordoWidthFTW + _offsetMDIX, _VG_SCALING_bordoHeightFTW,
                                                         _VG_SCALING_offsetFonts, _VG_SCALING_antisbordo, 610, 450)

            CaricaImmagini()
            CaricaTesti()

            ' In debug mode _lblTipologia is made visible. It always holds the code that
            ' InnestoDati writes back, whether or not it is shown.
            If _VG_errMode = enErrorMode.eM_Debug Then
                _lblTipologia.Visible = True
            End If

            _denominazioneArticolo = denominazioneArticolo
            VisualizzaDati()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

    Private Sub CaricaImmagini()
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub CaricaTesti()
        Try
            With Me
                .Text = "   Parametri CALLANIA"
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Frees the rescaler and asks F_Application.Clean_GC to collect. A False result is turned into
    ''' an exception, which is caught and reported here.
    ''' </summary>
    Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            'Libero le risorse occupate inizializzate
            _CLSrescaleForm.Dispose()
            _CLSrescaleForm = Nothing

            ' Forza deallocazione oggetti temporanei
            If F_Application.Clean_GC() = False Then
                Throw New Exception("Error on cleaning GC.")
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try
    End Sub

#End Region

#Region "Visualizzazione dati"

    ''' <summary>
    ''' Copies each caller field straight into a control's Text or Checked, relying on implicit VB
    ''' conversion. Exceptions are rethrown so the constructor's handler reports them.
    ''' </summary>
    Private Sub VisualizzaDati()
        Try
            With CType(_chiamante, A030_ArticoliAnagrafica)
                'Codice
                _lblCodice.Text = ._parCALLANIA.CODARTICOLO

                'DENOMINAZIONE
                _lblDenominazione.Text = _denominazioneArticolo

                'ISCALLANIA
                _chbISCALLANIA.Checked = ._parCALLANIA.ISCALLANIA

                'Anno e Tipologia
                _txtAnno.Text = ._parCALLANIA.ANNO
                ' Any code other than "1", "2" or "3", for example an empty string, falls back to
                ' the first radio and "1". Checking a radio also raises
                ' _rdbPrincipale_CheckedChanged, which sets the same label value.
                Select Case ._parCALLANIA.TIPOLOGIA
                    Case "1"
                        _rdbROSSO.Checked = True
                        _lblTipologia.Text = "1"
                    Case "2"
                        _rdbBIANCO.Checked = True
                        _lblTipologia.Text = "2"
                    Case "3"
                        _rdbROSE.Checked = True
                        _lblTipologia.Text = "3"
                    Case Else
                        _rdbROSSO.Checked = True
                        _lblTipologia.Text = "1"
                End Select

                'Volume bottiglia e Riserva
                _txtVolumeBottiglia.Text = ._parCALLANIA.VOLUMEBOTTIGLIA
                _txtRiserva.Text = ._parCALLANIA.RISERVA

                'Abilitazione
                _chbAbilitato.Checked = ._parCALLANIA.ABILITATO

                'Fascie di sconto
                ' FASCIA 1
                _lblPrz1.Text = ._parCALLANIA.PREZZO1
                _lblQta1.Text = ._parCALLANIA.VOLUME1

                ' FASCIA 2
                _lblPrz2.Text = ._parCALLANIA.PREZZO2
                _lblQta2.Text = ._parCALLANIA.VOLUME2

                ' FASCIA 3
                _lblPrz3.Text = ._parCALLANIA.PREZZO3
                _lblQta3.Text = ._parCALLANIA.VOLUME3

            End With

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when every field has been written back to _parCALLANIA. It returns False
    ''' when the validation below rejects all-zero quantities on an article already flagged.
    ''' </summary>
    Private Function InnestoDati() As Boolean
        Dim risultatoInnesti As Boolean = True

        Try
            With CType(_chiamante, A030_ArticoliAnagrafica)
                'Verifico la correttezza dei dati in input.
                'Se sono tutti a zero si e' fatto un errore!
                If _lblQta1.Text = "0" And _lblQta2.Text = "0" And _lblQta3.Text = "0" Then
                    ' With no article code the flag is cleared, and the all-zero tiers are still
                    ' saved.
                    If _lblCodice.Text.Trim = "" Then
                        'se non ho l'articolo non c'e' da verificare niente, lo lascio andare
                        _chbISCALLANIA.Checked = False
                    Else
                        If ._parCALLANIA.ISCALLANIA = True Then
                            Msg.Info("Valori quantità non validi", True, 0)
                            risultatoInnesti = False
                            ' Returns before anything is written back, so _parCALLANIA stays
                            ' unchanged and Conferma keeps the form open. Exit Function returns
                            ' the function's default False, not risultatoInnesti, but both are
                            ' False here.
                            Exit Function
                        Else
                            ' An article with a code that is not already ISCALLANIA keeps the flag
                            ' False, and its all-zero tiers are still saved below.
                            _chbISCALLANIA.Checked = ._parCALLANIA.ISCALLANIA
                        End If
                    End If
                Else
                    ' Any tier whose text is not "0" sets ISCALLANIA True, even if the user had
                    ' unticked the checkbox.
                    _chbISCALLANIA.Checked = True
                End If

                'ISCALLANIA
                ._parCALLANIA.ISCALLANIA = _chbISCALLANIA.Checked

                'Anno e Tipologia
                ._parCALLANIA.ANNO = _txtAnno.Text
                ' The code is taken from _lblTipologia rather than the radios. Unexpected text is
                ' saved as "1".
                Select Case _lblTipologia.Text
                    Case "1"
                        ._parCALLANIA.TIPOLOGIA = "1"
                    Case "2"
                        ._parCALLANIA.TIPOLOGIA = "2"
                    Case "3"
                        ._parCALLANIA.TIPOLOGIA = "3"
                    Case Else
                        ._parCALLANIA.TIPOLOGIA = "1"
                End Select

                'Volume bottiglia e Riserva
                ._parCALLANIA.VOLUMEBOTTIGLIA = _txtVolumeBottiglia.Text
                ._parCALLANIA.RISERVA = _txtRiserva.Text

                'Abilitazione
                ._parCALLANIA.ABILITATO = _chbAbilitato.Checked

                'Fascie di sconto
                ' FASCIA 1
                ._parCALLANIA.PREZZO1 = _lblPrz1.Text
                ._parCALLANIA.VOLUME1 = _lblQta1.Text

                ' FASCIA 2
                ._parCALLANIA.PREZZO2 = _lblPrz2.Text
                ._parCALLANIA.VOLUME2 = _lblQta2.Text

                ' FASCIA 3
                ._parCALLANIA.PREZZO3 = _lblPrz3.Text
                ._parCALLANIA.VOLUME3 = _lblQta3.Text

                'gestione della impostazione del prezzo
                CType(_chiamante, A030_ArticoliAnagrafica).CALLANIA_ImpostaPrezzoDaREMOTO(._parCALLANIA.PREZZO1)
            End With
        Catch ex As Exception
            ' Fields assigned before an exception stay changed in _parCALLANIA. Conferma then
            ' reports the error and the form stays open.
            Throw ex
        End Try

        Return risultatoInnesti
    End Function

#End Region

#Region "Templates¬Accettazione da Tastierino Numerico"

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below attach to each new keypad assigned here and
    ''' detach when the field is set to Nothing.
    ''' </summary>
    Friend WithEvents _tastNum As V006_CommonKeypad
    ''' <summary>
    ''' Only the value is kept. The percentage and single-item flags are ignored by this form.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato

        Try
            _bufferTastierino = valore
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato

        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

    ''' <summary>
    ''' Marks the entry as cancelled so the click handler that opened the keypad keeps the old label
    ''' text.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento

        Try
            _bufferAnnulloTastierino = True
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)

        End Try

    End Sub

#End Region

#Region "Routine ANNULLA - CONFERMA - ESC"

    ''' <summary>
    ''' All six label handlers share one pattern: reset the buffers, show the keypad modally,
    ''' dispose it, then copy the value unless it was cancelled. For example, confirming 12 sets the
    ''' label to "12". If the keypad closes without raising either event, the label becomes "0".
    ''' </summary>
    Private Sub _lblQta1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblQta1.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            ' The quantity keypads start at 0D. They differ from the price keypads only in the
            ' fifth argument (False here, True there) and the seventh argument (0 here, 2 there).
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere la quantità...", 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblQta1.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblQta2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblQta2.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere la quantità...", 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblQta2.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblQta3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblQta3.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere la quantità...", 0D, False, False, False, 0, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblQta3.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblPrz1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrz1.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            ' The same pattern as the quantity handlers, with the price keypad arguments, writing
            ' into the matching price label.
            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere il prezzo...", 0D, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblPrz1.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblPrz2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrz2.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere il prezzo...", 0D, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblPrz2.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblPrz3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lblPrz3.Click
        Try
            _bufferTastierino = Nothing
            _bufferAnnulloTastierino = False

            _tastNum = New V006_CommonKeypad(Me.ParentForm, "Immettere il prezzo...", 0D, False, True, False, 2, True)
            _tastNum.ShowDialog()
            _tastNum.Dispose()
            _tastNum = Nothing

            If _bufferAnnulloTastierino = False Then
                'qui trasferisco il valore nel suo contenitore finale (controllo e variabile)
                _lblPrz3.Text = Convert.ToString(_bufferTastierino)
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for both the radio being cleared and the one being set. Testing the
    ''' three radios in a fixed order makes the label follow whichever is checked, and the label is
    ''' left alone if none is checked.
    ''' </summary>
    Private Sub _rdbPrincipale_CheckedChanged(sender As Object, e As EventArgs) Handles _rdbBIANCO.CheckedChanged, _rdbROSE.CheckedChanged, _rdbROSSO.CheckedChanged
        Try
            If _rdbROSSO.Checked = True Then
                _lblTipologia.Text = "1"
                Exit Sub
            End If

            If _rdbBIANCO.Checked = True Then
                _lblTipologia.Text = "2"
                Exit Sub
            End If

            If _rdbROSE.Checked = True Then
                _lblTipologia.Text = "3"
                Exit Sub
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _btnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAnnulla.Click
        Try
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The form closes only when InnestoDati returns True. On False or on an exception it stays
    ''' open so the values can be corrected.
    ''' </summary>
    Private Sub _btnConferma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnConferma.Click
        Try
            If InnestoDati() Then
                Me.Close()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without calling InnestoDati, so any edits made in the controls never reach
    ''' _parCALLANIA.
    ''' </summary>
    Private Sub _btnChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnChiudi.Click
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#End Region

End Class
