' Reads the column layout stored for the current supplier into TABELLALAYOUT through a stored
' procedure. It then applies each column's visibility and on-screen position to whichever product
' grid is currently visible, _dgv_righeMAXI or _dgv_righe. Afterwards it raises the _VisibleKG and
' _Visibleconf flags when the KG or Conf column ends up shown. Any failure is reported through
' Msg.Err, and the connection is released in every case.
Imports System.Data.SqlClient
Partial Public Class A190_New_Ordini
    Inherits System.Windows.Forms.Form


    Private Sub impostaLayoutGrigliaProdotti()
        Dim Sqlconn As New SqlConnection
        Try
            ' Emptied first so that rows left from an earlier call are not applied again.
            TABELLALAYOUT.Rows.Clear()

            Sqlconn.ConnectionString = GestioneDB.CNS

            Sqlconn.Open()

            Dim par(0) As SqlClient.SqlParameter
            ' The supplier code is sent as an NChar parameter of length 16.
            par(0) = GestioneDB.GetPar__IN("@codFornitore", _codFornitore, SqlDbType.NChar, 16)
            Dim trans As SqlClient.SqlTransaction = Nothing
            ' trans stays Nothing here, and the procedure's result rows land in TABELLALAYOUT.
            GestioneDB.FillDataTableBySPInTransazione(Sqlconn, trans, "SP_NEW_ORDINI_SELECT_LAYOUT", par, TABELLALAYOUT)
            ' Each row rewrites the same columns, so with several rows the last one wins, and with
            ' no rows the grid keeps its current layout.
            For Each row As DataRow In TABELLALAYOUT.Rows

                ' IIf returns Object, so the members below are late-bound and resolved at run
                ' time. A DBNull value makes CBool throw and jumps to the Catch, leaving the
                ' columns set so far already changed.
                With IIf(_dgv_righeMAXI.Visible = True, _dgv_righeMAXI, _dgv_righe)

                    .Columns("codProdottoFornitore").Visible = CBool(row.Item("CODARTFORN"))
                    .Columns("descrizione").Visible = CBool(row.Item("DESCR"))
                    .Columns("qta").Visible = CBool(row.Item("QTA"))
                    .Columns("udm").Visible = CBool(row.Item("UDM"))
                    .Columns("prezzo").Visible = CBool(row.Item("PRZACQ"))
                    .Columns("rigo").Visible = CBool(row.Item("RIGO"))
                    .Columns("note").Visible = CBool(row.Item("NOTE"))
                    .Columns("Cliente").Visible = CBool(row.Item("CLIENTE"))
                    .Columns("prezzoVen").Visible = CBool(row.Item("PRZVEN"))
                    .Columns("automatico").Visible = CBool(row.Item("AUTOMATICO"))
                    .Columns("KG").Visible = CBool(row.Item("KG"))
                    .Columns("Conf").Visible = CBool(row.Item("CONF"))
                    .Columns("statVenduto").Visible = CBool(row.Item("VENDITE"))
                    .Columns("btnAnagrafica").Visible = CBool(row.Item("BTNANA"))
                    .Columns("scontoValore").Visible = CBool(row.Item("SCVALORE"))
                    .Columns("scontoPerc").Visible = CBool(row.Item("SCPERC"))
                    .Columns("prezzoAcqNetto").Visible = CBool(row.Item("PRZACQNETTO"))
                    .Columns("IsMultiFornitore").Visible = CBool(row.Item("ISMULTIFORNITORE"))
                    .Columns("rigoVendita").Visible = CBool(row.Item("RIGOVENDITA"))

                    ' Setting a DataGridView DisplayIndex shifts the other columns, so the final
                    ' order depends on the order of these assignments. An index outside the column
                    ' count throws.
                    .Columns("codProdottoFornitore").DisplayIndex = CInt(row.Item("posCodArtForn"))
                    .Columns("descrizione").DisplayIndex = CInt(row.Item("posDenominazione"))
                    .Columns("qta").DisplayIndex = CInt(row.Item("posQTA"))
                    .Columns("udm").DisplayIndex = CInt(row.Item("posUDM"))
                    .Columns("prezzo").DisplayIndex = CInt(row.Item("posPRZACQ"))
                    .Columns("rigo").DisplayIndex = CInt(row.Item("posRIGO"))
                    .Columns("Cliente").DisplayIndex = CInt(row.Item("posCliente"))
                    .Columns("note").DisplayIndex = CInt(row.Item("posGIACENZA"))
                    .Columns("prezzoVen").DisplayIndex = CInt(row.Item("posPRZVEN"))
                    .Columns("automatico").DisplayIndex = CInt(row.Item("posAutomatico"))
                    .Columns("KG").DisplayIndex = CInt(row.Item("PosKG"))
                    .Columns("Conf").DisplayIndex = CInt(row.Item("posCONF"))
                    .Columns("statVenduto").DisplayIndex = CInt(row.Item("posVENDITE"))
                    .Columns("btnAnagrafica").DisplayIndex = CInt(row.Item("posBTNANA"))
                    .Columns("scontoValore").DisplayIndex = CInt(row.Item("posSCVALORE"))
                    .Columns("scontoPerc").DisplayIndex = CInt(row.Item("posSCPERC"))
                    .Columns("prezzoAcqNetto").DisplayIndex = CInt(row.Item("posPRZACQNETTO"))
                    .Columns("IsMultiFornitore").DisplayIndex = CInt(row.Item("posISMULTIFORNITORE"))
                    .Columns("rigoVendita").DisplayIndex = CInt(row.Item("posRIGOVENDITA"))

                End With
            Next
            ' The grid is chosen again with the same test, so the flags reflect the grid that was
            ' just configured.
            With IIf(_dgv_righeMAXI.Visible = True, _dgv_righeMAXI, _dgv_righe)
                'PEZZA
                If .Columns("KG").Visible Then
                    ' These flags are only ever set to True here and are never cleared.
                    _VisibleKG = True
                End If

                If .Columns("Conf").Visible Then
                    _Visibleconf = True
                End If
            End With


        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, Libreria_Impostazioni._VG_errRoot, "", "", Libreria_Impostazioni._VG_errMode), True, 0)
        Finally
            ' Placed in Finally so the connection is released even after an error.
            Call GestioneDB.KillConn(Sqlconn)
        End Try
    End Sub

End Class
