' Lets the form choose which archive the statistics read from, and attaches or detaches the
' workstation's second archive to match that choice. The combo's change handler records an index:
' 0 for P, 1 for D and 2 for T. It then calls gestioneStatiArchivi, which attaches the archive
' through CollegamentoArchivi, or detaches it when the user returns to P. The shared field
' _archivioDipendentiRaggiunto is 0 when the archive is not reached, 1 when it was already
' attached and 2 when this form attached it. Three label clicks made in order step _sequenzaRapida
' toward T and then D.
#Region "Imports"
Imports Retail.StampeDB
Imports Retail.StampeCOMMON
Imports Retail.DBG_COMMON

#End Region

Partial Public Class A091_StampeStatistiche
    Inherits System.Windows.Forms.Form

#Region "Controls"

#End Region

#Region "Stampe Statistiche Load"
    Private Sub A091_StampeStatistiche_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            gestioneComboListaArchivi(ItemsListaArchivi.P)

            ' The handler is added only after the combo is bound and set to P, so the initial
            ' binding does not run the attach logic.
            AddHandler _cmbTipoArchivio.SelectedValueChanged, AddressOf _cmbTipoArchivio_SelectedValueChanged
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub gestioneComboListaArchivi(selectedValue As ItemsListaArchivi)

        Try
            Dim listaArchivi As New Dictionary(Of ItemsListaArchivi, String)

            For Each element As ItemsListaArchivi In [Enum].GetValues(GetType(ItemsListaArchivi))
                ' Without the AUTOCONSUMO permission the list holds only P, so neither D nor T can
                ' be chosen.
                If Operatore._permessi.AUTOCONSUMO OrElse element = ItemsListaArchivi.P Then _
                    listaArchivi.Add(element, (eDocumentoLoader.descrizioneEnumerazione(element)))
            Next

            With _cmbTipoArchivio
                .DisplayMember = "Value"
                .ValueMember = "Key"
                .DataSource = New BindingSource(listaArchivi, Nothing)
                ' The DataSource is set before SelectedValue, which matches the enum key because
                ' ValueMember is "Key".
                .SelectedValue = selectedValue
            End With

        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Private Sub _cmbTipoArchivio_SelectedValueChanged(sender As Object, e As EventArgs)
        Try
            Dim selTipoArchivio As Object = (CType(sender, ComboBox)).SelectedValue

            ' For T and D the archive index is recorded and the archive attached; _sequenzaRapida
            ' and the label text keep their values.
            If selTipoArchivio = ItemsListaArchivi.T Then
                _tipoArchivioSelezionato = 2
                gestioneStatiArchivi()
            ElseIf selTipoArchivio = ItemsListaArchivi.D Then
                _tipoArchivioSelezionato = 1
                gestioneStatiArchivi()
            ElseIf selTipoArchivio = ItemsListaArchivi.P Then
                _tipoArchivioSelezionato = 0
                _sequenzaRapida = 0
                _lblBoxMinFi.Text = Localizzazione._DG("00640522")
                gestioneStatiArchivi()
            End If
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Selecting P only undoes an attach made here; an archive already attached elsewhere (state 1)
    ''' is left attached.
    ''' </summary>
    Private Sub gestioneStatiArchivi()

        Try

            Select Case _tipoArchivioSelezionato

                Case 0
                    If _archivioDipendentiRaggiunto = 2 Then
                        INFOSEC_SwitchAttachDetach(AppParameters.Postazione)
                        _archivioDipendentiRaggiunto = 0
                    End If
                    Return
                Case 1, 2
                    ' An archive reached already keeps its state, so one attached here (state 2) is
                    ' still detached when going back to the main archive.
                    If _archivioDipendentiRaggiunto = 0 Then CollegamentoArchivi()
                    If _archivioDipendentiRaggiunto = 0 Then
                        ' Setting P fires the change handler again; state 0 then makes case 0
                        ' return with nothing to detach.
                        _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
                        Msg.Info("Archivio Consumo Dipendenti non raggiungibile!" & vbCrLf & "Verrà analizzato solo l'archivio Principale.", True, 0)
                    End If
            End Select

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    Private Sub CollegamentoArchivi()

        Try
            _archivioDipendentiRaggiunto = 0
            ' An archive that is already attached counts as reached, but is marked 1 so that it is
            ' never detached later.
            If INFOSEC_GetAttachState(AppParameters.Postazione) Then
                _archivioDipendentiRaggiunto = 1
            ElseIf INFOSEC_SwitchAttachDetach(AppParameters.Postazione) Then
                _archivioDipendentiRaggiunto = 2
            End If
            ' The attach state is read again, so a switch that did not leave the archive attached
            ' ends at 0.
            If Not INFOSEC_GetAttachState(AppParameters.Postazione) Then
                _archivioDipendentiRaggiunto = 0
                Return
            End If
        Catch ex As Exception
            'fallito il collegamento di archivio
            _archivioDipendentiRaggiunto = 0
            ' The error is only traced, with no message shown; state 0 lets gestioneStatiArchivi
            ' fall back to P and inform the user.
            GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' First step of the click sequence: 0 becomes 1. Clicking out of order selects P, whose
    ''' handler resets the sequence to 0 when the selection changes.
    ''' </summary>
    Private Sub _lblAnalizzaDalla_Click(sender As Object, e As EventArgs) _
      Handles _lblAnalizzaDalla.Click

        If Not Operatore._permessi.AUTOCONSUMO Then Return

        If _sequenzaRapida = 0 Then
            _sequenzaRapida = 1
        Else
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
        End If
    End Sub

    ''' <summary>
    ''' Second step: at 1 the label text changes and T is selected. If T cannot be reached, the
    ''' fallback to P restores the label and sets the sequence back to 0.
    ''' </summary>
    Private Sub _lblAlla_Click(sender As Object, e As EventArgs) _
      Handles _lblAlla.Click

        If Not Operatore._permessi.AUTOCONSUMO Then Return

        If _sequenzaRapida = 1 Then
            _sequenzaRapida = 2
            _lblBoxMinFi.Text = Localizzazione._DG("00640523")
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.T
        Else
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
        End If
    End Sub

    Private Sub _lblAzienda_Click(sender As Object, e As EventArgs) Handles _lblAzienda.Click

        If Not Operatore._permessi.AUTOCONSUMO Then Return

        ' Third step: only at 2, after the previous label switched to T, does this click select D.
        ' _sequenzaRapida stays at 2, so a later click here selects D again.
        If _sequenzaRapida = 2 Then
            _lblBoxMinFi.Text = Localizzazione._DG("00640525")
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.D
        Else
            _cmbTipoArchivio.SelectedValue = ItemsListaArchivi.P
        End If

    End Sub


End Class
