' Stores the serial-port and output settings of a register device for a workstation, and manages
' which categories are assigned to each register for receipts, pre-bills, prospects, secondary
' information and orders. The three record helpers take a command and transaction from their
' caller, fill stored-procedure parameters from the form's controls, and rethrow errors so the
' caller can report them and skip the commit. The category handlers open their own connection from
' CNS for each action. They call a procedure keyed by _codicePostazione and usually by the port
' text of the register selected in _lsvRegCassa, then reload the summary lists. Most write actions
' run only while _inAggiornamento is True, and the Finally block of every handler closes the
' connection through KillConn.
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Partial Public Class A080_DispositiviStampa
    Inherits System.Windows.Forms.Form

#Region " REGISTRATORI "
    ''' <summary>
    ''' Builds the insert call for one register of the given workstation from the current control
    ''' values. The caller owns the open connection and transaction and decides whether to commit.
    ''' </summary>
    Private Sub InserisciRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction)
        Try
            With cmd
                ' The same command object may already carry parameters from an earlier call.
                ' Clearing them first keeps stale or duplicate names from being sent.
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_INSERT"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            AddParameter(cmd, "@nomemisuratore", ParameterDirection.Input, _cmbTipoMisuratore.Text, SqlDbType.NVarChar, 100)

            ' For the EPSON FPMATE model, @velocita carries the number of the checked register
            ' radio button instead of the speed text box. For example, with _rdbNumReg3 checked
            ' the value is "3", and with none of buttons 2–4 checked it is "1". The value goes out
            ' as a string typed Int, so it relies on numeric text.
            Dim VelocitaModello As String = _TxtVelocita.Text
            If (_cmbTipoMisuratore.Text = "EPSON FPMATE") Then
                If _rdbNumReg2.Checked Then
                    VelocitaModello = "2"
                ElseIf _rdbNumReg3.Checked Then
                    VelocitaModello = "3"
                ElseIf _rdbNumReg4.Checked Then
                    VelocitaModello = "4"
                Else
                    VelocitaModello = "1"
                End If
            End If

            AddParameter(cmd, "@velocita", ParameterDirection.Input, VelocitaModello, SqlDbType.Int)
            ' Parity is sent as a single fixed character, so only the first position of the text
            ' matters to the NChar(1) column.
            AddParameter(cmd, "@parita", ParameterDirection.Input, _TxtParita.Text, SqlDbType.NChar, 1)
            AddParameter(cmd, "@dato", ParameterDirection.Input, _TxtDato.Text, SqlDbType.Int)
            AddParameter(cmd, "@stop", ParameterDirection.Input, _TxtStop.Text, SqlDbType.Int)
            AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _CmbPorta.Text, SqlDbType.NVarChar, 50)

            ' With neither flow radio button 02 nor 03 checked, the flow control stays "NESSUNO".
            Dim Flusso As String = "NESSUNO"
            If _rdbFlusso02.Checked Then
                Flusso = "HARDWARE"
            ElseIf _rdbFlusso03.Checked Then
                Flusso = "XON/OFF"
            End If
            AddParameter(cmd, "@flusso", ParameterDirection.Input, Flusso, SqlDbType.NVarChar, 50)

            AddParameter(cmd, "@scnofisc", ParameterDirection.Input, _ChkScNoFisc.Checked, SqlDbType.Bit)

            ' The path comes from a different control depending on the model. Both system-printer
            ' models take the chosen printer name, XONXOFF takes the subtype combo, and every
            ' other model uses the free path text box.
            Dim Percorso As String = _TxtPercorso.Text
            If (_cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA") Or (_cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA CM") Then
                Percorso = _cmbStampantiDiSistema.Text
            ElseIf _cmbTipoMisuratore.Text = "XONXOFF" Then
                Percorso = _cmbSottotipoMisuratore.Text
            End If
            AddParameter(cmd, "@percorso", ParameterDirection.Input, Percorso, SqlDbType.NVarChar, 255)

            ' Roll width is binary: 80 when the 80 mm option is checked, otherwise 56, whatever
            ' else is selected.
            If _rdb80mm.Checked Then
                AddParameter(cmd, "@rullo", ParameterDirection.Input, 80, SqlDbType.Int)
            Else
                AddParameter(cmd, "@rullo", ParameterDirection.Input, 56, SqlDbType.Int)
            End If

            ' Integer.Parse throws on empty or non-numeric text. That happens before
            ' ExecuteNonQuery, so the exception reaches the Catch and nothing is written by this
            ' call. The row count is typed TinyInt, so it has to fit in 0–255.
            AddParameter(cmd, "@displaysize", ParameterDirection.Input, Integer.Parse(_txtDisplaySize.Text), SqlDbType.Int)
            AddParameter(cmd, "@displayrighe", ParameterDirection.Input, Integer.Parse(_txtDisplayRighe.Text), SqlDbType.TinyInt)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The caller reports the error and does not commit the transaction.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the insert parameter by parameter and adds the port shown on the selected register
    ''' item as the previous port. This lets the procedure locate the existing row even when the
    ''' port combo has been changed.
    ''' </summary>
    Private Sub AggiornaRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction)
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_UPDATE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            AddParameter(cmd, "@nomemisuratore", ParameterDirection.Input, _cmbTipoMisuratore.Text, SqlDbType.NVarChar, 100)

            Dim VelocitaModello As String = _TxtVelocita.Text
            If (_cmbTipoMisuratore.Text = "EPSON FPMATE") Then
                If _rdbNumReg2.Checked Then
                    VelocitaModello = "2"
                ElseIf _rdbNumReg3.Checked Then
                    VelocitaModello = "3"
                ElseIf _rdbNumReg4.Checked Then
                    VelocitaModello = "4"
                Else
                    VelocitaModello = "1"
                End If
            End If

            AddParameter(cmd, "@velocita", ParameterDirection.Input, VelocitaModello, SqlDbType.Int)
            AddParameter(cmd, "@parita", ParameterDirection.Input, _TxtParita.Text, SqlDbType.NChar, 1)
            AddParameter(cmd, "@dato", ParameterDirection.Input, _TxtDato.Text, SqlDbType.Int)
            AddParameter(cmd, "@stop", ParameterDirection.Input, _TxtStop.Text, SqlDbType.Int)
            AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _CmbPorta.Text, SqlDbType.NVarChar, 50)

            Dim Flusso As String = "NESSUNO"
            If _rdbFlusso02.Checked Then
                Flusso = "HARDWARE"
            ElseIf _rdbFlusso03.Checked Then
                Flusso = "XON/OFF"
            End If
            AddParameter(cmd, "@flusso", ParameterDirection.Input, Flusso, SqlDbType.NVarChar, 50)

            AddParameter(cmd, "@scnofisc", ParameterDirection.Input, _ChkScNoFisc.Checked, SqlDbType.Bit)

            Dim Percorso As String = _TxtPercorso.Text
            If (_cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA") Or (_cmbTipoMisuratore.Text = "STAMPANTE DI SISTEMA CM") Then
                Percorso = _cmbStampantiDiSistema.Text
            ElseIf _cmbTipoMisuratore.Text = "XONXOFF" Then
                Percorso = _cmbSottotipoMisuratore.Text
            End If
            AddParameter(cmd, "@percorso", ParameterDirection.Input, Percorso, SqlDbType.NVarChar, 255)

            If _rdb80mm.Checked Then
                AddParameter(cmd, "@rullo", ParameterDirection.Input, 80, SqlDbType.Int)
            Else
                AddParameter(cmd, "@rullo", ParameterDirection.Input, 56, SqlDbType.Int)
            End If
            AddParameter(cmd, "@displaysize", ParameterDirection.Input, Integer.Parse(_txtDisplaySize.Text), SqlDbType.Int)
            AddParameter(cmd, "@displayrighe", ParameterDirection.Input, Integer.Parse(_txtDisplayRighe.Text), SqlDbType.TinyInt)
            ' Needs a selected item in _lsvRegCassa; SelectedItems(0) throws when the selection is
            ' empty.
            AddParameter(cmd, "@nomeportaprecedente", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The caller reports the error and does not commit the transaction.
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the selected register only in edit mode and after the user confirms. After the
    ''' commit it clears the register fields, leaves edit mode, refreshes visible controls and
    ''' reloads the workstation summary.
    ''' </summary>
    Private Sub _bnElimina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnElimina.Click
        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            If _inAggiornamento = True Then
                If Msg.Conf(Localizzazione._DG("00500007"), "Conferma", "", True) = Windows.Forms.DialogResult.Yes Then
                    ' The transaction wraps the single delete call. If that call throws, Commit is
                    ' never reached and the error goes to the Catch below.
                    Dim trans As SqlClient.SqlTransaction = cn.BeginTransaction(IsolationLevel.ReadUncommitted)
                    cmd = cn.CreateCommand

                    Me.EliminaRegistratorePostazione(_codicePostazione, cmd, trans)

                    trans.Commit()

                    ' The UI reset runs only after a successful commit, so the lists are never
                    ' reloaded for a delete that failed.
                    RipulisciDatiRegistratori()
                    setModalita(False)
                    VisualizzaOggettiNecessari()
                    CaricaListaRiepilogo(_txtCodicePostazione.Text)

                    '*** Disattivazione comandi
                    _btnDefault.Enabled = False

                    ' The add-all buttons act on the register selected in _lsvRegCassa. After the
                    ' delete they are disabled together with the default button.
                    _btnAggiungiATutteCategorieLibere.Enabled = False
                    _btnAggiungiATutteCategorieLiberePreconto.Enabled = False
                    _btnAggiungiATutteCategorieLibereProspetto.Enabled = False
                    _btnAggiungiATutteCategorieLibereInfoSec.Enabled = False
                    _btnAggiungiATutteCategorieLibereComande.Enabled = False
                    _btnAggiungiATutteCategorieLibereComandeRisto.Enabled = False

                End If
            End If

        Catch ex As Exception
            ' Any failure, including a refused confirmation path that throws, is traced and shown.
            ' The Finally closes the connection whether or not the transaction committed.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the register identified by the workstation code plus the port text of the selected
    ''' _lsvRegCassa item, inside the caller's transaction.
    ''' </summary>
    Private Sub EliminaRegistratorePostazione(ByVal postazione As String, ByVal cmd As SqlClient.SqlCommand, ByVal trans As SqlClient.SqlTransaction)
        Try
            With cmd
                .Parameters.Clear()
                .Transaction = trans
                .CommandText = "SP_REGISTRATORI_DATI_MISURATORE_DELETE"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, postazione, SqlDbType.NChar, 10)
            AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)

            cmd.ExecuteNonQuery()

        Catch ex As Exception
            ' The caller reports the error and does not commit the transaction.
            Throw
        End Try
    End Sub

