Imports System.Data.SqlClient

Partial Public Class A131_FatturazioneDifferita

#Region "Cliente"

    ''' <summary>
    ''' Il cliente completo per codice, letto da Z010_RicercaGeneralizzata.getfullclientebycode su
    ''' una ricerca CLIENTI creata solo per questa lettura e poi rilasciata.
    ''' </summary>
    Private Function getfullclientebycode(ByVal code As String) As _Strutture.Cliente
        Using cRic As New Z010_RicercaGeneralizzata(Me, Nothing, 0, 0, "CLIENTI", _Enumerazioni.ValueCallerToReturned.Cliente, _Enumerazioni.ModalityQuery.General, "")
            Return cRic.getfullclientebycode(code)
        End Using
    End Function

    ''' <summary>
    ''' Mostra nel riquadro anagrafica il cliente in _Cliente (vuoto quando _Cliente è azzerato).
    ''' </summary>
    Private Sub riempiDatiCliente()
        Try
            _txtDenominazione.Text = If(_Cliente.denominazione, String.Empty).Trim
            _txtIva.Text = If(_Cliente.piva, String.Empty).Trim
            _txtCodFiscale.Text = If(_Cliente.codfisc, String.Empty).Trim
            _txtVia.Text = If(_Cliente.via, String.Empty).Trim
            _txtComune.Text = If(_Cliente.nomecomune, String.Empty).Trim
            _txtFrazione.Text = If(_Cliente.prov, String.Empty).Trim
            _txtCap.Text = If(_Cliente.cap, String.Empty).Trim
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
        End Try
    End Sub

    ''' <summary>
    ''' Se il cliente ha un costo di fatturazione (il prodotto che A041 gli assegna), emette per lui
    ''' il D.d.t. di quel costo alla data della fattura, così la fattura lo comprende. Ritorna True
    ''' quando il D.d.t. è stato emesso; il suo codice resta in _codDocumentoCostoFatturazione, per
    ''' eliminarlo se la fattura poi non si genera.
    ''' </summary>
    Private Function aggiungiSpeseFatturazione() As Boolean
        Me._codDocumentoCostoFatturazione = String.Empty
        Try
            If String.IsNullOrEmpty(_Cliente.codice) Then Return False
            Using cn As New SqlConnection(GestioneDB.CNS(0))
                cn.Open()
                Dim pars(1) As SqlParameter
                pars(0) = GestioneDB.GetPar__IN("@CODCLIENTE", _Cliente.codice, SqlDbType.NChar, 16)
                pars(1) = GestioneDB.GetPar_OUT("@CODPRODOTTO", "", SqlDbType.NChar, 16)
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_CLIENTI_RETURN_COSTI_FATTURAZIONE", pars)
                Dim prodotto As String = If(IsDBNull(pars(1).Value), String.Empty, CStr(pars(1).Value).Trim)
                If prodotto = String.Empty OrElse prodotto = "NOCODE" Then Return False

                Dim ddt(6) As SqlParameter
                ddt(0) = GestioneDB.GetPar__IN("@codcliente", _Cliente.codice, SqlDbType.NChar, 16)
                ddt(1) = GestioneDB.GetPar__IN("@codProdotto", prodotto, SqlDbType.NChar, 16)
                ddt(2) = GestioneDB.GetPar__IN("@codEsercente", _Esercente._codice, SqlDbType.NChar, 16)
                ddt(3) = GestioneDB.GetPar__IN("@data", _dtp_DataFatturaDifferita.Value.Date, SqlDbType.DateTime)
                ddt(4) = GestioneDB.GetPar__IN("@codOperatore", Operatore._codice, SqlDbType.NChar, 16)
                ddt(5) = GestioneDB.GetPar__IN("@codPostazione", AppParameters.Postazione, SqlDbType.NChar, 10)
                ddt(6) = GestioneDB.GetPar_OUT("@code", "", SqlDbType.NChar, 16)
                ' Emette il D.d.t. del costo alla data della fattura; il suo codice torna in @code.
                GestioneDB.EseguiSPInTransazione(cn, Nothing, "SP_CLIENTI_INSERT_DDT_COSTI_FATTURAZIONE", ddt)
                If Not IsDBNull(ddt(6).Value) Then Me._codDocumentoCostoFatturazione = CStr(ddt(6).Value).Trim
            End Using
            Return Me._codDocumentoCostoFatturazione <> String.Empty
        Catch ex As Exception
            Msg.Err(GestioneErrori.TraceErr(ex, _VG_errRoot, "", "", _VG_errMode), True, 0)
            Return False
        End Try
    End Function

#End Region

#Region "Fattura Differita Elettronica"

    ''' <summary>
    ''' Genera l'XML della fattura differita (salvato e da confermare), lo rilegge e ne mostra il
    ''' report. L'XML resta in _ADE_docXml e i percorsi in _ADE_percorsiFile, per la conferma e il
    ''' file che GeneraFattura fa dentro la sua transazione. Un errore arriva a StampaReport (-1).
    ''' </summary>
    Private Sub ADE_Gestione_FT_Differita()
        _ADE_docXml = String.Empty
        _ADE_percorsiFile = Nothing

        ADE_Genera_FT_Differita(_ADE_percorsiFile, _ADE_docXml)

        Dim esercente As Esercente = Nothing
        Dim cliente As New _Strutture.Cliente
        Dim dettaglioLinee As DataTable = Nothing
        If Not ADE_carica_FT_Differita(esercente, cliente, dettaglioLinee, _ADE_docXml) Then
            Throw New Exception("Lettura Flusso XML non riuscito")
        End If

        If Not GeneraReportFT(esercente, cliente, dettaglioLinee, True) Then
            Throw New Exception("Errore nella generazione del report per il documento Elettronico, Contattare Assistenza.")
        End If
    End Sub

#End Region

End Class
