' Bookings are handled as one header record in _ImpegniQueen and a matrix of object rows in
' _ImpegniOggettiQueen. A search confirmation loads both, EXCELSIOR_IMPEGNI_AGGIORNA_DATI copies
' the header dates and state onto each live row and computes its total, and the insert and delete
' handlers write header and rows in one transaction. After a save or delete, the handlers reset
' both to a blank booking with the current date range and reload the map. The link helpers run
' stored procedures on their own connections. The planning grid turns per-day state codes into
' coloured images.
Imports System.Data.SqlClient
Imports Retail.GestioneDB

Partial Public Class Z130_EXCELSIOR_Console
    Inherits System.Windows.Forms.UserControl


    'GESTIONE IMPEGNI
    Private Sub LINK_INSERT_IDRIGA(idimpegno As String, idimpegnooggetto As String, idriga As Integer)
        ' Each link helper opens its own connection from the first connection string and passes
        ' Nothing as the transaction argument, so its stored procedure runs apart from the save
        ' transactions of the click handlers; errors are shown through Msg.Err and not rethrown,
        ' so callers cannot tell that a call failed.
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            ' Dim p(2) declares three elements, indices 0 to 2, one for each stored-procedure
            ' parameter; booking IDs are sent as NVarChar of length 16.
            Dim p(2) As SqlParameter
            p(0) = GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            p(2) = GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z5_BELMEVEL_LINK_IMPEGNI_OGGETTI_CONTI_INSERT_IDRIGA", p, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the same three parameters as LINK_INSERT_IDRIGA; only the stored procedure differs.
    ''' </summary>
    Private Sub LINK_SET_SYNC_IDRIGA(idimpegno As String, idimpegnooggetto As String, idriga As Integer)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim p(2) As SqlParameter
            p(0) = GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(1) = GetPar__IN("@IDIMPEGNOOGGETTO", idimpegnooggetto, SqlDbType.NVarChar, 16)
            p(2) = GetPar__IN("@IDRIGA", idriga, SqlDbType.Int, 0)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z5_BELMEVEL_LINK_IMPEGNI_OGGETTI_CONTI_SET_SYNC_IDRIGA", p, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub
    ''' <summary>
    ''' Scoped by account id, booking id and the workstation code from AppParameters.Postazione,
    ''' sent as NChar of length 10.
    ''' </summary>
    Private Sub LINK_DELETE_UNSYNC(idconto As Integer, idimpegno As String)
        Dim cn As New SqlConnection
        Try
            cn.ConnectionString = GestioneDB.CNS(0)
            cn.Open()
            Dim p(2) As SqlParameter
            p(0) = GetPar__IN("@IDCONTO", idconto, SqlDbType.Int, 0)
            p(1) = GetPar__IN("@IDIMPEGNO", idimpegno, SqlDbType.NVarChar, 16)
            p(2) = GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)

            GestioneDB.EseguiSPInTransazione(cn, Nothing, "Z5_BELMEVEL_LINK_IMPEGNI_OGGETTI_CONTI_DELETE_UNSYNC", p, 0)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        Finally
            GestioneDB.KillConn(cn)
        End Try
    End Sub

    'Metodo per Aggiornamento Dati Impegni
    Private Sub EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
        Try
            With Me
                ' A blank ID after Trim marks a booking not yet saved; only then are the defaults
                ' written (generic customer, state 4, nothing paid, no deposit, empty receipt
                ' code), while saved bookings keep their stored values.
                If ._ImpegniQueen.ID.Trim = "" Then
                    ._ImpegniQueen.Item("CODCLIENTE") = IMPEGNI_GET_CODE_CLIENTE_GENERICO
                    ' Mid from position 4 keeps the customer code from its fourth character on, so
                    ' a code "ABC123" gives "Pren. cliente 123".
                    ._ImpegniQueen.Item("DENOMINAZIONE") = "Pren. cliente " & Mid(CStr(._ImpegniQueen.Item("CODCLIENTE")), 4)
                    ._ImpegniQueen.Item("STATO") = 4
                    'NUOVI CAMPI SU PRENOTAZIONI AL LORDO
                    ._ImpegniQueen.Item("NOTE") = "Nessuna"
                    ._ImpegniQueen.Item("PAGATO") = 0
                    ._ImpegniQueen.Item("ACCONTO") = 0
                    ._ImpegniQueen.Item("CODSCONTRINO") = ""
                End If

                If ._ImpegniQueen.ID.Trim = "" Then
                    ._lbl_Excelsior_INFO_I.Text = "Nuova prenotazione"
                Else
                    ._lbl_Excelsior_INFO_I.Text = CStr(._ImpegniQueen.Item("DENOMINAZIONE"))
                End If

                ' Selection flags are cleared before the loop sets _SEL again for each live row,
                ' so objects dropped from the booking do not stay selected.
                SELEZIONE_RESET()
                Dim i As Integer
                Dim idx As String

                'Imposto data inizio/fine e stato su tutte le righe impegni-oggetti
                If Not IsNothing(_ImpegniOggettiQueen) Then
                    ' Rows marked LOGICALDELETED are skipped, so they keep their old dates, state
                    ' and total and set no selection flag.
                    For i = 0 To UBound(_ImpegniOggettiQueen, 1)
                        If _ImpegniOggettiQueen(i).LOGICALDELETED Then Continue For
                        ._ImpegniOggettiQueen(i).Item("DAL") = ._ImpegniQueen.Item("DAL")
                        ._ImpegniOggettiQueen(i).Item("AL") = ._ImpegniQueen.Item("AL")
                        ._ImpegniOggettiQueen(i).Item("STATO") = ._ImpegniQueen.Item("STATO")
                        idx = CStr(_ImpegniOggettiQueen(i).Item("ID_OBJ"))
                        ' ID_OBJ is read as a three-character prefix plus a number in characters 4
                        ' to 6, which indexes _SEL; "CA2017" sets _SEL(17), and a non-numeric part
                        ' there throws and ends in the Catch below.
                        _SEL(CInt(Mid(idx, 4, 3))) = True

                        Dim Prezzo As Decimal = 0
                        ' A prefix other than CA1 to CA5 leaves Prezzo at 0, so that row's total
                        ' becomes 0.
                        Select Case Mid(CStr(._ImpegniOggettiQueen(i).Item("ID_OBJ")), 1, 3)
                            Case "CA1" : Prezzo = _VG_EXCELSIOR_CA1_Prezzo
                            Case "CA2" : Prezzo = _VG_EXCELSIOR_CA2_Prezzo
                            Case "CA3" : Prezzo = _VG_EXCELSIOR_CA3_Prezzo
                            Case "CA4" : Prezzo = _VG_EXCELSIOR_CA4_Prezzo
                            Case "CA5" : Prezzo = _VG_EXCELSIOR_CA5_Prezzo
                        End Select
                        ' The total is the daily price times the whole days from DAL to AL,
                        ' counting the first day but not the last: price 30 from the 1st to the
                        ' 4th gives 30 * 3 = 90, and an AL before DAL gives a negative total.
                        ._ImpegniOggettiQueen(i).Item("TOTALE") = Prezzo * DateDiff(DateInterval.Day, CDate(._ImpegniOggettiQueen(i).Item("DAL")), CDate(._ImpegniOggettiQueen(i).Item("AL")))
                        ._ImpegniOggettiQueen(i).Item("ALIVA") = 0 'sempre IVA a zero
                    Next
                End If


                ' The button caption and the delete button's visibility follow the same blank-ID
                ' test as the defaults above.
                If ._ImpegniQueen.ID.Trim = "" Then             'nuovo impegno
                    ._btn_Excelsior_InsAgg_I.Text = "INSERISCI"
                    ._btn_Excelsior_Elimina_I.Visible = False
                Else    'aggiornamento impegno
                    ._btn_Excelsior_InsAgg_I.Text = "AGGIORNA"
                    ._btn_Excelsior_Elimina_I.Visible = True
                End If
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub
    'Metodo per Online Update Campi
    Private Sub INNESTO_DATI()
        ' The With block is empty; JOLLY_INSERISCI_Click still calls this method before
        ' validating.
        Try
            With Me
            End With
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    'CONTROLLI INTEGRITA' PRENOTAZIONI
    Private Function CONTROLLO_DATI() As Boolean 'controlla l'integrità dei dati imputati
        ' The result starts as True, so an exception inside the Try is reported and the function
        ' still returns True to the save handler.
        CONTROLLO_DATI = True
        Try


            'Devono esserci oggetti selezionati
            Dim oggOK As Boolean = False
            If Not IsNothing(_ImpegniOggettiQueen) Then
                ' One row that is not logically deleted is enough, so the loop stops at the first;
                ' a Nothing matrix or a matrix with every row deleted fails the check.
                For i As Integer = 0 To UBound(_ImpegniOggettiQueen, 1)
                    If _ImpegniOggettiQueen(i).LOGICALDELETED Then Continue For
                    oggOK = True
                    Exit For
                Next
            End If

            If Not oggOK Then
                Msg.Info("Selezionare almeno un oggetto per l'impegno.", True, 0)
                Return False
            End If


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

    Private Sub JOLLY_INSERISCI_Click(sender As Object, e As EventArgs) Handles _btn_Excelsior_InsAgg_I.Click
        Try
            ' A saved booking whose account IMPEGNI_GET_PAGATO reports as paid is blocked before
            ' anything is changed; new bookings skip this check.
            If _ImpegniQueen.ID.Trim <> "" Then
                If IMPEGNI_GET_PAGATO(_ImpegniQueen.ID) Then
                    Msg.Info("Il conto è già stato chiuso, impossibile modificare.", True, 0)
                    Exit Sub
                End If
            End If

            INNESTO_DATI()

            'controllo dati
            If Not CONTROLLO_DATI() Then Exit Sub

            Dim cn As New SqlConnection
            Dim tr As SqlTransaction = Nothing
            Dim idconto As Integer
            Try
                cn.ConnectionString = GestioneDB.CNS(0)
                cn.Open()
                ' Header and rows are written in one transaction at ReadUncommitted isolation, so
                ' they are committed or rolled back together.
                tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)

                If _ImpegniQueen.ID.Trim = "" Then
                    ' For a new booking the header insert must come first, so that its ID exists
                    ' before UpdateFieldMatrix writes it into each row's IDIMPEGNO; SyncMatrix
                    ' then writes the rows on the same connection and transaction.
                    _ImpegniQueen.Insert_DB(cn, tr)
                    Queen.UpdateFieldMatrix(_ImpegniOggettiQueen, "IDIMPEGNO", _ImpegniQueen.ID, cn, tr)
                Else
                    _ImpegniQueen.Update_DB(cn, tr)
                End If
                Queen.SyncMatrix(_ImpegniOggettiQueen, cn, tr)

                tr.Commit()
            Catch ex As Exception
                ' After the rollback the exception is rethrown to the outer Catch, which reports
                ' it, so the account sync and form reset below are skipped; Finally frees the
                ' connection either way.
                tr.Rollback()
                Throw ex
            Finally
                GestioneDB.KillConn(cn)
            End Try

            ' The linked account is looked up only after the commit, and a value above -1 means a
            ' link exists; it is synced only when it matches the account shown in the parent's
            ' receipt control, and the CType needs the parent to be an A010_Principale.
            idconto = LINK_GET_IDCONTO(_ImpegniQueen.ID)
            If idconto > -1 Then
                If idconto = CType(Me.Parent, A010_Principale).A012_Scontrino1.idContoAttuale Then 'se è il conto che vedo
                    INTERFACCIA_IMPEGNO_TO_SCONTRINO_SYNC(_ImpegniQueen.ID, False)
                End If
            End If
            ' The form goes back to a blank new booking with the current date range and no rows
            ' before the screen and map are refreshed.
            _ImpegniQueen = Nothing

            _ImpegniQueen = New Queen(_ImpegniTableName, "")
            _ImpegniOggettiQueen = Nothing
            _ImpegniQueen.Item("DAL") = _EXCELSIOR_DATA_DAL
            _ImpegniQueen.Item("AL") = _EXCELSIOR_DATA_AL

            EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
            Me._btn_Excelsior_InsAgg_I.Focus()

            MAPPA_DB_LOAD(_EXCELSIOR_ACTUAL_MAP)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub JOLLY_ELIMINA_Click(sender As Object, e As EventArgs) Handles _btn_Excelsior_Elimina_I.Click
        Try
            ' The linked account is cancelled through the receipt control and the link is reset
            ' before the database transaction below opens, so a later rollback does not bring them
            ' back.
            If Not Msg.Question("Eliminare?", True, 0) Then Exit Sub

            'se collegato all'impegno -> rimuovi il conto collegato
            Dim idConto As Integer = LINK_GET_IDCONTO(_ImpegniQueen.ID)
            If idConto > -1 Then
                With CType(Me.Parent, A010_Principale).A012_Scontrino1
                    .CaricaDatiContoAttivo(idConto)
                    .SetClienteGenerico(False, False)
                    .CTRLREMOTO_CancellaConto(True)
                End With
            End If

            LINK_RESET(_ImpegniQueen.ID)

            Dim cn As New SqlConnection
            Dim tr As SqlTransaction = Nothing
            Try
                cn.ConnectionString = GestioneDB.CNS(0)
                cn.Open()
                tr = cn.BeginTransaction(IsolationLevel.ReadUncommitted)

                ' Every row, already deleted ones included, is marked deleted so that SyncMatrix
                ' writes the removals before the header's Delete_DB in the same transaction.
                If Not IsNothing(_ImpegniOggettiQueen) Then
                    For i As Integer = 0 To UBound(_ImpegniOggettiQueen, 1)
                        _ImpegniOggettiQueen(i).LOGICALDELETED = True
                    Next
                End If

                ' The header is inserted or updated before Delete_DB, so a booking never saved
                ' first gets an ID that its rows receive before it is deleted.
                If _ImpegniQueen.ID.Trim = "" Then
                    _ImpegniQueen.Insert_DB(cn, tr)
                    Queen.UpdateFieldMatrix(_ImpegniOggettiQueen, "IDIMPEGNO", _ImpegniQueen.ID, cn, tr)
                Else
                    _ImpegniQueen.Update_DB(cn, tr)
                End If
                Queen.SyncMatrix(_ImpegniOggettiQueen, cn, tr)
                _ImpegniQueen.Delete_DB(cn, tr)
                tr.Commit()
            Catch ex As Exception
                tr.Rollback()
                Throw ex
            Finally
                GestioneDB.KillConn(cn)
            End Try


            _ImpegniQueen = Nothing

            _ImpegniQueen = New Queen(_ImpegniTableName, "")
            _ImpegniOggettiQueen = Nothing
            _ImpegniQueen.Item("DAL") = _EXCELSIOR_DATA_DAL
            _ImpegniQueen.Item("AL") = _EXCELSIOR_DATA_AL

            EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
            Me._btn_Excelsior_InsAgg_I.Focus()

            MAPPA_DB_LOAD(_EXCELSIOR_ACTUAL_MAP)
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    '---------FORM RICERCA GENERALIZZATA

    Private Sub _frmRicerca_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles _frmRicerca.FormClosed
        Try
            ' Disposing the form and clearing the reference means the next search builds a new
            ' form instance.
            _frmRicerca.Dispose()
            _frmRicerca = Nothing
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub
    Private Sub _frmRicerca_valoreConfermato(valore As System.Data.DataRow) Handles _frmRicerca.valoreConfermato
        Try
            ' Only search mode 6000 is handled; a row confirmed in any other mode is ignored.
            Select Case _ricercaMODE
                Case 6000
                    _ImpegniQueen = Nothing
                    ' A DBNull ID becomes "", which loads an empty Queen just as for a new
                    ' booking; the date range is moved only when a real ID came back.
                    _ImpegniQueen = New Queen(_ImpegniTableName, CStr(IIf(IsDBNull(valore("ID")), "", valore("ID"))))
                    If _ImpegniQueen.ID <> "" Then
                        EXCELSIOR_DATA_DAL(True) = CDate(_ImpegniQueen.Item("DAL"))
                        EXCELSIOR_DATA_AL(True) = CDate(_ImpegniQueen.Item("AL"))
                    End If
                    _ImpegniOggettiQueen = Nothing
                    ' The rows for the loaded booking ID are read into _ImpegniOggettiQueen, which
                    ' is set to Nothing first.
                    Queen.FormatMatrixBridge2("IDIMPEGNO", _ImpegniQueen.ID, _ImpegniOggettiTableName, "", _ImpegniOggettiQueen)
                    EXCELSIOR_IMPEGNI_AGGIORNA_DATI()
                    Me._btn_Excelsior_InsAgg_I.Focus()
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub




    Private Sub PLANNING_DB_LOAD(ID_OBJ As String, DAL As Date, MESI As Byte, TODAY As Date)
        Try
            ' The header text comes from _PE at _EXCELSIOR_OggettoSelezionatoHome, not from ID_OBJ,
            ' so that index must point at the same item.
            Me._dgvPlanning.Columns(0).HeaderCell.Value = _PE(_EXCELSIOR_OggettoSelezionatoHome)._Testo_2  'descrizione oggetto ID_OBJ

            Dim dt As DataTable = Nothing
            ' Each returned row is one month: ANNO and MESEDESC make up the first cell, and G01 to
            ' G31 are day states turned into images; the grid is cleared first, and a Nothing
            ' table leaves it empty.
            dt = PLANNING_GET_DT(ID_OBJ, DAL, MESI, TODAY)
            Me._dgvPlanning.Rows.Clear()
            If Not IsNothing(dt) Then
                For Each dr As DataRow In dt.Rows
                    Me._dgvPlanning.Rows.Add(dr("ANNO") & " " & dr("MESEDESC"), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G01"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G02"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G03"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G04"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G05"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G06"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G07"))), _
                                   DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G08"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G09"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G10"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G11"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G12"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G13"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G14"))), _
                                   DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G15"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G16"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G17"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G18"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G19"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G20"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G21"))), _
                                   DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G22"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G23"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G24"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G25"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G26"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G27"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G28"))), _
                                   DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G29"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G30"))), DECODER_OBJ_STATE_TYPE_TO_IMAGE(CShort(dr("G31"))))
                Next
            End If
        Catch ex As Exception
            ' The exception is rethrown rather than shown, so the caller decides how to report it;
            ' a DBNull day value makes CShort fail and ends here.
            Throw ex
        End Try
    End Sub
    Private Function DECODER_OBJ_STATE_TYPE_TO_IMAGE(obj_state As Short) As Image
        DECODER_OBJ_STATE_TYPE_TO_IMAGE = Nothing
        Try
            ' State -1 maps straight to the white image without calling
            ' DECODER_OBJ_STATE_TYPE_TO_TEXTURE; other states go through it with 501, cases 3 and
            ' 5 share the yellow image, and any other result gives Nothing, which leaves the cell
            ' without an image.
            If obj_state = -1 Then DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlBianca.BackgroundImage : Exit Function
            Select Case DECODER_OBJ_STATE_TYPE_TO_TEXTURE(501, obj_state)
                Case 0 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlVerde.BackgroundImage
                Case 1 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlBlu.BackgroundImage
                Case 2 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlRosso.BackgroundImage
                Case 3 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlGiallo.BackgroundImage
                Case 4 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlGrigia.BackgroundImage
                Case 5 : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Me._pcbPlGiallo.BackgroundImage
                Case Else : DECODER_OBJ_STATE_TYPE_TO_IMAGE = Nothing
            End Select
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Function

End Class