#End Region

#Region " ASSEGNAZIONE CATEGORIE "

    ''' <summary>
    ''' One handler serves all five document-type radio buttons. Each group's list, add/remove
    ''' buttons and color label are visible only while its radio button is checked. The handler
    ''' fires for both the unchecked and the checked button, and the result depends only on the
    ''' final checked states. The orders group uses a DataGridView instead of a ListView.
    ''' </summary>
    Private Sub ShifterPerAssociazioneCategorie(ByVal sender As Object, ByVal e As System.EventArgs) Handles _rdbScontrini.CheckedChanged, _rdbPreconti.CheckedChanged, _rdbProspetti.CheckedChanged, _rdbInfoSecondarie.CheckedChanged, _rdbComande.CheckedChanged

        'VISIBILITA'
        _lsvCategorieRegistratori.Visible = _rdbScontrini.Checked
        _btnAggiungiATutteCategorieLibere.Visible = _rdbScontrini.Checked
        _btnRimuoviTutteCategorie.Visible = _rdbScontrini.Checked
        _lblGiallo.Visible = _rdbScontrini.Checked

        _lsvCategoriePreconti.Visible = _rdbPreconti.Checked
        _btnAggiungiATutteCategorieLiberePreconto.Visible = _rdbPreconti.Checked
        _btnRimuoviTutteCategoriePreconto.Visible = _rdbPreconti.Checked
        _lblRosso.Visible = _rdbPreconti.Checked

        _lsvCategorieProspetti.Visible = _rdbProspetti.Checked
        _btnAggiungiATutteCategorieLibereProspetto.Visible = _rdbProspetti.Checked
        _btnRimuoviTutteCategorieProspetto.Visible = _rdbProspetti.Checked
        _lblVerde.Visible = _rdbProspetti.Checked

        _lsvCategorieInfoSec.Visible = _rdbInfoSecondarie.Checked
        _btnAggiungiATutteCategorieLibereInfoSec.Visible = _rdbInfoSecondarie.Checked
        _btnRimuoviTutteCategorieInfoSec.Visible = _rdbInfoSecondarie.Checked
        _lblCeleste.Visible = _rdbInfoSecondarie.Checked

        _dgvCategorieComande.Visible = _rdbComande.Checked
        _btnAggiungiATutteCategorieLibereComande.Visible = _rdbComande.Checked
        _btnRimuoviTutteCategorieComande.Visible = _rdbComande.Checked
        _lblViola.Visible = _rdbComande.Checked

    End Sub

    ''' <summary>
    ''' Fills the register category summary for a workstation. The second column is blanked when the
    ''' first column repeats the previous row's value. For example, rows (A,x), (A,y), (B,z) display
    ''' x, "", z. Only consecutive repeats are blanked, so the grouping depends on the order the
    ''' procedure returns.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategorieRegistratori(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            cmd = cn.CreateCommand

            '*** IMPOSTO LA PROCEDURA DA UTILIZZARE
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_REGISTRATORI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            ' When restorePosition is set, the top visible item is saved before Clear and restored
            ' after loading, so the list does not jump back to the top after a click.
            If restorePosition Then _lsvCategorieRegistratori.SAVE_TriggerLastTopItemPosition()
            _lsvCategorieRegistratori.Items.Clear()
            Dim _LastCodiceRegistratore As String = ""

            Do While dr.Read

                Dim lbl As New ListViewItem
                lbl.SubItems(0).Text = dr(0).ToString
                If _LastCodiceRegistratore = dr(0).ToString Then
                    lbl.SubItems.Add("")
                Else
                    _LastCodiceRegistratore = dr(0).ToString
                    lbl.SubItems.Add(dr(1).ToString)
                End If
                lbl.SubItems.Add(dr(2).ToString)
                ' The fourth column holds the register port that the click handler compares with
                ' the selected register to choose between add and remove.
                lbl.SubItems.Add(dr(3).ToString) 'PORTA REGISTRATORE

                _lsvCategorieRegistratori.Items.Add(lbl)
            Loop
            dr.Close()

            If restorePosition Then _lsvCategorieRegistratori.RESTORE_TriggerLastTopItemPosition()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' In edit mode, asks the procedure to assign every free category to the selected register,
    ''' passing the global multiple-register setting as a bit. It then reloads all five summaries.
    ''' </summary>
    Private Sub _btnAggiungiATutteCategorieLibere_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnAggiungiATutteCategorieLibere.Click

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            If _inAggiornamento = True Then
                cmd = cn.CreateCommand

                '*** IMPOSTO LA PROCEDURA DA UTILIZZARE
                With cmd
                    .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_REGISTRATORI_ALL_FREE"
                    .CommandType = CommandType.StoredProcedure
                End With

                AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                ' The procedure receives the global setting as is; whether more than one register
                ' may own a category is decided inside it.
                AddParameter(cmd, "@consentiPiùMisFis", ParameterDirection.Input, _VG_REGISTRATORI_consentiPiùMisFis, SqlDbType.Bit)

                cmd.ExecuteNonQuery()

#Region " Ricaricamento categorie "
                Me.CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
                Me.CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
                Me.CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
                Me.CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
                Me.CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)
#End Region

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Unlike the add-all button, this runs whether or not the form is in edit mode. It passes only
    ''' the workstation code, not a selected register.
    ''' </summary>
    Private Sub _btnRimuoviTutteCategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _btnRimuoviTutteCategorie.Click

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try

            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            cmd = cn.CreateCommand

            '*** IMPOSTO LA PROCEDURA DA UTILIZZARE
            With cmd
                .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI_ALL"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)

            cmd.ExecuteNonQuery()

            ' All five summaries are reloaded after the delete without restoring scroll position.
            Me.CaricaListaRiepilogoCategorieRegistratori(_codicePostazione)
            Me.CaricaListaRiepilogoCategorieProspetti(_codicePostazione)
            Me.CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione)
            Me.CaricaListaRiepilogoCategoriePreconti(_codicePostazione)
            Me.CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try

    End Sub

    ''' <summary>
    ''' A click toggles the clicked category. In edit mode, a row whose port differs from the
    ''' selected register is added to that register, and a row whose port equals it is removed. For
    ''' example, with COM1 selected, clicking a row showing COM2 or no port inserts it for COM1,
    ''' while a row showing COM1 deletes it. Outside edit mode a click always removes the category
    ''' from the register named in the row.
    ''' </summary>
    Private Sub _lsvCategorieRegistratori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _lsvCategorieRegistratori.Click

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing
        Dim nrCat As String
        Dim nomeReg As String

        Try

            If _lsvCategorieRegistratori.SelectedIndices.Count > 0 Then

                nrCat = _lsvCategorieRegistratori.SelectedItems(0).Text
                nomeReg = _lsvCategorieRegistratori.SelectedItems.Item(0).SubItems(3).Text

                If IsNothing(cn) Then cn = New SqlClient.SqlConnection
                cn.ConnectionString = CNS
                cn.Open()

                cmd = cn.CreateCommand

                '*** IMPOSTO LA PROCEDURA DA UTILIZZARE
                If _inAggiornamento Then

                    If nomeReg <> _lsvRegCassa.SelectedItems(0).Text Then 'AGGIUNTA CATEGORIA A REGISTRATORE
                        ' Mid$ takes the first six characters and returns a shorter string when
                        ' the text is shorter, so no exception is raised here. A selected register
                        ' whose second column starts with "S.D.S." gets a message instead of the
                        ' insert.
                        If Mid$(_lsvRegCassa.SelectedItems(0).SubItems(1).Text, 1, 6) = "S.D.S." Then
                            Msg.Info(Localizzazione._DG("00500515") + vbCrLf + Localizzazione._DG("00500516"), True)
                        Else
                            With cmd
                                .CommandText = "SP_REGISTRATORI_INSERT_CATEGORIE_REGISTRATORI"
                                .CommandType = CommandType.StoredProcedure
                            End With

                            AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                            AddParameter(cmd, "@nomeporta", ParameterDirection.Input, _lsvRegCassa.SelectedItems(0).Text, SqlDbType.NVarChar, 50)
                            AddParameter(cmd, "@codcategoria", ParameterDirection.Input, nrCat, SqlDbType.NChar, 16)
                            AddParameter(cmd, "@consentiPiùMisFis", ParameterDirection.Input, _VG_REGISTRATORI_consentiPiùMisFis, SqlDbType.Bit)

                            cmd.ExecuteNonQuery()
                        End If

                    Else 'RIMOZIONE CATEGORIA A REGISTRATORE
                        With cmd
                            .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI"
                            .CommandType = CommandType.StoredProcedure
                        End With

                        AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                        ' The removal uses the port read from the clicked row, which in this
                        ' branch equals the selected register's port.
                        AddParameter(cmd, "@nomeporta", ParameterDirection.Input, nomeReg, SqlDbType.NVarChar, 50)
                        AddParameter(cmd, "@codcategoria", ParameterDirection.Input, nrCat, SqlDbType.NChar, 16)

                        cmd.ExecuteNonQuery()

                    End If

                Else

                    ' This branch does not read _lsvRegCassa, so removal works even when no
                    ' register is selected.
                    With cmd
                        .CommandText = "SP_REGISTRATORI_DELETE_CATEGORIE_REGISTRATORI"
                        .CommandType = CommandType.StoredProcedure
                    End With

                    AddParameter(cmd, "@codpostazione", ParameterDirection.Input, _codicePostazione, SqlDbType.NChar, 10)
                    AddParameter(cmd, "@nomeporta", ParameterDirection.Input, nomeReg, SqlDbType.NVarChar, 50)
                    AddParameter(cmd, "@codcategoria", ParameterDirection.Input, nrCat, SqlDbType.NChar, 16)

                    cmd.ExecuteNonQuery()

                End If

