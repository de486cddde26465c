' Supports this confezione form with price-change feedback, supplier lookups and a stock movement
' history report. When a purchase or sale price box changes, the new value is compared with the
' stored old price to fill the discount or markup amount and percentage, and then
' ClearOtherTextBoxExcept is called. The existence check and the supplier code lookup run stored
' procedures on a connection and transaction supplied by the caller. The history report opens and
' closes its own connection. Most handlers report errors through Msg.Err with TraceErr, while
' GetIsAlreadyPresent signals failure through errCode instead.
Imports System.Data.SqlClient

Partial Public Class A027_Confezioni
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Expects the sender to be one of the two price text boxes; any other name matches no Case and
    ''' does nothing. A box that fails to parse, including an empty one, raises FormatException,
    ''' which the handler reports.
    ''' </summary>
    Private Sub UpdateScontoOrMaggiorazione(ByVal sender As Object)
        Try
            Dim txt As TextBox = DirectCast(sender, TextBox)
            Dim newValue As Double
            Dim percValue As Double = 0.0

            newValue = Double.Parse(txt.Text)
            Select Case txt.Name
                Case "_txtPrezzoAcquisto"
                    ' Increase: for example, old 10 and new 12 writes a difference of 2 and a
                    ' markup of 12*100/10-100 = 20 percent, rounded by stdRND. An equal price
                    ' matches neither branch and leaves every box unchanged.
                    If newValue > _prezzoOldAcquisto Then
                        ' The amount and percentage are written only while the quantity in the
                        ' confezione still equals _qtaOld; otherwise only the
                        ' ClearOtherTextBoxExcept call below runs.
                        If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                            WriteTextValue(_txtValScontoMaggAcquisto, (newValue - _prezzoOldAcquisto).ToString())
                            ' An old price of zero makes the division infinite, and CDec then
                            ' raises an exception that the handler reports.
                            percValue = CType(stdRND(CDec((newValue * 100) / _prezzoOldAcquisto - 100)), Double)
                            WriteTextValue(_txtAliqMaggAcquisto, percValue.ToString())
                        End If
                        ' Called whether or not the quantity matched.
                        ClearOtherTextBoxExcept(_txtAliqMaggAcquisto)
                    ElseIf newValue < _prezzoOldAcquisto Then
                        If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                            WriteTextValue(_txtValScontoMaggAcquisto, (_prezzoOldAcquisto - newValue).ToString())
                            percValue = CType(stdRND(CDec(100 - (newValue * 100) / _prezzoOldAcquisto)), Double)
                            WriteTextValue(_txtAliqScontoAcquisto, percValue.ToString())
                        End If
                        ClearOtherTextBoxExcept(_txtAliqScontoAcquisto)
                    End If


                ' Same rules as the purchase branch, applied to the sale boxes and
                ' _prezzoOldVendita.
                Case "_txtPrezzoVendita"
                    If newValue > _prezzoOldVendita Then
                        If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                            WriteTextValue(_txtValScontoMaggVendita, (newValue - _prezzoOldVendita).ToString())
                            percValue = CType(stdRND(CDec((newValue * 100) / _prezzoOldVendita - 100)), Double)
                            WriteTextValue(_txtAliqMaggVendita, percValue.ToString())
                        End If
                        ClearOtherTextBoxExcept(_txtAliqMaggVendita)
                    ElseIf newValue < _prezzoOldVendita Then
                        If Double.Parse(_txtQtaInConfezione.Text) = _qtaOld Then
                            WriteTextValue(_txtValScontoMaggVendita, (_prezzoOldVendita - newValue).ToString())
                            percValue = CType(stdRND(CDec(100 - (newValue * 100) / _prezzoOldVendita)), Double)
                            WriteTextValue(_txtAliqScontoVendita, percValue.ToString())
                        End If
                        ClearOtherTextBoxExcept(_txtAliqScontoVendita)
                    End If
            End Select
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Function GetIsAlreadyPresent(ByVal cConn As SqlConnection,
                                         ByVal trans As SqlTransaction,
                                         ByVal codArticolo As String,
                                         ByVal item As String,
                                         ByVal codFornitore As String,
                                         ByVal modality As _Enumerazioni.ModalityIsPresent,
                                         ByRef errCode As Short) As Boolean
        '----------------------------------------------------------------------------
        ' Verify if specified barcode or cod_art_fornitore 
        ' is already registered on ARTICOLI_FORNITORI_BARCODE
        '----------------------------------------------------------------------------
        Dim retVal As Boolean = False
        Dim cmd As SqlCommand = Nothing

        Try
            Dim par_isPresent As SqlParameter = Nothing
            cmd = cConn.CreateCommand

            With cmd
                ' Binding the command to the caller's transaction makes the check run in the same
                ' unit of work as the caller's other commands.
                .Transaction = trans
                .CommandType = CommandType.StoredProcedure

                ' A modality other than the two handled leaves CommandText unset, so execution
                ' fails and the method returns False with errCode -1.
                Select Case modality
                    Case _Enumerazioni.ModalityIsPresent.Barcode
                        .CommandText = "SP_SELECT_IS_PRESENT_CODEBARCODE"

                        AddParameter(cmd, "@codArticolo", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@barcode", ParameterDirection.Input, item, SqlDbType.NChar, 20)
                        ' The barcode check also passes the _VG_leggi_bilance flag as
                        ' VENDITA_A_PESO_ON.
                        AddParameter(cmd, "@VENDITA_A_PESO_ON", ParameterDirection.Input, _VG_leggi_bilance, SqlDbType.Bit, 0)

                    Case _Enumerazioni.ModalityIsPresent.CodArtFornitore
                        .CommandText = "SP_SELECT_IS_PRESENT_CODARTFORNITORE_FOR_ANAGRAFICA"

                        AddParameter(cmd, "@codProdotto", ParameterDirection.Input, codArticolo, SqlDbType.NChar, 16)
                        AddParameter(cmd, "@codartfornitore", ParameterDirection.Input, item, SqlDbType.NChar, 16)
                        ' The supplier-code check also passes the form's confezione description
                        ' and the supplier code.
                        AddParameter(cmd, "@denConfezione", ParameterDirection.Input, _denominazioneConfezione, SqlDbType.NVarChar, 200)
                        AddParameter(cmd, "@codFornitore", ParameterDirection.Input, codFornitore, SqlDbType.NChar, 16)
                End Select

                ' The procedure returns its answer through this output bit, which is read after
                ' execution.
                par_isPresent = AddParameter(cmd, "@isPresent", ParameterDirection.Output, False, SqlDbType.Bit, 1)
            End With

            cmd.ExecuteNonQuery()

            retVal = CBool(par_isPresent.Value)
        Catch ex As Exception
            ' The error is traced but not shown. errCode becomes -1 and the result stays False, so
            ' callers must check errCode to tell "absent" from "failed". On success errCode is not
            ' modified.
            TraceErr(ex, _VG_errRoot, "", "", _VG_errMode)
            errCode = -1
        End Try

        Return retVal
    End Function

    Private Sub _bnFornitore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bnFornitore.Click
        '-------------------------------------------------------
        ' Seleziona Fornitore da ricerca
        '-------------------------------------------------------

        Try
            ' The search form receives this form, the table name FORNITORI and the Fornitore
            ' return kind, and it is shown modally.
            Dim ric_cliente As New Z010_RicercaGeneralizzata(Me, Nothing, Nothing, Nothing, "FORNITORI", _Enumerazioni.ValueCallerToReturned.Fornitore, _Enumerazioni.ModalityQuery.ConfezioneForm, "")
            ric_cliente.ShowDialog(Me)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Write-only setter for the supplier box. The value is trimmed first, so a Nothing value
    ''' raises inside the Try and is reported.
    ''' </summary>
    Public WriteOnly Property Fornitore() As String
        Set(ByVal value As String)
            Try ' aggiorno la textbox  fornitore
                WriteTextValue(_txtFornitore, value.Trim)
            Catch ex As System.Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try
        End Set
    End Property

    Private Sub _bnArtFornitore_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
    Handles _bnArtFornitore.Click
    End Sub

    Private Sub _bnStampaBarcode_Click(ByVal sender As System.Object, _
                                      ByVal e As System.EventArgs) _
    Handles _bnStampaBarcode.Click

        Try
            ' Apri la form di stampa etichette
            Dim inserimento_barcode As New A035_StampaEtichette(Me, Nothing, Nothing, Nothing, _codeConfezione)
            ' Errors raised while the label dialog is open are reported here. Failures
            ' creating the form reach the outer handler.
            Try
                inserimento_barcode.ShowDialog(Me)
            Catch ex As Exception
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

#Region "Salvataggio"

    ''' <summary>
    ''' Looks up the supplier code for a supplier name through a 16-character output parameter,
    ''' within the caller's transaction. If the call fails, the error is shown and the parameter's
    ''' current value is returned.
    ''' </summary>
    Private Function GetCodFornitore(ByVal pConn As SqlConnection, ByVal fornitore As String, ByVal trans As SqlTransaction) As String
        Dim cmd As SqlCommand = pConn.CreateCommand()
        Dim par As New SqlParameter

        Try
            With cmd
                .Transaction = trans
                .CommandText = "SP_SELECT_CODICE_FROM_FORNITORE"
                .CommandType = CommandType.StoredProcedure

                par = AddParameter(cmd, "@value", ParameterDirection.Output, "", SqlDbType.NChar, 16)
                AddParameter(cmd, "@denominazione", ParameterDirection.Input, fornitore, SqlDbType.NVarChar, 0)

                .ExecuteNonQuery()
            End With

        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

        Return par.Value.ToString
    End Function

