' Each report button on this order form runs one shared click handler, which first asks the
' database whether the order has zero-quantity products and then picks a report builder by the
' button's name. Most tobacco-related buttons need the tobacco module flag and a tobacco category
' setting, and two of them require a confirmed date selection first. The generic order report
' fills its detail table and several header strings through GetDatiForDocumento, adds twenty-four
' named parameters and opens them in a report viewer, with an optional PDF path. The zero-quantity
' answer is kept in _escludiValoriAZero and later sent to the report query, so the check must run
' before the report is built.
Imports System.Data.SqlClient
Imports System.Xml
Imports System.Data

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class A192_New_Ordini_Info_Ordini
    Inherits System.Windows.Forms.Form

#Region "DICHIARAZIONE VARIABILI"

#End Region

    '''<summary>Gestisce la tipologia di report da generare </summary>
    Private Sub _bn_Reports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_Tabacchi.Click, _bn_Ordine_generico.Click, _bn_U88Pat.Click, _bn_U88DataFaxUrg.Click, _bn_U88DataFax.Click, _bn_PrenValoriBollati.Click, _bn_Logista.Click

        Try
            ' Runs before the Select for every button, so the zero-quantity question comes before
            ' the module and setting checks below. For the stamp-booking button it returns at once
            ' without querying.
            gestioneValueIsZero(CType(sender, Button).Name)
            Select Case CType(sender, Button).Name
                Case "_bn_Ordine_generico"

                    generazioneReportComuni()

                Case "_bn_Logista"


                    ' Without the tobacco module flag, a three-line message built from _DG entries
                    ' is shown and nothing is generated. The same check repeats in each tobacco
                    ' branch.
                    If Not _Mod_TABACCHI Then
                        Msg.Info(_DG("88880602") &
                                 vbNewLine & _DG("88880603") &
                                 vbNewLine & _DG("88880604"), True)
                        Exit Sub
                    End If

                    generazioneReportLOGISTA_XLS()

                    ' After the Logista export the form is closed through the exit button's
                    ' handler, called with Nothing for both arguments.
                    _bn_esci_Click(Nothing, Nothing)

                Case "_bn_PrenValoriBollati"

                    ' The selector receives dataConsegna; the booking report is built only when
                    ' the selection is confirmed.
                    Dim afForm As New V025_CommonDataSelector(Me, Nothing, Nothing, Nothing, dataConsegna)
                    If afForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

                    generazioneReportPrenotazioneValoriBollati()

                Case "_bn_Tabacchi"

                    If Not _Mod_TABACCHI Then
                        Msg.Info(_DG("88880602") &
                                 vbNewLine & _DG("88880603") &
                                 vbNewLine & _DG("88880604"), True)
                        Exit Sub
                    End If

                    ' An empty tobacco category setting blocks the report, and the user is told to
                    ' fill in the TABACCHI tab in the settings.
                    If _catTabacchi = String.Empty Then
                        Msg.Info("Parametri Mancanti, compilare la scheda 'TABACCHI' nelle Impostazioni.", True)
                        Exit Sub
                    End If

                    generazioneReportTABACCHI()

                Case "_bn_U88DataFax", "_bn_U88DataFaxUrg"

                    If Not _Mod_TABACCHI Then
                        Msg.Info(_DG("88880602") &
                                 vbNewLine & _DG("88880603") &
                                 vbNewLine & _DG("88880604"), True)
                        Exit Sub
                    End If

                    If _catTabacchi = String.Empty Then
                        Msg.Info("Parametri Mancanti, compilare la scheda 'TABACCHI' nelle Impostazioni.", True)
                        Exit Sub
                    End If

                    ' As with the booking button, the date selector receives dataConsegna, and a
                    ' dialog result other than OK ends the click with nothing generated.
                    Dim afForm As New V025_CommonDataSelector(Me, Nothing, Nothing, Nothing, dataConsegna)
                    If afForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

                    ' The button name becomes the builder's flag: the normal fax button passes
                    ' False and the urgent one passes True.
                    If CType(sender, Button).Name = "_bn_U88DataFax" Then

                        generazioneReportU88Datafax(False)
                    Else

                        generazioneReportU88Datafax(True)
                    End If

                Case "_bn_U88Pat"

                    If Not _Mod_TABACCHI Then
                        Msg.Info(_DG("88880602") &
                                 vbNewLine & _DG("88880603") &
                                 vbNewLine & _DG("88880604"), True)
                        Exit Sub
                    End If

                    If _catTabacchi = String.Empty Then
                        Msg.Info("Parametri Mancanti, compilare la scheda 'TABACCHI' nelle Impostazioni.", True)
                        Exit Sub
                    End If

                    generazioneReportU88Pat()
            End Select

        Catch ex As Exception
            ' Any exception raised by a branch or by a builder that rethrows is traced and shown
            ' here, so the click never throws.
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try
    End Sub

    ''' <summary>
    ''' Calls SP_NEW_ORDINI_SEGNALA_VALORI_ZERO for the current order, customer and type, and asks
    ''' the user whether to drop zero-quantity products. The answer is stored in
    ''' _escludiValoriAZero.
    ''' </summary>
    Private Sub gestioneValueIsZero(ByVal tipoReport As String)

        Dim connSel As New SqlConnection

        ' This exit comes before the Try, so for this button no connection is opened and the
        ' answer field is left unchanged.
        If tipoReport = "_bn_PrenValoriBollati" Then Exit Sub

        Try

            'APRO CONNESSIONE (COMUNE)
            connSel.ConnectionString = GestioneDB.CNS
            connSel.Open()

            ' Five parameters, indexes 0 to 4: four inputs and the @result output bit.
            Dim SelPar(4) As SqlParameter
            SelPar(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            SelPar(1) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
            SelPar(2) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            ' Only the generic order button sends @isTabacchi as False. Every other button that
            ' gets this far sends True.
            If tipoReport = "_bn_Ordine_generico" Then
                SelPar(3) = GestioneDB.GetPar__IN("@isTabacchi", False, SqlDbType.Bit)
            Else
                SelPar(3) = GestioneDB.GetPar__IN("@isTabacchi", True, SqlDbType.Bit)
            End If
            SelPar(4) = GestioneDB.GetPar_OUT("@result", False, SqlDbType.Bit)

            GestioneDB.EseguiSPInTransazione(connSel, Nothing, "SP_NEW_ORDINI_SEGNALA_VALORI_ZERO", SelPar, 0)

            ' The output bit can be read only after the procedure has run. When it is False no
            ' question is asked, and _escludiValoriAZero keeps whatever value it had before.
            If CBool(SelPar(4).Value) = True Then
                _escludiValoriAZero = Msg.Question("Sono Presenti Prodotti con Qta a ZERO." & vbCrLf &
                                                   "Eliminarli dalla Stampa o dall'eventuale File Excel?", True)
            End If

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        Finally
            ' The connection is released here even when opening or running the procedure fails.
            GestioneDB.KillConn(connSel)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the generic supplier-order report: detail rows and header strings from
    ''' GetDatiForDocumento, supplier and owner data, totals taken from the form's text boxes, and a
    ''' VAT rate table. It then opens it in a modal viewer, which is also given a PDF path when a
    ''' PDF folder is set.
    ''' </summary>
    Public Sub generazioneReportComuni()

        Try

            Dim PARAMETRI As _Strutture.ParametroReport()

            Dim DsRpt_RptFatt As New DataSet("SETDATI")


            Dim destinazioneMerce As String = String.Empty
            Dim tipoPagamento As String = String.Empty
            Dim NumRifDoc As String = String.Empty
            Dim tipoRifDoc As String = String.Empty
            Dim dataRifDoc As String = String.Empty
            Dim note As String = String.Empty
            Dim totVendita As String = String.Empty

            ' Must run before the parameters are filled, because it sets the ByRef strings used
            ' for Porto, CausaleDelTrasporto, Note, Destinazione and TotaleValoreVendita. On
            ' failure the error reaches the handler below and no report is shown.
            DsRpt_RptFatt.Tables.Add(GetDatiForDocumento(destinazioneMerce, tipoPagamento, NumRifDoc, tipoRifDoc, dataRifDoc,
                                                         note, totVendita))

            ' ReDim with upper bound 23 gives 24 elements, indexes 0 to 23, and each one is
            ' assigned a field name and value below.
            ReDim PARAMETRI(23)

            PARAMETRI(0).NomeCampo = "IntestatarioR1"
            PARAMETRI(0).Valore = _anaFornitore.Denominazione

            PARAMETRI(1).NomeCampo = "IntestatarioR2"
            PARAMETRI(1).Valore = "Via " & _anaFornitore.Via & " Comune: " & _anaFornitore.Comune

            PARAMETRI(2).NomeCampo = "IntestatarioR3"
            PARAMETRI(2).Valore = "P.Iva " & _anaFornitore.PIVA & "    C.Fisc " & _anaFornitore.CodiceFiscale

            PARAMETRI(3).NomeCampo = "TipoDocumento"
            PARAMETRI(3).Valore = "ORD. FORNITORE"

            PARAMETRI(4).NomeCampo = "NumeroDocumento"
            PARAMETRI(4).Valore = _numeroOrdine.ToString

            PARAMETRI(5).NomeCampo = "DataDocumento"
            ' The document date is the printing date, not a date read from the order.
            PARAMETRI(5).Valore = Now.Date

            PARAMETRI(6).NomeCampo = "TotaleMerce"

            PARAMETRI(6).Valore = _txtTotaliTotOrdine.Text

            PARAMETRI(7).NomeCampo = "TotaleImponibile"
            PARAMETRI(7).Valore = _txtTotaleImponibile.Text

            PARAMETRI(8).NomeCampo = "TotaleIva"
            PARAMETRI(8).Valore = _txtTotaleIva.Text

            PARAMETRI(9).NomeCampo = "SpeseBolli"
            PARAMETRI(9).Valore = _txtPlusScontoFin.Text

            PARAMETRI(10).NomeCampo = "TotaleDocumento"
            ' The document total comes from the rounded order total field, while the other totals
            ' are copied as the text shown in their boxes.
            PARAMETRI(10).Valore = _totOrdineGenericoArrotondato

            PARAMETRI(11).NomeCampo = "Porto"
            PARAMETRI(11).Valore = tipoPagamento


            PARAMETRI(12).NomeCampo = "CausaleDelTrasporto"
            ' Three labelled lines joined with vbCrLf, built from the reference number, type and
            ' date returned by the stored procedure.
            PARAMETRI(12).Valore = "N° Doc. Rif. : " & NumRifDoc & vbCrLf &
                                   "N° Tipo Doc. Rif. : " & tipoRifDoc & vbCrLf &
                                   "Data Doc. Rif. :" & dataRifDoc


            PARAMETRI(13).NomeCampo = "AziendaR1"
            PARAMETRI(13).Valore = AppParameters.Proprietario.ToString

            PARAMETRI(14).NomeCampo = "AziendaR2"
            PARAMETRI(14).Valore = AppParameters.ProprietarioIndirizzo

            PARAMETRI(15).NomeCampo = "AziendaR3"
            PARAMETRI(15).Valore = AppParameters.ProprietarioCAP & " " &
                                   AppParameters.ProprietarioCitta & "(" &
                                   AppParameters.ProprietarioProvincia & ")"

            ' Each part is added only when its value is not empty, and the label is joined to the
            ' value with no space. With only a VAT number set, the text is "P.Iva" followed by the
            ' number and one trailing space; with neither set, AziendaR4 is empty.
            Dim strAz As String = ""
            If AppParameters.ProprietarioPIVA <> "" Then strAz = "P.Iva" & AppParameters.ProprietarioPIVA & " "
            If AppParameters.ProprietarioCFIS <> "" Then strAz = strAz & "C.Fisc" & AppParameters.ProprietarioCFIS & " "

            PARAMETRI(16).NomeCampo = "AziendaR4"
            PARAMETRI(16).Valore = strAz

            PARAMETRI(17).NomeCampo = "ScontoSuTotale"
            PARAMETRI(17).Valore = _txt_ScontoFin.Text

            PARAMETRI(18).NomeCampo = "Note"
            PARAMETRI(18).Valore = note

            PARAMETRI(19).NomeCampo = "Destinazione"
            PARAMETRI(19).Valore = destinazioneMerce.Trim

            PARAMETRI(20).NomeCampo = "Cap"
            PARAMETRI(20).Valore = _anaFornitore.cap

            PARAMETRI(21).NomeCampo = "Prov"
            PARAMETRI(21).Valore = _anaFornitore.prov

            Dim TabellaAliquote As String
            ' A header row with an empty first cell and the Imponibile and Iva headings, then one
            ' row for each _TabellaAliquote row. Every cell goes through UniformaStringa with 19
            ' and True, and two vbNewLine close each row.
            TabellaAliquote = UniformaStringa("", 19, True) & UniformaStringa("Imponibile", 19, True) & UniformaStringa("Iva", 19, True) & vbNewLine & vbNewLine
            For Each rigaCorrente As DataRow In _TabellaAliquote.Rows
                TabellaAliquote = TabellaAliquote &
                    UniformaStringa(rigaCorrente.Item("DENOMINAZIONE"), 19, True) &
                    UniformaStringa(rigaCorrente.Item("IMPONIBILE"), 19, True) &
                    UniformaStringa(rigaCorrente.Item("IVA"), 19, True) & vbNewLine & vbNewLine
            Next

            PARAMETRI(22).NomeCampo = "Aliquote"
            PARAMETRI(22).Valore = TabellaAliquote

            PARAMETRI(23).NomeCampo = "TotaleValoreVendita"
            ' The total sale value is printed only when the checkbox is ticked. Otherwise the
            ' literal "0" is sent.
            If _chkVediValoreVendita.Checked Then
                PARAMETRI(23).Valore = totVendita
            Else
                PARAMETRI(23).Valore = "0"
            End If

            Dim rptNewOrd As New NuovaReportViewer

            Dim path As String = ""

            ' With no PDF folder, path stays empty, _nomePDF is not changed, and only an empty
            ' path reaches the viewer.
            If _cartellaPDF <> "" Then
                ' The leading backslash means _cartellaPDF is expected without a trailing
                ' separator. Month and day are not zero-padded; the time parts are padded to two
                ' digits each, so different times on the same day give different names.
                _nomePDF = "\Ordine_" & _numeroOrdine.ToString & "__" & Now.ToString("yyyy_M_d_HHmmss") & ".pdf"

                path = _cartellaPDF & _nomePDF
            End If

            ' The template path joins AppParameters.Path, the path attribute read from the
            ' settings XML, and a fixed templates subfolder with the generic report file.
            Call rptNewOrd.VisualizzaReport((AppParameters.Path & GestioneXml.GetValoreXML("..\..\Configs\Impostazioni.xml", "//applicazione/@path")) & "\Reports\Templates\NEW_ORDINI_Templates\NEW_ORDINI_REPORT_GENERICO.rpt",
                                            PARAMETRI, DsRpt_RptFatt,
                                            path)

            ' Shown modally, so this method returns only after the viewer is closed.
            rptNewOrd.ShowDialog(Me)

        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, , , _VG_errMode), True)
        End Try

    End Sub

    ''' <summary>
    ''' Runs SP_NEW_ORDINI_GET_CORPO_FOR_REPORT to fill the RPT_NEW_ORDINI_REPORT table with the
    ''' order rows. It copies seven output parameters into the ByRef strings the caller uses for
    ''' header fields.
    ''' </summary>
    Private Function GetDatiForDocumento(ByRef destinazioneMerce As String,
                                         ByRef tipopagamento As String,
                                         ByRef NumRifDoc As String,
                                         ByRef tipoRifDoc As String,
                                         ByRef dataRifDoc As String,
                                         ByRef note As String,
                                         ByRef totVendita As String) As DataTable

        Dim conn As New SqlConnection
        Dim DtTable As New DataTable("RPT_NEW_ORDINI_REPORT")

        Try
            conn.ConnectionString = GestioneDB.CNS
            conn.Open()

            ' Twelve parameters, indexes 0 to 11. Inputs and outputs are mixed, so the indexes
            ' read back below must match these positions.
            Dim SelPar(11) As SqlClient.SqlParameter
            SelPar(0) = GestioneDB.GetPar__IN("@codOrdine", _codOrdine, SqlDbType.NChar, 16)
            SelPar(1) = GestioneDB.GetPar__IN("@tipoOrdine", _tipoOrdine, SqlDbType.TinyInt)
            SelPar(2) = GestioneDB.GetPar__IN("@codCliente", _codCliente, SqlDbType.NChar, 16)
            ' Sends the user's answer from gestioneValueIsZero, so zero-quantity rows are left out
            ' only when that check set the field to True.
            SelPar(3) = GestioneDB.GetPar__IN("@escludiValoriAZero", _escludiValoriAZero, SqlDbType.Bit)
            SelPar(4) = GestioneDB.GetPar_OUT("@destinazioneMerce", String.Empty, SqlDbType.NVarChar, 1000)
            SelPar(5) = GestioneDB.GetPar_OUT("@tipoPagamento", String.Empty, SqlDbType.NVarChar, 100)
            SelPar(6) = GestioneDB.GetPar_OUT("@rifDoc", String.Empty, SqlDbType.VarChar, 50)
            SelPar(7) = GestioneDB.GetPar_OUT("@tipoDoc", String.Empty, SqlDbType.VarChar, 50)
            SelPar(8) = GestioneDB.GetPar_OUT("@dataDoc", String.Empty, SqlDbType.NVarChar, 50)
            SelPar(9) = GestioneDB.GetPar_OUT("@note", String.Empty, SqlDbType.VarChar, 4000)
            ' With no sort order selected, SelectedValue is Nothing and ToString throws. The error
            ' is passed on to the caller.
            SelPar(10) = GestioneDB.GetPar__IN("@ordinamento", _cmbOrdinamentoReport.SelectedValue.ToString, SqlDbType.NChar, 3)
            SelPar(11) = GestioneDB.GetPar_OUT("@totVendita", String.Empty, SqlDbType.VarChar, 50)

            GestioneDB.FillDataTableBySPInTransazione(conn, Nothing, "SP_NEW_ORDINI_GET_CORPO_FOR_REPORT", SelPar, DtTable)

            ' Output values are read only after the fill has finished. Each Object value is
            ' converted to the ByRef String when assigned.
            destinazioneMerce = SelPar(4).Value
            tipopagamento = SelPar(5).Value
            NumRifDoc = SelPar(6).Value
            tipoRifDoc = SelPar(7).Value
            dataRifDoc = SelPar(8).Value
            note = SelPar(9).Value
            totVendita = SelPar(11).Value

        Catch ex As Exception
            ' Rethrows the original exception to generazioneReportComuni's handler, and the
            ' Finally still releases the connection.
            Throw
        Finally
            GestioneDB.KillConn(conn)
        End Try

        ' Reached only when the fill and the output parameters were read without error.
        Return DtTable
    End Function
End Class