#Region " Ricaricamento categorie "
                ' All five lists are reloaded with restorePosition True, so each keeps its scroll
                ' position after the toggle.
                Me.CaricaListaRiepilogoCategorieRegistratori(_codicePostazione, True)
                Me.CaricaListaRiepilogoCategorieProspetti(_codicePostazione, True)
                Me.CaricaListaRiepilogoCategorieInformazioniSecondarie(_codicePostazione, True)
                Me.CaricaListaRiepilogoCategoriePreconti(_codicePostazione, True)
                Me.CaricaListaRiepilogoCategorieComandeDGV(_codicePostazione, True)
#End Region

            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Same loading and column-blanking logic as the register summary, applied to the pre-bill
    ''' categories list.
    ''' </summary>
    Private Sub CaricaListaRiepilogoCategoriePreconti(ByVal codpostazione As String, Optional ByVal restorePosition As Boolean = False)

        Dim cn As New SqlClient.SqlConnection
        Dim cmd As SqlClient.SqlCommand = Nothing

        Try
            If IsNothing(cn) Then cn = New SqlClient.SqlConnection
            cn.ConnectionString = CNS
            cn.Open()

            cmd = cn.CreateCommand

            '*** IMPOSTO LA PROCEDURA DA UTILIZZARE
            With cmd
                .CommandText = "SP_REGISTRATORI_SELECT_CATEGORIE_PRECONTI"
                .CommandType = CommandType.StoredProcedure
            End With

            AddParameter(cmd, "@CODPOSTAZIONE", ParameterDirection.Input, codpostazione, SqlDbType.NChar, 10)

            Dim dr As SqlClient.SqlDataReader = cmd.ExecuteReader()

            If restorePosition Then _lsvCategoriePreconti.SAVE_TriggerLastTopItemPosition()
            _lsvCategoriePreconti.Items.Clear()
            Dim _LastCodiceRegistratore As String = ""

            Do While dr.Read
                Dim lbl As New ListViewItem
                lbl.SubItems(0).Text = dr(0).ToString
                If _LastCodiceRegistratore = dr(0).ToString Then
                    lbl.SubItems.Add("")
                Else
                    _LastCodiceRegistratore = dr(0).ToString
                    lbl.SubItems.Add(dr(1).ToString)
                End If
                lbl.SubItems.Add(dr(2).ToString)
                lbl.SubItems.Add(dr(3).ToString)

                _lsvCategoriePreconti.Items.Add(lbl)
            Loop
            ' The reader is closed before the position is restored; on an exception the connection
            ' is closed by KillConn in the Finally.
            dr.Close()

            If restorePosition Then _lsvCategoriePreconti.RESTORE_TriggerLastTopItemPosition()

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True)
        Finally
            KillConn(cn)
        End Try

    End Sub

#End Region

End Class