#End Region

#Region "STAMPA STORICO"

    Private Sub _bn_storico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _bn_storico.Click
        Try
            generazioneReport()
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    Private Sub generazioneReport()

        Try
            Dim visualizzatore As NuovaReportViewer
            ' VB array bounds are inclusive, so (4) gives five report parameters, with indices 0
            ' through 4.
            Dim listaParametri(4) As _Strutture.ParametroReport
            ' titolo
            listaParametri(0).NomeCampo = "nomeRagioneSociale"
            listaParametri(0).Valore = AppParameters.Proprietario
            ' Prodotto
            listaParametri(1).NomeCampo = "prodotto"
            listaParametri(1).Valore = _txtConfezione.Text.TrimEnd()
            'przvendita
            listaParametri(2).NomeCampo = "przVen"
            listaParametri(2).Valore = _txtPrezzoVendita.Text
            'przacquisto
            listaParametri(3).NomeCampo = "przAcq"
            listaParametri(3).Valore = _txtPrezzoAcquisto.Text
            Dim dsRep As New DataSet("NEW_REPORT")
            Dim giacenza As Double = 0.0
            ' The data is fetched before parameter 4 is filled because the fetch also returns the
            ' stock quantity through the ByRef giacenza. If the fetch fails, giacenza stays 0.
            dsRep.Tables.Add(GetDatiForReportStorico(giacenza))

            listaParametri(4).NomeCampo = "giac"
            listaParametri(4).Valore = CStr(giacenza)

            visualizzatore = New NuovaReportViewer
            ' The template path is fixed. The viewer receives the five parameters and the
            ' single-table dataset.
            visualizzatore.VisualizzaReport("C:\PROGETTI_RETAIL\MASTER\Reports\Templates\ReportTemplates\REPORT_MOVIMENTI_ANAGRAFICA.rpt", listaParametri, dsRep, String.Empty)
            ' Shown non-modally with this form as owner, so the handler returns while the report
            ' stays open.
            visualizzatore.Show(Me)
        Catch ex As Exception
            Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Opens its own connection from GestioneDB.CNS(0) and runs the movement stored procedure for
    ''' _codeConfezione and AppParameters.Azienda. It returns the filled table and passes the stock
    ''' quantity back through giacenza.
    ''' </summary>
    Private Function GetDatiForReportStorico(ByRef giacenza As Double) As DataTable
        Dim cns As New SqlConnection
        Dim table As New DataTable("RPT_REPORT_MOVIMENTI_ANAGRAFICA")

        Try
            Try
                ' Apro la connessione
                cns.ConnectionString = GestioneDB.CNS(0)
                cns.Open()

                ' Modo parameters array
                Dim pars(2) As SqlParameter
                pars(0) = GetPar__IN("@codProdotto", _codeConfezione, SqlDbType.NChar, 16)
                pars(1) = GetPar__IN("@keyaz", AppParameters.Azienda, SqlDbType.NChar, 3)
                ' A float output parameter that carries the stock quantity back. It is read only
                ' after the procedure has run.
                pars(2) = GetPar_OUT("@giac", 0, SqlDbType.Float, 0)
                ' No transaction is passed to the fill call; the variable is Nothing.
                Dim trans As SqlTransaction = Nothing

                FillDataTableBySPInTransazione(cns, trans, "SP_REPORT_MOVIMENTI_FROM_ANAGRAFICA", pars, table)
                giacenza = CDbl(pars(2).Value)

            Catch ex As Exception
                ' The error is shown and the table is still returned to the caller, with giacenza
                ' left unchanged.
                Msg.Err(TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            End Try

        Finally
            ' Runs whether or not the query succeeded, and releases the connection opened above.
            GestioneDB.KillConn(cns)
        End Try

        Return table
    End Function

#End Region

End Class
