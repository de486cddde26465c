' Drives a Windows form for entering or editing one package record tied to an article: it sets
' control captions, resets and reloads the fields, asks for confirmation before a cancel or close
' that would discard typed values, and detaches TextChanged handlers from the price and discount
' boxes. The methods share form state: the mode in _modConfezioni (Insert or Update), the package
' code in _codeConfezione, the article in _artSingolo, plus _codAzienda, _isProvenienzaEsterna and
' _CLSrescaleForm. The cancel handler sets mode and code before it calls SOSTITUTO_EVENTO_LOAD,
' because that routine chooses what to load from those two fields. Every method catches its own
' exceptions and hands them to GestioneErrori.TraceErr and Msg.Err instead of passing them on.
Partial Public Class A027_Confezioni
  Inherits System.Windows.Forms.Form

#Region "Variables"

  'Rescale

  'Articolo prelevato nella form A020_Fornitori.

  'Gestione Ins-Edit.

  'Gestione CodeConfezione.

  'Gestione se provenienza da flusso Esterno.

  'Gestione Codice Azienda.

#End Region

#Region "Controls"

#End Region

#Region "Methods"

  ''' <summary>
  ''' Sets the form title and each label, group box, check box and button caption from
  ''' Localizzazione._DG, one fixed key per control. The title gets three leading spaces. The form
  ''' logic never reads these captions back, except the Inserisce caption that Me_Closing compares
  ''' against.
  ''' </summary>
  Private Sub CaricaTesti()

    Try

      With Me

        'Caricamento dei Controlli.
        .Text = "   " & Localizzazione._DG("00170001")
        .[_gbGenerale].Text = Localizzazione._DG("00170002")
        .[_lblCodConfezioneFornitore].Text = Localizzazione._DG("00170003")
        .[_lblConfezione].Text = Localizzazione._DG("00170004")
        .[_lblDa].Text = Localizzazione._DG("00170005")
        .[_lblQtaInConfezione].Text = Localizzazione._DG("00170006")
        .[_chkConfDefault].Text = Localizzazione._DG("00170007")
        .[_gbGestScontistica].Text = Localizzazione._DG("00170008")
        .[_lblScontoAcquisto].Text = Localizzazione._DG("00170009")
        .[_lblMaggAcquisto].Text = Localizzazione._DG("00170010")
        .[_lblAliqScontoAcquisto].Text = Localizzazione._DG("00170011")
        .[_lblAliqMaggAcquisto].Text = Localizzazione._DG("00170012")
        .[_lblScontoVendita].Text = Localizzazione._DG("00170013") 'Sconto
        .[_lblMaggVendita].Text = Localizzazione._DG("00170014") 'Magg.
        .[_lblAliqScontoVendita].Text = Localizzazione._DG("00170015") 'Sc
        .[_lblAliqMaggVendita].Text = Localizzazione._DG("00170016")
        .[_lblValScontoMaggAcquisto].Text = Localizzazione._DG("00170018")
        .[_lblPrezzoAcquisto].Text = Localizzazione._DG("00170020")
        .[_lblValScontoMaggVendita].Text = Localizzazione._DG("00170021")
        .[_lblPrezzoVendita].Text = Localizzazione._DG("00170023")
        .[_bnInserisce].Text = Localizzazione._DG("00170024")
        .[_bnElimina].Text = Localizzazione._DG("00170025")
        .[_bnRicerca].Text = Localizzazione._DG("00170026")
        .[_bnAnnulla].Text = Localizzazione._DG("00170027")
        .[_lblFornitore].Text = Localizzazione._DG("00170028")
        .[_bnFornitore].Text = Localizzazione._DG("00170029")
        .[_bnArtFornitore].Text = Localizzazione._DG("00170032")

      End With

    Catch Exception As Exception
      ' If any assignment throws, the captions after it keep their previous text, because the
      ' whole block is a single Try.
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

  ''' <summary>
  ''' Runs for every close, including the Me.Close call in _bnAnnulla_Click. Setting e.Cancel keeps
  ''' the form open, so unsaved input is not lost without a confirmation.
  ''' </summary>
  Private Sub Me_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    Try

      ' VB's And does not short-circuit, so CheckSomeTextIsNotEmpty runs even when the caption
      ' test is already False. The prompt appears only when the Inserisce caption equals the text
      ' for key 00170548 and at least one field holds text.
      If Me.[_bnInserisce].Text = Localizzazione._DG("00170548") And CheckSomeTextIsNotEmpty() Then

        'Chiedo se sono sicuro di Uscire e non Inserire in Archivio.
        If Msg.Question(Localizzazione._DG("88880516") & vbNewLine & Localizzazione._DG("88880517"), True, 0) = False Then
          ' A False answer to the question cancels the close. A True answer lets the close go on,
          ' and FormClosed then runs.
          e.Cancel = True
        End If

      End If

    Catch Exception As Exception
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

  ''' <summary>
  ''' Cleanup when the form has closed. The rescale helper is disposed and released first, then
  ''' F_Application.Clean_GC is called.
  ''' </summary>
  Private Sub Me_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    Try

      'Dispose and nulla on rescaleform
      _CLSrescaleForm.Dispose()
      ' Setting the field to Nothing after Dispose drops the form's reference to the disposed
      ' helper. If Dispose throws, control jumps to the Catch, and Clean_GC is not called.
      _CLSrescaleForm = Nothing

      'Cancello la SessioneTemporanea.
      If Not F_Application.Clean_GC() Then
        ' A False result from Clean_GC becomes an exception, so it is reported through the same
        ' TraceErr/Msg.Err path as any other failure.
        Throw New Exception("Error on cleaning GC.")
      End If

    Catch Exception As Exception
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

  ''' <summary>
  ''' Cancel button. When fields hold text and the user confirms, it resets the form for a new
  ''' insert. When fields hold text and the user declines, it only changes this button's caption.
  ''' When no field holds text, it closes the form.
  ''' </summary>
  Private Sub _bnAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles [_bnAnnulla].Click

    Try

      ' This check decides between reset and close. With every field empty there is nothing to
      ' discard, so no question is asked.
      If CheckSomeTextIsNotEmpty() Then

        If Msg.Question(Localizzazione._DG("88880514") & vbNewLine & Localizzazione._DG("88880515"), True, 0) Then 'Premere OK per procedere con l'annullamento, ANNULLA per tornare all'Inserimento.

          ' From Update, the mode is switched to Insert before the code is cleared and the load
          ' routine runs. SOSTITUTO_EVENTO_LOAD therefore takes its Insert-with-empty-code branch
          ' and builds a new supplier package code instead of calling GetConfezioneByCode.
          If _modConfezioni = _Enumerazioni.ModalityConfezioni.Update Then

            'Cambio Stato.
            _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert

            'Resetto __codeConfezione.
            _codeConfezione = ""

            'Chiamo l'Evento_Load().
            SOSTITUTO_EVENTO_LOAD()

            'Cambio Testo del BottoneEsci.
            Me.[_bnAnnulla].Text = Localizzazione._DG("00170530")
            ' The two button captions use different keys on this path (00170530/00170531) than on
            ' the Insert path (00170532/00170533). Me_Closing tests the Inserisce caption, so
            ' these keys decide whether a later close asks for confirmation.
            Me.[_bnInserisce].Text = Localizzazione._DG("00170531")

            'Visualizzo il CodiceAzienda.
            _codAzienda = AppParameters.Azienda

          ElseIf _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert Then

            'Resetto __codeConfezione.
            _codeConfezione = ""

            'Chiamo l'Evento_Load().
            SOSTITUTO_EVENTO_LOAD()

            'Cambio Testo del BottoneEsci.
            Me.[_bnAnnulla].Text = Localizzazione._DG("00170532")
            ' Same reset as above, without a mode change. Because _codeConfezione was cleared
            ' first, a temporary package loaded earlier is not reloaded. A new code is derived
            ' from _artSingolo.CodArtFornitore instead.
            Me.[_bnInserisce].Text = Localizzazione._DG("00170533")

            'Visualizzo il CodiceAzienda.
            _codAzienda = AppParameters.Azienda

          End If

        Else '=False per rimanere nella Form.

          'Altrimenti è in modalità Annulla.
          Me.[_bnAnnulla].Text = Localizzazione._DG("00170534")

        End If

      Else

        ' The flag is set just before the close. _bnAnnulla_Click only writes it and does not read
        ' it.
        _isProvenienzaEsterna = True

        ' Close raises Me_Closing. CheckSomeTextIsNotEmpty returned False on this branch, so
        ' Me_Closing's condition is also False (if the fields are unchanged) and no confirmation
        ' appears.
        Me.Close()

      End If

    Catch Exception As Exception
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

  ''' <summary>
  ''' Resets the entry fields and then fills them according to _modConfezioni and _codeConfezione.
  ''' Callers must set both fields before calling it. If the mode is neither Update nor Insert, only
  ''' the reset below runs.
  ''' </summary>
  Private Sub SOSTITUTO_EVENTO_LOAD()

    Try

      ' _artSingolo must be set before this call. If it is Nothing, this line throws, the Catch
      ' reports it, and none of the later resets or loads run.
      Me._txtConfezione.Text = _artSingolo.Denominazione
      Me._txtGiacenza.Text = "0"
      Me._txtQtaInConfezione.Text = "0"
      Me._txtCodiceABarre.Text = ""
      ' These three boxes are made read-only, so the user cannot type into them.
      Me._txtConfezione.ReadOnly = True
      Me._txtValScontoMaggAcquisto.ReadOnly = True
      Me._txtValScontoMaggVendita.ReadOnly = True

      ' Example: mode Insert with _codeConfezione = "" takes the third branch and writes a new
      ' code into _txtCodConfFornitore. The same mode with a non-empty code takes the second
      ' branch and loads the temporary package instead. The non-short-circuit And calls
      ' _codeConfezione.Equals in both Insert tests, so _codeConfezione must not be Nothing.
      If _modConfezioni = _Enumerazioni.ModalityConfezioni.Update Then

        'Carico la confezione selezionata in Update tramite __codeConfezione.
        Confezione = GetConfezioneByCode(_codeConfezione)

      ElseIf _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert And Not _codeConfezione.Equals("") Then

        'Carico la confezione temporanea tramite __codeConfezione.
        Confezione = GetConfezioneTemporaneaByCode(_codeConfezione)

      ElseIf _modConfezioni = _Enumerazioni.ModalityConfezioni.Insert And _codeConfezione.Equals("") Then

        'In presenza di CodiceArticolo al Fornitore mi creo il Codice Confezione.
        OLD_FUNCTION.WriteTextValue(Me._txtCodConfFornitore, CreateCodConfFornitore(_artSingolo.CodArtFornitore))

      End If

    Catch Exception As Exception
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

  ''' <summary>
  ''' Detaches the TextChanged handlers of the discount, surcharge and price boxes, keeping the
  ''' handler on the box given as sender. While a handler is detached, setting that box's Text in
  ''' code no longer runs it. The handlers stay detached until they are added back with AddHandler.
  ''' Removing a handler that is not attached is a no-op in VB, so repeated calls do not throw.
  ''' </summary>
  Private Sub RemoveEventTextBoxExcept(Optional sender As Object = Nothing)

    Try

      ' With no sender, every listed handler is removed. This is the only branch that also
      ' detaches _txtQtaInConfezione_TextChanged.
      If IsNothing(sender) Then

        'sender is nothing
        RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
        RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
        RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
        RemoveHandler Me._txtQtaInConfezione.TextChanged, AddressOf _txtQtaInConfezione_TextChanged

      Else

        ' The cast requires sender to be a TextBox. Any other control type throws
        ' InvalidCastException, which the Catch reports, and no handler is removed. The match uses
        ' the control's Name, so renaming a box in the designer sends it to Case Else.
        Select Case CType(sender, TextBox).Name

          ' Each named case removes the handlers of the nine other price and discount boxes and
          ' keeps the sender's own. For example, a call from _txtScontoAcquisto leaves only
          ' ScontiMaggiorazioni_TextChanged on that box still attached.
          Case "_txtScontoAcquisto"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtAliqScontoAcquisto"
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtMaggAcquisto"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtAliqMaggAcquisto"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtScontoVendita"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtAliqScontoVendita"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtMaggVendita"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          Case "_txtAliqMaggVendita"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged

          ' The price boxes follow the same rule: a call from _txtPrezzoAcquisto keeps only its
          ' own Prezzo_TextChanged attached and detaches the other nine.
          Case "_txtPrezzoAcquisto"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

          Case "_txtPrezzoVendita"
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

          ' A TextBox with an unlisted name detaches all ten price and discount handlers, but
          ' _txtQtaInConfezione keeps its own.
          Case Else
            RemoveHandler Me._txtAliqScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqMaggAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtAliqScontoVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtScontoAcquisto.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged
            RemoveHandler Me._txtPrezzoAcquisto.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtPrezzoVendita.TextChanged, AddressOf Prezzo_TextChanged
            RemoveHandler Me._txtAliqMaggVendita.TextChanged, AddressOf ScontiMaggiorazioni_TextChanged

        End Select

      End If

    Catch Exception As Exception
      ' An exception part-way through leaves the handlers detached so far removed and the rest
      ' still attached.
      Msg.Err(GestioneErrori.TraceErr(Exception, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)

    End Try

  End Sub

#End Region

End Class
