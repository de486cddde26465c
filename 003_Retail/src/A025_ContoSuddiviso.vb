''' <summary>
''' Splits the bill total _TOTALEConto into _DIVIDIPER equal shares and keeps count of how each
''' share will be documented: _PRECONTI, _SCONTRINI, _SCONTRINIPARLANTI, _CNR and _FATTUREIMMEDIATE.
''' The REIMPOSTA_ methods move units between _SCONTRINI and one other counter, while
''' REIMPOSTA_DIVIDIPER adds to _SCONTRINI or takes units back from the counters in a fixed order,
''' so the counters follow the number of shares. Shares tied to a customer or tax id also get a row
''' in _DTElenco, which the timer tick KICKSTART creates after construction and RefreshELENCO
''' mirrors into _dgvELENCO. Keypad dialogs return their values through event handlers that fill the
''' _buffer fields, and the caller reads those fields after ShowDialog returns. _btnEsegui_Click
''' then handles one share per pass, raising richiestaVendita and a closing event, until a single
''' share is left, and finally raises chiudiContoSenzaVendita.
''' </summary>
Public Class A025_ContoSuddiviso

    Private Const NOMEFORM As String = "A025_ContoSuddiviso"
    Private Const MSGPREFX As String = "XXXX"
    ''' <summary>
    ''' When True, _btnEsegui_Click shows a message for each document it is about to produce and
    ''' another when it finishes.
    ''' </summary>
    Private debugON As Boolean = False

#Region "Eventi Controllo"
    ''' <summary>
    ''' Raised once per share by _btnEsegui_Click with the current _TOTALEDiviso, a quantity of 1
    ''' and _VG_SCONTRINO_ArticoloPastoUnico, always just before one of the closing events.
    ''' </summary>
    Public Event richiestaVendita(ByVal prezzo As Decimal, ByVal quantita As Decimal, ByVal codiceArticolo As String)
    ''' <summary>
    ''' infoSec is True only for _PRECONTI shares; PIVA and CFIS are filled only for 1SPA rows and
    ''' are empty for the other kinds.
    ''' </summary>
    Public Event chiudiConto(ByVal infoSec As Boolean, ByVal PIVA As String, ByVal CFIS As String)
    ''' <summary>
    ''' Receives the ID column of the list row, which for 2CNR rows is the customer code chosen in
    ''' RICHIESTA_SelezioneCliente.
    ''' </summary>
    Public Event chiudiContoCNR(ByVal codCliente As String)
    ''' <summary>
    ''' Like chiudiContoCNR, it receives the ID of a 3FAI row, which is the customer code.
    ''' </summary>
    Public Event chiudiContoFAI(ByVal codCliente As String)
    ''' <summary>
    ''' Raised once, after every share has been handled and the progress bar has been reset.
    ''' </summary>
    Public Event chiudiContoSenzaVendita()
#End Region

#Region "Variabili Interne"
    ''' <summary>
    ''' Only read and written through IDCONTO; nothing else in this class uses it.
    ''' </summary>
    Public _idCA As Long = 1

    ''' <summary>
    ''' Public so the host can set the bill amount; _btnEsegui_Click lowers it by one share on each
    ''' pass, so the next share is computed from what remains.
    ''' </summary>
    Public _TOTALEConto As Decimal = 0
    ''' <summary>
    ''' Used as a divisor in AGGIORNA_CONTEGGIO, so it must stay at 1 or more; the default of 2
    ''' matches the default of 2 in _SCONTRINI.
    ''' </summary>
    Public _DIVIDIPER As Integer = 2

    ''' <summary>
    ''' Written only by AGGIORNA_CONTEGGIO as the rounded quotient of _TOTALEConto and _DIVIDIPER;
    ''' every sale request sends this value.
    ''' </summary>
    Public _TOTALEDiviso As Decimal = 0
    Public _PRECONTI As Integer = 0
    ''' <summary>
    ''' The pool that the other document counters draw from; the plus buttons for the other kinds do
    ''' nothing while it is 0.
    ''' </summary>
    Public _SCONTRINI As Integer = 2
    Public _SCONTRINIPARLANTI As Integer = 0
    Public _CNR As Integer = 0
    Public _FATTUREIMMEDIATE As Integer = 0

    ''' <summary>
    ''' Cleared by RICHIESTA_SelezioneCliente before the selection dialog opens and read after it
    ''' closes; apart from that clearing, nothing in this class writes it, and the dialog receives
    ''' Me.
    ''' </summary>
    Public _BUFFERCodiceCliente As String
#End Region


    Public Sub New()
        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()
        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Try
            ' Sets up the initial display; KICKSTART builds the list table only on the first timer
            ' tick, so _DTElenco is Nothing until then.
            Me._prbAvanzamento.Value = 0

            ' Shows the default counts (2 shares, 2 receipts) and a share of 0 before any total is
            ' set.
            Me.AGGIORNA_CONTEGGIO()

            Me._tmrKickStart.Enabled = True
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

#Region "Property"
    Public Property IDCONTO() As Long
        Get
            Return _idCA
        End Get
        Set(ByVal value As Long)
            _idCA = value
        End Set
    End Property
#End Region

