' Lets the user load, edit and save a per-supplier layout for the order grid: check boxes pick
' which columns appear, and the paired _txtPLUS_ text boxes hold each column's position. Picking a
' supplier in _cmbFornitori sets _codFornitore, reads the stored layout through
' SP_NEW_ORDINI_SELECT_LAYOUT, copies it into the controls and calls enableControlliLayoutGriglia.
' The two save buttons read the same controls back into 39 parameters for
' SP_NEW_ORDINI_INSERT_LAYOUT, either for _codFornitore or for the code "TUTTI", then clear and
' disable the controls. Each handler opens its own connection and releases it in Finally.
Imports System.Data.SqlClient

Partial Public Class A191_New_Ordini_Operazioni
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Loads the saved layout of the supplier just selected into the layout controls, so the user
    ''' can edit it and then save it with one of the two buttons below.
    ''' </summary>
    Private Sub _cmbFornitori_selected(sender As Object, e As EventArgs) Handles _cmbFornitori.SelectedIndexChanged
        Dim Cn As SqlConnection
        Dim T1 As DataTable = New DataTable("TABELLA")


        Cn = New SqlConnection
        Try
            ' _listaFornitori is indexed in step with the combo items, so both must be kept in the
            ' same order. When the index is -1, _codFornitore keeps the previous supplier's code,
            ' and that code is what gets queried.
            If (_cmbFornitori.SelectedIndex > -1) Then
                _codFornitore = _listaFornitori(_cmbFornitori.SelectedIndex)
            End If

            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim _PARs(0) As SqlParameter
            _PARs(0) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            FillDataTableBySPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_SELECT_LAYOUT", _PARs, T1)

            ' Every returned row overwrites all the controls, so with several rows the last one
            ' wins. With no rows the loop does nothing and the controls keep whatever they showed
            ' before.
            For Each r As DataRow In T1.Rows

                ' CBool on a DBNull value throws InvalidCastException. The Catch below then
                ' reports it, leaving the controls filled only up to the failing column.
                _chk_CodArtforn.Checked = CBool(r("CODARTFORN"))
                ' Description and quantity are always forced on, whatever is stored. On save the
                ' quantity flag is always sent as True, while the description flag is sent from
                ' this check box.
                _chk_denominazione.Checked = True
                _chkQTA.Checked = True
                _chk_UDM.Checked = CBool(r("UDM"))
                _chk_PRZACQ.Checked = CBool(r("PRZACQ"))
                _chkRIGO.Checked = CBool(r("RIGO"))
                ' The stock check box is bound to the NOTE column, and the save handlers send it
                ' as @NOTE. Renaming either side breaks the round trip.
                _chkGiacenza.Checked = CBool(r("NOTE"))
                _chk_cliente.Checked = CBool(r("CLIENTE"))
                _chk_PrzVen.Checked = CBool(r("PRZVEN"))
                _chk_Automatico.Checked = CBool(r("AUTOMATICO"))
                _chk_KG.Checked = CBool(r("KG"))
                _chkCONF.Checked = CBool(r("CONF"))
                ' Read here as VENDITE but saved as @STATVEN and @posSTAVEN. The read and insert
                ' procedures use different names for this flag, and the pairing must be kept when
                ' editing either.
                _chk_vendite.Checked = CBool(r("VENDITE"))
                _chk_btnAna.Checked = CBool(r("BTNANA"))
                _chk_scontoValore.Checked = CBool(r("SCVALORE"))
                _chk_scontoPerc.Checked = CBool(r("SCPERC"))
                _chk_prezzoAcqNetto.Checked = CBool(r("PRZACQNETTO"))
                _chk_Multifornitori.Checked = CBool(r("ISMULTIFORNITORE"))
                _chkRIGOVENDITA.Checked = CBool(r("RIGOVENDITA"))


                ' CInt converts the stored position to an integer, and the assignment turns it
                ' back into text, so a stored 3 shows as "3". The save handlers parse these boxes
                ' again with CInt.
                _txtPLUS_posCodArtForn.Text = CInt(r("posCodArtForn"))
                _txtPLUS_posdenominazione.Text = CInt(r("posDenominazione"))
                _txtPLUS_posQTA.Text = CInt(r("posQTA"))
                _txtPLUS_posUDM.Text = CInt(r("posUDM"))
                _txtPLUS_posPRZACQ.Text = CInt(r("posPRZACQ"))
                _txtPLUS_posRIGO.Text = CInt(r("posRIGO"))
                _txtPLUS_posGIACENZA.Text = CInt(r("posGIACENZA"))
                _txtPLUS_posCliente.Text = CInt(r("posCliente"))
                _txtPLUS_posPRZVEN.Text = CInt(r("posPRZVEN"))
                _txtPLUS_posAutomatico.Text = CInt(r("posAutomatico"))
                _txtPLUS_PosKG.Text = CInt(r("PosKG"))
                _txtPLUS_posCONF.Text = CInt(r("posCONF"))
                _txtPLUS_posVENDITE.Text = CInt(r("posVENDITE"))
                _txtPLUS_posbtnAna.Text = CInt(r("posBTNANA"))
                _txtPLUS_scontoValore.Text = CInt(r("posSCVALORE"))
                _txtPLUS_scontoPerc.Text = CInt(r("posSCPERC"))
                _txtPLUS_prezzoAcqNetto.Text = CInt(r("posPRZACQNETTO"))
                _txtPLUS_MultiFornitori.Text = CInt(r("posISMULTIFORNITORE"))
                _txtPLUS_posRIGOVENDITA.Text = CInt(r("posRIGOVENDITA"))

            Next

            ' Runs even when no row was found, so the controls are usable with the leftover
            ' values.
            enableControlliLayoutGriglia()

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            ' KillConn runs on every path, including when Open or the procedure call failed.
            T1 = Nothing
            KillConn(Cn)
        End Try

    End Sub



    ''' <summary>
    ''' Saves the current layout controls as the layout of the single supplier whose code is held in
    ''' _codFornitore.
    ''' </summary>
    Private Sub _bnAssociaUnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAssociaAlFornitore.Click

        ' Blank text, no selection, or text that differs from the selected item is rejected. The
        ' code that gets saved is _codFornitore from the last selection, so it must match the
        ' supplier shown in the combo.
        If _cmbFornitori.Text.Trim = String.Empty OrElse _cmbFornitori.SelectedIndex = -1 OrElse _cmbFornitori.Text <> _cmbFornitori.GetItemText(_cmbFornitori.SelectedItem) Then
            Msg.Info("Valori non Consentiti!", True, 0)
            Exit Sub
        End If

        ' The user must confirm before anything is written. Answering no leaves the controls and
        ' the database untouched.
        If Not Msg.Question("L'impostazione scelta sarà associata al fornitore scelto,  CONTINUARE ?", True, 0) Then
            Exit Sub
        End If

        Dim Cn As SqlConnection
        Cn = New SqlConnection


        Try

            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            ' Indices 0 to 38 give 39 parameters. The list matches the one in
            ' _bnAssociaAllFornitori_Click one for one except the supplier code, so a new grid
            ' column has to be added there, here and in the read loop.
            Dim _PARs(38) As SqlParameter
            _PARs(0) = GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            _PARs(1) = GetPar__IN("@CODARTFORN", _chk_CodArtforn.Checked, SqlDbType.Bit, 0)
            _PARs(2) = GetPar__IN("@DESCR", _chk_denominazione.Checked, SqlDbType.Bit, 0)
            ' Always True, matching the quantity check box, which is forced on when a layout is
            ' loaded.
            _PARs(3) = GetPar__IN("@QTA", True, SqlDbType.Bit, 0)
            _PARs(4) = GetPar__IN("@UDM", _chk_UDM.Checked, SqlDbType.Bit, 0)
            _PARs(5) = GetPar__IN("@PRZACQ", _chk_PRZACQ.Checked, SqlDbType.Bit, 0)
            _PARs(6) = GetPar__IN("@RIGO", _chkRIGO.Checked, SqlDbType.Bit, 0)
            _PARs(7) = GetPar__IN("@NOTE", _chkGiacenza.Checked, SqlDbType.Bit, 0)
            _PARs(8) = GetPar__IN("@CLIENTE", _chk_cliente.Checked, SqlDbType.Bit, 0)
            _PARs(9) = GetPar__IN("@PRZVEN", _chk_PrzVen.Checked, SqlDbType.Bit, 0)
            _PARs(10) = GetPar__IN("@AUTOMATICO", _chk_Automatico.Checked, SqlDbType.Bit, 0)
            _PARs(11) = GetPar__IN("@KG", _chk_KG.Checked, SqlDbType.Bit, 0)
            _PARs(12) = GetPar__IN("@CONF", _chkCONF.Checked, SqlDbType.Bit, 0)

            ' Each position box is parsed with CInt before any database call. An empty box throws
            ' InvalidCastException, which the Catch reports, and nothing is saved.
            _PARs(13) = GetPar__IN("@posCodArtForn", CInt(_txtPLUS_posCodArtForn.Text), SqlDbType.Int, 0)
            _PARs(14) = GetPar__IN("@posdenominazione", CInt(_txtPLUS_posdenominazione.Text), SqlDbType.Int, 0)
            _PARs(15) = GetPar__IN("@posQTA", CInt(_txtPLUS_posQTA.Text), SqlDbType.Int, 0)
            _PARs(16) = GetPar__IN("@posUDM", CInt(_txtPLUS_posUDM.Text), SqlDbType.Int, 0)
            _PARs(17) = GetPar__IN("@posPRZACQ", CInt(_txtPLUS_posPRZACQ.Text), SqlDbType.Int, 0)
            _PARs(18) = GetPar__IN("@posRIGO", CInt(_txtPLUS_posRIGO.Text), SqlDbType.Int, 0)
            _PARs(19) = GetPar__IN("@posGIACENZA", CInt(_txtPLUS_posGIACENZA.Text), SqlDbType.Int, 0)
            _PARs(20) = GetPar__IN("@posCliente", CInt(_txtPLUS_posCliente.Text), SqlDbType.Int, 0)
            _PARs(21) = GetPar__IN("@posPRZVEN", CInt(_txtPLUS_posPRZVEN.Text), SqlDbType.Int, 0)
            _PARs(22) = GetPar__IN("@posAutomatico", CInt(_txtPLUS_posAutomatico.Text), SqlDbType.Int, 0)
            _PARs(23) = GetPar__IN("@PosKG", CInt(_txtPLUS_PosKG.Text), SqlDbType.Int, 0)
            _PARs(24) = GetPar__IN("@posCONF", CInt(_txtPLUS_posCONF.Text), SqlDbType.Int, 0)
            ' The sales flag goes out under these names, while the read procedure returns it as
            ' VENDITE and posVENDITE.
            _PARs(25) = GetPar__IN("@STATVEN", _chk_vendite.Checked, SqlDbType.Bit, 0)
            _PARs(26) = GetPar__IN("@posSTAVEN", CInt(_txtPLUS_posVENDITE.Text), SqlDbType.Int, 0)
            _PARs(27) = GetPar__IN("@BTNANA", _chk_btnAna.Checked, SqlDbType.Bit, 0)
            _PARs(28) = GetPar__IN("@posBTNANA", CInt(_txtPLUS_posbtnAna.Text), SqlDbType.Int, 0)
            _PARs(29) = GetPar__IN("@SCVAL", _chk_scontoValore.Checked, SqlDbType.Bit, 0)
            _PARs(30) = GetPar__IN("@posSCVAL", CInt(_txtPLUS_scontoValore.Text), SqlDbType.Int, 0)
            _PARs(31) = GetPar__IN("@SCPERC", _chk_scontoPerc.Checked, SqlDbType.Bit, 0)
            _PARs(32) = GetPar__IN("@posSCPERC", CInt(_txtPLUS_scontoPerc.Text), SqlDbType.Int, 0)
            _PARs(33) = GetPar__IN("@PRZACQNETTO", _chk_prezzoAcqNetto.Checked, SqlDbType.Bit, 0)
            _PARs(34) = GetPar__IN("@posPRZACQNETTO", CInt(_txtPLUS_prezzoAcqNetto.Text), SqlDbType.Int, 0)
            _PARs(35) = GetPar__IN("@ISMULTIFORNITORE", _chk_Multifornitori.Checked, SqlDbType.Bit, 0)
            _PARs(36) = GetPar__IN("@posISMULTIFORNITORE", CInt(_txtPLUS_MultiFornitori.Text), SqlDbType.Int, 0)
            _PARs(37) = GetPar__IN("@RIGOVENDITA", _chkRIGOVENDITA.Checked, SqlDbType.Bit, 0)
            _PARs(38) = GetPar__IN("@posRIGOVENDITA", CInt(_txtPLUS_posRIGOVENDITA.Text), SqlDbType.Int, 0)

            ' Nothing is passed as the transaction, so the call runs on the plain connection. The
            ' same insert procedure serves both the single-supplier save and the save for all
            ' suppliers.
            EseguiSPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_INSERT_LAYOUT", _PARs, 0)

            ' Runs only after the procedure returns without error, first clearing and then
            ' disabling the controls. If the call fails, the user's edits stay on screen.
            ripulisciControlliLayoutGriglia()
            disableControlliLayoutGriglia()
            Msg.Info("Impostazione Salvata !", True, 0)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Cn)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the current layout under the code "TUTTI" instead of a single supplier. The combo box
    ''' is not checked here because the selected supplier's code is not sent.
    ''' </summary>
    Private Sub _bnAssociaAllFornitori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnAssociaAllFornitori.Click

        If Not Msg.Question("L'impostazione scelta sarà associata a TUTTI I FORNITORI,  CONTINUARE ?", True, 0) Then
            Exit Sub
        End If

        Dim Cn As SqlConnection
        Cn = New SqlConnection


        Try

            Cn.ConnectionString = GestioneDB.CNS(0)
            Cn.Open()

            Dim _PARs(38) As SqlParameter
            ' The literal "TUTTI" takes the place of _codFornitore. Everything from index 1 on is
            ' built the same way as in the single-supplier handler.
            _PARs(0) = GetPar__IN("@codFornitore", "TUTTI", SqlDbType.NChar, 16)
            _PARs(1) = GetPar__IN("@CODARTFORN", _chk_CodArtforn.Checked, SqlDbType.Bit, 0)
            _PARs(2) = GetPar__IN("@DESCR", _chk_denominazione.Checked, SqlDbType.Bit, 0)
            _PARs(3) = GetPar__IN("@QTA", True, SqlDbType.Bit, 0)
            _PARs(4) = GetPar__IN("@UDM", _chk_UDM.Checked, SqlDbType.Bit, 0)
            _PARs(5) = GetPar__IN("@PRZACQ", _chk_PRZACQ.Checked, SqlDbType.Bit, 0)
            _PARs(6) = GetPar__IN("@RIGO", _chkRIGO.Checked, SqlDbType.Bit, 0)
            _PARs(7) = GetPar__IN("@NOTE", _chkGiacenza.Checked, SqlDbType.Bit, 0)
            _PARs(8) = GetPar__IN("@CLIENTE", _chk_cliente.Checked, SqlDbType.Bit, 0)
            _PARs(9) = GetPar__IN("@PRZVEN", _chk_PrzVen.Checked, SqlDbType.Bit, 0)
            _PARs(10) = GetPar__IN("@AUTOMATICO", _chk_Automatico.Checked, SqlDbType.Bit, 0)
            _PARs(11) = GetPar__IN("@KG", _chk_KG.Checked, SqlDbType.Bit, 0)
            _PARs(12) = GetPar__IN("@CONF", _chkCONF.Checked, SqlDbType.Bit, 0)

            _PARs(13) = GetPar__IN("@posCodArtForn", CInt(_txtPLUS_posCodArtForn.Text), SqlDbType.Int, 0)
            _PARs(14) = GetPar__IN("@posdenominazione", CInt(_txtPLUS_posdenominazione.Text), SqlDbType.Int, 0)
            _PARs(15) = GetPar__IN("@posQTA", CInt(_txtPLUS_posQTA.Text), SqlDbType.Int, 0)
            _PARs(16) = GetPar__IN("@posUDM", CInt(_txtPLUS_posUDM.Text), SqlDbType.Int, 0)
            _PARs(17) = GetPar__IN("@posPRZACQ", CInt(_txtPLUS_posPRZACQ.Text), SqlDbType.Int, 0)
            _PARs(18) = GetPar__IN("@posRIGO", CInt(_txtPLUS_posRIGO.Text), SqlDbType.Int, 0)
            _PARs(19) = GetPar__IN("@posGIACENZA", CInt(_txtPLUS_posGIACENZA.Text), SqlDbType.Int, 0)
            _PARs(20) = GetPar__IN("@posCliente", CInt(_txtPLUS_posCliente.Text), SqlDbType.Int, 0)
            _PARs(21) = GetPar__IN("@posPRZVEN", CInt(_txtPLUS_posPRZVEN.Text), SqlDbType.Int, 0)
            _PARs(22) = GetPar__IN("@posAutomatico", CInt(_txtPLUS_posAutomatico.Text), SqlDbType.Int, 0)
            _PARs(23) = GetPar__IN("@PosKG", CInt(_txtPLUS_PosKG.Text), SqlDbType.Int, 0)
            _PARs(24) = GetPar__IN("@posCONF", CInt(_txtPLUS_posCONF.Text), SqlDbType.Int, 0)
            _PARs(25) = GetPar__IN("@STATVEN", _chk_vendite.Checked, SqlDbType.Bit, 0)
            _PARs(26) = GetPar__IN("@posSTAVEN", CInt(_txtPLUS_posVENDITE.Text), SqlDbType.Int, 0)
            _PARs(27) = GetPar__IN("@BTNANA", _chk_btnAna.Checked, SqlDbType.Bit, 0)
            _PARs(28) = GetPar__IN("@posBTNANA", CInt(_txtPLUS_posbtnAna.Text), SqlDbType.Int, 0)
            _PARs(29) = GetPar__IN("@SCVAL", _chk_scontoValore.Checked, SqlDbType.Bit, 0)
            _PARs(30) = GetPar__IN("@posSCVAL", CInt(_txtPLUS_scontoValore.Text), SqlDbType.Int, 0)
            _PARs(31) = GetPar__IN("@SCPERC", _chk_scontoPerc.Checked, SqlDbType.Bit, 0)
            _PARs(32) = GetPar__IN("@posSCPERC", CInt(_txtPLUS_scontoPerc.Text), SqlDbType.Int, 0)
            _PARs(33) = GetPar__IN("@PRZACQNETTO", _chk_prezzoAcqNetto.Checked, SqlDbType.Bit, 0)
            _PARs(34) = GetPar__IN("@posPRZACQNETTO", CInt(_txtPLUS_prezzoAcqNetto.Text), SqlDbType.Int, 0)
            _PARs(35) = GetPar__IN("@ISMULTIFORNITORE", _chk_Multifornitori.Checked, SqlDbType.Bit, 0)
            _PARs(36) = GetPar__IN("@posISMULTIFORNITORE", CInt(_txtPLUS_MultiFornitori.Text), SqlDbType.Int, 0)
            _PARs(37) = GetPar__IN("@RIGOVENDITA", _chkRIGOVENDITA.Checked, SqlDbType.Bit, 0)
            _PARs(38) = GetPar__IN("@posRIGOVENDITA", CInt(_txtPLUS_posRIGOVENDITA.Text), SqlDbType.Int, 0)

            ' Gives the same result as the single-supplier save except for the code sent. An
            ' invalid position box stops the save before this call.
            EseguiSPInTransazione(Cn, Nothing, "SP_NEW_ORDINI_INSERT_LAYOUT", _PARs, 0)

            ripulisciControlliLayoutGriglia()
            disableControlliLayoutGriglia()
            Msg.Info("Impostazione Salvata !", True, 0)


        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            KillConn(Cn)
        End Try

    End Sub

End Class