#Region "Richieste reimpostazioni variabili"
    ''' <summary>
    ''' Resets both buffers, then opens the keypad as a modal dialog seeded with the current split.
    ''' While it is open, RicezioneDaTastierino or ImmissioneAnnullataDaTastierino fill the buffers.
    ''' The Decimal buffer is converted implicitly to the Integer parameter, so a fractional entry
    ''' is rounded, with halves going to the even number (2.5 gives 2).
    ''' </summary>
    Private Sub _lblDividiPer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblDividiPer.Click
        Try
            Me._bufferTastierino = 0
            Me._bufferAnnulloTastierino = False
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, "Dividi per...", Me._DIVIDIPER, False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing

            ' A cancelled entry leaves every counter unchanged.
            If Not Me._bufferAnnulloTastierino Then
                Call REIMPOSTA_DIVIDIPER(Me._bufferTastierino)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnDividiPerMENO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDividiPerMENO.Click
        Try
            ' The minus button never asks for fewer than 1 share, and a decrease always passes
            ' REIMPOSTA_DIVIDIPER's minimum-share check.
            If _DIVIDIPER > 1 Then
                Call REIMPOSTA_DIVIDIPER(_DIVIDIPER - 1)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnDividiPerPIU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnDividiPerPIU.Click
        Try
            ' The increase can still be refused by the per-person minimum in REIMPOSTA_DIVIDIPER.
            Call REIMPOSTA_DIVIDIPER(_DIVIDIPER + 1)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the number of shares. An increase adds all new shares to _SCONTRINI. A decrease takes
    ''' the units back from _PRECONTI, then _SCONTRINI, then _SCONTRINIPARLANTI, _CNR and
    ''' _FATTUREIMMEDIATE, each giving as many as it holds, and removes one list row for every
    ''' customer-linked unit it takes.
    ''' </summary>
    Private Sub REIMPOSTA_DIVIDIPER(ByVal dividiPER As Integer)
        Try
            ' Zero or negative requests show a message and change nothing.
            If dividiPER < 1 Then
                Call Msg.Info("Valore minimo 1 persone.", True, 0)
                Exit Sub
            Else
                Dim valoreMINIMO As Decimal
                ' Refuses a larger split whose per-person amount would fall below 1. Example: a total of
                ' 5 split by 6 gives 0.83 and is rejected. The counts are left unchanged.
                valoreMINIMO = _TOTALEConto / dividiPER
                ' The minimum-amount check runs only when the split grows, so reducing the split
                ' is allowed even when the share stays below 1.
                If valoreMINIMO < 1 And dividiPER > Me._DIVIDIPER Then
                    Call Msg.Info("Conto troppo esiguo per essere diviso per " & dividiPER, True, 0)
                    Exit Sub
                End If
            End If
            Dim modifica As Integer
            ' The signed difference between the requested and current split; it is then used as
            ' the amount still to be taken from the counters.
            modifica = dividiPER - Me._DIVIDIPER

            ' Same as assigning dividiPER; the delta is kept because the cases below use it.
            _DIVIDIPER = _DIVIDIPER + modifica
            Select Case modifica
                Case Is > 0
                    Me._SCONTRINI = Me._SCONTRINI + modifica
                Case Is < 0
                    Dim daPRECONTI As Integer
                    Dim daSCONTRINI As Integer
                    Dim daSCONTRINIPARLANTI As Integer
                    Dim daCNR As Integer
                    Dim daFATTUREIMMEDIATE As Integer

                    If modifica < 0 And _PRECONTI > 0 Then
                        ' Takes from _PRECONTI at most what it holds. Example: modifica -3 with
                        ' _PRECONTI 1 gives 1-3 = -2, so daPRECONTI = -3-(-2) = -1; _PRECONTI
                        ' becomes 0 and modifica becomes -2 for the next counter. With _PRECONTI
                        ' 5, all -3 is taken here and modifica becomes 0.
                        daPRECONTI = modifica - IIf(_PRECONTI + modifica < 0, _PRECONTI + modifica, 0)
                        _PRECONTI += daPRECONTI

                        modifica = modifica - daPRECONTI
                    End If

                    ' Same clamped take as above, applied to _SCONTRINI with whatever reduction
                    ' remains.
                    If modifica < 0 And _SCONTRINI > 0 Then
                        daSCONTRINI = modifica - IIf(_SCONTRINI + modifica < 0, _SCONTRINI + modifica, 0)
                        _SCONTRINI += daSCONTRINI

                        modifica = modifica - daSCONTRINI
                    End If

                    ' From here on, each unit taken also has a row in the list, so the table is
                    ' trimmed to match the counter.
                    If modifica < 0 And _SCONTRINIPARLANTI > 0 Then
                        daSCONTRINIPARLANTI = modifica - IIf(_SCONTRINIPARLANTI + modifica < 0, _SCONTRINIPARLANTI + modifica, 0)
                        _SCONTRINIPARLANTI += daSCONTRINIPARLANTI

                        ' Runs once per unit taken; daSCONTRINIPARLANTI is negative, so a value of
                        ' -2 removes two 1SPA rows, each time the first one found.
                        For i As Integer = 1 To 0 - daSCONTRINIPARLANTI
                            Call REMOVE_ELENCO_BYTIPO("1SPA")
                        Next

                        modifica = modifica - daSCONTRINIPARLANTI
                    End If

                    ' Same clamped take for _CNR, removing one 2CNR row per unit.
                    If modifica < 0 And _CNR > 0 Then
                        daCNR = modifica - IIf(_CNR + modifica < 0, _CNR + modifica, 0)
                        _CNR += daCNR

                        For i As Integer = 1 To 0 - daCNR
                            Call REMOVE_ELENCO_BYTIPO("2CNR")
                        Next

                        modifica = modifica - daCNR
                    End If

                    ' Last counter in the order; a reduction still left after this point is not
                    ' applied to any counter.
                    If modifica < 0 And _FATTUREIMMEDIATE > 0 Then
                        daFATTUREIMMEDIATE = modifica - IIf(_FATTUREIMMEDIATE + modifica < 0, _FATTUREIMMEDIATE + modifica, 0)
                        _FATTUREIMMEDIATE += daFATTUREIMMEDIATE

                        For i As Integer = 1 To 0 - daFATTUREIMMEDIATE
                            Call REMOVE_ELENCO_BYTIPO("3FAI")
                        Next

                        modifica = modifica - daFATTUREIMMEDIATE
                    End If
                Case Else
                    'Nessuna modifica
            End Select

            ' Recomputes _TOTALEDiviso for the new split and refreshes all labels.
            Call Me.AGGIORNA_CONTEGGIO()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Same keypad flow as _lblDividiPer_Click, seeded with the current pre-bill count; the typed
    ''' value is the new total, not a delta.
    ''' </summary>
    Private Sub _lblPreconti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblPreconti.Click
        Try
            Me._bufferTastierino = 0
            Me._bufferAnnulloTastierino = False
            Me._tastNum = New V006_CommonKeypad(Me.ParentForm, "N° Preconti...", Me._PRECONTI, False, False, False, 0, True)
            Me._tastNum.ShowDialog()
            Me._tastNum.Dispose()
            Me._tastNum = Nothing

            If Not Me._bufferAnnulloTastierino Then
                Call REIMPOSTA_PRECONTI(Me._bufferTastierino)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnPrecontiMENO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrecontiMENO.Click
        Try
            ' Stops at 0, so the minus button never drives the count negative.
            If _PRECONTI > 0 Then
                Call REIMPOSTA_PRECONTI(_PRECONTI - 1)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnPrecontiPIU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnPrecontiPIU.Click
        Try
            ' A pre-bill can only be added by converting a receipt, so nothing happens while
            ' _SCONTRINI is 0.
            If _SCONTRINI > 0 Then
                Call REIMPOSTA_PRECONTI(_PRECONTI + 1)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Moves units between _SCONTRINI and _PRECONTI without changing the split. An increase is
    ''' capped at the receipts available: with _PRECONTI 0 and _SCONTRINI 3, a request for 5 moves 3
    ''' and leaves 0 receipts. A decrease returns the units to _SCONTRINI and is not capped here;
    ''' the minus button calls it only when _PRECONTI is above 0.
    ''' </summary>
    Private Sub REIMPOSTA_PRECONTI(ByVal preconti As Integer)
        Try
            Dim modifica As Integer
            modifica = preconti - Me._PRECONTI

            Select Case modifica
                Case Is > 0
                    If modifica > _SCONTRINI Then modifica = _SCONTRINI

                    Me._SCONTRINI -= modifica
                    Me._PRECONTI += modifica
                Case Is < 0
                    Me._SCONTRINI -= modifica
                    Me._PRECONTI += modifica
            End Select

            Call Me.AGGIORNA_CONTEGGIO()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' The label adds one share with a manually typed tax id (daAnagraficaClienti False), while the
    ''' plus button adds one chosen from the customer registry.
    ''' </summary>
    Private Sub _lblScontriniParlanti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblScontriniParlanti.Click
        Try
            If Me._SCONTRINI > 0 Then Call REIMPOSTA_SCONTRINIPARLANTI(Me._SCONTRINIPARLANTI + 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnScontriniParlantiMENO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnScontriniParlantiMENO.Click
        Try
            If Me._SCONTRINIPARLANTI > 0 Then Call REIMPOSTA_SCONTRINIPARLANTI(Me._SCONTRINIPARLANTI - 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnScontriniParlantiPIU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnScontriniParlantiPIU.Click
        ' This handler has no Try; REIMPOSTA_SCONTRINIPARLANTI catches and reports its own errors.
        If Me._SCONTRINI > 0 Then Call REIMPOSTA_SCONTRINIPARLANTI(Me._SCONTRINIPARLANTI + 1, True)
    End Sub
    ''' <summary>
    ''' Converts receipts into 1SPA shares or back. Every caller raises the count by exactly one, so
    ''' each increase adds exactly one list row. A decrease removes the first 1SPA row unless
    ''' inibisciRimozioneByTipo is True, which the grid click sets because it then deletes the
    ''' clicked row itself.
    ''' </summary>
    Private Sub REIMPOSTA_SCONTRINIPARLANTI(ByVal scontriniParlanti As Integer, ByVal daAnagraficaClienti As Boolean, Optional ByVal inibisciRimozioneByTipo As Boolean = False)

        Try
            Dim modifica As Integer
            modifica = scontriniParlanti - Me._SCONTRINIPARLANTI

            Select Case modifica
                Case Is > 0
                    ' Caps the increase at the available receipts; if _SCONTRINI were 0 a row
                    ' would still be added with no unit moved, and the callers prevent this by
                    ' checking _SCONTRINI first.
                    If modifica > _SCONTRINI Then modifica = _SCONTRINI

                    Dim PIVA As String
                    Dim CFIS As String

                    If Not daAnagraficaClienti Then
                        PIVA = ""
                        CFIS = ""
                        Call RICHIESTA_PIVA_CFIS(PIVA, CFIS)
                        ' Both empty means the entry was abandoned: the method exits before any
                        ' row is added or any counter moves.
                        If PIVA.Trim = "" And CFIS.Trim = "" Then Exit Sub

                        ' ADD_ELENCO replaces the literal TEMP with a numbered id; tax data is
                        ' stored uppercased, and CLIENTE stays empty.
                        Call ADD_ELENCO("TEMP", "1SPA", "", PIVA.ToUpper, CFIS.ToUpper)
                    Else
                        Dim codCliente As String
                        codCliente = ""

                        Call RICHIESTA_SelezioneCliente(codCliente)

                        ' An empty code (selection cancelled or permission missing) leaves
                        ' everything unchanged.
                        If codCliente.Trim = "" Then Exit Sub

                        Try
                            ' Loads the customer by code; for 1SPA only its tax fields are stored,
                            ' while 2CNR and 3FAI also store _denominazione.
                            Dim Cliente As New Entita_Cliente(codCliente, True)
                            Call ADD_ELENCO(codCliente, "1SPA", "", Cliente._partitaIva, Cliente._codiceFiscale)
                            Cliente = Nothing
                        Catch ex As Exception 'Errore in caricamento cliente
                            ' Rethrowing sends a loading failure to the outer handler, which skips
                            ' both the counter change and the refresh.
                            Throw ex
                        End Try
                    End If

                    Me._SCONTRINI -= modifica
                    Me._SCONTRINIPARLANTI += modifica
                Case Is < 0
                    ' When True, the caller removes a specific row by TIPO and ID, so removing the
                    ' first row of the type here would delete a second row.
                    If Not inibisciRimozioneByTipo Then
                        Call REMOVE_ELENCO_BYTIPO("1SPA")
                    End If

                    ' modifica is negative here, so _SCONTRINI grows and _SCONTRINIPARLANTI
                    ' shrinks by the same amount.
                    Me._SCONTRINI -= modifica
                    Me._SCONTRINIPARLANTI += modifica
                Case Else
                    'Nessuna modifica
            End Select

            Call Me.AGGIORNA_CONTEGGIO()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a tax id through the on-screen keyboard. The first prompt accepts an 11-character
    ''' numeric value as PIVA or a 16-character value as CFIS; empty input gives up, and any other
    ''' length shows a message and prompts again with the typed text preset and the prompt cleared.
    ''' If one value was accepted, a second loop asks for the other, where empty input ends with
    ''' only the first. Both refs start empty, so a caller that finds both empty knows the user gave
    ''' up.
    ''' </summary>
    Private Sub RICHIESTA_PIVA_CFIS(ByRef refPIVA As String, ByRef refCFIS As String)
        Try
            Dim valore
            Dim messaggio As String
            Dim tastiera As V014_CommonKeyboard

            refPIVA = ""
            refCFIS = ""

            ' A TextBox that is never shown, passed to the keyboard; the typed result is read back
            ' from its Text after each dialog closes.
            Dim buffer As New TextBox
            valore = ""
            messaggio = "Inserire Partita IVA o Codice Fiscale..."
            Dim resetta As Boolean = False
            Do
                tastiera = New V014_CommonKeyboard(Me.ParentForm, Nothing, 0, 0, valore, messaggio, buffer, 16)
                With tastiera
                    .specialModePIVANumericControl = True
                    .ShowDialog()
                    .Dispose()
                End With
                tastiera = Nothing
                ' Classifies the entry by length. Example: "12345" (5 characters) falls in 1 To
                ' 10, shows the short-PIVA message and prompts again with "12345" preset.
                Select Case buffer.Text.Length
                    Case 0
                        resetta = False
                    Case 1 To 10
                        Call Msg.Info(Localizzazione._DG("09050580") & vbNewLine & Localizzazione._DG("09050581"), True, 0)
                        valore = buffer.Text
                        messaggio = ""
                        resetta = True
                    Case 11
                        ' Eleven characters count as a PIVA only when IsNumeric accepts them;
                        ' otherwise a different message is shown and the user is prompted again.
                        If IsNumeric(buffer.Text) Then
                            refPIVA = buffer.Text
                            resetta = False
                        Else
                            Call Msg.Info(Localizzazione._DG("09050582") & vbNewLine & Localizzazione._DG("09050583"), True, 0)
                            valore = buffer.Text
                            messaggio = ""
                            resetta = True
                        End If
                    ' Too long for a PIVA and too short for a CFIS, so the user is prompted again.
                    Case 12 To 15
                        Call Msg.Info(Localizzazione._DG("09050584") & vbNewLine & Localizzazione._DG("09050585"), True, 0)
                        valore = buffer.Text
                        messaggio = ""
                        resetta = True
                    Case 16
                        refCFIS = buffer.Text
                        resetta = False
                    Case Is > 16
                        Call Msg.Info(Localizzazione._DG("09050584") & vbNewLine & Localizzazione._DG("09050585"), True, 0)
                        valore = buffer.Text
                        messaggio = ""
                        resetta = True
                End Select

            Loop While resetta

            ' The second stage runs only when exactly one of the two values was obtained; when the
            ' first stage gave up, both are empty and nothing more is asked.
            If refPIVA.Trim <> "" And refCFIS.Trim = "" Then
                valore = ""
                messaggio = "Inserire Codice Fiscale..."
                resetta = False
                Do
                    tastiera = New V014_CommonKeyboard(Me.ParentForm, Nothing, 0, 0, valore, messaggio, buffer, 16)
                    With tastiera
                        .ShowDialog()
                        .Dispose()
                    End With
                    tastiera = Nothing
                    Select Case buffer.Text.Length
                        ' Leaving the CFIS empty is accepted, and the share is recorded with the
                        ' PIVA alone.
                        Case 0
                            resetta = False
                        Case 1 To 15
                            Call Msg.Info(Localizzazione._DG("09050584") & vbNewLine & Localizzazione._DG("09050585"), True, 0)
                            valore = buffer.Text
                            messaggio = ""
                            resetta = True
                        Case 16
                            refCFIS = buffer.Text
                            resetta = False
                        Case Is > 16
                            Call Msg.Info(Localizzazione._DG("09050584") & vbNewLine & Localizzazione._DG("09050585"), True, 0)
                            valore = buffer.Text
                            messaggio = ""
                            resetta = True
                    End Select
                Loop While resetta
            ElseIf refPIVA.Trim = "" And refCFIS.Trim <> "" Then
                valore = ""
                messaggio = "Inserire Partita IVA..."
                resetta = False
                Do
                    ' The same numeric check as the first stage, with the keyboard length argument
                    ' set to 11 for the PIVA.
                    tastiera = New V014_CommonKeyboard(Me.ParentForm, Nothing, 0, 0, valore, messaggio, buffer, 11)
                    With tastiera
                        .specialModePIVANumericControl = True
                        .ShowDialog()
                        .Dispose()
                    End With
                    tastiera = Nothing
                    Select Case buffer.Text.Length
                        Case 0
                            resetta = False
                        Case 1 To 10
                            Call Msg.Info(Localizzazione._DG("09050580") & vbNewLine & Localizzazione._DG("09050581"), True, 0)
                            valore = buffer.Text
                            messaggio = ""
                            resetta = True
                        Case 11
                            If IsNumeric(buffer.Text) Then
                                refPIVA = buffer.Text
                                resetta = False
                            Else
                                Call Msg.Info(Localizzazione._DG("09050582") & vbNewLine & Localizzazione._DG("09050583"), True, 0)
                                valore = buffer.Text
                                messaggio = ""
                                resetta = True
                            End If
                        ' Unlike the first stage, more than 11 characters is always rejected here,
                        ' because only a PIVA is expected.
                        Case Is > 11
                            Call Msg.Info(Localizzazione._DG("09050580") & vbNewLine & Localizzazione._DG("09050581"), True, 0)
                            valore = buffer.Text
                            messaggio = ""
                            resetta = True
                    End Select
                Loop While resetta
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblCNR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblCNR.Click
        Try
            ' Adds one 2CNR share; it requires a spare receipt to convert.
            If Me._SCONTRINI > 0 Then Call REIMPOSTA_CNR(Me._CNR + 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnCNRMENO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCNRMENO.Click
        Try
            If Me._CNR > 0 Then Call REIMPOSTA_CNR(Me._CNR - 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnCNRPIU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnCNRPIU.Click
        If Me._SCONTRINI > 0 Then Call REIMPOSTA_CNR(Me._CNR + 1, True)
    End Sub
    ''' <summary>
    ''' Converts receipts into 2CNR shares or back. An increase always goes through the customer
    ''' selection and stores code, _denominazione, PIVA and CFIS as one row, with the code as its
    ''' ID; a decrease follows the same removal rule as REIMPOSTA_SCONTRINIPARLANTI.
    ''' </summary>
    Private Sub REIMPOSTA_CNR(ByVal CNR As Integer, ByVal daAnagraficaClienti As Boolean, Optional ByVal inibisciRimozioneByTipo As Boolean = False)

        Try
            Dim modifica As Integer
            modifica = CNR - Me._CNR

            Select Case modifica
                Case Is > 0
                    If modifica > _SCONTRINI Then modifica = _SCONTRINI

                    Dim codCliente As String
                    codCliente = ""

                    Call RICHIESTA_SelezioneCliente(codCliente)

                    ' Without a chosen customer, the counters stay as they are.
                    If codCliente.Trim = "" Then Exit Sub

                    Try
                        Dim Cliente As New Entita_Cliente(codCliente, True)
                        Call ADD_ELENCO(codCliente, "2CNR", Cliente._denominazione, Cliente._partitaIva, Cliente._codiceFiscale)
                        Cliente = Nothing
                    Catch ex As Exception 'Errore in caricamento cliente
                        ' A failed customer load reaches the outer Catch, so no row is added and
                        ' no unit is moved.
                        Throw ex
                    End Try

                    Me._SCONTRINI -= modifica
                    Me._CNR += modifica
                Case Is < 0
                    If Not inibisciRimozioneByTipo Then
                        Call REMOVE_ELENCO_BYTIPO("2CNR")
                    End If

                    Me._SCONTRINI -= modifica
                    Me._CNR += modifica
                Case Else
                    'Nessuna modifica
            End Select

            Call Me.AGGIORNA_CONTEGGIO()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _lblFattureImmediate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _lblFattureImmediate.Click
        Try
            ' Adds one 3FAI share; it requires a spare receipt to convert.
            If Me._SCONTRINI > 0 Then Call REIMPOSTA_FATTUREIMMEDIATE(Me._FATTUREIMMEDIATE + 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnFattureImmediateMENO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFattureImmediateMENO.Click
        Try
            If Me._FATTUREIMMEDIATE > 0 Then Call REIMPOSTA_FATTUREIMMEDIATE(Me._FATTUREIMMEDIATE - 1, False)
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _btnFattureImmediatePIU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnFattureImmediatePIU.Click
        If Me._SCONTRINI > 0 Then Call REIMPOSTA_FATTUREIMMEDIATE(Me._FATTUREIMMEDIATE + 1, True)
    End Sub
    ''' <summary>
    ''' Same flow as REIMPOSTA_CNR for 3FAI rows; since the ID is the customer code, chiudiContoFAI
    ''' later receives that code.
    ''' </summary>
    Private Sub REIMPOSTA_FATTUREIMMEDIATE(ByVal FattureImmediate As Integer, ByVal daAnagraficaClienti As Boolean, Optional ByVal inibisciRimozioneByTipo As Boolean = False)

        Try
            Dim modifica As Integer
            modifica = FattureImmediate - Me._FATTUREIMMEDIATE

            Select Case modifica
                Case Is > 0
                    If modifica > _SCONTRINI Then modifica = _SCONTRINI

                    Dim codCliente As String
                    codCliente = ""

                    Call RICHIESTA_SelezioneCliente(codCliente)

                    If codCliente.Trim = "" Then Exit Sub

                    Try
                        Dim Cliente As New Entita_Cliente(codCliente, True)
                        Call ADD_ELENCO(codCliente, "3FAI", Cliente._denominazione, Cliente._partitaIva, Cliente._codiceFiscale)
                        Cliente = Nothing
                    Catch ex As Exception 'Errore in caricamento cliente
                        Throw ex
                    End Try

                    Me._SCONTRINI -= modifica
                    Me._FATTUREIMMEDIATE += modifica
                Case Is < 0
                    If Not inibisciRimozioneByTipo Then
                        Call REMOVE_ELENCO_BYTIPO("3FAI")
                    End If

                    Me._SCONTRINI -= modifica
                    Me._FATTUREIMMEDIATE += modifica
                Case Else
                    'Nessuna modifica
            End Select

            Call Me.AGGIORNA_CONTEGGIO()

        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the selected customer code through refCodiceCliente. Without the
    ''' VENDITA_VENDITAACLIENTI permission it shows a message and leaves the ref unchanged, so
    ''' callers that pass an empty string see a cancellation.
    ''' </summary>
    Private Sub RICHIESTA_SelezioneCliente(ByRef refCodiceCliente As String)
        Try
            _BUFFERCodiceCliente = ""

            If Operatore._permessi.VENDITA_VENDITAACLIENTI Then
                ' The fourth argument is True only when the total is 100 or less,
                ' Guardian._Mod_RISTORANTE is set and
                ' _VG_SCONTRINO_RicercaClienteSemprePerDenominazione is off; a total of 150 always
                ' gives False.
                Dim frmSelezioneCliente As New B015_SelezioneCliente(Me, Nothing, 0, 0, _TOTALEConto <= 100 And Guardian._Mod_RISTORANTE And Not _VG_SCONTRINO_RicercaClienteSemprePerDenominazione, "")
                frmSelezioneCliente.ShowDialog(Me)
                frmSelezioneCliente.Dispose()

                ' The dialog has been disposed, so the value is taken from _BUFFERCodiceCliente
                ' rather than from the form.
                refCodiceCliente = _BUFFERCodiceCliente
            Else
                Call Msg.Info("Permessi insufficenti", True, 0)
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Tastierino"
    '*******************************************************************************
    '*******************************************************************************
    '*********************************** TASTIERINO ********************************
    '*******************************************************************************
    '*******************************************************************************
    Private WithEvents _tastNum As V006_CommonKeypad

    ''' <summary>
    ''' Filled by RicezioneDaTastierino while the keypad is open; the callers reset it to 0 before
    ''' each dialog.
    ''' </summary>
    Private _bufferTastierino As Decimal
    Private _bufferInPercentuale As Boolean
    ''' <summary>
    ''' Set by ImmissioneAnnullataDaTastierino; callers reset it before each dialog and test it
    ''' afterwards to tell a cancellation from a confirmed 0.
    ''' </summary>
    Private _bufferAnnulloTastierino As Boolean

    ''' <summary>
    ''' Raised by the keypad on confirmation; it only stores the value, and the caller applies it
    ''' after ShowDialog returns.
    ''' </summary>
    Private Sub RicezioneDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreConfermato
        Try
            _bufferTastierino = valore
            _bufferInPercentuale = inPercentuale
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub ValoreCambiatoDaTastierino(ByVal valore As Decimal, ByVal inPercentuale As Boolean, ByVal suSingolo As Boolean) Handles _tastNum.valoreCambiato
        Try
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the entry as cancelled, so the caller leaves every counter unchanged.
    ''' </summary>
    Private Sub ImmissioneAnnullataDaTastierino() Handles _tastNum.annullamento
        Try
            Me._bufferAnnulloTastierino = True
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

#Region "Elenco Conti"
    ''' <summary>
    ''' Holds one row per customer-linked share. The first character of TIPO (1, 2 or 3) sets both
    ''' the sort order and the colour in the grid.
    ''' </summary>
    Dim _DTElenco As DataTable = Nothing
    ''' <summary>
    ''' Increases on every TEMP row and is never reset, not even by FORMAT_ELENCO, so TEMP ids never
    ''' repeat within this instance.
    ''' </summary>
    Private _progressivoTEMP As Integer = 0

    ''' <summary>
    ''' Public way to empty the list; only the rows are cleared, and the counters keep their values.
    ''' </summary>
    Public Sub FORMAT_ELENCO()
        Try
            If Not IsNothing(_DTElenco) Then
                _DTElenco.Rows.Clear()

                Call RefreshELENCO()
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Disabling the timer first makes this run once. The column order must match the order of the
    ''' values passed to Rows.Add in ADD_ELENCO, because that call fills the columns by position.
    ''' </summary>
    Private Sub KICKSTART(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _tmrKickStart.Tick
        Try
            Me._tmrKickStart.Enabled = False

            _DTElenco = New DataTable("ELENCO")

            With _DTElenco.Columns
                .Add("ID", System.Type.GetType("System.String"))
                .Add("TIPO", System.Type.GetType("System.String"))
                .Add("CLIENTE", System.Type.GetType("System.String"))
                .Add("PIVA", System.Type.GetType("System.String"))
                .Add("CFIS", System.Type.GetType("System.String"))
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the table each time rather than binding to it. The optional flag
    ''' keeps the scroll position across the rebuild.
    ''' </summary>
    Private Sub RefreshELENCO(Optional ByVal restorePosition As Boolean = False)
        Try
            Dim position As Integer = -1
            If restorePosition Then position = Me._dgvELENCO.FirstDisplayedScrollingRowIndex
            Me._dgvELENCO.Rows.Clear()

            Dim COLORE As Color = Color.White

            If Not IsNothing(_DTElenco) Then
                ' Sorting by TIPO groups the rows as 1SPA, 2CNR, 3FAI, so row 0 of the grid is
                ' always of the lowest type present, which _btnEsegui_Click relies on.
                Dim RIGHE() As DataRow = _DTElenco.Select("", "TIPO ASC")

                Me._dgvELENCO.SuspendLayout()

                If RIGHE.Length > 0 Then
                    Dim RIGA As DataRow = Nothing
                    For Each RIGA In RIGHE
                        ' The sixth cell holds the delete marker; a click on column index 5
                        ' removes the row in _dgvELENCO_CellMouseClickDoubleClick.
                        Me._dgvELENCO.Rows.Add(RIGA("ID").ToString, RIGA("TIPO").ToString, RIGA("CLIENTE").ToString, RIGA("PIVA").ToString, RIGA("CFIS").ToString, "<-")
                        COLORE = Color.White
                        ' The first character is compared with the numbers 1 to 3 through VB's
                        ' implicit conversion; any other prefix stays white.
                        Select Case Mid(RIGA("TIPO").ToString, 1, 1)
                            Case 1
                                COLORE = Color.FromArgb(255, 255, 255, 192)
                            Case 2
                                COLORE = Color.FromArgb(255, 255, 192, 192)
                            Case 3
                                COLORE = Color.FromArgb(255, 192, 255, 192)
                        End Select
                        With Me._dgvELENCO.Rows(Me._dgvELENCO.Rows.Count - 1)
                            .Cells("ColID").Style.BackColor = COLORE
                            ' The selection colour is set equal to the back colour, so a selected
                            ' row looks the same as the others.
                            .Cells("ColID").Style.SelectionBackColor = COLORE
                            .Cells("ColTIPO").Style.BackColor = COLORE
                            .Cells("ColTIPO").Style.SelectionBackColor = COLORE
                            .Cells("ColCLIENTE").Style.BackColor = COLORE
                            .Cells("ColCLIENTE").Style.SelectionBackColor = COLORE
                            .Cells("ColPIVA").Style.BackColor = COLORE
                            .Cells("ColPIVA").Style.SelectionBackColor = COLORE
                            .Cells("ColCFIS").Style.BackColor = COLORE
                            .Cells("ColCFIS").Style.SelectionBackColor = COLORE

                            ' The delete column is silver with red text for every row, whatever
                            ' its type.
                            .Cells("ColFUNC1").Style.BackColor = Color.Silver
                            .Cells("ColFUNC1").Style.SelectionBackColor = Color.Silver
                            .Cells("ColFUNC1").Style.ForeColor = Color.Red
                            .Cells("ColFUNC1").Style.SelectionForeColor = Color.Red
                        End With
                    Next
                End If

                Me._dgvELENCO.ResumeLayout()
            End If
            With Me._dgvELENCO
                ' The saved index is applied only when it was captured; with no restore, the grid
                ' keeps its default position.
                If restorePosition And position > -1 Then
                    .FirstDisplayedScrollingRowIndex = position
                ElseIf .Rows.Count > 0 Then
                End If
            End With
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one row with trimmed values and redraws the grid. ID "TEMP" is turned into a unique
    ''' numbered id, while a customer code is stored unchanged. It assumes KICKSTART has already
    ''' created _DTElenco.
    ''' </summary>
    Private Sub ADD_ELENCO(ByVal ID As String, ByVal TIPO As String, ByVal CLIENTE As String, ByVal PIVA As String, ByVal CFIS As String)
        Try
            If ID = "TEMP" Then
                ' A running sequence number makes the id unique among the rows present. Example:
                ' after two TEMP ids have been given the new id is TEMP3.
                Me._progressivoTEMP += 1
                ID = "TEMP" & Me._progressivoTEMP
            End If
            Me._DTElenco.Rows.Add(ID.Trim, TIPO.Trim, CLIENTE.Trim, PIVA.Trim, CFIS.Trim)
            Call Me.RefreshELENCO()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Removes only the first row of the given type in table order, not grid order; with TEMP1 and
    ''' TEMP2 both of type 1SPA, TEMP1 goes. Rows here have never been accepted, so Delete removes
    ''' them from the table outright. Exit For stops the loop right after the deletion, before the
    ''' indexes shift.
    ''' </summary>
    Private Sub REMOVE_ELENCO_BYTIPO(ByVal tipo As String)
        Try
            If Not IsNothing(_DTElenco) Then
                Dim RIGHE() As DataRow = _DTElenco.Select()

                If _DTElenco.Rows.Count > 0 Then
                    For i As Integer = 0 To _DTElenco.Rows.Count - 1
                        If _DTElenco.Rows(i)("TIPO").ToString = tipo Then
                            _DTElenco.Rows(i).Delete()
                            Exit For
                        End If
                    Next
                End If
            End If

            Call Me.RefreshELENCO()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Like REMOVE_ELENCO_BYTIPO, but it matches the ID as well, so the clicked row is the one
    ''' removed even when several rows share a type.
    ''' </summary>
    Private Sub REMOVE_ELENCO_BYTIPOandID(ByVal tipo As String, ByVal ID As String)
        Try
            If Not IsNothing(_DTElenco) Then
                Dim RIGHE() As DataRow = _DTElenco.Select()

                If _DTElenco.Rows.Count > 0 Then
                    For i As Integer = 0 To _DTElenco.Rows.Count - 1
                        If _DTElenco.Rows(i)("TIPO").ToString = tipo And _DTElenco.Rows(i)("ID").ToString = ID Then
                            _DTElenco.Rows(i).Delete()
                            Exit For
                        End If
                    Next
                End If
            End If

            Call Me.RefreshELENCO()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the header of column 5 resets all three customer-linked counters to 0, returning
    ''' their units to _SCONTRINI, then clears the whole list. A click on column 5 of a row removes
    ''' that single row and lowers its counter by one.
    ''' </summary>
    Private Sub _dgvELENCO_CellMouseClickDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles _dgvELENCO.CellMouseClick, _dgvELENCO.CellMouseDoubleClick
        Try
            If e.RowIndex < 0 Then
                Select Case e.ColumnIndex
                    Case 5
                        If Me._SCONTRINIPARLANTI > 0 Then
                            ' Each reset removes at most one row by type; the rows still left are
                            ' cleared just below.
                            Call REIMPOSTA_SCONTRINIPARLANTI(0, False)
                        End If
                        If Me._CNR > 0 Then
                            Call REIMPOSTA_CNR(0, False)
                        End If
                        If Me._FATTUREIMMEDIATE > 0 Then
                            Call REIMPOSTA_FATTUREIMMEDIATE(0, False)
                        End If

                        Me._DTElenco.Rows.Clear()
                        Call RefreshELENCO()
                End Select
            Else
                Select Case e.ColumnIndex
                    Case 5
                        ' The counter is lowered with inibisciRimozioneByTipo True, so the grid is
                        ' not rebuilt and row e.RowIndex still holds the clicked values when they
                        ' are read for the removal below.
                        Select Case Me._dgvELENCO.Rows(e.RowIndex).Cells("ColTIPO").Value
                            Case "1SPA" 'Scontrini Parlanti
                                If Me._SCONTRINIPARLANTI > 0 Then
                                    Call REIMPOSTA_SCONTRINIPARLANTI(Me._SCONTRINIPARLANTI - 1, False, True)
                                End If
                            Case "2CNR"
                                If Me._CNR > 0 Then Call REIMPOSTA_CNR(Me._CNR - 1, False, True)
                            Case "3FAI"
                                If Me._FATTUREIMMEDIATE > 0 Then Call REIMPOSTA_FATTUREIMMEDIATE(Me._FATTUREIMMEDIATE - 1, False, True)
                        End Select

                        ' This removal must come after the counter update: it redraws the grid,
                        ' which would change what e.RowIndex points to.
                        REMOVE_ELENCO_BYTIPOandID(Me._dgvELENCO.Rows(e.RowIndex).Cells("ColTIPO").Value, Me._dgvELENCO.Rows(e.RowIndex).Cells("ColID").Value)
                End Select
            End If
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub _dgvELENCO_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _dgvELENCO.SelectionChanged
        Try
            ' Clears any selection as soon as it happens, so no row stays highlighted.
            Me._dgvELENCO.ClearSelection()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Computes the share as stdRND(_TOTALEConto / _DIVIDIPER), for example 90 / 3 = 30, and writes
    ''' every count to its label.
    ''' </summary>
    Public Sub AGGIORNA_CONTEGGIO()
        Try
            Me._lblDividiPer.Text = "/ " & Me._DIVIDIPER
            Me._lblTotaleNonDiviso.Text = stdFRM(Me._TOTALEConto)
            Me._TOTALEDiviso = stdRND(Me._TOTALEConto / Me._DIVIDIPER)
            Me._lblTotaleDiviso.Text = stdFRM(Me._TOTALEDiviso)

            Me._lblPreconti.Text = Me._PRECONTI
            Me._lblScontrini.Text = Me._SCONTRINI
            Me._lblScontriniParlanti.Text = Me._SCONTRINIPARLANTI
            Me._lblCNR.Text = Me._CNR
            Me._lblFattureImmediate.Text = Me._FATTUREIMMEDIATE
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Handles one share per pass. Pre-bills come first, then receipts, then the first grid row
    ''' (1SPA, then 2CNR, then 3FAI), which is the same order in which REIMPOSTA_DIVIDIPER takes
    ''' units when the split drops by one. So each decrement removes the kind, and for listed kinds
    ''' the row type, just produced.
    ''' </summary>
    Private Sub _btnEsegui_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnEsegui.Click
        Try
            ' The starting split is kept here because _DIVIDIPER counts down on each pass and the
            ' progress bar needs the original value.
            Dim divisioni As Integer = Me._DIVIDIPER
            Dim cliente, PIVA, CFIS As String
            Dim ID, TIPO As String
            Do While True
                If Me._PRECONTI > 0 Then
                    If Me.debugON Then Call Msg.Info("STAMPA PRECONTO", True, 0)
                    RaiseEvent richiestaVendita(Me._TOTALEDiviso, 1, _VG_SCONTRINO_ArticoloPastoUnico)
                    RaiseEvent chiudiConto(True, "", "")
                ElseIf Me._SCONTRINI > 0 Then
                    If Me.debugON Then Call Msg.Info("STAMPA SCONTRINO", True, 0)
                    RaiseEvent richiestaVendita(Me._TOTALEDiviso, 1, _VG_SCONTRINO_ArticoloPastoUnico)
                    RaiseEvent chiudiConto(False, "", "")
                Else
                    If Me._dgvELENCO.Rows.Count > 0 Then
                        ' Row 0 is used because the grid lists the lowest type first and each pass
                        ' removes a row of that type.
                        ID = Me._dgvELENCO.Rows(0).Cells("ColID").Value
                        TIPO = Me._dgvELENCO.Rows(0).Cells("ColTIPO").Value
                        cliente = Me._dgvELENCO.Rows(0).Cells("ColCLIENTE").Value
                        PIVA = Me._dgvELENCO.Rows(0).Cells("ColPIVA").Value
                        CFIS = Me._dgvELENCO.Rows(0).Cells("ColCFIS").Value

                        If Me.debugON Then Call Msg.Info("STAMPA DOCUMENTO " & ID & " - " & TIPO & " - " & cliente & " - " & PIVA & " - " & CFIS, True, 0)

                        RaiseEvent richiestaVendita(Me._TOTALEDiviso, 1, _VG_SCONTRINO_ArticoloPastoUnico)

                        ' A 1SPA share closes as a normal receipt carrying its tax data, while
                        ' 2CNR and 3FAI pass the row ID, which is the customer code.
                        Select Case Me._dgvELENCO.Rows(0).Cells("ColTIPO").Value
                            Case "1SPA"
                                RaiseEvent chiudiConto(False, PIVA, CFIS)
                            Case "2CNR"
                                RaiseEvent chiudiContoCNR(ID)
                            Case "3FAI"
                                RaiseEvent chiudiContoFAI(ID)
                        End Select
                    End If
                End If

                ' Example with 4 shares: the first pass gives (5-4)*100/4 = 25 and the last
                ' (5-1)*100/4 = 100; a split of 3 gives 33.33, which is stored as 33 through the
                ' implicit conversion.
                Me._prbAvanzamento.Value = (((divisioni + 1) - Me._DIVIDIPER) * 100) / divisioni

                ' When one share is left, it has just been handled above, so the loop ends without
                ' another decrement.
                If Me._DIVIDIPER > 1 Then
                    ' The total must drop before REIMPOSTA_DIVIDIPER runs, because that call
                    ' recomputes _TOTALEDiviso from the remaining total; the last pass therefore
                    ' charges stdRND of whatever is left.
                    Me._TOTALEConto -= Me._TOTALEDiviso
                    Call Me.REIMPOSTA_DIVIDIPER(Me._DIVIDIPER - 1)
                    ' Repaints the labels and progress bar during the loop, which otherwise holds
                    ' the UI thread until all shares are done.
                    Me.Refresh()
                Else
                    Exit Do
                End If
            Loop

            If Me.debugON Then Call Msg.Info("FINE ELABORAZIONE", True, 0)

            Me._prbAvanzamento.Value = 0
            ' Raised after every share has gone through richiestaVendita and its closing event.
            RaiseEvent chiudiContoSenzaVendita()
        Catch ex As Exception
            Call Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

End Class
